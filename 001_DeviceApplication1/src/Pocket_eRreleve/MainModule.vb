Imports System
Imports Pocket_eRreleve
Imports pocketpc_gps
Imports System.Data.SqlTypes.SqlString
Imports System.Collections.Generic
Imports System.Xml.Serialization


Namespace Pocket_eRreleve
Module MainModule

    Public oCurrentListObs As ClsListObservateur
    Public oCurrentListProj As ClsListProjet
    Public oCurrentListImg As ClsListImageProperties
    Public oListGpsPosition As List(Of ClsGpsPosition)

    Public oCurrentGpsPosition As ClsGpsPosition

    ''' <summary>
    ''' CloseGPSPort stops the GPS only when this flag and m_isGpsInterpreteurOpen are both True.
    ''' </summary>
    Public m_isFormGPSOpen As Boolean
    Public m_isGpsInterpreteurOpen As Boolean
    ''' <summary>
    ''' Same folder path as FormMain.NSDossier, but the two are separate fields, so changing one
    ''' does not change the other.
    ''' </summary>
    Public m_NSDossier As String = "/My Documents/NS-eReleve/"

End Module
End Namespace
