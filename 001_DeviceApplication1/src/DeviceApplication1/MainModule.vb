' Holds the state shared across the application and the entry point that starts it. The shared
' state includes GPS open flags, the culture's decimal separator, the photo folder and the shared
' protocol, position and image-list objects. Main shows a splash screen for about three seconds,
' then hands control to FormMain's message loop. If an exception escapes that loop, it attempts an
' emergency save of the day's GPX track and of the observations, then reports the fatal error.
Namespace DeviceApplication1
Module MainModule

    Public m_isFormGPSOpen As Boolean = False
    Public m_strGpsDeviceIsOpen As Boolean = False
    Public m_isGpsInterpreteurOpen As Boolean = False
    'le séparateur de chiffre décimal
    Public SeparateurDecimal As String = System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
    Public geoPictureDossier As String = "/My Documents/Photos_Georef/"

    Public oProtocole As ClsProtocole

    Public oCurrentGpsPosition As ClsGpsPosition

    Public oCurrentListImg As ClsListImageProperties

    ''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Main : Point d'entrée du module Pocket eReleve
    ''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub Main()
        Try

            System.Windows.Forms.Application.DoEvents()

            'Chargement du Form splash
            Dim frmFond As New FormSplash
            frmFond.Show()
            ' The loop below is a busy wait that keeps pumping messages so the splash stays
            ' painted; it holds the thread for the full three seconds.
            Dim dTimeStart As DateTime = Now
            'Afficher pendant 3 secondes
            While Now.Subtract(dTimeStart).TotalSeconds < 3
                System.Windows.Forms.Application.DoEvents()
            End While
            frmFond.Hide()
            frmFond.Close()
            'displays main form
            System.Windows.Forms.Application.Run(FormMain)

        Catch ex As Exception
            '' sauvevarde des fichiers en cours... 
            ' Sauvegarde du GPX
            Try
                ' The name follows the TrackGPS_yyMMdd.gpx pattern, the same daily file that
                ' frmUtilityTracks deletes after a manual save.
                SaveTrack(FormMain.NSDossier & "TrackGPS_" & Now.ToString("yyMMdd") & ".gpx", FormMain.NSDossier, True)
            Catch eex As Exception
                MsgBox(eex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé")
            End Try
            'Sauvegarde des observations 
            Try
                ' Each save has its own Try, so a failed track save still lets the observations be
                ' written.
                SaveObservation(FormMain.NSDossier, FormMain.oListObs)
            Catch eex As Exception
                MsgBox(eex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé")
            End Try
            MsgBox("Erreur fatale : " & ex.Message, MsgBoxStyle.Critical, "Pocket eReleve")
        End Try

        'remet le display en mode initial
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

End Module
End Namespace
