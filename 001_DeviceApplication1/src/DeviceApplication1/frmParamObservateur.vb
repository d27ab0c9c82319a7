' Lets the user pick two observers from a shared list and turns each choice back into an id. A
' semicolon-separated text file fills the form-wide table dtObs and both combo boxes, and names
' typed by hand are appended to all three. Picking a name in either combo searches dtObs by name
' and stores that row's id in intIdObs1 or intIdObs2. LoadDefaultObs can then preselect both
' observers from another file, so the combos must already hold the names before it is called.
Imports System.IO

Namespace DeviceApplication1
Public Class frmParamObservateur

    Public dtObs As New DataTable
    Public intIdObs1 As Nullable(Of Integer)
    Public intIdObs2 As Nullable(Of Integer)

    Private Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Hide()
        My.Forms.FormMain.Show()
    End Sub

    ''' <summary>
    ''' Goes back to the list-choice form rather than the main form.
    ''' </summary>
    Private Sub btnReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Me.Hide()
        My.Forms.frmParamChoixList.Show()
    End Sub

    Private Sub btnRetourMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetourMenu.Click
        ClSIP.HideSIP()
        Me.Hide()
        My.Forms.FormMain.Show()
    End Sub

    Private Sub btnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClSIP.HideSIP()
        Me.Hide()
        My.Forms.frmParamChoixList.Show()
    End Sub

    Private Sub txtIdObs_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClSIP.ShowSIP()
    End Sub

    ''' <summary>
    ''' Focus moves to the text box first so that toggled keyboard input lands in the observer name
    ''' field.
    ''' </summary>
    Private Sub Clavier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clavier.Click
        txtAjoutObs.Focus()
        ClSIP.ChangeState()
    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        Try
            OpenFileDialog1.Filter = "Fichiers texte|*.txt"
            If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then
                ' Clearing FileName on cancel makes the empty-path test below treat a cancelled
                ' dialog as no file selected.
                OpenFileDialog1.FileName = ""
            End If

            Dim strPath As Object = OpenFileDialog1.FileName

            If strPath <> "" Then
                Cursor.Current = Cursors.WaitCursor
                ' The same file is read three times, once into dtObs and once into each combo, so
                ' the table and both lists start with the same names.
                CreateDataTable(CStr(strPath), dtObs)
                LoadFile(CStr(strPath), CmbObs1)
                LoadFile(CStr(strPath), CmbObs2)
                Cursor.Current = Cursors.Default
                ' 64 + 0 is an information icon with only an OK button; 48 is an exclamation icon
                ' and 16 a critical one.
                MsgBox(My.Resources.Images.Resources.alertListLoad, 64 + 0, "Pocket eRelevé")
            Else
                MsgBox(My.Resources.Images.Resources.alertFileNotSelected, 64 + 0, "Pocket eRelevé")
            End If

        Catch ex As Exception
            ' The wait cursor set above is restored here too, because a failed load skips the
            ' reset after the loads.
            Cursor.Current = Cursors.Default
            MsgBox(My.Resources.Images.Resources.errorOnLoadFile + ex.Message, 48 + 0, "Pocket eRelevé")
        End Try
    End Sub

    Private Sub btnAddOneObs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddOneObs.Click
        If txtAjoutObs.Text = "" Then
            MsgBox(My.Resources.Images.Resources.alertName, 48 + 0, "Pocket eRelevé")
            Exit Sub
        End If
        Try
            ' Rows are read by position (0 id, 1 name), so the two columns are created when
            ' nothing has been loaded yet.
            If dtObs.Rows.Count = 0 Then
                dtObs.Columns.Add("id")
                dtObs.Columns.Add("Nom")
            End If

            Dim blnExist As Boolean = False
            For intCpt As Integer = 0 To dtObs.Rows.Count - 1 Step 1
                ' The duplicate test is an exact, case-sensitive comparison with the name column.
                If txtAjoutObs.Text = dtObs.Rows(intCpt).Item(1).ToString Then

                    MsgBox(My.Resources.Images.Resources.alertObsExist, 48 + 0, "Pocket eRelevé")
                    blnExist = True
                    Exit Sub
                End If
            Next

            If Not blnExist Then
                Dim dr As DataRow = dtObs.NewRow
                ' A hand-added observer has an empty id rather than a number from a file.
                dr.Item(0) = ""
                dr.Item(1) = txtAjoutObs.Text
                dtObs.Rows.Add(dr)

                ' The name goes into both combos so that either observer slot can select it.
                CmbObs1.Items.Add(txtAjoutObs.Text)
                CmbObs2.Items.Add(txtAjoutObs.Text)

                txtAjoutObs.Text = ""
                MsgBox(My.Resources.Images.Resources.alertObsAdd)

            End If

        Catch ex As Exception
            MsgBox(My.Resources.Images.Resources.errorObsAdd + ex.Message, 16 + 0, "Pocket eReleve")
        End Try
    End Sub


    Private Sub CmbObs1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbObs1.SelectedIndexChanged
        Try
            ' Select() with no filter returns every row, and the first row whose name matches the
            ' combo text supplies the id.
            For Each dr As DataRow In dtObs.Select
                If dr.Item(1).ToString = CmbObs1.Text Then
                    intIdObs1 = GetCastStringToNullableInteger(dr.Item(0).ToString)
                    Exit Sub
                End If
            Next

            ' If no row matches, for example when the text was cleared, the stored id is reset to
            ' no value.
            intIdObs1 = Nothing
        Catch ex As Exception
            MsgBox(My.Resources.Images.Resources.errorSelect + ex.Message, 48 + 0, "Pocket eReleve")
        End Try
    End Sub

    Private Sub CmbObs2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbObs2.SelectedIndexChanged
        Try
            For Each dr As DataRow In dtObs.Select
                If dr.Item(1).ToString = CmbObs2.Text Then
                    intIdObs2 = GetCastStringToNullableInteger(dr.Item(0).ToString)
                    Exit Sub
                End If
            Next

            intIdObs2 = Nothing
        Catch ex As Exception
            MsgBox(My.Resources.Images.Resources.errorSelect + ex.Message, 48 + 0, "Pocket eReleve")
        End Try
    End Sub

    Public Sub LoadDefaultObs(ByVal strFilePath As String)

        Dim strReadLine As String
        Dim intLine As Integer = 0
        Dim arrDefaultObs As String()

        Try
            Using sr As New StreamReader(strFilePath)
                Do
                    strReadLine = sr.ReadLine
                    If Not strReadLine Is Nothing Then
                        If intLine = 0 Then
                            ' A line without a semicolon gives one field, so arrDefaultObs(1)
                            ' throws and the Catch below shows the error.
                            arrDefaultObs = Split(strReadLine, ";")
                            intIdObs1 = GetCastStringToNullableInteger(arrDefaultObs(0).ToString)

                            For intCpt As Integer = 0 To CmbObs1.Items.Count - 1 Step 1
                                If CmbObs1.Items(intCpt).ToString = arrDefaultObs(1) Then
                                    CmbObs1.SelectedIndex = intCpt
                                    Exit For
                                End If
                            Next
                        ElseIf intLine = 1 Then
                            arrDefaultObs = Split(strReadLine, ";")
                            intIdObs2 = GetCastStringToNullableInteger(arrDefaultObs(0).ToString)

                            For intCpt As Integer = 0 To CmbObs2.Items.Count - 1 Step 1
                                If CmbObs2.Items(intCpt).ToString = arrDefaultObs(1) Then
                                    CmbObs2.SelectedIndex = intCpt
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                    ' Lines after the second are still read but ignored, and the loop ends when
                    ' ReadLine returns Nothing at end of file.
                    intLine = intLine + 1
                Loop Until strReadLine Is Nothing
            End Using
        Catch ex As Exception
            MsgBox(My.Resources.Images.Resources.errorObsAdd + " : " + ex.Message, 48 + 0, "Pocket eReleve")
        End Try
    End Sub
End Class
End Namespace
