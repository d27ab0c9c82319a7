' Program entry point and shared state. Main shows the splash for three seconds and runs FormMain.
' On a fatal exception it saves the day's GPS track and each current protocol's observations
' before reporting the error. The module also holds the global lists, paths and GPS flags that the
' forms share. Its SQL helpers query a SQL Server CE file through the single shared wConnexion,
' and each helper wraps it in Using, so openConnection must run before each query.
Imports System.Windows.Forms
Imports System
Imports GeoFramework.GIS
Imports GeoFramework.Gps.PocketPC
Imports GeoFramework.Gps
Imports GeoFramework.PocketPC
Imports GeoFramework.Util
Imports System.Data.SqlServerCe
Imports System.IO.File
Imports Pocket_eRreleve
Imports pocketpc_gps
Imports System.Data.SqlTypes.SqlString
Imports System.Collections.Generic
Imports System.Xml.Serialization



Namespace Pocket_eRreleve
Module MainModule
	
    ''' <summary>
    ''' Pairs an identifier with a name; ToString returns the name, so lists display it.
    ''' </summary>
    Public Class taxon
        Public Code As Guid
        Public Nom As String

        Public Overrides Function ToString() As String
            Return Nom
        End Function
    End Class
    
    

    ''' <summary>
    ''' Decimal separator of the device's current culture, read once when the module is first used.
    ''' </summary>
    Public SeparateurDecimal As String = System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator

    Public oCurrentListObs As ClsListObservateur
    Public oCurrentListProj As ClsListProjet
    Public oListGpsPosition As List(Of ClsGpsPosition)
    Public oCurrentGpsPosition As ClsGpsPosition
    Public oCurrentListImg As ClsListImageProperties
    Public oListObs As ClsListObservations
    Public geoPictureDossier As String = "/My Documents/Photos_Georef/"
    ''' <summary>
    ''' Suffix and extension of a picture's reference file: photo.jpg has photo_ref.nsml.
    ''' </summary>
    Public Const _ref As String = "_ref"
    Public Const fich_nsml As String = ".nsml"
    ''' <summary>
    ''' Observation lists keyed by protocol name; Main's crash handler saves each entry of the
    ''' current table under its key.
    ''' </summary>
    Public oProtocolsCurrentListObs As Hashtable = Nothing
    Public oProtocolsOldListObs As Hashtable = Nothing
    Public oTaxonomyFiles As New List(Of String)
    ''' <summary>
    ''' Filled by requeteSelectScrollList, which only appends, so repeated queries add to the names
    ''' already here.
    ''' </summary>
    Public TaxonsList As New List(Of String)

    Public gFichierBase As String
    Public wConnexion As SqlCeConnection

    Public wExePath As String
    Public wStartupPath As String
    ''' <summary>
    ''' CloseGPSPort stops the GPS only when m_isFormGPSOpen and m_isGpsInterpreteurOpen are both
    ''' True.
    ''' </summary>
    Public m_isFormGPSOpen As Boolean = False
    Public m_strGpsDeviceIsOpen As Boolean = False
    Public m_isGpsInterpreteurOpen As Boolean = False
    Public m_NSDossier As String = "/My Documents/NS-eReleve/"

    Public Sub Main()
        Try

            Application.DoEvents()

            'Display Splash Screen
            Dim fSplashScreen As New FormSplash
            fSplashScreen.Show()
            'Wait 3 seconds
            Dim t As DateTime = Now
            ' Busy-waits while pumping messages, so the splash keeps painting for three seconds.
            While Now.Subtract(t).TotalSeconds < 3
                Application.DoEvents()
            End While

            'Close Splash screen and start app
            fSplashScreen.Hide()
            fSplashScreen.Close()
            ' Desktop WinForms catches an exception of a handler itself; thrown again, it leaves
            ' Application.Run and reaches the Catch below, as on the device.
            AddHandler Application.ThreadException, Sub(sender, e) Throw e.Exception
            Application.Run(FormMain)

        Catch ex As Exception

            Try
                ' The crash path writes the track under the same day-stamped name that BackUpFinal
                ' uses.
                Fonctions.SaveTrack(FormMain.NSDossier & "TrackGPS_" & Now.ToString("yyMMdd") & ".gpx", FormMain.NSDossier, True)
            Catch exc2 As Exception
                MsgBox(exc2.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé")
            End Try

            Try
                ' The summary lists the backups that the next start of the day reads back.
                Fonctions.SaveObservation(FormMain.NSDossier, oProtocolsCurrentListObs.Keys)
                ' Each protocol's list is written under its own key after the summary of keys. Any
                ' failure here is shown, and the fatal-error message still follows.
                For Each de As DictionaryEntry In oProtocolsCurrentListObs
                    Dim key As String = CType(de.Key, String)
                    Fonctions.SaveObservation(FormMain.NSDossier, CType(de.Value, ClsListObservations), key)
                Next
            Catch excSave As Exception
                MsgBox(excSave.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé")
            End Try

            MsgBox("Erreur fatale : " & ex.Message, MsgBoxStyle.Critical, "Pocket eReleve")

        End Try
        Cursor.Current = Cursors.Default

    End Sub
        
    Public Sub openConnection()
    	
    	Dim sql As String
    	
    	wConnexion = New SqlCeConnection
    	' gFichierBase must hold the database file path before this runs; it is quoted inside the
    	' connection string.
    	sql = String.Format("DATA SOURCE = '{0}';", gFichierBase)
    	wConnexion.ConnectionString = sql
    	wConnexion.Open()
    	
    End Sub
    
     ''' <summary>
     ''' Reads strColName from every row into TaxonsList. Only strKind "all" sorts the whole list
     ''' afterwards; other kinds keep the appended query order.
     ''' </summary>
     Public Sub requeteSelectScrollList(ByVal txtRequete As String,ByVal strColName As String, ByVal strKind As String)
        
        ' Disposing cn disposes the shared wConnexion, so openConnection is needed again before
        ' the next query.
        Using cn As SqlCeConnection = wConnexion
            Using cmd As SqlCeCommand = wConnexion.CreateCommand()
                
                cmd.CommandText = txtRequete

                Using dr As SqlCeDataReader = cmd.ExecuteReader()
                    While dr.Read()
                        Cursor.Current = Cursors.WaitCursor
                        
                        Dim strCode As New taxon
                        strCode.Nom = dr(strColName).ToString

                        TaxonsList.Add(strCode.Nom)
                        
                    End While
                    Cursor.Current = Cursors.Default
                End Using
            End Using
        End Using
                
        'Sorting the List
        If strKind = "all" Then
        	TaxonsList.Sort()
        End If
    End Sub
     
     ''' <summary>
     ''' Each row overwrites code, so the last row's value is returned, or 0 when no row comes back.
     ''' </summary>
     Public Function requeteSelectID(ByVal txtRequete As String, ByVal ColName As String) As Integer
    	
        Dim code As Integer
        
        Using cn As SqlCeConnection = wConnexion
            Using cmd As SqlCeCommand = wConnexion.CreateCommand()
                
                cmd.CommandText = txtRequete

                Using dr As SqlCeDataReader = cmd.ExecuteReader()
                    While dr.Read()
                        Cursor.Current = Cursors.WaitCursor
                        code = CType(dr(ColName), Integer)
                        
                    End While
                    Cursor.Current = Cursors.Default
                End Using
            End Using
        End Using
        
        Return code
    	
    End Function
    
    Public Function requeteSelectTaxa(ByVal txtRequete As String, ByVal Col1Name As String, ByVal Col2Name As String) As String
    	
        Dim code As Integer
        Dim taxa As String = ""

        Using cn As SqlCeConnection = wConnexion
            Using cmd As SqlCeCommand = wConnexion.CreateCommand()
                
                cmd.CommandText = txtRequete

                Using dr As SqlCeDataReader = cmd.ExecuteReader()
                    While dr.Read()
                        Cursor.Current = Cursors.WaitCursor
                        code = CType(dr(Col1Name), Integer)
                        taxa = CType(dr(Col2Name), String)

                    End While
                    Cursor.Current = Cursors.Default
                End Using
            End Using
        End Using

        ' Joined as code;name: code 12 with name X gives "12;X", and no rows give "0;".
        Return code & ";" & taxa
    	
    End Function
    
    ''' <summary>
    ''' Opens its own connection and reports whether table Level1 has any row; nom stays Nothing
    ''' when no row is read.
    ''' </summary>
    Public Function requeteHierarhicList() As Boolean

        openConnection()
        
        Using cn As SqlCeConnection = wConnexion
            Using cmd As SqlCeCommand = wConnexion.CreateCommand()
                
                cmd.CommandText = "SELECT * FROM Level1"

                Using dr As SqlCeDataReader = cmd.ExecuteReader()
                	
                	Dim nom As String
                	While dr.Read()
                        
                        nom = CType(dr("Level1_label"), String)
                        
                    End While
                    
                    If Not IsNothing(nom) Then
	                	Return True
	                Else
	                	Return False
	                End If
                   
                End Using
            End Using
        End Using
    	
    End Function
   
End Module
End Namespace
