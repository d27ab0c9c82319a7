' Records one wildlife observation per click of the Next button. The user gives either a count of
' individuals, adjusted with the plus and minus buttons, or an abundance index chosen from a list.
' The button then appends a row to a DataTable that is kept as the grid's data source, so rows
' build up across uses of the form. The zone and the observer id come from other forms, and the
' finished table is shared with frmTable. After saving, the form hides and frmFin is shown.
Imports CodePPC.GeneralFunc

Namespace DeviceApplication1
Public Class frmSaisie

    Private m_spz As String
    Private mr_spz As String

    Public val_Ind1 As String
    Public val_Ind2 As String
    Public val_Ind As String

    ''' <summary>
    ''' Read-only in this class: these fill columns 4 to 8 and 10 of each new row.
    ''' </summary>
    Public malongitude As String
    Public malatitude As String
    Public monaltitude As String
    Public madop As String
    Public maprecision As String
    Public mazonetude As String
    Public madescription As String

    ''' <summary>
    ''' Setting this also updates lblEsp, and lblEsp is the label copied into the ESPECE column.
    ''' </summary>
    Public Property strSPZ() As String
        Get
            Return m_spz
        End Get
        Set(ByVal Value As String)
            m_spz = Value
            Me.lblEsp.Text = Value
        End Set

    End Property

    Sub btnSuivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuivant.Click

        Dim dt As New DataTable("Observation")
        dt.TableName = "Observation"

        ' The mode not in use is stored as a single space, so each row fills only one of NOMBRE
        ' and INDICE ABONDANCE.
        If (Me.rb_nbreInd.Checked = True) Then
            val_Ind1 = Me.txt_Valeur.Text
            val_Ind2 = " "
        Else
            val_Ind2 = Me.cb_Indix.Text
            val_Ind1 = " "
        End If

        'verifier les zones d'etude si suivi de sites
        If (frmChoixLocalisation.rb_SuiviSite.Checked = True) Then
            frmZoneLieu.zonetude = frmZoneLieu.zonetude
        Else
            frmZoneLieu.zonetude = " "
        End If

        If ((Me.rb_nbreInd.Checked = False) And (Me.rb_IndAb.Checked = False)) Then
            MsgBox("Saisissez un nombre où un indice !", MsgBoxStyle.Exclamation, "Terra Survey")
            Exit Sub
        End If

        Dim prevDT As DataTable

        'Cas Init du DataGrid
        If (Me.dgGrid.DataSource Is Nothing) Then
            Dim dt1 As New DataTable
            prevDT = dt1
            prevDT.TableName = "Observation"
            prevDT.Columns.Add("DATE")
            prevDT.Columns.Add("ESPECE")
            prevDT.Columns.Add("NOMBRE")
            prevDT.Columns.Add("INDICE ABONDANCE")
            prevDT.Columns.Add("LONGITUDE")
            prevDT.Columns.Add("LATITUDE")
            prevDT.Columns.Add("ALTITUDE")
            prevDT.Columns.Add("DOP")
            prevDT.Columns.Add("PRECISION")
            prevDT.Columns.Add("ZONE")
            prevDT.Columns.Add("DESCRIPTION")
            prevDT.Columns.Add("OBSERVATEUR")
            dt = prevDT
        Else
            ' Later clicks reuse the grid's table, so each new row is added to the earlier ones.
            dt = CType(Me.dgGrid.DataSource, DataTable)
        End If

        Dim nouvObs As DataRow = dt.NewRow()
        nouvObs(0) = Me.lblDate.Text
        nouvObs(1) = Me.lblEsp.Text
        nouvObs(2) = val_Ind1
        nouvObs(3) = val_Ind2
        nouvObs(4) = malongitude
        nouvObs(5) = malatitude
        nouvObs(6) = monaltitude
        nouvObs(7) = madop
        nouvObs(8) = maprecision
        nouvObs(9) = frmZoneLieu.zonetude
        nouvObs(10) = madescription
        nouvObs(11) = frmChoixParametre.txtIdObs.Text

        dt.Rows.Add(nouvObs)
        Me.dgGrid.DataSource = dt
        ' frmTable gets the same table that the grid shows.
        frmTable.odatasource = CType(Me.dgGrid.DataSource, DataTable)

        'reinit btn-txt
        Me.txt_Valeur.Text = "0"

        frmFin.Show()
        Me.Hide()


    End Sub

    Private Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click
        Me.Hide() : FormMain.Show()
    End Sub

    Private Sub btn_Plus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Plus.Click
        Dim a As Integer = 0
        Dim i As Integer
        ' Non-numeric text is left unchanged.
        If Not IsNumeric(Me.txt_Valeur.Text) Then Exit Sub
        ' The loop counts i up to the typed value. For "3", i ends at 3 and the box shows 4. For a
        ' negative value the loop never runs, so "-2" becomes 1.
        Do While i < CInt(Me.txt_Valeur.Text)
            i += 1
        Loop
        a = i + 1
        Me.txt_Valeur.Text = a
    End Sub

    Private Sub btn_Moins_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Moins.Click
        Dim a As Integer = 0
        Dim j As Integer
        If Not IsNumeric(Me.txt_Valeur.Text) Then Exit Sub
        Do While j < CInt(Me.txt_Valeur.Text)
            j += 1
        Loop
        ' This clamps at zero: "3" becomes 2, while "0" or "-5" become 0.
        If CInt(Me.txt_Valeur.Text) > 0 Then
            a = j - 1
            Me.txt_Valeur.Text = a
        Else
            Me.txt_Valeur.Text = 0
        End If

        If CInt(Me.txt_Valeur.Text) = 0 Then
        Else
        End If
    End Sub


    ''' <summary>
    ''' Number mode enables the count controls and disables the index list. rb_IndAb_CheckedChanged
    ''' does the reverse.
    ''' </summary>
    Private Sub rb_nbreInd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_nbreInd.CheckedChanged
        Me.btn_Plus.Enabled = True
        Me.btn_Moins.Enabled = True
        Me.txt_Valeur.Enabled = True
        Me.cb_Indix.Enabled = False
    End Sub

    Private Sub rb_IndAb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_IndAb.CheckedChanged
        Me.cb_Indix.Enabled = True
        Me.btn_Plus.Enabled = False
        Me.btn_Moins.Enabled = False
        Me.txt_Valeur.Enabled = False
    End Sub

End Class
End Namespace
