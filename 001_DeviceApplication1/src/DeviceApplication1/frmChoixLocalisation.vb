' Lets the user pick how observations are located: single-point observation opens frmLocalisation,
' while site follow-up copies the sites from frmChoixListe into frmZoneLieu, sorts them by name
' and shows that form. Option Compare Text sets how strings are compared in this file, which
' governs the sort order. Loading preselects the single-point option.
Option Compare Text
Namespace DeviceApplication1
Public Class frmChoixLocalisation

    Private Sub btnSuivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuivant.Click
        If rb_ObserPonct.Checked = True Then
            frmLocalisation.Show()

        End If

        If rb_SuiviSite.Checked = True Then
            ' The site list is rebuilt from scratch on each click, so pressing Next again does not
            ' add the same sites twice.
            frmZoneLieu.lstSite.Items.Clear()
            For i As Integer = 0 To frmChoixListe.lstSite.Items.Count - 1
                'insérer les sites dans lst_site de "frmZonelieu"
                frmZoneLieu.lstSite.Items.Add(frmChoixListe.lstSite.Items(i))
            Next
            'Tri à bulles des sites 
            Dim p, Q As Integer
            ' Sized Count - 1, so an empty site list gives zero-length arrays and every loop below
            ' is skipped.
            Dim Tableau_sites(frmZoneLieu.lstSite.Items.Count - 1) As String
            Dim OIS(frmZoneLieu.lstSite.Items.Count - 1) As String

            'insertion des sites dans un tableau
            For i As Integer = 0 To frmZoneLieu.lstSite.Items.Count - 1
                Tableau_sites(i) = frmZoneLieu.lstSite.Items(i)
                OIS(i) = ""
            Next
            'Vider frmZoneLieu après insertion dans un tableau
            frmZoneLieu.lstSite.Items.Clear()
            'trier

            For p = LBound(Tableau_sites) To UBound(Tableau_sites)
                ' Each pass moves the largest remaining name into position p, giving descending
                ' order; e.g. b,a,c becomes c,a,b after p=0 and c,b,a after p=1.
                For Q = LBound(Tableau_sites) To UBound(Tableau_sites)
                    If Q >= p Then
                        If StrComp(Tableau_sites(p), Tableau_sites(Q)) = -1 Then
                            Dim temp As String
                            temp = Tableau_sites(p)
                            Tableau_sites(p) = Tableau_sites(Q)
                            Tableau_sites(Q) = temp
                        End If
                    End If
                Next
            Next
            'fin du tri à bulles

            For i As Integer = UBound(Tableau_sites) To LBound(Tableau_sites) Step -1
                ' Adding from the last index back reverses the descending array, so the list ends
                ' up ascending (c,b,a is added as a,b,c).
                frmZoneLieu.lstSite.Items.Add(Tableau_sites(i))
            Next
            frmZoneLieu.Show()
        End If


    End Sub

    Private Sub btnMenu_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMenu.Click
        FormMain.Show()
        Me.Hide()
    End Sub

    Private Sub frmChoixLocalisation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With this preselected, Next opens frmLocalisation unless the user switches to site
        ' follow-up.
        rb_ObserPonct.Checked = True
    End Sub
End Class
End Namespace
