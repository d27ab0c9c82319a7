' Lets the user open the observation entry flow or view picture and earlier-day observation grids.
' The picture button fills the picture table's grid through CreatePictureTable before showing it.
' The earlier-day button loads a chosen RecupObs_ file into a new hashtable and passes it to the
' observation table. FormMain.obervationsType holds the shared mode: "current" for entry and "old"
' while earlier-day data is shown.
Namespace Pocket_eRreleve
Public Class frmDataChoix
    Dim rm As New Resources.ResourceManager(GetType(frmDataChoix))


    Private Sub BtnObservation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtcDataObs.Click
        ' Opening protocol choice from here always resets the mode to "current", so a leftover
        ' "old" does not carry over.
        FormMain.obervationsType = "current"
        frmEntryChoixProtocol.previousStep = "Data"
        frmEntryChoixProtocol.Show()
        Me.Hide()
    End Sub
    Private Sub btn_Menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click
        FormMain.Show()
        Me.Hide()
    End Sub
    Public Sub CreateObservationTable()
        Try


            If FormMain.oListObs.lstStations.Count() > 0 Then
                ' Row source is the current-day hashtable filtered by the protocol selected
                ' earlier; an empty station list gives a grid with no source instead.
                frmDataObsTable.dgGrid2.DataSource = ClsFunctions.ExportListObsToDataTable(oProtocolsCurrentListObs, frmEntryChoixProtocol.selectedProtocolId)
            Else
                frmDataObsTable.dgGrid2.DataSource = Nothing
            End If

        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmUtilityChronometer.Show()
        Me.Hide()
    End Sub


    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PctDataImg.Click
        Try

            CreatePictureTable()
            frmDataPictureTable.Show()
            Me.Hide()
        Catch ex As Exception
            ' Errors rethrown by CreatePictureTable end here as a message, and this screen stays
            ' shown.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Pocket eReleve")
        End Try
    End Sub
    Public Sub CreatePictureTable()
        Try


            If oCurrentListImg.lstImg.Count() > 0 Then
                frmDataPictureTable.dgGrid2.DataSource = ClsFunctions.ExportListPictureToDataTable()
            Else
                frmDataPictureTable.dgGrid2.DataSource = Nothing

            End If

        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub


    Private Sub PtcOldDataObs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtcOldDataObs.Click
        Try

            Dim sOutputPathName As Object
            OpenFileDialog1.InitialDirectory = FormMain.NSDossier
            OpenFileDialog1.Filter = "Fichiers nsml|RecupObs_*.nsml"

            ' Any result other than OK, including Cancel, warns and leaves without touching loaded
            ' data.
            If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then
                MsgBox(My.Resources.Images.Resources.fileLoadCanceled, MsgBoxStyle.Exclamation, "Pocket eRelevé")
                Exit Sub
            End If

            sOutputPathName = OpenFileDialog1.FileName

            ' A name far shorter than 46 characters makes Substring throw,
            ' and the catch shows the load-cancelled message.
            Dim len As Short = sOutputPathName.ToString.Length
            ' Takes the text from index 34 up to the last 12 characters; for a 60-character path
            ' that is 14 characters, used as the hashtable key and grid name.
            Dim filename As String = sOutputPathName.ToString.Substring(34, len - 46)
            ' Reads the nine characters after the first 25, so the prefix check passes only when
            ' the folder part of the path is exactly 25 characters long.
            Dim nomDebutFichier As String = sOutputPathName.ToString.Substring(25, 9)


            If nomDebutFichier = "RecupObs_" Then
                Cursor.Current = Cursors.WaitCursor
                ' The protocol list is read from XML_ProtocolDef.xml only the first time it is
                ' needed.
                If IsNothing(frmEntryChoixProtocol.olistProtocoles) Then
                    frmEntryChoixProtocol.olistProtocoles = New clsProtocolesList(FormMain.NSDossier & "XML_ProtocolDef.xml")
                End If

                oProtocolsOldListObs = Nothing
                ' A fresh table means only the newly chosen file's observations are held.
                oProtocolsOldListObs = New Hashtable
                Dim oclsListObserv As New ClsListObservations(sOutputPathName)
                oProtocolsOldListObs.Add(filename, oclsListObserv)
                ' This screen stays visible when the grid cannot be initialised.
                ' The earlier-day mode lasts only while its table is shown.
                FormMain.obervationsType = "old"
                Dim bInitOK As Boolean = frmDataObsTable.initDataGrid(oProtocolsOldListObs, filename)
                If bInitOK Then
                    frmDataObsTable.Show()
                    Me.Hide()
                Else
                    FormMain.obervationsType = "current"
                End If
                Cursor.Current = Cursors.Default
            Else
                MsgBox(My.Resources.Images.Resources.selectedFileName, MsgBoxStyle.Exclamation)
            End If
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(My.Resources.Images.Resources.fileLoadCanceled, MsgBoxStyle.Exclamation, "Pocket eRelevé")
        End Try
    End Sub
End Class
End Namespace
