' Maintains an editable list of site entries in lstSite and hands it on to other forms. The user
' can add typed text, remove the selected entry, or replace the whole list with the lines of a
' chosen text file. The menu button copies the list into frmZoneLieu.lstSite in alphabetical
' order, records the observer ID from frmChoixParametre, and returns to FormMain.
Imports System.IO

Namespace DeviceApplication1
Public Class frmChoixListe
    ''' <summary>
    ''' Holds the text of the entry last selected in lstSite and keeps it after the selection is
    ''' cleared.
    ''' </summary>
    Public Contst As String
    Private x As Integer

#Region "Choix Liste eSpèces"

    Private Sub lstListEsp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSite.SelectedIndexChanged
        If lstSite.SelectedIndex > -1 Then
            Contst = lstSite.SelectedItem.ToString

        End If
    End Sub

#End Region

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim y As Boolean
        ' The x field serves as the loop counter. The first exact match shows a warning and leaves
        ' without adding anything or clearing the text box.
        For x = 0 To lstSite.Items.Count - 1
            If txtAjouEsp.Text = lstSite.Items(x) Then
                y = True
                MsgBox("Déjà dans la liste !", MsgBoxStyle.Exclamation, "Pocket eRelevé")
                Exit Sub
            End If
        Next

        If y = False Then
            lstSite.Items.Add(txtAjouEsp.Text)
        End If

        txtAjouEsp.Text = ""

    End Sub

    Private Sub btOkSupEsp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOkSupEsp.Click
        If lstSite.SelectedIndex > -1 Then
            lstSite.Items.Remove(lstSite.SelectedItem)
        End If

    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            txtFilename.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        If txtFilename.Text <> "" Then
            Try
                ' The list is cleared only once the file has been opened.
                Using SR As StreamReader = New StreamReader(txtFilename.Text)
                    ' Each line of the file, blank lines included, becomes one entry in the same
                    ' order as the file.
                    lstSite.Items.Clear()
                    Dim reader As String
                    'read file lines until end of file (null)
                    Do
                        reader = SR.ReadLine()
                        If reader IsNot Nothing Then
                            lstSite.Items.Add(reader.ToString)
                        End If
                    Loop While Not reader Is Nothing            'Loop while not reader equals nothing(null)
                    SR.Close()
                End Using
            Catch ex As Exception
                'let user know what went wrong.
                Console.WriteLine("The file could not be read:")
                Console.WriteLine(ex.Message)
                ' On a failure the message goes to both the console and a dialog box. If the file
                ' could not be opened, the existing entries stay in the list.
                MsgBox("The file could not be read:" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé")
            End Try

        End If

    End Sub

    Private Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click
        ' The current entries are copied into frmZoneLieu first, then read back into an array for
        ' sorting. With an empty list both arrays have an upper bound of -1, so the loops do
        ' nothing.
        frmZoneLieu.lstSite.Items.Clear()
        Dim i As Integer
        For i = 0 To lstSite.Items.Count - 1 'Ajout des éspèces ds frmZoneLieu
            frmZoneLieu.lstSite.Items.Add(lstSite.Items.Item(i))
        Next

        Dim ArrayList1(frmZoneLieu.lstSite.Items.Count - 1) As String 'déclaration tableau 1
        Dim ArrayList2(frmZoneLieu.lstSite.Items.Count - 1) As String 'déclaration tableau 2
        Dim strTemp As String
        Dim j As Integer
        Dim k As Integer

        For i = 0 To frmZoneLieu.lstSite.Items.Count - 1 'Ajout du tableau par ordre alphabetique
            ArrayList1(i) = frmZoneLieu.lstSite.Items(i)
            ArrayList2(i) = ""
        Next i

        frmZoneLieu.lstSite.Items.Clear()

        ' Only pairs with k >= j are compared, and the pair is swapped when item j sorts before
        ' item k, ignoring case. Each slot j ends up with the largest remaining value, so the
        ' array is in descending order. For example, ["b","a","c"] becomes ["c","a","b"] and then
        ' ["c","b","a"].
        For j = LBound(ArrayList1) To UBound(ArrayList1)
            For k = LBound(ArrayList1) To UBound(ArrayList1)
                If k >= j Then
                    'Use StrComp'ring rules to sort alphabetically.
                    If StrComp(ArrayList1(j), ArrayList1(k), CompareMethod.Text) = -1 Then
                        strTemp = ArrayList1(j)
                        ArrayList1(j) = ArrayList1(k)
                        ArrayList1(k) = strTemp
                    End If
                End If
            Next k
        Next j

        ' Adding the items from the last index down reverses the descending array into ascending
        ' order, so ["c","b","a"] is listed as a, b, c.
        For i = UBound(ArrayList1) To LBound(ArrayList1) Step -1
            frmZoneLieu.lstSite.Items.Add(ArrayList1(i))
        Next i

        frmChoixParametre.ListBox1.Items.Add(frmChoixParametre.txtIdObs.Text)
        Me.Hide()
        FormMain.Show()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Returns to frmChoixParametre without copying the list to frmZoneLieu.
        MyClass.Hide()
        frmChoixParametre.Show()
    End Sub
End Class
End Namespace
