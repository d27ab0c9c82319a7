' Lets the user pick which collected data to view: observations or pictures. Each picture-box
' handler binds a DataTable built from a shared list to the grid on the matching table form, shows
' that form and hides this one. The table builders pass failures up to their handler, which
' reports them in a message box and leaves this form on screen.
Namespace DeviceApplication1
Public Class frmDataChoix
    Private rm As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmDataChoix))
    Private Sub BtnObservation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtcDataObs.Click

        Try
            ' The grid is bound before the table form is shown, so it opens with current data; if
            ' binding throws, neither Show nor Hide runs.
            CreateObservationTable()
            frmDataObsTable.Show()
            Me.Hide()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Pocket eReleve")
        End Try

    End Sub

    Private Sub btn_Menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Menu.Click

        FormMain.Show()
        Me.Hide()
    End Sub

    Sub CreateObservationTable()

        Try
            ' With no stations, DataSource is set to Nothing so the grid holds no rows left over
            ' from an earlier visit.
            If FormMain.oListObs.lstStations.Count > 0 Then
                frmDataObsTable.dgGrid2.DataSource = ClsFunctions.ExportListObsToDataTable()
            Else
                frmDataObsTable.dgGrid2.DataSource = Nothing
            End If
        Catch ex As Exception
            ' Only the message reaches the click handler, which displays it.
            Throw New Exception(ex.Message)
        End Try

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        frmUtilityChronometre.Show()
        Me.Hide()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PctDataImg.Click

        Try
            CreatePictureTable()
            frmDataPictureTable.Show()
            Me.Hide()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Pocket eReleve")
        End Try
    End Sub
    Sub CreatePictureTable()

        Try

            ' Follows the same rule as the observation table, but checks the picture list
            ' oCurrentListImg.
            If oCurrentListImg.lstImg.Count > 0 Then

                Dim odt As DataTable = ClsFunctions.ExportListPictureToDataTable()
                frmDataPictureTable.dgGrid2.DataSource = odt


            Else
                frmDataPictureTable.dgGrid2.DataSource = Nothing
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try

    End Sub

End Class
End Namespace
