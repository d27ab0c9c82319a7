' Tapping the picture takes a geo-referenced photo, writes its properties to a sidecar file and
' adds them to the shared image list. The click handler records the time before capture, so the
' saved date is the click time. Any exception during capture or saving is shown in a message box.
Namespace Pocket_eRreleve
Public Class CtlFieldPhoto
    Dim strNomFichier As String = ""
    Dim Url As String
    Dim proprietes As ClsImageProperties
    Dim dateCourante As DateTime
    Dim strNomFichier2 As String
    Dim result As Boolean

    Private Sub PctPhoto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PctPhoto.Click
        dateCourante = System.DateTime.Now
        prise_photo()

    End Sub

    Private Sub prise_photo()

        Try
            strNomFichier = ClsFunctions.PrendrePhotoGeoref()
            ' The literal string "Null" marks a cancelled capture, so nothing is saved.
            If strNomFichier = "Null" Then
                MsgBox(My.Resources.Images.Resources.imageCaptureCanceled, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Pocket eRelevé")
                Exit Sub
            End If
            ' Dropping the last four characters turns "IMG01.jpg" into "IMG01", which gives a
            ' sidecar named "IMG01_ref.nsml".
            strNomFichier2 = strNomFichier.Substring(0, strNomFichier.Length - 4)
            Url = MainModule.geoPictureDossier & strNomFichier2 & "_ref.nsml"
            ' The position values are the rounded readings of the current GPS position, taken when
            ' the photo returns.
            proprietes = New ClsImageProperties(dateCourante, "", MainModule.oCurrentGpsPosition.roundLongitude, MainModule.oCurrentGpsPosition.roundLatitude, MainModule.oCurrentGpsPosition.roundAltitude, MainModule.oCurrentGpsPosition.roundPrecisionH, "", strNomFichier)
            result = proprietes.Save(Url)
            MainModule.oCurrentListImg.AddOneObjectImg(proprietes)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Pocket eRelevé")
        End Try

    End Sub
End Class
End Namespace
