' Builds a panel of export buttons for the chosen protocol, and writes that protocol's
' observations to a file when one of the buttons is pressed. initCtlExport must run first. It
' rebuilds the panel through addNewExportBtn and setBtnExpLocation, and it records the protocol in
' lastSelectedPr, which exportData later reads. Each button's name carries its format and export
' name, so the click handler can find the export from the name alone.
Imports Button = DeviceApplication1.Button
Imports System
Imports Microsoft.WindowsCE.Forms
Imports System.Resources

Namespace Pocket_eRreleve
Public Class frmDataObsExport
    Private x As Integer
    Private DateNom As String, FichNom As String
    Private lastSelectedPr As String
    Private rm As New ResourceManager(GetType(frmDataObsExport))
    ''' <summary>
    ''' Holds only the most recently created button, because each addNewExportBtn call replaces it;
    ''' the click handler is attached to every button separately with AddHandler.
    ''' </summary>
    Private WithEvents rdPictureBox As Button

    ''' <summary>
    ''' Returns True when the protocol has exports or is already shown. Returns False, after a
    ''' message, when it has no exports or an error is raised.
    ''' </summary>
    Public Function initCtlExport(selectedPr As String) As Boolean
        Dim numBtnExport As Integer = 1
        Dim hasExport As Boolean = False
        Dim exports As List(Of ClsPrExport) = CType(frmEntryChoixProtocol.olistProtocoles.Protocols(selectedPr), clsProtocol).exports
        Dim nbExports As Integer = exports.Count

        Try
            If nbExports > 0 Then
                ' This is the same protocol as last time, so the panel already holds its buttons
                ' and is not rebuilt.
                If selectedPr = lastSelectedPr Then
                    Return True
                End If
                ' Walking backwards keeps the remaining indexes valid during removal. Only the
                ' generated buttons and labels, recognised by their name prefixes, are removed.
                For iCtl As Integer = Panel_BtnExports.Controls.Count - 1 To 0 Step -1
                    Dim ctl As Control = Panel_BtnExports.Controls(iCtl)
                    If ctl.Name.Length > 6 AndAlso (ctl.Name.Substring(0, 7) = "btnExp-" Or ctl.Name.Substring(0, 4) = "lbl-") Then

                        Panel_BtnExports.Controls.Remove(ctl)
                    End If
                Next

                For Each oExport As ClsPrExport In exports
                    ' TypeName gives "Nothing" for an export whose template could not be read, so it
                    ' gets no button.
                    Select Case TypeName(oExport.template)
                        Case "ClsPrExpTemplateCsv"
                            addNewExportBtn(numBtnExport, "csv", oExport.name)
                    End Select

                    ' The slot grows for every export, even one without a button, so exports csv,
                    ' other, csv take slots 1 and 3.
                    numBtnExport += 1
                Next
                hasExport = True
            Else
                MsgBox(My.Resources.Images.Resources.alertPrExpNoExport, MsgBoxStyle.Critical, "Pocket eRelevé")
                hasExport = False
            End If

            ' This is recorded even when there are no exports, because exportData looks up the
            ' protocol from it.
            lastSelectedPr = selectedPr
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try

        Return hasExport
    End Function

    Private Sub addNewExportBtn(numBtn As Integer, type As String, exportName As String)
        rdPictureBox = New Button()
        ' The name encodes the type and the export name, for example btnExp-csv-Counts.
        rdPictureBox.Name = "btnExp-" & type & "-" & exportName
        rdPictureBox.BackColor = Color.White
        rdPictureBox.Image = My.Resources.Images.Resources.bout_format_CSV
        rdPictureBox.Size = New Size(89, 90)
        rdPictureBox.Anchor = AnchorStyles.Top

        Dim lblExport As New Label()
        lblExport.Name = "lbl-" & type & "-" & exportName
        lblExport.Text = exportName
        lblExport.Size = New Size(100, 20)
        lblExport.TextAlign = ContentAlignment.TopCenter

        ' The button and its label share a slot number, so the label sits under its button.
        rdPictureBox.Location = setBtnExpLocation(numBtn, True)
        lblExport.Location = setBtnExpLocation(numBtn, False)

        AddHandler rdPictureBox.Click, AddressOf exportData
        Panel_BtnExports.Controls.Add(rdPictureBox)
        Panel_BtnExports.Controls.Add(lblExport)
    End Sub

    Private Sub exportData(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim exportFormat As String
        Dim btn As Button = sender
        Dim selectedExport As ClsPrExport = Nothing
        Dim exportNom As String
        Dim filetext As String = ""

        Try
            ' Limiting the split to three parts keeps hyphens in the export name: btnExp-csv-a-b
            ' gives a-b, while the format is always the second part, csv.
            exportNom = btn.Name.Split(New Char() {"-"c}, 3)(2)
            exportFormat = btn.Name.Split("-"c)(1)

            Dim exports As List(Of ClsPrExport) = CType(frmEntryChoixProtocol.olistProtocoles.Protocols(lastSelectedPr), clsProtocol).exports
            For Each oExport As ClsPrExport In exports
                If oExport.name = exportNom And oExport.format = exportFormat Then
                    selectedExport = oExport
                    Exit For
                End If
            Next
        Catch ex As Exception
            MsgBox(My.Resources.Images.Resources.errorOnSave & " : " & ex.Message, MsgBoxStyle.Critical, "Pocket eRelevé")
        End Try
        ' When the lookup failed or no export matched, nothing is written.
        If Not IsNothing(selectedExport) Then
            Try
                Dim tableObs As Hashtable
                ' Any mode other than current selects the older observations.
                If (FormMain.obervationsType = "current") Then
                    tableObs = oProtocolsCurrentListObs
                Else
                    tableObs = oProtocolsOldListObs
                End If

                filetext = selectedExport.template.exportAsString(CType(tableObs(lastSelectedPr), ClsListObservations), CType(frmEntryChoixProtocol.olistProtocoles.Protocols(lastSelectedPr), clsProtocol).multiSpecies)
                ' The file filter offers files of the export's format, for example *.csv, plus all
                ' files. The success message appears only when Export returns True.
                If Fonctions.Export("", filetext, "Fichiers " & exportFormat & " |*." & exportFormat & " |Tous les fichiers|*.*") Then
                    MsgBox(My.Resources.Images.Resources.AlertSaveOk, MsgBoxStyle.Information, "Pocket eRelevé")
                End If

            Catch ex As Exception
                MsgBox(My.Resources.Images.Resources.errorOnSave & " : " & ex.Message, MsgBoxStyle.Critical, "Pocket eRelevé")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Lays out a two-by-two grid: slots 1 and 2 on top, 3 and 4 below, 114 pixels between columns
    ''' and 110 between rows, with labels 94 pixels below their buttons. For slot 4 the button goes
    ''' to (128, 121) and its label to (128, 215). Any other slot number returns the default Point,
    ''' (0, 0).
    ''' </summary>
    Private Function setBtnExpLocation(numBtn As Integer, isBtn As Boolean) As Point
        Dim xPlusBtn As Integer = 114
        Dim yPlusBtn As Integer = 110

        Dim x As Integer = 14
        Dim y As Integer = 105
        If isBtn = True Then
            x = 14
            y = 11
        End If

        If numBtn = 1 Then
            Return New Point(x, y)
        ElseIf numBtn = 3 Then
            Return New Point(x, y + yPlusBtn)
        ElseIf numBtn = 2 Then
            Return New Point(x + xPlusBtn, y)
        ElseIf numBtn = 4 Then
            Return New Point(x + xPlusBtn, y + yPlusBtn)
        End If
    End Function


    Private Sub btnRetour_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRetour2.Click
        Me.Hide()
        Pocket_eRreleve.frmDataObsTable.Show()
    End Sub
    Private Sub btnMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMenu.Click
        ' Resets the mode so that the main form and later exports use the current observations.
        FormMain.obervationsType = "current"
        Me.Hide()
        Pocket_eRreleve.FormMain.Show()
    End Sub
End Class
End Namespace
