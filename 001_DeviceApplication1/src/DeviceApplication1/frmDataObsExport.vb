' Saves the observation list held by FormMain.oListObs as XML, GPX, KML or CSV text. Each save
' handler first requires a current row in the grid on frmDataObsTable. It then serialises the list
' to XML through ExportListObsTOXML. The GPX, KML and CSV handlers convert that XML through
' ClsFunctions before passing the text and a file-dialog filter to Fonctions.Export. Each outcome
' is reported in a message box. The remaining buttons hide this form and show either the table
' form or the main menu.
Imports GeoFramework
Imports GeoFramework.Gps
Imports GeoFramework.Gps.NMEA
Imports GeoFramework.GeoGraphix
Imports System.Object
Imports System.Xml
Imports System.io
Imports System.IO.FileStream
Imports GeoFramework.Gps.XML
Namespace DeviceApplication1
    Public Class frmDataObsExport

        Private x As Integer
        Private DateNom As String
        Private FichNom As String

        Private rm As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmDataObsExport))

        Private Sub btnSauverXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSauverXML.Click

            Dim sResult As String = ""

            ' CurrentRowIndex is -1 when the grid has no current row, for example after
            ' CreateObservationTable set its DataSource to Nothing for an empty station list. In
            ' that case the user gets the no-data alert and nothing is exported.
            If frmDataObsTable.dgGrid2.CurrentRowIndex = -1 Then
                System.Windows.Forms.MessageBox.Show(My.Resources.Images.Resources.alertNoData, "Pocket eRelevé")
                Exit Sub
            End If

            Try

                ' This XML string is also the input for the GPX, KML and CSV exports.
                sResult = FormMain.oListObs.ExportListObsTOXML()

                ' The filter alternates labels and patterns separated by "|". Here "Fichiers
                ' XML(xml)" selects *.nsml files, and the second pair allows any file.
                Fonctions.Export("", sResult, "Fichiers XML(xml)|*.nsml|Tous les fichiers|*.*")

                ' Shown whenever Export returns without throwing.
                MsgBox(My.Resources.Images.Resources.AlertSaveOk, MsgBoxStyle.Information, "Pocket eRelevé")

            Catch err As Exception
                MsgBox(My.Resources.Images.Resources.errorOnSave & " : " & err.Message, MsgBoxStyle.Critical, "Pocket eRelevé")
            End Try
        End Sub

        Private Sub btnSauverGPX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSauverGPX.Click

            Dim sResult As String = ""

            If frmDataObsTable.dgGrid2.CurrentRowIndex = -1 Then
                System.Windows.Forms.MessageBox.Show(My.Resources.Images.Resources.alertNoData, "Pocket eRelevé")
                Exit Sub
            End If

            Try

                ' The list is serialised to XML and then converted to GPX, so an exception from
                ' either step lands in the same Catch.
                sResult = ClsFunctions.ExportObsXMLToGPX(FormMain.oListObs.ExportListObsTOXML())

                Fonctions.Export("", sResult, "Fichiers GPX(gpx)|*.gpx|Tous les fichiers|*.*")
                MsgBox(My.Resources.Images.Resources.AlertSaveOk, MsgBoxStyle.Information, "Pocket eRelevé")

            Catch err As Exception
                MsgBox(My.Resources.Images.Resources.errorOnSave & " : " & err.Message, MsgBoxStyle.Critical, "Pocket eRelevé")
            End Try
        End Sub

        Private Sub btnSauverkml_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSauverkml.Click

            If frmDataObsTable.dgGrid2.CurrentRowIndex = -1 Then
                System.Windows.Forms.MessageBox.Show(My.Resources.Images.Resources.alertNoData, "Pocket eRelevé")
                Exit Sub
            End If

            Try

                ' KML is also derived from the XML serialisation rather than built directly from
                ' the list.
                Dim sResult As String = ClsFunctions.ExportObsXMLToKML(FormMain.oListObs.ExportListObsTOXML())

                Fonctions.Export("", sResult, "Fichiers KML(kml)|*.kml|Tous les fichiers|*.*")
                MsgBox(My.Resources.Images.Resources.AlertSaveOk, MsgBoxStyle.Information, "Pocket eRelevé")

            Catch err As Exception
                MsgBox(My.Resources.Images.Resources.errorOnSave & " : " & err.Message, MsgBoxStyle.Critical, "Pocket eRelevé")
            End Try
        End Sub
        Private Sub btnSauverCSV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSauverCSV.Click

            Dim sResult As String = String.Empty

            If frmDataObsTable.dgGrid2.CurrentRowIndex = -1 Then
                System.Windows.Forms.MessageBox.Show(My.Resources.Images.Resources.alertNoData, "Pocket eRelevé")
                Exit Sub
            End If

            Try

                ' Uses the same XML-then-convert chain as GPX and KML.
                sResult = ClsFunctions.ExportObsXMLToCSV(FormMain.oListObs.ExportListObsTOXML())

                Fonctions.Export("", sResult, "Fichiers CSV(csv)|*.csv|Tous les fichiers|*.*")
                MsgBox(My.Resources.Images.Resources.AlertSaveOk, MsgBoxStyle.Information, "Pocket eRelevé")

            Catch err As Exception
                ' This handler builds its error text from a literal string instead of the
                ' errorOnSave resource used by the other three.
                MsgBox("Sauvegarde impossible: " & err.Message, MsgBoxStyle.Critical, "Pocket eRelevé")
            End Try
        End Sub
        Private Sub btnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetour.Click
            ' Hiding keeps this form's instance, so it can be shown again without being rebuilt.
            Me.Hide()

            frmDataObsTable.Show()
        End Sub

        Private Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click
            ' Returns to the main menu, skipping the observation table form.
            Me.Hide()

            FormMain.Show()
        End Sub

    End Class
End Namespace
