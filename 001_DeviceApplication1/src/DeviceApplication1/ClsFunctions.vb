' Helpers shared by the forms: typed reads from XML nodes, export of the image list and the
' station/observation list to DataTables, conversion of observation XML (RELEVES/RELEVE with
' WHERE, WHEN, WHO and WHAT children) into KML, CSV or GPX text, parsing of degree-minute-second
' strings, and camera capture into numbered files. The three XML exports share one pattern. Each
' loads the string into an XmlDocument, walks every /RELEVES/RELEVE node and reads each value as
' Item(0) of a relative XPath, so a missing node throws and the error is rewrapped with a French
' message. The photo functions create their folder with CreerDossier, pick a free file name by
' counting files, show the camera dialog and return that name.
Imports System.IO
Imports System.Text
Imports System.Xml
Namespace DeviceApplication1
Module ClsFunctions
    ''' <summary>
    ''' Returns the first matching node's text with every "." replaced by SeparateurDecimal,
    ''' converted implicitly to Double. Empty text gives Nothing. Any exception (no match, so
    ''' Item(0) is Nothing, or text that does not convert) is swallowed, and the function falls off
    ''' the end, which also returns Nothing.
    ''' </summary>
    Public Function GetNodeTypeDouble(ByRef xmld As XmlDocument, ByVal node As String) As Nullable(Of Double)
        Try
            Dim strValue As String = xmld.SelectNodes(node).Item(0).InnerText
            If strValue = "" Then Return Nothing Else Return ChangeDecimalSeparator(strValue, ".", SeparateurDecimal)
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Same lookup as GetNodeTypeDouble, but the text is converted implicitly to Integer, so
    ''' fractional text is rounded by the VB conversion rather than rejected. No match, empty text
    ''' or a failed conversion all yield Nothing.
    ''' </summary>
    Public Function GetNodeTypeInteger(ByRef xmld As XmlDocument, ByVal node As String) As Nullable(Of Integer)
        Try
            Dim strValue As String = xmld.SelectNodes(node).Item(0).InnerText
            If strValue = "" Then Return Nothing Else Return ChangeDecimalSeparator(strValue, ".", SeparateurDecimal)
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Plain substitution of every smotifIn by smotifOut. An empty sval returns before Replace, and
    ''' errors are rethrown as a new Exception carrying only the original message.
    ''' </summary>
    Public Function ChangeDecimalSeparator(ByVal sval As String, ByVal smotifIn As String, ByVal smotifOut As String) As String
        Try
            If sval = "" Then Return sval Else Return Replace(sval, smotifIn, smotifOut)
        Catch ex As Exception
            Throw (New Exception(ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Builds one row per entry of oCurrentListImg.lstImg, in list order. Columns are added by name
    ''' only, so they hold text, and rows are filled by index, so the Item numbers below must follow
    ''' this Add order. An empty list gives a table with headers and no rows.
    ''' </summary>
    Public Function ExportListPictureToDataTable() As DataTable
        Try
            Dim lstTable As New DataTable
            lstTable.Columns.Add("url")
            lstTable.Columns.Add("Date")
            lstTable.Columns.Add("Lon.")
            lstTable.Columns.Add("Lat.")
            lstTable.Columns.Add("Alt.")
            lstTable.Columns.Add("Accuracy")
            lstTable.Columns.Add("Commentaires")
            lstTable.Columns.Add("Wpt")

            For Each un_img As ClsImageProperties In oCurrentListImg.lstImg
                Dim un_row As DataRow = lstTable.NewRow
                un_row.Item(0) = un_img.imgUrl
                un_row.Item(1) = un_img.Whendate
                un_row.Item(2) = un_img.WhereLon
                un_row.Item(3) = un_img.WhereLat
                un_row.Item(4) = un_img.WhereAlt
                un_row.Item(5) = un_img.WhereAccuracy
                un_row.Item(6) = un_img.WhereComments
                un_row.Item(7) = un_img.WhereName
                lstTable.Rows.Add(un_row)
            Next
            Return lstTable
        Catch ex As Exception
            Throw (New Exception("Impossible de générer la table des images: " + ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' Each observation in a station's WhatLst becomes one row that repeats the station's date,
    ''' waypoint, coordinates, site, comments and fieldworkers, so a station without observations
    ''' contributes no row. Item indexes must follow the column Add order above.
    ''' </summary>
    Public Function ExportListObsToDataTable() As DataTable
        Try
            Dim lstTable As New DataTable
            lstTable.Columns.Add("Date")
            lstTable.Columns.Add("Taxon")
            lstTable.Columns.Add("Nom_Protocole")
            lstTable.Columns.Add("Champ_1")
            lstTable.Columns.Add("TypeCh1")
            lstTable.Columns.Add("Unite1")
            lstTable.Columns.Add("Valeur1")
            lstTable.Columns.Add("Champ_2")
            lstTable.Columns.Add("TypeCh2")
            lstTable.Columns.Add("Unite2")
            lstTable.Columns.Add("Valeur2")
            lstTable.Columns.Add("Wpt")
            lstTable.Columns.Add("Lon.")
            lstTable.Columns.Add("Lat.")
            lstTable.Columns.Add("Alt.")
            lstTable.Columns.Add("Precision")
            lstTable.Columns.Add("Site")
            lstTable.Columns.Add("Commentaires")
            lstTable.Columns.Add("Obs1")
            lstTable.Columns.Add("Obs2")
            lstTable.Columns.Add("Nb Obs")

            For Each une_station As ClsStation In FormMain.oListObs.lstStations
                For Each une_obs As ClsObservation In une_station.WhatLst
                    Dim un_row As DataRow = lstTable.NewRow
                    un_row.Item(0) = une_station.Whendate
                    un_row.Item(1) = une_obs.WhatTaxonName
                    un_row.Item(2) = une_obs.ProtocolName
                    un_row.Item(3) = une_obs.Field1Name
                    un_row.Item(4) = une_obs.Field1Type
                    un_row.Item(5) = une_obs.Field1Unit
                    un_row.Item(6) = une_obs.Field1Value
                    un_row.Item(7) = une_obs.Field2Name
                    un_row.Item(8) = une_obs.Field2Type
                    un_row.Item(9) = une_obs.Field2Unit
                    un_row.Item(10) = une_obs.Field2Value
                    un_row.Item(11) = une_station.WhereName
                    un_row.Item(12) = une_station.WhereLon
                    un_row.Item(13) = une_station.WhereLat
                    un_row.Item(14) = une_station.WhereAlt
                    un_row.Item(15) = une_station.WhereAccuracy
                    un_row.Item(16) = une_station.WhereSiteName
                    un_row.Item(17) = une_station.WhereComments
                    un_row.Item(18) = une_station.WhoFW1Name
                    un_row.Item(19) = une_station.WhoFW2Name
                    un_row.Item(20) = une_station.WhoFWNb
                    lstTable.Rows.Add(un_row)
                Next
            Next
            Return lstTable
        Catch ex As Exception
            Throw (New Exception("Impossible de générer la table des observations: " + ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' Produces one Placemark per RELEVE with name, description, TimeStamp and Point. Every read
    ''' takes Item(0). A RELEVE lacking NAME, a TAXON_NAME, either fieldworker name, DATE,
    ''' LONGITUDE, LATITUDE or ELEVATION therefore makes the whole export fail rather than skip that
    ''' record.
    ''' </summary>
    Public Function ExportObsXMLToKML(ByVal sObsXML As String) As String
        Dim sw As New StringWriter()
        Dim settings As New XmlWriterSettings()
        Try
            Dim xmld As New System.Xml.XmlDocument()
            Dim srme As New StringReader(sObsXML)
            xmld.Load(srme)
            settings.Indent = True
            settings.NewLineOnAttributes = True
            settings.Encoding = New UTF8Encoding(False)

            ' The writer fills the StringWriter, whose text is read only after Flush. The XML
            ' declaration is written by hand as a processing instruction named xml.
            Dim writer As XmlWriter = XmlWriter.Create(sw, settings)
            writer.WriteProcessingInstruction("xml", "version=""1.0"" encoding=""utf-8"" standalone=""no"" ")
            writer.WriteStartElement("kml", "http://www.opengis.net/kml/2.2")
            writer.WriteStartElement("Document")

            Dim myNoeuds As XmlNodeList = xmld.SelectNodes("/RELEVES/RELEVE")
            For Each Noeud As XmlNode In myNoeuds
                writer.WriteStartElement("Placemark")
                writer.WriteElementString("name", Noeud.SelectNodes("./WHERE/NAME").Item(0).InnerText)
                ' Each taxon is prefixed with "; " and the first two characters are cut
                ' afterwards: taxa A and B give "; A; B" (6 characters), and Right(…, 4) keeps "A;
                ' B".
                Dim strTaxonList As String = ""
                Dim myTaxonNodes As XmlNodeList = Noeud.SelectNodes("./WHAT")
                For Each TaxonNode As XmlNode In myTaxonNodes
                    strTaxonList = strTaxonList + "; " + TaxonNode.SelectNodes("./TAXON/TAXON_NAME").Item(0).InnerText
                Next
                If Not strTaxonList = "" Then
                    strTaxonList = Microsoft.VisualBasic.Right(strTaxonList, strTaxonList.Length - 2)
                    strTaxonList = "Espece(s) : " + strTaxonList + Chr(13) + Chr(10)
                End If
                ' The observers line is always added, so with no WHAT nodes the description holds
                ' only fieldworker 1 and 2 joined by ";" and ended with CRLF.
                strTaxonList = strTaxonList + "Observateurs : " + Noeud.SelectNodes("./WHO/FIELDWORKER1_NAME").Item(0).InnerText + ";"
                strTaxonList = strTaxonList + Noeud.SelectNodes("./WHO/FIELDWORKER2_NAME").Item(0).InnerText + Chr(13) + Chr(10)
                writer.WriteElementString("description", strTaxonList)
                writer.WriteStartElement("TimeStamp")
                ' DATE is converted to Date by VB's culture-dependent implicit conversion. "s"
                ' gives yyyy-MM-ddTHH:mm:ss, and "Z" is appended to that value as read, with no
                ' time-zone conversion.
                Dim datObs As Date = Noeud.SelectNodes("./WHEN/DATE").Item(0).InnerText
                writer.WriteElementString("when", datObs.ToString("s") + "Z")

                ' Closes TimeStamp. The two later WriteEndElement calls close Point and then
                ' Placemark, so new Placemark children must be written before the last one.
                writer.WriteEndElement()
                writer.WriteStartElement("Point")
                writer.WriteElementString("coordinates", Noeud.SelectNodes("./WHERE/LONGITUDE").Item(0).InnerText + "," + Noeud.SelectNodes("./WHERE/LATITUDE").Item(0).InnerText + "," + Noeud.SelectNodes("./WHERE/ELEVATION").Item(0).InnerText)

                writer.WriteEndElement()
                writer.WriteEndElement()
            Next
            writer.WriteEndElement()
            writer.WriteEndDocument()
            writer.Flush()
            Return sw.ToString()
        Catch ex As Exception
            Throw New Exception("Impossible de générer le fichier KML: " + ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Writes a header whose two protocol titles come from oProtocole, then one line per WHAT of
    ''' each RELEVE. A record with three taxa yields three lines that repeat its date, place, site
    ''' and fieldworkers. Values are raw node text separated by ";", and lines end with CRLF.
    ''' </summary>
    Public Function ExportObsXMLToCSV(ByVal sObsXML As String) As String
        Dim sCSV As String = ""
        Try
            Dim xmld As New System.Xml.XmlDocument()
            Dim srme As New System.IO.StringReader(sObsXML)
            xmld.Load(srme)
            ' The header has 21 columns and each data line writes 21 values in the same order, so
            ' a new column means changing both.
            sCSV = "date; wpt; lat; lon; ele; " + _
                "id taxon; taxon; ident_quality; picture; " + oProtocole.strProtField1Name + "; " + oProtocole.strProtField2Name + "; accuracy; dop; comments; " + _
                "id site; site; id Field Worker 1; Field Worker 1 ; id Field Worker 2; Field Worker 2; Nb FW  " + Chr(13) + Chr(10)
            Dim myNoeuds As XmlNodeList = xmld.SelectNodes("/RELEVES/RELEVE")
            For Each Noeud As XmlNode In myNoeuds
                Dim myTaxonNodes As XmlNodeList = Noeud.SelectNodes("./WHAT")
                For Each TaxonNode As XmlNode In myTaxonNodes
                    sCSV = sCSV + Noeud.SelectNodes("./WHEN/DATE").Item(0).InnerText + ";"
                    sCSV = sCSV + Noeud.SelectNodes("./WHERE/NAME").Item(0).InnerText + ";"
                    sCSV = sCSV + Noeud.SelectNodes("./WHERE/LATITUDE").Item(0).InnerText + ";"
                    sCSV = sCSV + Noeud.SelectNodes("./WHERE/LONGITUDE").Item(0).InnerText + ";"
                    sCSV = sCSV + Noeud.SelectNodes("./WHERE/ELEVATION").Item(0).InnerText + ";"
                    sCSV = sCSV + TaxonNode.SelectNodes("./TAXON/TAXON_ID").Item(0).InnerText + ";"
                    sCSV = sCSV + TaxonNode.SelectNodes("./TAXON/TAXON_NAME").Item(0).InnerText + ";"
                    sCSV = sCSV + TaxonNode.SelectNodes("./TAXON/QUALITY").Item(0).InnerText + ";"
                    sCSV = sCSV + TaxonNode.SelectNodes("./TAXON/PHOTO").Item(0).InnerText + ";"
                    ' The two protocol values are the first and second OBSERVATION/VALUE under
                    ' this WHAT. With fewer than two, Item(1) is Nothing and the export fails.
                    sCSV = sCSV + TaxonNode.SelectNodes("./OBSERVATIONS/OBSERVATION/VALUE").Item(0).InnerText + ";"
                    sCSV = sCSV + TaxonNode.SelectNodes("./OBSERVATIONS/OBSERVATION/VALUE").Item(1).InnerText + ";"
                    sCSV = sCSV + Noeud.SelectNodes("./WHERE/ACCURACY").Item(0).InnerText + ";"
                    sCSV = sCSV + Noeud.SelectNodes("./WHERE/DOP").Item(0).InnerText + ";"
                    sCSV = sCSV + Noeud.SelectNodes("./WHERE/COMMENTS").Item(0).InnerText + ";"
                    sCSV = sCSV + Noeud.SelectNodes("./WHERE/SITE_ID").Item(0).InnerText + ";"
                    sCSV = sCSV + Noeud.SelectNodes("./WHERE/SITE_NAME").Item(0).InnerText + ";"
                    sCSV = sCSV + Noeud.SelectNodes("./WHO/FIELDWORKER1_ID").Item(0).InnerText + ";"
                    sCSV = sCSV + Noeud.SelectNodes("./WHO/FIELDWORKER1_NAME").Item(0).InnerText + ";"
                    sCSV = sCSV + Noeud.SelectNodes("./WHO/FIELDWORKER2_ID").Item(0).InnerText + ";"
                    sCSV = sCSV + Noeud.SelectNodes("./WHO/FIELDWORKER2_NAME").Item(0).InnerText + ";"
                    ' The fieldworker count comes from the NB attribute of WHO, and this last
                    ' value ends the line with CRLF instead of ";".
                    sCSV = sCSV + Noeud.SelectNodes("./WHO").Item(0).Attributes.GetNamedItem("NB").Value + Chr(13) + Chr(10)
                Next
            Next
            Return sCSV
        Catch ex As Exception
            Throw New Exception("Impossible de générer le fichier CSV: " + ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Writes one wpt per RELEVE: lat and lon as attributes, then ele, time, name and a cmt with
    ''' the taxon names joined by "; ". DATE is copied as raw text, not reparsed as in the KML
    ''' export. With no WHAT nodes, cmt is empty.
    ''' </summary>
    Public Function ExportObsXMLToGPX(ByVal sObsXML As String) As String
        Dim sw As New StringWriter()
        Dim settings As New XmlWriterSettings()
        Try
            Dim xmld As New System.Xml.XmlDocument()
            Dim srme As New System.IO.StringReader(sObsXML)
            xmld.Load(srme)
            settings.Indent = True
            settings.NewLineOnAttributes = True
            settings.Encoding = New UTF8Encoding(False)

            Dim writer As XmlWriter = XmlWriter.Create(sw, settings)
            writer.WriteProcessingInstruction("xml", "version=""1.0"" encoding=""utf-8"" standalone=""no"" ")
            writer.WriteStartElement("gpx")

            Dim myNoeuds As XmlNodeList = xmld.SelectNodes("/RELEVES/RELEVE")
            For Each Noeud As XmlNode In myNoeuds
                writer.WriteStartElement("wpt")
                writer.WriteAttributeString("lat", Noeud.SelectNodes("./WHERE/LATITUDE").Item(0).InnerText)
                writer.WriteAttributeString("lon", Noeud.SelectNodes("./WHERE/LONGITUDE").Item(0).InnerText)
                writer.WriteElementString("ele", Noeud.SelectNodes("./WHERE/ELEVATION").Item(0).InnerText)
                writer.WriteElementString("time", Noeud.SelectNodes("./WHEN/DATE").Item(0).InnerText)
                writer.WriteElementString("name", Noeud.SelectNodes("./WHERE/NAME").Item(0).InnerText)


                Dim strTaxonList As String = ""
                Dim myTaxonNodes As XmlNodeList = Noeud.SelectNodes("./WHAT")
                For Each TaxonNode As XmlNode In myTaxonNodes
                    strTaxonList = strTaxonList + "; " + TaxonNode.SelectNodes("./TAXON/TAXON_NAME").Item(0).InnerText
                Next
                If Not strTaxonList = "" Then
                    strTaxonList = Microsoft.VisualBasic.Right(strTaxonList, strTaxonList.Length - 2)
                End If
                writer.WriteElementString("cmt", strTaxonList)

                writer.WriteEndElement()
            Next
            writer.WriteEndElement()
            writer.WriteEndDocument()
            writer.Flush()
            Return sw.ToString()
        Catch ex As Exception
            Throw New Exception("Impossible de générer le fichier GPS: " + ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Splits the input by position, e.g. 45°30'15,5 N. Degrees come before °, minutes lie between
    ''' ° and ', and whole seconds lie between ' and the comma. The fractional seconds stop two
    ''' characters before the end, and the last character is the hemisphere. A missing marker makes
    ''' IndexOf return -1 and Substring throw, and nothing here catches it.
    ''' </summary>
    Public Function conversionAngle(ByVal lat As String) As String
        Dim LongueurChaine As Integer
        Dim Longueur As Integer
        Dim point As Short = lat.IndexOf("°")
        Dim tiret As Short = lat.IndexOf("'")
        Dim virgule As Short = lat.IndexOf(",")
        Dim longueur1 As Short = lat.Length
        Dim strsens As String
        Dim sresult As String
        Dim mincomplet As String
        Dim strmin As String
        Dim degres As String = lat.Substring(0, point)
        Dim deglat As Double
        Dim min As String = lat.Substring(point + 1, tiret - point - 1)
        ' For 45°30'15,5 N (length 12, ° at 2, ' at 5, comma at 8) this gives degres "45", min
        ' "30", sec "15" + "," + Substring(9, 1) = "15,5" and strsens "N".
        Dim sec As String = lat.Substring(tiret + 1, virgule - tiret - 1) + "," + lat.Substring(virgule + 1, longueur1 - virgule - 3)
        strsens = lat.Substring(longueur1 - 1, 1)

        ' The strings are converted with the current culture, so the comma in sec is a decimal
        ' mark only under a culture using it. In the example, 30/60 + 15.5/3600 ≈ 0.504306.
        deglat = (min / 60) + (sec / 3600)

        ' Str uses "." and puts a leading space before positive values, so for minutes and seconds
        ' under 60 the text begins with two characters ahead of the kept digits.
        mincomplet = Str(deglat) 'variable mincomplet <-- conversion de la longitude en chaine de caractère
        Longueur = 6 'cinq décimales sinon on peut étendre la précision du calcul
        LongueurChaine = Len(mincomplet)
        ' At most 6 digits are kept. A shorter text such as " 0" (zero minutes and seconds) gives
        ' Longueur 0 and no digits.
        If LongueurChaine < Longueur + 2 Then
            Longueur = LongueurChaine - 2
        End If
        strmin = mincomplet.Substring(2, Longueur)
        sresult = degres + strmin

        ' S or W in either case makes the result negative; any other final character leaves it
        ' positive.
        If (strsens = "S") Or (strsens = "s") Or (strsens = "W") Or (strsens = "w") Then
            sresult = "-" + sresult
        End If

        sresult = Replace(sresult, ".", ",")
        ' CDbl parses the text with the current culture and the Double is assigned back to a
        ' String, so the returned text is that number reformatted.
        sresult = CDbl(sresult)

        Return sresult
    End Function
    ''' <summary>
    ''' Saves into \My Documents\Photos_e-releve\yyyy_MM_dd, proposing yyMMdd_photo_N.jpg. The
    ''' proposed name is returned whether the dialog ends with OK or not. On any exception the
    ''' dialog is disposed, an error is shown, and the literal "Null" is returned.
    ''' </summary>
    Public Function PrendrePhoto() As String
        Dim nb_photos As Short
        Dim cheminPhoto As String = "\My Documents\Photos_e-releve"
        Dim Erreur As Boolean
        Dim jour As Short
        Dim mois As Short
        Dim resultatphoto As DialogResult
        Dim Date1 As String
        Dim Date2 As String
        Dim Date4 As String
        Dim Date3 As String
        Dim SousDossierPhoto As String
        Dim NomPhoto As String
        Dim cheminSousDossier As String
        Dim boiteCamera As Microsoft.WindowsMobile.Forms.CameraCaptureDialog
        Dim cheminFichier As String
        Try
            ' CreerDossier shows its own failures and does not throw, so a folder that could not
            ' be created surfaces only when GetFiles fails and the Catch runs.
            CreerDossier(cheminPhoto)
            'nommage des photos------------------- 

            Dim annee As Integer = Date.Now.Year()
            Date1 = annee.ToString
            Date2 = Date1.Substring(2, 2) '2 derniers chiffres de l'année
            mois = Date.Now.Month()
            jour = Date.Now.Day()

            If mois < 10 Then
                Date3 = "0" + CStr(mois)
            Else
                Date3 = CStr(mois)
            End If

            If jour < 10 Then
                Date4 = "0" + CStr(jour)
            Else
                Date4 = CStr(jour)
            End If

            SousDossierPhoto = Date1 + "_" + Date3 + "_" + Date4
            '---------------------------------------------------
            'vérification si dossier photos existant sinon création dossier photos

            cheminSousDossier = "\My Documents\Photos_e-releve\" + SousDossierPhoto

            CreerDossier(cheminSousDossier)
            ' recherche du nombre de photos présentes 
            nb_photos = System.IO.Directory.GetFiles(cheminSousDossier).Length
            'test de l'existence du fichier avant sauvegarde
            Erreur = True
            ' With 3 files the first candidate is _photo_4. If it exists, _photo_5, _photo_6 and
            ' so on are tried until a name is free.
            If System.IO.File.Exists(cheminSousDossier + "\" + Date2 + Date3 + Date4 + "_photo_" + CStr(nb_photos + 1) + ".jpg") = True Then
                While Erreur = True
                    nb_photos = nb_photos + 1
                    Erreur = System.IO.File.Exists(cheminSousDossier + "\" + Date2 + Date3 + Date4 + "_photo_" + CStr(nb_photos + 1) + ".jpg")
                End While
            End If

            'Déclaration du nom de la photo
            NomPhoto = Date2 + Date3 + Date4 + "_photo_" + CStr(nb_photos + 1) + ".jpg"

            'instanciation de la boite de dialogue photo
            boiteCamera = New Microsoft.WindowsMobile.Forms.CameraCaptureDialog

            'paramétrage de la boite de dialogue
            With boiteCamera
                ' The user may save elsewhere. Only FileName after OK shows where the picture
                ' went, and it is merely displayed, while the function still returns NomPhoto.
                .InitialDirectory = cheminSousDossier
                .DefaultFileName = NomPhoto
                .Mode = Microsoft.WindowsMobile.Forms.CameraCaptureMode.Still
                .Owner = frmEntryChoixTaxon
                .StillQuality = Microsoft.WindowsMobile.Forms.CameraCaptureStillQuality.High
                .Title = "Photo_e-releve"
            End With
            resultatphoto = boiteCamera.ShowDialog 'affichage de la boite


            ' s'il n'y a pas erreur lors de la prise de la photo:
            If resultatphoto = DialogResult.OK Then
                cheminFichier = boiteCamera.FileName 'recuperer le chemin de la photo
                MsgBox(My.Resources.Images.Resources.pictureMessageSaved + cheminFichier, MsgBoxStyle.Information, "Pocket eReleve") ' affichage d'un messabe donnant l'emplacement de la sauvegarde
            End If

            boiteCamera.Dispose()
            PrendrePhoto = NomPhoto


        Catch ex As Exception
            If boiteCamera IsNot Nothing Then boiteCamera.Dispose()
            MsgBox(My.Resources.Images.Resources.pictureErrorDevice, MsgBoxStyle.Critical, "Pocket eReleve")
            PrendrePhoto = "Null"
        End Try
    End Function
    ''' <summary>
    ''' Uses the single folder \My Documents\Photos_Georef with names photo_yyMMdd_K.jpg. On OK the
    ''' saved path goes to frmEntryPhotoGeoref.LblAffichage instead of a message box. Return values
    ''' match PrendrePhoto.
    ''' </summary>
    Public Function PrendrePhotoGeoref() As String
        Dim dtToday As String = Now.ToString("yyMMdd") ' date du jour
        Dim nb_photos As Short
        Dim chemingPhoto As String = "\My Documents\Photos_Georef"
        Dim Erreur As Boolean
        Dim resultatphoto As DialogResult
        Dim nomphoto As String
        Dim boiteCamera As Microsoft.WindowsMobile.Forms.CameraCaptureDialog
        Dim cheminFichier As String

        Try
            CreerDossier(chemingPhoto)
            ' recherche du nombre de photos présentes 
            nb_photos = System.IO.Directory.GetFiles(chemingPhoto).Length

            'test de l'existence du fichier avant sauvegarde
            Erreur = True
            ' K = CInt(nb_photos / 2) + 1, counting every file in the folder whatever its date.
            ' CInt rounds halves to even: 3, 4 and 5 files all give K = 3 (1.5→2, 2, 2.5→2). Since
            ' nb_photos rises by one per pass, a name may be tested twice before K moves on.
            If System.IO.File.Exists(chemingPhoto + "\photo_" + dtToday + "_" + CStr(CInt(nb_photos / 2) + 1) + ".jpg") = True Then
                While Erreur = True
                    nb_photos = nb_photos + 1
                    Erreur = System.IO.File.Exists(chemingPhoto + "\photo_" + dtToday + "_" + CStr(CInt(nb_photos / 2) + 1) + ".jpg")
                End While
            End If

            'Déclaration du nom de la photo
            nomphoto = "photo_" + dtToday + "_" + CStr(CInt(nb_photos / 2) + 1) + ".jpg"

            'instanciation de la boite de dialogue photo
            boiteCamera = New Microsoft.WindowsMobile.Forms.CameraCaptureDialog

            'paramétrage de la boite de dialogue
            With boiteCamera
                .InitialDirectory = chemingPhoto
                .DefaultFileName = nomphoto
                .Mode = Microsoft.WindowsMobile.Forms.CameraCaptureMode.Still
                .Owner = frmEntryChoixTaxon
                .StillQuality = Microsoft.WindowsMobile.Forms.CameraCaptureStillQuality.High
                .Title = "Photo_e-releve"
            End With
            resultatphoto = boiteCamera.ShowDialog 'affichage de la boite


            ' s'il n'y a pas erreur lors de la prise de la photo:
            If resultatphoto = DialogResult.OK Then
                cheminFichier = boiteCamera.FileName 'recuperer le chemin de la photo
                frmEntryPhotoGeoref.LblAffichage.Text = My.Resources.Images.Resources.pictureMessageSaved + cheminFichier
            End If

            boiteCamera.Dispose()
            PrendrePhotoGeoref = nomphoto

        Catch ex As Exception
            If boiteCamera IsNot Nothing Then boiteCamera.Dispose()
            MsgBox(My.Resources.Images.Resources.pictureErrorDevice, MsgBoxStyle.Critical, "Pocket eReleve")
            PrendrePhotoGeoref = "Null"
        End Try
    End Function
    ''' <summary>
    ''' Creates the folder and any missing parents only when absent. A failure is shown in a message
    ''' box and swallowed, so callers carry on.
    ''' </summary>
    Public Sub CreerDossier(ByVal CheminDossier As String)
        If Not System.IO.Directory.Exists(CheminDossier) Then

            Try
                System.IO.Directory.CreateDirectory(CheminDossier)

            Catch ex As Exception
                MsgBox("Impossible de créer le doosier photos ! ", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            End Try
        End If
    End Sub

End Module
End Namespace
