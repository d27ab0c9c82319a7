' My.Resources.Images: the program's messages and pictures, read from "My Project/Images.resx"
' (embedded by App.vbproj as My.Resources.Images.resources). Callers use both Images.X and
' Images.Resources.X; the nested class Resources inherits every shared member, so both reach the same one.
Namespace My.Resources

    Public Class Images

        ''' <summary>
        ''' Holds the one ResourceManager for this class, made on the first read of ResourceManager
        ''' and kept for the process. Being Shared, it is the same field whether reached through
        ''' Images or through the nested Resources class.
        ''' </summary>
        Private Shared _resourceManager As Global.System.Resources.ResourceManager

        ''' <summary>
        ''' Protected so that Resources, which inherits Images, can still be compiled. Every member
        ''' is Shared, so nothing needs an instance of Images.
        ''' </summary>
        Protected Sub New()
        End Sub

        ''' <summary>
        ''' Public so that callers can read a key that has no property here, or pass a culture to
        ''' GetString themselves. Text and Picture go through this property too, so they all share
        ''' one manager.
        ''' </summary>
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                ' The manager is made on first use, not when the type loads. A program that never
                ' shows a message or picture never opens the embedded resources.
                If _resourceManager Is Nothing Then
                    ' The base name is joined with ".resources" to find the embedded stream. If
                    ' the name no longer matches the embedded resource, the first GetString or
                    ' GetObject throws a MissingManifestResourceException instead of returning
                    ' Nothing.
                    _resourceManager = New Global.System.Resources.ResourceManager("My.Resources.Images", GetType(Images).Assembly)
                End If
                ' Every later call returns this same manager, and the manager keeps the resource
                ' sets it has loaded. Repeated reads of a message do not reopen the embedded
                ' stream.
                Return _resourceManager
            End Get
        End Property

        ''' <summary>
        ''' All the message properties go through this helper. GetString looks the key up for the
        ''' current UI culture and falls back to the neutral resources.
        ''' </summary>
        Private Shared Function Text(ByVal name As String) As String
            ' GetString returns Nothing when the key is absent, and throws
            ' InvalidOperationException when the stored value is not a string. Callers joining a
            ' message to a name get only the name if the key is missing.
            Return ResourceManager.GetString(name)
        End Function

        ''' <summary>
        ''' All the picture properties go through this helper, which returns whatever object the
        ''' resources hold under the key.
        ''' </summary>
        Private Shared Function Picture(ByVal name As String) As Global.System.Drawing.Bitmap
            ' A missing key gives Nothing, and CType passes Nothing through unchanged. A stored
            ' object that is not a Bitmap makes CType throw InvalidCastException.
            Return CType(ResourceManager.GetObject(name), Global.System.Drawing.Bitmap)
        End Function

        ' Images.Resources.X is the same member as Images.X.
        Public Class Resources
            Inherits Images
        End Class

        ' Messages. Texts ending with a space or " : " are followed by a name or an error message.
        Public Shared ReadOnly Property AlertSaveOk() As String
            Get
                ' Each property passes its own name as the key, spelled exactly, case included.
                ' The lookup is case-sensitive by default, so a property whose string differs from
                ' the name in the resx silently returns Nothing; the compiler does not check it.
                Return Text("AlertSaveOk")
            End Get
        End Property
        Public Shared ReadOnly Property alertChronometre() As String
            Get
                ' The key is the string passed to Text, not the property's spelling. This one
                ' starts in lower case, unlike AlertSaveOk, and both must stay as the resx writes
                ' them.
                Return Text("alertChronometre")
            End Get
        End Property
        Public Shared ReadOnly Property alertContinuWithoutGPS() As String
            Get
                Return Text("alertContinuWithoutGPS")
            End Get
        End Property
        Public Shared ReadOnly Property alertExportCanceled() As String
            Get
                Return Text("alertExportCanceled")
            End Get
        End Property
        Public Shared ReadOnly Property alertFileNotSelected() As String
            Get
                Return Text("alertFileNotSelected")
            End Get
        End Property
        Public Shared ReadOnly Property alertListLoad() As String
            Get
                Return Text("alertListLoad")
            End Get
        End Property
        Public Shared ReadOnly Property alertName() As String
            Get
                Return Text("alertName")
            End Get
        End Property
        Public Shared ReadOnly Property alertNoData() As String
            Get
                Return Text("alertNoData")
            End Get
        End Property
        Public Shared ReadOnly Property alertNoGPS() As String
            Get
                Return Text("alertNoGPS")
            End Get
        End Property
        Public Shared ReadOnly Property alertNoProtocolSelected() As String
            Get
                Return Text("alertNoProtocolSelected")
            End Get
        End Property
        Public Shared ReadOnly Property alertObsAdd() As String
            Get
                Return Text("alertObsAdd")
            End Get
        End Property
        Public Shared ReadOnly Property alertObsExist() As String
            Get
                Return Text("alertObsExist")
            End Get
        End Property
        Public Shared ReadOnly Property alertParamProtocol() As String
            Get
                Return Text("alertParamProtocol")
            End Get
        End Property
        Public Shared ReadOnly Property alertParamSite() As String
            Get
                Return Text("alertParamSite")
            End Get
        End Property
        Public Shared ReadOnly Property alertParamTaxonomy() As String
            Get
                Return Text("alertParamTaxonomy")
            End Get
        End Property
        Public Shared ReadOnly Property alertPrExpNoExport() As String
            Get
                Return Text("alertPrExpNoExport")
            End Get
        End Property
        Public Shared ReadOnly Property alertSelectSite() As String
            Get
                Return Text("alertSelectSite")
            End Get
        End Property
        Public Shared ReadOnly Property alertSelectTaxon() As String
            Get
                Return Text("alertSelectTaxon")
            End Get
        End Property
        Public Shared ReadOnly Property alertSiteAdd() As String
            Get
                Return Text("alertSiteAdd")
            End Get
        End Property
        Public Shared ReadOnly Property alertSiteName() As String
            Get
                Return Text("alertSiteName")
            End Get
        End Property
        Public Shared ReadOnly Property alertTaxAdd() As String
            Get
                Return Text("alertTaxAdd")
            End Get
        End Property
        Public Shared ReadOnly Property alertTaxExist() As String
            Get
                Return Text("alertTaxExist")
            End Get
        End Property
        Public Shared ReadOnly Property databaseDoesNotExist() As String
            Get
                ' To add a message, add an entry to the resx and a property here that returns Text
                ' with that entry's exact name. Nothing else has to change.
                Return Text("databaseDoesNotExist")
            End Get
        End Property
        Public Shared ReadOnly Property errorBack() As String
            Get
                Return Text("errorBack")
            End Get
        End Property
        Public Shared ReadOnly Property errorEmptyFile() As String
            Get
                Return Text("errorEmptyFile")
            End Get
        End Property
        Public Shared ReadOnly Property errorObsAdd() As String
            Get
                Return Text("errorObsAdd")
            End Get
        End Property
        Public Shared ReadOnly Property errorOnLoadFile() As String
            Get
                Return Text("errorOnLoadFile")
            End Get
        End Property
        Public Shared ReadOnly Property errorOnSave() As String
            Get
                Return Text("errorOnSave")
            End Get
        End Property
        Public Shared ReadOnly Property errorOnShowData() As String
            Get
                Return Text("errorOnShowData")
            End Get
        End Property
        Public Shared ReadOnly Property errorSelect() As String
            Get
                Return Text("errorSelect")
            End Get
        End Property
        Public Shared ReadOnly Property errorSiteNotAdd() As String
            Get
                Return Text("errorSiteNotAdd")
            End Get
        End Property
        Public Shared ReadOnly Property errorTaxAdd() As String
            Get
                Return Text("errorTaxAdd")
            End Get
        End Property
        Public Shared ReadOnly Property fileLoadCanceled() As String
            Get
                Return Text("fileLoadCanceled")
            End Get
        End Property
        Public Shared ReadOnly Property imageCaptureCanceled() As String
            Get
                Return Text("imageCaptureCanceled")
            End Get
        End Property
        Public Shared ReadOnly Property lblBatteryLevel() As String
            Get
                ' Read like every other message on each access, so a change of UI culture between
                ' two reads can give two different texts.
                Return Text("lblBatteryLevel")
            End Get
        End Property
        Public Shared ReadOnly Property lblGPSStateNoSignal() As String
            Get
                Return Text("lblGPSStateNoSignal")
            End Get
        End Property
        Public Shared ReadOnly Property onMainClose() As String
            Get
                Return Text("onMainClose")
            End Get
        End Property
        Public Shared ReadOnly Property paramGpsDetectComplete() As String
            Get
                Return Text("paramGpsDetectComplete")
            End Get
        End Property
        Public Shared ReadOnly Property paramGpsError() As String
            Get
                Return Text("paramGpsError")
            End Get
        End Property
        Public Shared ReadOnly Property paramGpsFindedApp() As String
            Get
                Return Text("paramGpsFindedApp")
            End Get
        End Property
        Public Shared ReadOnly Property paramGpsSearchApp() As String
            Get
                Return Text("paramGpsSearchApp")
            End Get
        End Property
        Public Shared ReadOnly Property pictureErrorDevice() As String
            Get
                Return Text("pictureErrorDevice")
            End Get
        End Property
        Public Shared ReadOnly Property pictureMessageSaved() As String
            Get
                Return Text("pictureMessageSaved")
            End Get
        End Property
        Public Shared ReadOnly Property selectedFileName() As String
            Get
                ' Last of the messages. Like the others, it yields Nothing rather than an error if
                ' its entry is missing.
                Return Text("selectedFileName")
            End Get
        End Property

        ' Pictures (blank placeholders).
        Public Shared ReadOnly Property Ecran_intro() As Global.System.Drawing.Bitmap
            Get
                ' Pictures use the same pattern through Picture. A picture entry stored as
                ' something other than a Bitmap fails here at run time, not at build.
                Return Picture("Ecran_intro")
            End Get
        End Property
        Public Shared ReadOnly Property Ecran_intro_QVGA() As Global.System.Drawing.Bitmap
            Get
                Return Picture("Ecran_intro_QVGA")
            End Get
        End Property
        Public Shared ReadOnly Property bout_enregistrer() As Global.System.Drawing.Bitmap
            Get
                Return Picture("bout_enregistrer")
            End Get
        End Property
        Public Shared ReadOnly Property bout_pause() As Global.System.Drawing.Bitmap
            Get
                Return Picture("bout_pause")
            End Get
        End Property
        Public Shared ReadOnly Property bout_false() As Global.System.Drawing.Bitmap
            Get
                Return Picture("bout_false")
            End Get
        End Property
        Public Shared ReadOnly Property bout_false_red() As Global.System.Drawing.Bitmap
            Get
                Return Picture("bout_false_red")
            End Get
        End Property
        Public Shared ReadOnly Property bout_true() As Global.System.Drawing.Bitmap
            Get
                Return Picture("bout_true")
            End Get
        End Property
        Public Shared ReadOnly Property bout_true_red() As Global.System.Drawing.Bitmap
            Get
                Return Picture("bout_true_red")
            End Get
        End Property
        Public Shared ReadOnly Property bout_format_CSV() As Global.System.Drawing.Bitmap
            Get
                Return Picture("bout_format_CSV")
            End Get
        End Property
        Public Shared ReadOnly Property btn_chrono2() As Global.System.Drawing.Bitmap
            Get
                ' Last picture. Its key, like every key in this class, is the exact property name.
                Return Picture("btn_chrono2")
            End Get
        End Property

    End Class

End Namespace
