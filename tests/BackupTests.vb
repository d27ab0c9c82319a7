''' <summary>
''' J15/J16: the day's backup files written at exit and read back at the next start.
''' </summary>
Public Class BackupTests

    <Fact>
    Public Sub SavedObservationsAreReadBackWithEveryField()
        ' The returned path is joined to file names by plain concatenation, so it must already end
        ' with a separator.
        Dim folder As String = NewDataFolder()
        Dim faune As New ClsListObservations
        Dim sta As ClsStation = NewStation("WPT1")
        ' The two "null" strings are passed as text, not Nothing. The observation under test
        ' carries its taxon id 101 and name, which the read-back checks at 448 and 449.
        sta.AddOneObjectObservation(New ClsObservation(101, "Aquila chrysaetos", "null", "null", NewObservation("11", "Sexe et âge", "Mâle Adulte", "12", "Effectif", "2")))
        sta.AddOneObjectObservation(New ClsObservation(202, "Vulpes vulpes", "null", "null", NewObservation("11", "Sexe et âge", "Null", "12", "Effectif", "1")))
        faune.AddOneObjectStation(sta)
        Dim loutre As New ClsListObservations
        Dim sta2 As ClsStation = NewStation("WPT2")
        sta2.AddOneObjectObservation(New ClsObservation(NewObservation("1", "Nombre d'indices", "3", "3", "Indice frais", "True")))
        loutre.AddOneObjectStation(sta2)
        oProtocolsCurrentListObs.Add("Faune", faune)
        oProtocolsCurrentListObs.Add("Loutre", loutre)

        Fonctions.SaveDataInBackupFiles()
        ' The in-memory table is dropped before LoadMainForm, so every value checked below can
        ' only have come from the backup files.
        oProtocolsCurrentListObs = Nothing
        LoadMainForm()

        Dim back As ClsStation = CType(oProtocolsCurrentListObs("Faune"), ClsListObservations).lstStations(0)
        Assert.Equal("WPT1", back.WhereName)
        ' These coordinates, site, observer and project come from NewStation; this test sets only
        ' the waypoint names.
        Assert.Equal(45.2104, back.WhereLat)
        Assert.Equal(5.7321, back.WhereLon)
        Assert.Equal(215.5, back.WhereAlt)
        Assert.Equal("Mare de la Croix", back.WhereSiteName)
        Assert.Equal("Alice", back.WhoFW1Name)
        Assert.Equal("Mares 2026", back.ProjName)
        Assert.Equal(2, back.WhatLst.Count)
        Assert.Equal(CType(101, Integer?), back.WhatLst(0).WhatTaxonId)
        Assert.Equal("Aquila chrysaetos", back.WhatLst(0).WhatTaxonName)
        Assert.Equal({"Mâle Adulte", "2"}, back.WhatLst(0).fieldsList.Select(Function(f) f.fieldValue))
        ' The text "Null" must survive the round trip as a value, with its field id 11 kept as a
        ' Short.
        Assert.Equal("Null", back.WhatLst(1).fieldsList(0).fieldValue)
        Assert.Equal(CShort(11), back.WhatLst(1).fieldsList(0).fieldId)

        Dim back2 As ClsObservation = CType(oProtocolsCurrentListObs("Loutre"), ClsListObservations).lstStations(0).WhatLst(0)
        Assert.Null(back2.WhatTaxonName)
        Assert.Equal({"Nombre d'indices", "Indice frais"}, back2.fieldsList.Select(Function(f) f.fieldName))
        Assert.DoesNotContain("<TAXON>", File.ReadAllText(folder & "RecupObs_Loutre_" & Now.ToString("yyMMdd") & ".nsml"))
    End Sub

    <Fact>
    Public Sub ADayRestoredAndSavedWithoutOpeningTheChooserKeepsItsObservations()
        NewDataFolder()
        Dim loutre As New ClsListObservations
        loutre.AddOneObjectStation(NewStation("WPT3"))
        oProtocolsCurrentListObs.Add("Loutre", loutre)
        Fonctions.SaveDataInBackupFiles()

        ' The chooser's protocol list is cleared, so the restore and the second save must work
        ' without the chooser having been opened.
        DefaultForm(Of frmEntryChoixProtocol)().olistProtocoles = Nothing
        oProtocolsCurrentListObs = Nothing
        LoadMainForm()
        Fonctions.SaveDataInBackupFiles()
        oProtocolsCurrentListObs = Nothing
        LoadMainForm()

        Assert.Equal("WPT3", CType(oProtocolsCurrentListObs("Loutre"), ClsListObservations).lstStations(0).WhereName)
    End Sub

    <Fact>
    Public Sub AnEmptyListWritesNoBackupFile()
        Dim folder As String = NewDataFolder()
        ' A protocol with no station must write no RecupObs file, while the day's SummaryObs file
        ' is still written.
        oProtocolsCurrentListObs.Add("Mares", New ClsListObservations)
        Fonctions.SaveDataInBackupFiles()
        Assert.False(File.Exists(folder & "RecupObs_Mares_" & Now.ToString("yyMMdd") & ".nsml"))
        Assert.True(File.Exists(folder & "SummaryObs_" & Now.ToString("yyMMdd") & ".txt"))
    End Sub

End Class
