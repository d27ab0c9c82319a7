' A serial-port GPS reader form: the user picks a port, opens it at 9600 baud 8N1, and incoming
' text is split into NMEA sentences whose checksums are verified. Each valid sentence is shown in
' a rolling list. $GPGGA sentences are decoded into decimal-degree latitude and longitude,
' altitude and DOP. Because DataReceived runs off the UI thread, both the list update and the
' display of the decoded fix are marshalled through BeginInvoke delegates.
Namespace DeviceApplication1
Public Class LecteurGPS

  Private Sub LST_Ports_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LST_Ports.SelectedIndexChanged
    BOU_Ouvrir.Enabled = LST_Ports.SelectedIndex > -1
  End Sub

  Private Sub BOU_Ouvrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BOU_Ouvrir.Click

    If (LST_Ports.SelectedIndex = -1) Then
      BOU_Ouvrir.Enabled = False
      Exit Sub
    End If

    ' PortName cannot be changed while the port is open, so any previous session is closed before
    ' reconfiguring.
    If (SP_GPS.IsOpen = True) Then SP_GPS.Close()

    With SP_GPS
      .PortName = LST_Ports.SelectedItem.ToString
      .BaudRate = 9600
      .Parity = IO.Ports.Parity.None
      .DataBits = 8
      .StopBits = IO.Ports.StopBits.One
      ' A threshold of one raises DataReceived as soon as any byte arrives; partial sentences are
      ' reassembled in the handler.
      .ReceivedBytesThreshold = 1
    End With

    Try
      SP_GPS.Open()
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé") 'Erreur lors de l'ouverture du port.
      ' Clearing the selection fires SelectedIndexChanged, which disables the Open button until
      ' another port is chosen.
      LST_Ports.SelectedIndex = -1
      Exit Sub
    End Try

    BOU_Ouvrir.Enabled = False
    BOU_Fermer.Enabled = True
    LST_Ports.Enabled = True
  End Sub

  Private Sub BOU_Fermer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BOU_Fermer.Click
    If (SP_GPS.IsOpen = True) Then SP_GPS.Close()

    LST_Ports.Enabled = True
    BOU_Ouvrir.Enabled = LST_Ports.SelectedIndex > -1
  End Sub

  ''' <summary>
  ''' Returns True only for "$...*hh" where hh is the uppercase hex XOR of every character between
  ''' "$" and "*". For example, "$AB*03" gives 65 Xor 66 = 3, padded to "03", which matches.
  ''' </summary>
  Private Function TesterTrame(ByVal wTrame As String) As Boolean

    If wTrame = "" Then Return False
    If wTrame.Chars(0) <> "$"c Then Return False
    If wTrame.Substring(wTrame.Length - 3, 1) <> "*" Then Return False

    Dim wChecksum As Integer
    ' The loop stops at Length - 4, skipping the "*" and the two checksum digits.
    For i As Integer = 1 To wTrame.Length - 4
      wChecksum = wChecksum Xor Asc(wTrame.Chars(i))
    Next

    Dim wChecksumHex As String = Hex(wChecksum)
    If wChecksumHex.Length < 2 Then wChecksumHex = "0" & wChecksumHex

    If wChecksumHex <> wTrame.Substring(wTrame.Length - 2, 2) Then
      Return False
    End If

    Return True
  End Function


  Private Delegate Sub DelegateAjouterTrame(ByVal wTrame As String)
  Private pAjouterTrame As DelegateAjouterTrame = AddressOf AjouterTrame

  Private Sub AjouterTrame(ByVal wTrame As String)
    ' Drops the "*hh" checksum suffix before display.
    Dim iPosCRLF As Integer = wTrame.IndexOf("*"c)
    If iPosCRLF > -1 Then wTrame = wTrame.Substring(0, iPosCRLF)
    Dim wIndex As String = LST_Trames.Items.Add(wTrame)

    LST_Trames.SelectedIndex = wIndex

    ' Keeps only the 50 newest sentences by discarding the oldest first.
    While LST_Trames.Items.Count > 50
      LST_Trames.Items.RemoveAt(0)
    End While
  End Sub

  Public StrT As String
  Private Sub SP_GPS_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SP_GPS.DataReceived

    ' Static, so any incomplete sentence left after one event is kept and completed by the next.
    Static wBuffer As String = " "

    Dim wSize As Integer = SP_GPS.BytesToRead
    Dim wTabOctets(wSize) As Char
    Dim wNbLus As Integer = SP_GPS.Read(wTabOctets, 0, wSize)

    wBuffer += New String(wTabOctets, 0, wNbLus)

    While True

      ' Each pass extracts one CRLF-terminated sentence; text after the last CRLF stays buffered.
      Dim iPosCRLF As Integer = wBuffer.IndexOf(ControlChars.CrLf)
      If iPosCRLF > -1 Then

        Dim wTrame As String = wBuffer.Substring(0, iPosCRLF)
        wBuffer = wBuffer.Substring(iPosCRLF + ControlChars.CrLf.Length)

        If TesterTrame(wTrame) Then
          ' DataReceived runs on a worker thread, so list updates go through BeginInvoke to the UI
          ' thread.
          Me.BeginInvoke(pAjouterTrame, wTrame)
          If wTrame.Substring(0, 7) = "$GPGGA," Then
            DecoderTrameGPGGA(wTrame)
          End If
        End If

      Else
        Exit While
      End If
    End While

  End Sub

  Private Delegate Sub DelegateAfficherGPGGA(ByVal wLatitude As String, ByVal wLongitude As String, ByVal wDop As String, ByVal wAltitude As String)
  Private pAfficherGPGGA As DelegateAfficherGPGGA = AddressOf AfficherGPGGA

  Private Sub AfficherGPGGA(ByVal wLatitude As String, ByVal wLongitude As String, ByVal wDop As String, ByVal wAltitude As String)

    ' With no fix data, the fields are cleared, and the warning label toggles visibility on every
    ' call, so it blinks while such sentences keep arriving.
    If wDop = "" Or False Then
      TXT_Latitude.Text = ""
      TXT_Longitude.Text = ""
      TXT_Dop.Text = ""
      ProgressBar.Value = 1
      lblSécurité.BackColor = Color.Gray
      lblSécurité.Text = "Ambiguité"
      lblSécurité.Visible = Not lblSécurité.Visible
      Exit Sub
    End If

    TXT_Latitude.Text = wLatitude
    TXT_Longitude.Text = wLongitude
    TXT_Dop.Text = wDop
    TXT_Altitude.Text = wAltitude

    wDop = Replace(wDop, ".", ",")

    ' The bar falls by 2 per DOP unit and is clamped to its range; a DOP of 3 gives 94.
    ProgressBar.Value = Math.Max(ProgressBar.Minimum, Math.Min(ProgressBar.Maximum, 100 - 2 * CInt(wDop)))

    lblSécurité.Text = "Réception de données"
    lblSécurité.BackColor = Color.LightGray

    If TXT_Latitude.Text = "0" Then
      lblSécurité.Text = "Ambiguité"
      lblSécurité.Visible = Not lblSécurité.Visible
    End If

    ' Only positions with DOP under 50 are added to the track, as GPX trkpt elements with dot
    ' decimals restored.
    If CDbl(wDop) < 50 Then
      wLatitude = Replace(wLatitude, ",", ".")
      wLongitude = Replace(wLongitude, ",", ".")
      wAltitude = Replace(wAltitude, ",", ".")

      Dim StrT As String = "<trkpt lat=""" & wLatitude & """  lon=""" & wLongitude & """ > " & vbNewLine & "<ele>" & wAltitude & "</ele>" & vbNewLine & "</trkpt>" & vbNewLine

      lb_Track.Items.Add(StrT)
    End If

  End Sub

  Private Sub DecoderTrameGPGGA(ByVal wTrame As String)

    Dim wLatitude As String = ""
    Dim wLongitude As String = ""
    Dim wAltitude As String = ""
    Dim wDop As String = ""
    Dim wTabInfos() As String = wTrame.Split(","c)
    ' At least 15 comma-separated fields are required; fewer throws on the receiving thread.
    If wTabInfos.Length() < 15 Then Throw New ArgumentException
    If wTabInfos(0) <> "$GPGGA" Then Throw New ArgumentException

    ' Field 6 is the fix quality; unless it is 1 or 2, all four values stay empty.
    If wTabInfos(6) = "1" Or wTabInfos(6) = "2" Then

      ' Dots become commas so that CDbl, which parses with the current culture, reads them where
      ' the comma is the decimal separator.
      wTabInfos(2) = Replace(wTabInfos(2), ".", ",")
      wTabInfos(4) = Replace(wTabInfos(4), ".", ",")

      If wTabInfos(2) <> "" And wTabInfos(4) <> "" Then
        'Décodage de la latitude et de la longitude

        If wTabInfos(3) = "S" Then
          ' The first two digits are degrees and the rest are minutes. For "4807,038" that is 48 +
          ' 7.038/60 ≈ 48.1173. The & binds after +, so the sign is prefixed to the finished sum.
          wLatitude = "-" & CDbl(wTabInfos(2).Substring(0, 2)) + CDbl(wTabInfos(2).Substring(2)) / 60
        Else
          wLatitude = CDbl(wTabInfos(2).Substring(0, 2)) + CDbl(wTabInfos(2).Substring(2)) / 60
        End If

        If wTabInfos(5) = "W" Then
          ' Longitude has three degree digits instead of two.
          wLongitude = "-" & CDbl(wTabInfos(4).Substring(0, 3)) + CDbl(wTabInfos(4).Substring(3)) / 60
        Else
          wLongitude = CDbl(wTabInfos(4).Substring(0, 3)) + CDbl(wTabInfos(4).Substring(3)) / 60
        End If

      End If

      'Décodage de l'altitude et du DOP

      wAltitude = Replace(wTabInfos(8), ".", ",")
      wDop = Replace(wTabInfos(9), ".", ",")
    End If

    Me.BeginInvoke(pAfficherGPGGA, wLatitude, wLongitude, wAltitude, wDop)
  End Sub
  Private Sub btnMenu3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu3.Click
    ' Records the chosen port in ListBox1 before handing control back to FormMain.
    If Me.LST_Ports.SelectedIndex > -1 Then Me.ListBox1.Items.Add(Me.LST_Ports.SelectedItem)
    Me.Hide()
    FormMain.Show()
  End Sub
End Class
End Namespace
