Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' J1 to J4 and J14: Entry (Saisie) from the protocol chooser to the end screen, tapped through as
''' a person does, on the shipped protocols, sites file and taxonomy database.
''' </summary>
Public Class EntryJobsTests

    ''' <summary>A tap on a row of the taxon screen's touch list.</summary>
    Private Shared Sub TapRow(ByVal taxa As frmEntryChoixTaxon, ByVal row As Integer)
        ' With a touch device and a ScreenFactor of 1, row 2 is tapped at y = 40 + (44 × 2 + 22) =
        ' 150. Without a touch device, the 40 is left out.
        Dim screen As Sample.Common = Sample.Common.Instance
        Dim header As Integer = If(screen.TouchDevice, 40 * screen.ScreenFactor, 0)
        Dim at As New MouseEventArgs(MouseButtons.Left, 1, 20, header + (44 * row + 22) * screen.ScreenFactor, 0)
        For Each handler As String In {"OnMouseDown", "OnMouseUp"}
            ' OnMouseDown and OnMouseUp are protected on Control, so they are invoked through
            ' reflection on the form itself. This runs the same handlers a real tap would.
            GetType(Control).GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(taxa, {at})
        Next
    End Sub

    ''' <summary>Runs a step with the GPS started on a fix, as Settings → GPS → Start leaves it.</summary>
    Private Shared Sub WithFix(ByVal action As Action)
        ' The two GPS flags and the position are shared globals. They are saved here and restored
        ' in Finally so a failing step cannot leave a fix for the next test.
        Dim formOpen As Boolean = m_isFormGPSOpen
        Dim interpreterOpen As Boolean = m_isGpsInterpreteurOpen
        Dim position As ClsGpsPosition = oCurrentGpsPosition
        ' A DOP of 1.2 is a good fix. The tests then expect an accuracy of 8.4 to be stored with
        ' these coordinates.
        oCurrentGpsPosition = New ClsGpsPosition With {.latitude = 45.2104183, .longitude = 5.7321183, .altitude = 215.5, .dopH = 1.2}
        m_isFormGPSOpen = True
        m_isGpsInterpreteurOpen = True
        Try
            action()
        Finally
            m_isFormGPSOpen = formOpen
            m_isGpsInterpreteurOpen = interpreterOpen
            oCurrentGpsPosition = position
        End Try
    End Sub

    ''' <summary>Entry → the protocol chosen → Next.</summary>
    Private Shared Sub StartEntry(ByVal key As String)
        Dim chooser As frmEntryChoixProtocol = DefaultForm(Of frmEntryChoixProtocol)()
        ' "Entry" makes Next take the data-entry path.
        chooser.previousStep = "Entry"
        chooser.selectedProtocolId = key
        ' multiSpecies is copied from the chosen protocol, as a real choice would set it.
        chooser.multiSpecies = CType(chooser.olistProtocoles.Protocols(key), clsProtocol).multiSpecies
        Tap(chooser.btnSuivant)
    End Sub

    ''' <summary>Loutre chosen from the shipped protocols with one piece of its file changed.</summary>
    Private Shared Sub ChooseLoutreChanged(ByVal oldText As String, ByVal newText As String)
        CloseEntryScreens()
        Dim folder As String = NewDataFolder()
        ' Replace does nothing when oldText is not found, and the test then runs on the unchanged
        ' file. The strings must match the shipped file exactly, line feed and indent included.
        File.WriteAllText(folder & "XML_ProtocolDef.xml", File.ReadAllText(folder & "XML_ProtocolDef.xml").Replace(oldText, newText))
        Dim chooser As frmEntryChoixProtocol = DefaultForm(Of frmEntryChoixProtocol)()
        ' The chooser is given a list read from the changed file, so the entry screen builds its
        ' fields from it.
        chooser.olistProtocoles = New clsProtocolesList(folder & "XML_ProtocolDef.xml")
        chooser.selectedProtocolId = "Loutre"
        chooser.multiSpecies = False
    End Sub

    Private Shared Function Field(Of T As Control)(ByVal name As String) As T
        ' Controls are searched across every tab page. Single throws when no control, or more than
        ' one, has the name.
        Return DefaultForm(Of frmEntryProtocol)().Tab.TabPages.Cast(Of TabPage).SelectMany(Function(p) p.Controls.Cast(Of Control)).OfType(Of T).Single(Function(c) c.Name = name)
    End Function

    Private Shared Function Values(ByVal obs As ClsObservation) As Dictionary(Of Short, String)
        ' ToDictionary throws if an observation holds the same field id twice.
        Return obs.fieldsList.ToDictionary(Function(f) f.fieldId, Function(f) f.fieldValue)
    End Function

    Private Shared Function Stations(ByVal key As String) As List(Of ClsStation)
        Return CType(oProtocolsCurrentListObs(key), ClsListObservations).lstStations
    End Function

    ''' <summary>
    ''' Closes the entry screens, so that each test makes them again on its own thread (a form
    ''' answers only on the thread that made it) and starts from a fresh screen.
    ''' </summary>
    Private Shared Sub CloseEntryScreens()
        Dim forms As Object = MyForms()
        For Each name As String In {"frmEntryChoixProtocol", "frmEntryChoixTypeObs", "frmEntryGPS", "frmEntryChoixSite", "frmParamNewSite", "frmEntryChoixTaxon", "frmEntryProtocol", "frmEntryFin", "frmEntryPhotoGeoref"}
            ' Setting a default-form property to Nothing drops that instance, so the next
            ' DefaultForm call makes a new one.
            forms.GetType().GetProperty(name).SetValue(forms, Nothing)
        Next
    End Sub

    <Fact>
    Public Sub J1_NextStoresTheFieldsAtTheGpsPointAnotherValueStartsFromTheDefaultsAndBackUndoesIt()
        ' Screens are closed before and after each test, so no form carries over from another
        ' thread or an earlier state.
        CloseEntryScreens()
        NewDataFolder()
        Dim entry As frmEntryProtocol = DefaultForm(Of frmEntryProtocol)()
        Dim fin As frmEntryFin = DefaultForm(Of frmEntryFin)()
        Try
            Assert.Empty(Dialogs(Sub()
                                     WithFix(Sub()
                                                 StartEntry("Loutre")
                                                 DefaultForm(Of frmEntryGPS)().txt_wptName.Text = "WPT1"
                                                 Tap(DefaultForm(Of frmEntryGPS)().btnSuivant)
                                             End Sub)
                                     ' The Loutre protocol's fields are laid out on three tab
                                     ' pages.
                                     Assert.Equal(3, entry.Tab.TabPages.Count)
                                     Field(Of CtlFieldInteger)("numProt1").TxtValue.Text = "3"
                                     Field(Of CtlFieldList)("lstProtValeurVar2").CmbValue.SelectedItem = "Catiche"
                                     ' The control name contains a space; Field matches it
                                     ' exactly.
                                     Tap(Field(Of CtlFieldBoolean)("bolProtIndice frais").BtnTrue)
                                     Field(Of CtlFieldText)("txtProtValeurVar4").TxtValue.Text = "sous le pont; rive gauche"
                                     Tap(entry.BtnSuivant)
                                     Assert.True(fin.Visible)
                                     Tap(fin.btnNvValeur)
                                     ' A new value on the same station starts again from the
                                     ' defaults: the count goes back to "1".
                                     Assert.Equal("1", Field(Of CtlFieldInteger)("numProt1").TxtValue.Text)
                                     Tap(entry.BtnSuivant)
                                 End Sub))
            Dim sta As ClsStation = Stations("Loutre").Single()
            Assert.Equal("WPT1", sta.WhereName)
            ' The station keeps the position of the fix, with the 8.4 accuracy that goes with a
            ' DOP of 1.2.
            Assert.Equal({45.2104183, 5.7321183, 215.5, 8.4}, {sta.WhereLat, sta.WhereLon, sta.WhereAlt, sta.WhereAccuracy}.Select(Function(d) d.Value))
            Assert.Equal({"3", "Catiche", "True", "sous le pont; rive gauche"}, {1S, 2S, 3S, 4S}.Select(Function(id) Values(sta.WhatLst(0))(id)))
            ' The second observation holds the untouched defaults: count "1", type "Épreinte",
            ' flag "False".
            Assert.Equal({"1", "Épreinte", "False"}, {1S, 2S, 3S}.Select(Function(id) Values(sta.WhatLst(1))(id)))

            Tap(fin.btnRetour)
            ' Back removes the observation just stored and leaves the first one, which is why the
            ' station keeps a single observation.
            Assert.Equal("Catiche", Values(Stations("Loutre").Single().WhatLst.Single())(2))
            Assert.True(entry.Visible)
            ' A new place after an observation starts with an empty waypoint box.
            Assert.Empty(Dialogs(Sub() WithFix(Sub()
                                                   Tap(entry.BtnSuivant)
                                                   Tap(fin.btnNvLieu)
                                               End Sub)))
            Assert.Equal("", DefaultForm(Of frmEntryGPS)().txt_wptName.Text)
            ' A weak fix (DOP 50 or more) is no position: Next does not hand on to the entry screen
            ' as with a fix, it asks first (the question is closed unanswered here).
            DefaultForm(Of frmEntryProtocol)().lastform = Nothing
            Dialogs(Sub() WithFix(Sub()
                                      ' Raising the DOP to 60 after WithFix has set its position
                                      ' makes this fix a weak one.
                                      oCurrentGpsPosition.dopH = 60
                                      Tap(DefaultForm(Of frmEntryGPS)().btnSuivant)
                                  End Sub))
            ' lastform is still Nothing, so the entry screen was never handed the GPS screen: the
            ' flow stopped at the question.
            Assert.Null(DefaultForm(Of frmEntryProtocol)().lastform)
        Finally
            CloseEntryScreens()
        End Try
    End Sub

    <Fact>
    Public Sub J2_TheSiteTypedAndChosenGivesTheStationItsIdNameAndCoordinates()
        CloseEntryScreens()
        NewDataFolder()
        Try
            ' No GPS fix is given here, so the station's coordinates must come from the sites
            ' file.
            StartEntry("Mares")
            Dim typeObs As frmEntryChoixTypeObs = DefaultForm(Of frmEntryChoixTypeObs)()
            typeObs.rb_SuiviSite.Checked = True
            Tap(typeObs.btnSuivant)
            Dim sites As frmEntryChoixSite = DefaultForm(Of frmEntryChoixSite)()
            ' Typing one letter at a time raises a text change for each letter, as a keyboard
            ' would, before the list picks its match.
            For Each letter As Char In "Mare du"
                sites.txtNom1.Text &= letter
            Next
            Assert.Equal({"Mare du Grand Pré"}, sites.lstViewSite.SelectedItems.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
            Tap(sites.btnSuivant)
            Tap(DefaultForm(Of frmEntryProtocol)().BtnSuivant)

            Dim sta As ClsStation = Stations("Mares").Single()
            ' The site's id is 2, and its name becomes both the site name and the waypoint name.
            Assert.Equal(2, sta.WhereSiteId.Value)
            Assert.Equal({"Mare du Grand Pré", "Mare du Grand Pré"}, {sta.WhereSiteName, sta.WhereName})
            Assert.Equal({45.1987, 5.7012, 238, 10}, {sta.WhereLat, sta.WhereLon, sta.WhereAlt, sta.WhereAccuracy}.Select(Function(d) d.Value))
            ' Untouched Mares fields store their defaults: "0", "Normal" and "False".
            Assert.Equal({"0", "Normal", "False"}, {21S, 22S, 23S}.Select(Function(id) Values(sta.WhatLst.Single())(id)))
        Finally
            CloseEntryScreens()
        End Try
    End Sub

    <Fact>
    Public Sub J3_ATaxonFoundInAGroupIsStoredWithItsIdAndStorageName()
        CloseEntryScreens()
        NewDataFolder()
        Dim taxa As frmEntryChoixTaxon = DefaultForm(Of frmEntryChoixTaxon)()
        Try
            Assert.Empty(Dialogs(Sub()
                                     StartEntry("Faune")
                                     WithFix(Sub() Tap(DefaultForm(Of frmEntryGPS)().btnSuivant))
                                     ' The first level of the touch list shows the groups. Tapping
                                     ' row 0 ("TOUS") then lists taxa from every group.
                                     Assert.Equal({"TOUS", "Oiseaux", "Mammifères", "Amphibiens", "Reptiles"}, TaxonsList)
                                     TapRow(taxa, 0)
                                     Assert.Equal({"Aigle royal", "Alouette des champs", "Alyte accoucheur"}, TaxonsList)
                                     Tap(taxa.BtnClass)
                                     ' The letter item is written with a leading space, " M", and
                                     ' must be chosen exactly so.
                                     taxa.lstAlfaA.SelectedItem = " M"
                                     Tap(taxa.BtnStart)
                                     TapRow(taxa, 0)
                                     Assert.Equal({"Blaireau européen", "Chevreuil européen", "Hérisson d'Europe", "Renard roux"}, TaxonsList)
                                     taxa.txtNom1.Text = "R"
                                     ' The name filter "R" leaves only the one mammal whose name
                                     ' starts with R.
                                     Tap(taxa.BtnStart)
                                     Assert.Equal({"Renard roux"}, TaxonsList)
                                     TapRow(taxa, 0)
                                     Tap(taxa.btnSuivant)
                                     Dim group As CtlField2Lists2 = Field(Of CtlField2Lists2)("ls2ProtValeurVar1")
                                     group.CmbValue1.SelectedItem = "Femelle"
                                     ' The two labels are stored joined by a space, "Femelle
                                     ' Jeune", the form that CtlField2Lists2.setDefaultvalue
                                     ' splits again.
                                     group.CmbValue2.SelectedItem = "Jeune"
                                     Tap(DefaultForm(Of frmEntryProtocol)().BtnSuivant)
                                 End Sub))
            Dim obs As ClsObservation = Stations("Faune").Single().WhatLst.Single()
            ' The stored name is the Latin "Vulpes vulpes" with id 204, not the French label
            ' tapped in the list.
            Assert.Equal({"204", "Vulpes vulpes"}, {CStr(obs.WhatTaxonId), obs.WhatTaxonName})
            Assert.Equal({"Femelle Jeune", "1"}, {11S, 12S}.Select(Function(id) Values(obs)(id)))
        Finally
            CloseEntryScreens()
        End Try
    End Sub

    <Fact>
    Public Sub J4_ThePhotoTakenIsGeoreferencedAndListedForTheDay()
        CloseEntryScreens()
        Dim folder As String = NewDataFolder()
        Dim pictures As String = geoPictureDossier
        Dim shot As String = Nothing
        ' A tiny four-byte file stands in for the camera's picture; the variable on the next line
        ' points the capture at it.
        File.WriteAllBytes(folder & "camera.jpg", {&HFF, &HD8, &HFF, &HD9})
        Environment.SetEnvironmentVariable("CAMERA_PICTURE_FILE", folder & "camera.jpg")
        geoPictureDossier = folder
        oCurrentListImg = New Pocket_eRreleve.ClsListImageProperties
        Try
            WithFix(Sub()
                        StartEntry("Photo")
                        Tap(DefaultForm(Of frmEntryGPS)().btnSuivant)
                        Tap(CType(DefaultForm(Of frmEntryProtocol)().Controls("PhoProtValeurVar"), CtlFieldPhoto).PctPhoto)
                    End Sub)
            Dim img As Pocket_eRreleve.ClsImageProperties = oCurrentListImg.lstImg.Single()
            ' The photo itself is saved under this fixed folder, not the picture folder, and is
            ' deleted in Finally.
            shot = "/My Documents/Photos_Georef/" & img.imgUrl
            ' Equal lengths show the camera file was copied unchanged.
            Assert.Equal(New FileInfo(folder & "camera.jpg").Length, New FileInfo(shot).Length)
            ' Next to it, in the picture folder, a "_ref.nsml" file named after the photo holds
            ' its position.
            Dim ref As Pocket_eRreleve.ClsImageProperties = New Pocket_eRreleve.ClsListImageProperties(folder & Path.GetFileNameWithoutExtension(img.imgUrl) & "_ref.nsml").lstImg.Single()
            Assert.Equal(img.imgUrl, ref.imgUrl)
            Assert.Equal({45.2104183, 5.7321183, 215.5, 8.4}, {ref.WhereLat, ref.WhereLon, ref.WhereAlt, ref.WhereAccuracy}.Select(Function(d) d.Value))
            Assert.Contains("<IMG_URL>" & img.imgUrl & "</IMG_URL>", oCurrentListImg.ExportListObsTOXML())

            Tap(DefaultForm(Of frmEntryProtocol)().BtnSuivant)
            ' The Photo protocol stores no observation table of its own.
            Assert.False(oProtocolsCurrentListObs.ContainsKey("Photo"))
        Finally
            Environment.SetEnvironmentVariable("CAMERA_PICTURE_FILE", Nothing)
            geoPictureDossier = pictures
            If shot IsNot Nothing Then File.Delete(shot)
            CloseEntryScreens()
        End Try
    End Sub

    <Fact>
    Public Sub J14_ASiteAddedAtTheGpsPositionIsWrittenToTheSitesFileAndReadBackAtTheSamePlace()
        CloseEntryScreens()
        Dim folder As String = NewDataFolder()
        Try
            StartEntry("Mares")
            Dim typeObs As frmEntryChoixTypeObs = DefaultForm(Of frmEntryChoixTypeObs)()
            typeObs.rb_SuiviSite.Checked = True
            Tap(typeObs.btnSuivant)
            Dim sites As frmEntryChoixSite = DefaultForm(Of frmEntryChoixSite)()
            Dim newSite As frmParamNewSite = DefaultForm(Of frmParamNewSite)()
            WithFix(Sub()
                        Tap(sites.Btn_AddSite)
                        newSite.tb_NomSite.Text = "Mare Neuve"
                        Dialogs(Sub() Tap(newSite.btnAjouterNouvoSite))
                    End Sub)
            ' After the new site is added, the sites file must hold seven lines.
            Assert.Equal(7, File.ReadAllLines(folder & "SitesMares.txt").Length)

            ' Read back as the next start reads it, then chosen for a station.
            LoadFile(folder & "SitesMares.txt", sites.lstViewSite)
            sites.lstViewSite.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = "Mare Neuve").Selected = True
            Tap(sites.btnSuivant)
            Tap(DefaultForm(Of frmEntryProtocol)().BtnSuivant)
            Dim sta As ClsStation = Stations("Mares").Single()
            Assert.Equal("Mare Neuve", sta.WhereSiteName)
            ' A site added at the GPS position takes the fix's coordinates and its 8.4 accuracy.
            Assert.Equal({45.2104183, 5.7321183, 215.5, 8.4}, {sta.WhereLat, sta.WhereLon, sta.WhereAlt, sta.WhereAccuracy}.Select(Function(d) d.Value))
        Finally
            CloseEntryScreens()
        End Try
    End Sub

    <Fact>
    Public Sub ANumberStepThatWouldLeaveTheBoundsIsRefused()
        Dim nombre As New CtlFieldInteger With {.min = 0, .max = 99}
        nombre.TxtValue.Text = "95"
        ' 95 + 10 = 105 is over the maximum of 99, so the step is refused and the value stays 95.
        Tap(nombre.BtnPlus10)
        Assert.Equal("95", nombre.TxtValue.Text)
        Tap(nombre.BtnPlus1)
        ' After +1 gives 96, 96 − 100 = −4 is under the minimum of 0, so the value stays 96.
        Tap(nombre.BtnMinus100)
        Assert.Equal("96", nombre.TxtValue.Text)
    End Sub

    <Fact>
    Public Sub ANumberFieldKeepsTheFractionOfItsDefaultAndBoundsAndMayHaveNoDefault()
        ' The field gets a maximum of 9.5, a precision of 1 and a default of 2.5. The same text
        ' reads "2,5" on screen, with the comma of the test culture.
        ChooseLoutreChanged("<max_bound>99</max_bound><precision>0</precision></constraints>" & vbLf & "        <default_value lastvalue=""False"">1<", "<max_bound>9.5</max_bound><precision>1</precision></constraints>" & vbLf & "        <default_value lastvalue=""False"">2.5<")
        Try
            Assert.Empty(Dialogs(Sub() DefaultForm(Of frmEntryProtocol)().Show()))
            Dim nombre As CtlFieldInteger = Field(Of CtlFieldInteger)("numProt1")
            Assert.Equal("2,5", nombre.TxtValue.Text)
            nombre.TxtValue.Text = "9"
            Tap(nombre.BtnPlus1)
            ' 9 + 1 = 10 is over the maximum of 9.5, so the step is refused.
            Assert.Equal("9", nombre.TxtValue.Text)
        Finally
            CloseEntryScreens()
        End Try
        ' An empty default_value element gives Nothing, not zero.
        Assert.Null(New clsFieldNumeric("<field_numeric id=""1""><default_value/></field_numeric>").default_value)
    End Sub

    <Fact>
    Public Sub AFieldMarkedLastValueKeepsItsValueForTheNextObservationTheOthersTakeTheirDefault()
        ' Only the field whose default is 1, the count, is marked to keep its last value.
        ChooseLoutreChanged("<default_value lastvalue=""False"">1</default_value>", "<default_value lastvalue=""True"">1</default_value>")
        Dim entry As frmEntryProtocol = DefaultForm(Of frmEntryProtocol)()
        Try
            entry.Show()
            Field(Of CtlFieldInteger)("numProt1").TxtValue.Text = "7"
            Field(Of CtlFieldList)("lstProtValeurVar2").CmbValue.SelectedItem = "Catiche"
            Tap(entry.BtnSuivant)
            Tap(DefaultForm(Of frmEntryFin)().btnNvValeur)
            Assert.Equal("7", Field(Of CtlFieldInteger)("numProt1").TxtValue.Text)
            ' The list field, not marked, goes back to its default "Épreinte" while the count
            ' keeps 7.
            Assert.Equal("Épreinte", Field(Of CtlFieldList)("lstProtValeurVar2").CmbValue.SelectedItem)
        Finally
            CloseEntryScreens()
        End Try
    End Sub

End Class
