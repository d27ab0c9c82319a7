Imports System.IO
Namespace DeviceApplication1
Public Class frmTaxon
    Public Contst As String
    Private x As Integer
    Private Sub lstListEsp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstListEsp.SelectedIndexChanged
        If (lstListEsp.SelectedIndex > -1) Then
            Contst = lstListEsp.SelectedItem.ToString
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim flag As Boolean
        For x = 0 To lstListEsp.Items.Count - 1
            ' Only an exact match of the typed text is refused.
            If txtAjouEsp.Text = lstListEsp.Items.Item(x) Then
                flag = True
                MsgBox("Déjà dans la liste !", 48, "Pocket eRelevé")
                Exit Sub

            End If

        Next
        If flag <> True Then
            lstListEsp.Items.Add(txtAjouEsp.Text)
        End If
        txtAjouEsp.Text = " "
    End Sub

    Private Sub btOkSupEsp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOkSupEsp.Click
        If lstListEsp.SelectedIndex > -1 Then
            lstListEsp.Items.Remove(lstListEsp.SelectedItem)
        End If
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        OpenFileDialog1.ShowDialog()
        ' Display the name of the selected file.
        Me.txtFilename.Text = Me.OpenFileDialog1.FileName
    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        If Me.txtFilename.Text <> "" Then
            Try
                ' The list is cleared before the file is opened, so a failed read leaves it empty
                ' or holding only the lines read so far.
                lstListEsp.Items.Clear()
                ' Create an instance of StreamReader to read from a file.
                Using sr As StreamReader = New StreamReader(Me.txtFilename.Text)
                    Dim line As String
                    ' Read and display the lines from the file until the end 
                    ' of the file is reached.
                    Do
                        line = sr.ReadLine()
                        If line IsNot Nothing Then
                            lstListEsp.Items.Add(line.ToString)
                        End If
                    Loop Until line Is Nothing
                    sr.Close()
                End Using
            Catch ex As Exception
                ' Let the user know what went wrong.
                Console.WriteLine("The file could not be read:")
                Console.WriteLine(ex.Message)
            End Try
        End If
    End Sub

    Private Sub btnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetour.Click
        frmListeEsp.lstEsp.Items.Clear() ' Init liste par défaut
        Dim i As Integer
        Dim j As Integer
        For i = 0 To lstListEsp.Items.Count - 1 ' Redéfinir liste par défaut
            frmListeEsp.lstEsp.Items.Add(lstListEsp.Items.Item(i))
        Next
        Dim strTab() As String
        ' With an empty list Count - 1 is -1, which gives a zero-length array, so the loops below
        ' do nothing.
        ReDim strTab(frmListeEsp.lstEsp.Items.Count - 1) ' Nombre d'éléments de la  listEsp par défaut
        Dim strTabMax1() As String
        ReDim strTabMax1(frmListeEsp.lstEsp.Items.Count - 1)
        For i = 0 To frmListeEsp.lstEsp.Items.Count - 1
            strTab(i) = CStr(frmListeEsp.lstEsp.Items(i)) ' Remplissage du tableau 
            strTabMax1(i) = ""
        Next
        ' The target list is emptied only after its items are copied into strTab, then refilled in
        ' sorted order.
        frmListeEsp.lstEsp.Items.Clear() ' Nettoyage
        Dim strTemp2 As String
        ' Selection-style sort, case-insensitive: whenever strTab(i) sorts before a later entry
        ' they swap, so each slot i ends up holding the largest remaining string. The array ends
        ' in descending order, e.g. {"b","A","c"} becomes {"c","b","A"}.
        For i = LBound(strTab) To UBound(strTab)
            For j = LBound(strTab) To UBound(strTab)
                If (j >= i) Then ' comparer uniquement les chaine "Suivante" dans le cadre du tableau
                    If (StrComp(strTab(i), strTab(j), CompareMethod.Text) = -1) Then  ' Fonction de classement des strings par ordre alpha
                        strTemp2 = strTab(i)
                        strTab(i) = strTab(j)
                        strTab(j) = strTemp2
                    End If
                End If
            Next
        Next
        ' Adding from the last index back turns the descending array into ascending order, e.g. A,
        ' b, c.
        For i = UBound(strTab) To LBound(strTab) Step -1
            frmListeEsp.lstEsp.Items.Add(strTab(i))
        Next i

        Me.Hide()
        FormMain.Show()
    End Sub

End Class
End Namespace
