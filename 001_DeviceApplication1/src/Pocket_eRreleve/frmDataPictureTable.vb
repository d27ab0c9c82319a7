' Lists picture records in a grid and lets the user open the selected record's image. The first
' column of the current row names a file under geoPictureDossier; it is loaded as a bitmap and
' handed to frmDataPictureShow. The other buttons show another form and hide this one.
Option Explicit On 
Namespace Pocket_eRreleve
Public Class frmDataPictureTable
    Public mdatasource As New DataTable
    Private rm As New Resources.ResourceManager(GetType(frmDataObsTable))

    Public Property odatasource() As DataTable
        Get
            Return (mdatasource)
        End Get
        Set(ByVal Value As DataTable)
            ' Assigning through this property rebinds the grid, whereas writing mdatasource
            ' directly leaves the grid showing the old table.
            mdatasource = Value
            dgGrid2.DataSource = mdatasource
        End Set
    End Property

    Private Sub Suivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtcNavSuivant.Click
    End Sub

    Private Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click
        FormMain.Show()
        Me.Hide()
    End Sub

    Sub LoadTable(ByRef oListObs As ClsListObservations)

    End Sub

    Private Sub btnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetour.Click
        frmDataChoix.Show()
        Me.Hide()
    End Sub

    Private Sub BtnShowCurrentImg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShowCurrentImg.Click
        Dim NomImg As String
        Dim Imgi As Image
        Dim curRow As Integer
        Try
            NomImg = ""
            curRow = Me.dgGrid2.CurrentCell.RowNumber
            If Me.dgGrid2.VisibleRowCount > 0 Then
                NomImg = Me.dgGrid2.Item(curRow, 0).ToString
                ' The path is plain concatenation, so geoPictureDossier must end with a path
                ' separator.
                Imgi = New Bitmap(geoPictureDossier & NomImg)
                ' The new image is assigned before the old one is disposed, so the picture box
                ' never holds a disposed image.
                Dim oldImg As Image = frmDataPictureShow.ImgGeo.Image
                frmDataPictureShow.ImgGeo.Image = Imgi
                If oldImg IsNot Nothing Then oldImg.Dispose()
                frmDataPictureShow.Show()
                Me.Hide()
            Else
                MsgBox(My.Resources.Images.Resources.alertNoData, MsgBoxStyle.ApplicationModal + MsgBoxStyle.Information, "Pocket eReleve")
            End If
        Catch ex As Exception
            ' Any failure, such as a missing file, only shows a message, and this form stays
            ' visible.
            MsgBox(ex.Message, MsgBoxStyle.ApplicationModal + MsgBoxStyle.Critical, "Pocket eReleve")
        End Try
    End Sub
End Class
End Namespace
