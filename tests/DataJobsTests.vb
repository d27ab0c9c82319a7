Imports System.Data
Imports System.Windows.Forms

''' <summary>
''' J5 review and delete, J6 CSV export, J7 an earlier day's backup, J17 the photo list: the Data
''' screens on observations of the shipped protocols.
''' </summary>
Public Class DataJobsTests

    ''' <summary>
    ''' Otter survey: PONT1 with two observations (the second one without its remark), GUE2 with one.
    ''' </summary>
    Private Shared Function LoutreList() As ClsListObservations
        ' Field ids are added in the order 5, 3, 4, 1, 2. The second PONT1 observation lacks id 4,
        ' the remark, so the tests can show how a missing field is handled.
        Dim list As New ClsListObservations
        Dim pont As ClsStation = NewStation("PONT1")
        pont.AddOneObjectObservation(New ClsObservation(NewObservation("5", "Heure", "09:12:01", "3", "Indice frais", "True", "4", "Remarque", "sous le pont", "1", "Nombre d'indices", "2", "2", "Type d'indice", "Épreinte")))
        pont.AddOneObjectObservation(New ClsObservation(NewObservation("5", "Heure", "09:14:30", "3", "Indice frais", "False", "1", "Nombre d'indices", "1", "2", "Type d'indice", "Catiche")))
        list.AddOneObjectStation(pont)
        Dim gue As ClsStation = NewStation("GUE2")
        gue.AddOneObjectObservation(New ClsObservation(NewObservation("5", "Heure", "10:39:50", "3", "Indice frais", "True", "4", "Remarque", "gué", "1", "Nombre d'indices", "3", "2", "Type d'indice", "Empreinte")))
        list.AddOneObjectStation(gue)
        Return list
    End Function

    <Fact>
    Public Sub TheTableHasOneRowPerObservationWithItsStationColumns()
        NewDataFolder()
        oProtocolsCurrentListObs.Add("Loutre", LoutreList())
        ' The expected columns put field columns in id order (1 to 5), not in the order the fields
        ' were added. Spaces and apostrophes become underscores, so "Nombre d'indices" gives
        ' "Nombre_d_indices".
        Dim dt As DataTable = ClsFunctions.ExportListObsToDataTable(oProtocolsCurrentListObs, "Loutre")
        Assert.Equal({"StaIndex", "ObsIndex", "Date", "Nombre_d_indices", "Type_d_indice", "Indice_frais", "Remarque", "Heure", "Wpt", "Lon.", "Lat.", "Alt.", "Precision", "Site", "Obs", "Proj", "Nb Obs"}, dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
        ' Row 1 is PONT1's second observation: station index 0, observation index 1. Its missing
        ' remark must appear as an empty string.
        Assert.Equal({"0", "1", "Catiche", "False", "", "09:14:30", "PONT1", "Alice", "Mares 2026", "1"}, {"StaIndex", "ObsIndex", "Type_d_indice", "Indice_frais", "Remarque", "Heure", "Wpt", "Obs", "Proj", "Nb Obs"}.Select(Function(c) dt.Rows(1)(c).ToString()))
        ' Indices are zero-based positions: GUE2 is station 1 and its only observation is 0.
        Assert.Equal({"1", "0", "gué", "GUE2"}, {"StaIndex", "ObsIndex", "Remarque", "Wpt"}.Select(Function(c) dt.Rows(2)(c).ToString()))
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheObservationOfTheRowOrItsStationWhenItWasTheLast()
        NewDataFolder()
        Dim loutre As ClsListObservations = LoutreList()
        oProtocolsCurrentListObs.Add("Loutre", loutre)
        DefaultForm(Of frmEntryChoixProtocol)().selectedProtocolId = "Loutre"
        ' The person came from the end of entry at GUE2, where "same place" adds to station 1.
        DefaultForm(Of frmEntryProtocol)().maIndexStation = 1
        Dim table As frmDataObsTable = DefaultForm(Of frmDataObsTable)()
        Try
            Assert.Empty(Dialogs(Sub() Assert.True(table.initDataGrid(oProtocolsCurrentListObs, "Loutre"))))
            table.Show()
            ' DataGridCell takes the row, then the column. Row 2 is GUE2's only observation, so
            ' deleting it must remove the whole station.
            table.dgGrid2.CurrentCell = New DataGridCell(2, 2)
            table.dgGrid2.Select(2)
            Assert.Empty(Dialogs(Sub() table.BtnDeleteOneObs.PerformClick()))
            Assert.Equal({"PONT1"}, loutre.lstStations.Select(Function(s) s.WhereName))
            Assert.Null(DefaultForm(Of frmEntryProtocol)().maIndexStation)
            Assert.False(table.dgGrid2.IsSelected(2))

            ' After the first delete, row 0 is PONT1's first observation (Épreinte). Deleting it
            ' leaves the Catiche one.
            table.dgGrid2.CurrentCell = New DataGridCell(0, 2)
            Assert.Empty(Dialogs(Sub() table.BtnDeleteOneObs.PerformClick()))
            ' In the remaining observation the fields were added as ids 5, 3, 1, 2, so index 3 is
            ' "Type d'indice", which holds "Catiche".
            Assert.Equal("Catiche", loutre.lstStations(0).WhatLst.Single().fieldsList(3).fieldValue)
            ' The grid's table is rebuilt after each delete, so only one row remains.
            Assert.Equal(1, CType(table.dgGrid2.DataSource, DataTable).Rows.Count)
        Finally
            table.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub TheLoutreExportWritesTheTemplateColumnsWithConversions()
        Dim folder As String = NewDataFolder()
        Dim loutre As clsProtocol = DefaultForm(Of frmEntryChoixProtocol)().olistProtocoles.Protocols("Loutre")
        ' The Loutre protocol has exactly one export; Single throws if the shipped definition
        ' gains or loses one.
        Dim csv As String = loutre.exports.Single().template.exportAsString(LoutreList(), loutre.multiSpecies)
        Fonctions.Export(folder & "loutre.csv", csv, "")

        Dim bytes As Byte() = File.ReadAllBytes(folder & "loutre.csv")
        ' These first three bytes are the UTF-8 byte order mark, and the text is decoded from byte
        ' 3 on.
        Assert.Equal({&HEF, &HBB, &HBF}, bytes.Take(3).Select(Function(b) CInt(b)))
        ' The expected lines show the export's rules. Fields are separated by ';', decimals use a
        ' comma, and every line ends with CRLF, hence the final empty string. STATION counts from
        ' 1, while NUM_OBS restarts at each station. A missing remark leaves an empty field, and
        ' conversions turn "True" into "Oui" and "Épreinte" into "EP".
        Assert.Equal({"STATION;DATE;HEURE;WPT;LAT;LON;ALT;PRECISION;OBSERVATEUR;PROJET;TAXON;ID_TAXON;NUM_OBS;NB_INDICES;TYPE_INDICE;CODE_INDICE;FRAIS;HEURE_OBS;REMARQUE",
                      "1;15/12/2026;10:30:00;PONT1;45,2104;5,7321;215,5;8,4;Alice;Mares 2026;Lutra lutra;;1;2;Épreinte;EP;Oui;09:12:01;sous le pont",
                      "1;15/12/2026;10:30:00;PONT1;45,2104;5,7321;215,5;8,4;Alice;Mares 2026;Lutra lutra;;2;1;Catiche;CA;Non;09:14:30;",
                      "2;15/12/2026;10:30:00;GUE2;45,2104;5,7321;215,5;8,4;Alice;Mares 2026;Lutra lutra;;1;3;Empreinte;EM;Oui;10:39:50;gué", ""},
                     Text.Encoding.UTF8.GetString(bytes, 3, bytes.Length - 3).Split({vbCrLf}, StringSplitOptions.None))
    End Sub

    <Fact>
    Public Sub TemplatesNumberEachObservationMatchFieldIdsAndDropOneThatCannotBeRead()
        ' The definition is read straight from the data source file, not from the chooser's list,
        ' so no earlier test's changes can reach it.
        Dim loutre As clsProtocol = New clsProtocolesList(Path.Combine(DataSource, "XML_ProtocolDef.xml")).Protocols("Loutre")
        Dim lines As String() = CType(loutre.exports.Single().template, ClsPrExpTemplateCsv).defaultExportAsString(LoutreList(), False).Split({vbCrLf}, StringSplitOptions.None)
        ' The default export skips conversions: the type is written twice as "Épreinte" and the
        ' flag stays "True".
        Assert.Contains(";;2;Épreinte;Épreinte;True;09:12:01;sous le pont;", lines(1))

        ' Columns are separated by '|'. In each column the ';' parts end with the header text,
        ' giving the header line "N;WPT".
        Dim counted As New ClsPrExpTemplateCsv("<templateCsv><fields>OBSCOUNT;;N|WHERE;WPT;WPT</fields></templateCsv>")
        ' OBSCOUNT keeps counting across stations (1, 2, 3), unlike NUM_OBS in the Loutre export,
        ' which restarts at 1 for GUE2.
        Assert.Equal({"N;WPT", "1;PONT1", "2;PONT1", "3;GUE2", ""}, counted.exportAsString(LoutreList(), False).Split({vbCrLf}, StringSplitOptions.None))

        ' Two conversions for the same field 2 make the template unreadable, and the export keeps
        ' Nothing as its template instead of throwing.
        Assert.Null(New ClsPrExport("<export name=""x"" format=""csv""><templateCsv><fields>WHATOBS;2;T</fields><conversions><conversion field=""2"">a;b</conversion><conversion field=""2"">c;d</conversion></conversions></templateCsv></export>").template)
    End Sub

    <Fact>
    Public Sub AMultispeciesProtocolShowsAndExportsTheTaxonOfEachObservation()
        NewDataFolder()
        Dim faune As New ClsListObservations
        Dim haie As ClsStation = NewStation("HAIE3")
        haie.AddOneObjectObservation(New ClsObservation(101, "Vulpes vulpes", "null", "null", NewObservation("11", "Sexe et âge", "Mâle Adulte", "12", "Effectif", "1")))
        haie.AddOneObjectObservation(New ClsObservation(202, "Capreolus capreolus", "null", "null", NewObservation("11", "Sexe et âge", "Null", "12", "Effectif", "2")))
        faune.AddOneObjectStation(haie)
        oProtocolsCurrentListObs.Add("Faune", faune)

        Dim dt As DataTable = ClsFunctions.ExportListObsToDataTable(oProtocolsCurrentListObs, "Faune")
        ' A multi-species table gains a Taxon column, and "Sexe et âge" becomes "Sexe_et_âge" by
        ' the same underscore rule.
        Assert.Equal({"Vulpes vulpes", "Mâle Adulte", "1", "HAIE3"}, {"Taxon", "Sexe_et_âge", "Effectif", "Wpt"}.Select(Function(c) dt.Rows(0)(c).ToString()))
        Dim protocol As clsProtocol = DefaultForm(Of frmEntryChoixProtocol)().olistProtocoles.Protocols("Faune")
        ' "Mâle Adulte" converts to "MAD". The text "Null" has no conversion, so CODE_SEXE_AGE
        ' stays empty on the second line.
        Assert.Equal({"STATION;DATE_HEURE;WPT;LAT;LON;ALT;DOP;ID_OBSERVATEUR;OBSERVATEUR;PROJET;ID_TAXON;TAXON;EFFECTIF;SEXE_AGE;CODE_SEXE_AGE;PROTOCOLE",
                      "1;15/12/2026 10:30:00;HAIE3;45,2104;5,7321;215,5;1,2;1;Alice;Mares 2026;101;Vulpes vulpes;1;Mâle Adulte;MAD;Faune",
                      "1;15/12/2026 10:30:00;HAIE3;45,2104;5,7321;215,5;1,2;1;Alice;Mares 2026;202;Capreolus capreolus;2;Null;;Faune", ""},
                     protocol.exports.Single().template.exportAsString(faune, protocol.multiSpecies).Split({vbCrLf}, StringSplitOptions.None))
    End Sub

    <Fact>
    Public Sub AnEarlierBackupOpensInTheTableWithoutDeleteAndExports()
        Dim folder As String = NewDataFolder()
        Dim mares As New ClsListObservations
        Dim aulnes As ClsStation = NewStation("Mare des Aulnes")
        aulnes.AddOneObjectObservation(New ClsObservation(NewObservation("21", "Pontes", "12", "22", "Niveau d'eau", "Bas", "23", "Poissons", "False")))
        mares.AddOneObjectStation(aulnes)
        Fonctions.SaveString(folder & "RecupObs_Mares_261210.nsml", mares.ExportListObsTOXML(False))

        ' Today's table was looked at first, its last row picked.
        oProtocolsCurrentListObs.Add("Loutre", LoutreList())
        Dim table As frmDataObsTable = DefaultForm(Of frmDataObsTable)()
        Assert.Empty(Dialogs(Sub() Assert.True(table.initDataGrid(oProtocolsCurrentListObs, "Loutre"))))
        table.Show()
        table.dgGrid2.CurrentCell = New DataGridCell(2, 2)
        ' Row 2 stays selected on purpose, so the test can check that this selection does not
        ' carry over to the one-row table of the earlier day.
        table.dgGrid2.Select(2)

        oProtocolsOldListObs = New Hashtable From {{"Mares", New ClsListObservations(folder & "RecupObs_Mares_261210.nsml")}}
        DefaultForm(Of FormMain)().obervationsType = "old"
        Try
            Assert.Empty(Dialogs(Sub() Assert.True(table.initDataGrid(oProtocolsOldListObs, "Mares"))))
            ' A tap on the grid first resets the selection, which must not reach the old row 2.
            GetType(DataGrid).GetMethod("ResetSelection", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(table.dgGrid2, Nothing)
            ' Observations of an earlier day cannot be deleted from the table.
            Assert.False(table.BtnDeleteOneObs.Enabled)
            Assert.Equal("Bas", CType(table.dgGrid2.DataSource, DataTable).Rows.Cast(Of DataRow).Single()("Niveau_d_eau"))
        Finally
            ' Leaving by the menu ends the earlier day: exit saves today's observations.
            Tap(table.btnMenu)
        End Try
        ' BackUpFinal also saves the image list, so a fresh one is set here.
        oCurrentListImg = New Pocket_eRreleve.ClsListImageProperties()
        DefaultForm(Of FormMain)().BackUpFinal()
        Assert.Contains("PONT1", File.ReadAllText(folder & "RecupObs_Loutre_" & Now.ToString("yyMMdd") & ".nsml"))
        ' So does a cancelled choice of the earlier day's file.
        Assert.Contains("Pocket eRelevé", Dialogs(Sub() Tap(DefaultForm(Of frmDataChoix)().PtcOldDataObs)))
        Assert.Equal("current", DefaultForm(Of FormMain)().obervationsType)
        Dim protocol As clsProtocol = DefaultForm(Of frmEntryChoixProtocol)().olistProtocoles.Protocols("Mares")
        ' The earlier day exports like today's: "False" converts to "Non", and the level "Bas" and
        ' the count 12 keep their fields.
        Assert.Equal("3;Mare de la Croix;45,2104;5,7321;15/12/2026;10:30:00;Alice;1;Rana temporaria;;12;Bas;1;Non;berge",
                          protocol.exports.Single().template.exportAsString(oProtocolsOldListObs("Mares"), protocol.multiSpecies).Split({vbCrLf}, StringSplitOptions.None)(1))
    End Sub

    <Fact>
    Public Sub TheDaysPictureListShowsTheChosenPhoto()
        Dim folder As String = NewDataFolder()
        ' The picture folder is shared with other tests, so it is saved here and restored in
        ' Finally.
        Dim pictures As String = geoPictureDossier
        Try
            geoPictureDossier = folder
            ' The bitmap is disposed right after saving, so the file is not held open when the
            ' picture screen loads it.
            Using photo As New Drawing.Bitmap(64, 48)
                photo.Save(folder & "photo_261215_1.jpg", Drawing.Imaging.ImageFormat.Jpeg)
            End Using
            Dim list As New Pocket_eRreleve.ClsListImageProperties
            ' The constructor takes longitude before latitude: 5.7321 and then 45.2104.
            list.AddOneObjectImg(New Pocket_eRreleve.ClsImageProperties(New DateTime(2026, 12, 15, 9, 20, 11), "PONT1", 5.7321, 45.2104, 215.5, 9.8, "Null", "photo_261215_1.jpg"))
            Fonctions.SaveString(folder & "Geo_Picture-du_261215.xml", list.ExportListObsTOXML())
            oCurrentListImg = New Pocket_eRreleve.ClsListImageProperties(folder & "Geo_Picture-du_261215.xml")

            ' The picture table is built from oCurrentListImg, which is loaded from the saved XML
            ' just above.
            DefaultForm(Of frmDataChoix)().CreatePictureTable()
            Dim pictureTable As frmDataPictureTable = DefaultForm(Of frmDataPictureTable)()
            pictureTable.Show()
            Assert.Equal("PONT1", CType(pictureTable.dgGrid2.DataSource, DataTable).Rows(0)("Wpt"))
            Assert.Empty(Dialogs(Sub() pictureTable.BtnShowCurrentImg.PerformClick()))
            ' A 64 by 48 image on the show screen proves the chosen row's file was opened, not a
            ' placeholder.
            Assert.Equal(New Drawing.Size(64, 48), DefaultForm(Of frmDataPictureShow)().ImgGeo.Image.Size)
        Finally
            geoPictureDossier = pictures
            ' The screens are hidden even when an assertion fails, so the next test does not find
            ' them still shown.
            DefaultForm(Of frmDataPictureTable)().Hide()
            DefaultForm(Of frmDataPictureShow)().Hide()
        End Try
    End Sub

End Class
