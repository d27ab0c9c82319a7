' Lists pictures in a grid and opens the selected one in frmDataPictureShow. Setting odatasource
' stores the table and rebinds dgGrid2. The show button takes the file name from the current row,
' loads it from geoPictureDossier and puts it into the viewer.
Imports System.Resources


Namespace DeviceApplication1
Public Class frmDataPictureTable

    Public mdatasource As New DataTable()

    Public Property odatasource() As DataTable

        Get
            Return mdatasource
        End Get
        Set(ByVal Value As DataTable)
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

    ''' <summary>
    ''' Resources are looked up under frmDataObsTable's type, not this form's.
    ''' </summary>
    Private rm As New ResourceManager(GetType(frmDataObsTable))
    

    Private Sub btnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetour.Click
        frmDataChoix.Show()
        Me.Hide()
    End Sub

    Private Sub BtnShowCurrentImg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShowCurrentImg.Click
        Dim IMG As Image
        Dim NumLigne As Integer
        Dim NomImg As String
        Try
            NomImg = ""
            NumLigne = dgGrid2.CurrentCell.RowNumber
            ' Column 0 holds the bare file name; it is joined to geoPictureDossier with no
            ' separator added.
            NomImg = (dgGrid2.Item(NumLigne, 0)).ToString
            IMG = New Bitmap(geoPictureDossier & NomImg)
            Dim OldImg As Image = frmDataPictureShow.ImgGeo.Image
            frmDataPictureShow.ImgGeo.Image = IMG
            ' Disposing the replaced bitmap frees its memory and file handle; the check keeps the
            ' newly assigned image from being disposed.
            If OldImg IsNot Nothing AndAlso OldImg IsNot IMG Then OldImg.Dispose()
            frmDataPictureShow.Show()
            Me.Hide()
        Catch ex As Exception
            ' If the row, file or image fails, the error is shown and this form stays visible,
            ' since Hide has not yet run.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Pocket eReleve")
        End Try

    End Sub
End Class
End Namespace
