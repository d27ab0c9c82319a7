Imports System.Xml
Imports System.Collections.Generic
Imports System.IO



Namespace Pocket_eRreleve
''' <summary>
''' Classe pour gérer les champs de type liste
''' </summary>
''' <remarks></remarks>
Public Class clsFieldList : Inherits ClsFieldsGenerique

    Private m_order As Integer
    'order of field for a given object type
    Private m_id As Integer
    'id of field for a given object type
    Private m_default_Item As clsItem 'item par défaut du champ
    Private m_items As List(Of clsItem)
    'List des valeurs obtenues à partir du texte du champ

    ''' <summary>
    ''' Constructeur de la classe
    ''' </summary>
    ''' <param name="XMLData">cdata du champ</param>
    ''' <remarks></remarks>
    Sub New(ByVal XMLData As String)

        ' The list is created before parsing so that items is an empty list, not Nothing, when no
        ' itemlist is in the device language.
        Try
            ' On cree la liste
            m_items = New List(Of clsItem)

            Dim xNoeudP_List As XmlNodeList
            Dim xNoeud As XmlNode
            Dim xDoc As New XmlDocument
            Dim strsens As String
            Dim leStringReader As New StringReader(XMLData)
            Dim defaultId As Integer?


            ' on cree une collection de noeuds
            xDoc.Load(leStringReader)

            'recuperatopn des attributs
            xNoeudP_List = xDoc.SelectNodes("/field_list")
            For Each xNoeud In xNoeudP_List
                ' The id is the root's first attribute by position, whatever its name. This XPath
                ' matches only the root, so the loop runs at most once and leaves fieldId unset if
                ' the root has another name.
                Me.fieldId = CInt(xNoeud.Attributes(0).Value)
            Next

            'recuperation du nom 
            xNoeudP_List = xDoc.SelectNodes("/field_list/name/label")
            For Each xNoeud In xNoeudP_List
                strsens = xNoeud.Attributes(0).Value
                ' Labels in other languages are skipped. If none matches, name is left unset; if
                ' several match, the last one wins.
                If strsens = Fonctions.OsLanguage Then
                    Me.name = xNoeud.InnerText
                End If
            Next


            xNoeudP_List = xDoc.SelectNodes("/field_list/name/display_label")
            For Each xNoeud In xNoeudP_List
                strsens = xNoeud.Attributes(0).Value
                If strsens = Fonctions.OsLanguage Then
                    Me.FieldDisplayLabel = xNoeud.InnerText
                End If
            Next

            'recuperation des contraintes
            xNoeud = xDoc.SelectSingleNode("/field_list/constraints/required")
            If xNoeud Is Nothing Then
                Me.required = False
            Else
                Me.required = CBool(xNoeud.InnerText)
            End If

            'recupération des valeurs par defaut
            xNoeud = xDoc.SelectSingleNode("/field_list/default_value")
            If xNoeud Is Nothing Then
                defaultId = Nothing
                ' Without a default_value element, reuse of the last value is always off.
                Me.lastValue = False
            Else
                ' The default must be read before the items, because it is matched to an item by
                ' id while the items are parsed below.
                defaultId = CInt(xNoeud.Attributes("id").Value)
                Dim xAttrLastValue As XmlAttribute = xNoeud.Attributes("lastvalue")
                If xAttrLastValue Is Nothing Then
                    Me.lastValue = False
                Else
                    Me.lastValue = Boolean.Parse(xAttrLastValue.Value)
                End If
            End If

            'recuperation des sous noeuds de item
            xNoeudP_List = xDoc.SelectNodes("/field_list/items/itemlist")
            For Each xNoeud In xNoeudP_List
                strsens = xNoeud.Attributes(0).Value
                If strsens = Fonctions.OsLanguage Then
                    ' Each matching itemlist replaces the whole list, so only the last one in the
                    ' device language is kept.
                    m_items = AddListSimpleItem(xNoeud.InnerText, strsens, defaultId)
                End If
            Next
        Catch ex As Exception
            ' Only the inner message survives, with this prefix added; the original exception type
            ' is lost.
            Throw New Exception("Erreur chargement fichier XML: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fonction pour retourner une liste d'items à partir d'une chaine formatée
    ''' </summary>
    ''' <param name="strXMLInnerItem">Chaine formatée</param>
    ''' <param name="lg">Langue des items</param>
    ''' <returns> liste d'items</returns>
    ''' <remarks></remarks>
    Private Function AddListSimpleItem(ByVal strXMLInnerItem As String, ByVal lg As String, ByVal defaultId As Integer?) As List(Of clsItem)

        Try
            Dim id As Integer
            Dim xliste As New List(Of clsItem)
            Dim cle As String
            Dim str1() As String
            Dim value As String
            'string contenant 1 item
            Dim strTempo As String
            Dim i As Integer


            ' Items are separated by "|" and each one holds id;value;key. For
            ' "4;Oak;OAK|7;Pine;PIN" this gives ids 4 and 7 with orders 1 and 2. Empty text, a
            ' trailing "|" or an item with fewer than three parts makes CInt or the index throw.
            str1 = strXMLInnerItem.Split("|")

            'separation de la ligne en cle,valeur,order
            For i = 0 To str1.Length - 1
                ' on recupere l'id
                strTempo = str1(i)
                id = CInt(strTempo.Split(";")(0))
                'on recupere la cle 
                strTempo = str1(i)
                value = strTempo.Split(";")(1)
                strTempo = str1(i)
                cle = strTempo.Split(";")(2)
                'création des 3 item
                Dim oneItem As New clsItem(id, i + 1, value, cle, lg)
                ' on ajoute 1 item
                xliste.Add(oneItem)
                ' If several items share the default id, the last one becomes the default. If none
                ' matches, defaultItem stays Nothing.
                If Not IsNothing(defaultId) Then
                    If defaultId = id Then
                        m_default_Item = oneItem
                    End If
                End If
            Next
            Return xliste

        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Propriété permettant de récupérer la liste des items
    ''' </summary>
    ''' <value></value>
    ''' <returns>retourne la liste des items</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property items() As List(Of clsItem)
        Get
            Return m_items
        End Get
    End Property

    ''' <summary>
    ''' Propriété permettant de récupérer l'item par defaut du champ
    ''' </summary>
    ''' <value></value>
    ''' <returns>retourne un item </returns>
    ''' <remarks></remarks>
    Public ReadOnly Property defaultItem() As clsItem
        Get
            Return m_default_Item
        End Get
    End Property

    ''' <summary>
    ''' Appends one item built from its own XML. The default item is not re-evaluated and duplicate
    ''' ids are not checked. The returned index is the last position, Count - 1.
    ''' </summary>
    Public Function AddOneXMLItem(ByVal strXMLItem As String, ByVal order As Integer, ByVal id As Integer) As Integer
        Try
            Dim anItem As New clsItem(strXMLItem, order, id)
            Me.m_items.Add(anItem)
            Return Me.m_items.LastIndexOf(anItem)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

End Class
End Namespace
