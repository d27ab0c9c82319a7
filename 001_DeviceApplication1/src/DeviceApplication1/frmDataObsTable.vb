' Shows a table of observations in a grid and links it to the export, main menu and data choice
' screens, or back to an entry still in progress. Setting odatasource stores the table and rebinds
' dgGrid2, so the grid shows whatever table was last set. RetourSaisie reads the current step from
' frmEntryFin.dEntryStep and reopens the entry form for that step.
Imports System.Resources


Namespace DeviceApplication1
Public Class frmDataObsTable

    Public mdatasource As New DataTable()

    Public Property odatasource() As DataTable

        Get
            Return mdatasource
        End Get
        Set(ByVal Value As DataTable)
            mdatasource = Value
            ' The grid is rebound only here, so a table written straight into the public field
            ' does not appear until the property is set.
            dgGrid2.DataSource = mdatasource

        End Set

    End Property


    Private Sub Suivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtcNavSuivant.Click
        Me.Hide()
        frmDataObsExport.Show()
    End Sub

    Private Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click
        Me.Hide()
        FormMain.Show()
    End Sub

    Sub LoadTable(ByRef oListObs As ClsListObservations)
       
    End Sub

    Private Sub BtnRetourSaisie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        RetourSaisie()
    End Sub

    Private rm As New ResourceManager(GetType(frmDataObsTable))


    Private Sub RetourSaisie()
        Dim etape As Double

        ' The step is a Double so that sub-steps such as 1.1 (GPS) and 1.2 (site choice) can be
        ' told apart; each branch matches one exact value.
        etape = frmEntryFin.dEntryStep
        ' Zero means no entry is running, so only a message is shown and this form stays visible;
        ' a step of 4 or any unlisted value does nothing at all.
        If etape = 0 Then
            MsgBox("Pas de saisie en cours", MsgBoxStyle.Information, "Pocket eRelevé")
        ElseIf etape = 1.1 Then
            frmEntryGPS.Show()
            Me.Hide()
        ElseIf etape = 1.2 Then
            frmEntryChoixSite.Show()
            Me.Hide()
        ElseIf etape = 2.0 Then
            frmEntryWptDescription.Show()
            Me.Hide()
        ElseIf etape = 3 Then
            frmEntryChoixTaxon.Show()
            Me.Hide()
        ElseIf etape = 4 Then
        ElseIf etape = 5 Then
            frmEntryFin.Show()
            Me.Hide()
        End If

    End Sub

    Private Sub btnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetour.Click
        frmDataChoix.Show()
        Me.Hide()
    End Sub
End Class
End Namespace
