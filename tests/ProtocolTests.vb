''' <summary>
''' The shipped XML_ProtocolDef.xml as the entry chooser loads it (J1, J2, J4 start from it).
''' </summary>
Public Class ProtocolTests

    <Fact>
    Public Sub TheShippedFileGivesFourProtocolsWithTheirFieldsAndExports()
        NewDataFolder()
        ' NewDataFolder has already loaded the shipped XML into the chooser's default instance.
        ' Hashtable key order is not defined, so the keys are sorted before comparing.
        Dim protocols As Hashtable = DefaultForm(Of frmEntryChoixProtocol)().olistProtocoles.Protocols
        Assert.Equal({"Faune", "Loutre", "Mares", "Photo"}, protocols.Keys.Cast(Of String).OrderBy(Function(k) k))

        Dim loutre As clsProtocol = protocols("Loutre")
        Assert.Equal("Prospection Loutre", loutre.getName())
        Assert.False(loutre.multiSpecies)
        ' Types are compared in collection order, which fixes index 0 as the numeric field and
        ' index 1 as the list field used below.
        Assert.Equal({"clsFieldNumeric", "clsFieldList", "clsFieldBoolean", "clsFieldText", "clsFieldDate"}, loutre.fields.fieldsCollection.Select(Function(f) f.GetType.Name))
        Dim nombre As clsFieldNumeric = loutre.fields.fieldsCollection(0)
        Assert.Equal(1, nombre.default_value)
        Assert.Equal("Épreinte", CType(loutre.fields.fieldsCollection(1), clsFieldList).defaultItem.label)
        Assert.Equal("csv", loutre.exports(0).format)

        ' Each of the other three protocols is checked for one trait that sets it apart:
        ' multi-species with a group first, a monitoring file, or a single photo field with no
        ' exports.
        Assert.True(CType(protocols("Faune"), clsProtocol).multiSpecies)
        Assert.IsType(Of clsFieldGroup)(CType(protocols("Faune"), clsProtocol).fields.fieldsCollection(0))
        Assert.Equal("SitesMares.txt", CType(protocols("Mares"), clsProtocol).monitoringFile)
        Assert.IsType(Of clsFieldPhoto)(CType(protocols("Photo"), clsProtocol).fields.fieldsCollection.Single())
        Assert.Empty(CType(protocols("Photo"), clsProtocol).exports)
    End Sub

    <Fact>
    Public Sub LabelsFollowTheDeviceLanguage()
        ' The thread culture is saved and restored in Finally, because the tests share the thread
        ' one after another.
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Try
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
            ' The folder and protocols are loaded only after the culture changes, so the protocol
            ' names are read under en-US.
            NewDataFolder()
            Dim loutre As clsProtocol = DefaultForm(Of frmEntryChoixProtocol)().olistProtocoles.Protocols("Loutre")
            Assert.Equal("Otter survey", loutre.getName())
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

End Class
