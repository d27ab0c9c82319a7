Imports System.Xml
Imports System.Collections.Generic
Imports System.IO


Namespace Pocket_eRreleve
'''<summary>
'''Classe pour gérer les champs de type group
'''</summary>
Public Class clsFieldGroup : Inherits ClsFieldsGenerique

    Private m_default As Integer
    Private m_order As Integer
    Private m_id As Integer
    Private m_itemValue As Integer
    Private m_items1 As List(Of clsItem)
    Private m_items2 As List(Of clsItem)
    Private m_default_Item1 As clsItem
    Private m_default_Item2 As clsItem


    ''' <summary>
    ''' Constructeur de la classe
    ''' </summary>
    ''' <param name="XMLData">cdata du champ</param>
    ''' <remarks></remarks>
    Sub New(ByVal XMLData As String)
        Try
            Dim xNoeudP_List As XmlNodeList
            Dim xNoeud, xNoeud_tempo As XmlNode
            Dim xNList As XmlNodeList
            Dim xDoc As New XmlDocument
            Dim strsens As String
            Dim leStringReader As New StringReader(XMLData)


            ' on cree une collection de noeuds
            xDoc.Load(leStringReader)

            'recuperatopn des attributs
            xNoeudP_List = xDoc.SelectNodes("/field_group")
            For Each xNoeud In xNoeudP_List
                Me.fieldId = CInt(xNoeud.Attributes(0).Value)
            Next

            'recuperation du nom 
            xNoeudP_List = xDoc.SelectNodes("/field_group/name/label")
            For Each xNoeud In xNoeudP_List
                strsens = xNoeud.Attributes(0).Value
                If strsens = Fonctions.OsLanguage Then
                    Me.name = xNoeud.InnerText
                End If
            Next

            'recuperation du display label
            xNoeudP_List = xDoc.SelectNodes("/field_group/name/display_label")
            For Each xNoeud In xNoeudP_List
                strsens = xNoeud.Attributes(0).Value
                If strsens = Fonctions.OsLanguage Then
                    Me.FieldDisplayLabel = xNoeud.InnerText
                End If
            Next

            'recuperation des contraintes
            xNoeud = xDoc.SelectSingleNode("/field_group/constraints/required")
            If xNoeud Is Nothing Then
                Me.required = False
            Else
                Me.required = CBool(xNoeud.InnerText)
            End If


            'recuperation de xnoeud qui composent le group
            xNList = xDoc.SelectNodes("/field_group/fields/field_list")

            'creation de la liste de sous champs
            Me.m_items1 = New List(Of clsItem)
            ' Both lists start empty, so items1 and items2 are never Nothing when a field_list has
            ' no itemlist.
            Me.m_items2 = New List(Of clsItem)

            'recuperation des sous noeuds de item du premier field_list pour la liste 1
            xNoeudP_List = xNList(0).SelectNodes("items/itemlist")
            ' As for the single list field, only the itemlist in the device language fills
            ' list 1.
            For Each xNoeud_tempo In xNoeudP_List
                strsens = xNoeud_tempo.Attributes(0).Value
                'creation d'un item
                If strsens = Fonctions.OsLanguage Then
                    Me.m_items1 = AddListSimpleItem(xNoeud_tempo.InnerText, strsens)
                End If

            Next

            'recuperation des valeurs par defaut
            xNoeud = xNList(0).SelectSingleNode("default_value")
            ' This must come after list 1 is built, because the default is looked up among its
            ' items by id.
            If xNoeud Is Nothing Then
                Me.m_default_Item1 = Nothing
            Else
                Dim default_id As Integer
                ' The id is the first attribute by position. With no item of that id the default
                ' stays Nothing; with duplicates the first match is kept.
                default_id = CInt(xNoeud.Attributes(0).Value)
                For Each anitem As clsItem In Me.m_items1
                    'recuperation de l'item par defaut de la liste 1
                    If anitem.id = default_id Then
                        Me.m_default_Item1 = anitem
                        Exit For
                    End If
                Next
            End If


            'recuperation des sous noeuds de item
            xNoeudP_List = xNList(1).SelectNodes("items/itemlist")
            ' As for list 1, only the itemlist in the device language fills list 2.
            For Each xNoeud_tempo In xNoeudP_List
                strsens = xNoeud_tempo.Attributes(0).Value
                'creation d'un item
                If strsens = Fonctions.OsLanguage Then
                    Me.m_items2 = AddListSimpleItem(xNoeud_tempo.InnerText, strsens)
                End If

            Next


            'recuperation de la valeurs par defaut
            xNoeud = xNList(1).SelectSingleNode("default_value")
            If xNoeud Is Nothing Then
                Me.m_default_Item2 = Nothing
            Else
                'si il y a une valeur par defaut..
                Dim default_id As Integer
                ' This is the same lookup as for list 1, run against list 2, which must already be
                ' built.
                default_id = CInt(xNoeud.Attributes(0).Value)
                For Each anitem As clsItem In Me.m_items2
                    'recuperation de l'item par defaut de la liste 2
                    If anitem.id = default_id Then
                        Me.m_default_Item2 = anitem
                        Exit For
                    End If
                Next
            End If

        Catch ex As Exception
            Throw New Exception("Erreur chargement fichier XML: " & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Propriété décrivant la liste 1 de combo 
    ''' </summary>
    ''' <value></value>
    ''' <returns>retourne une liste d'items </returns>
    ''' <remarks></remarks>
    Public ReadOnly Property items1() As List(Of clsItem)
        Get
            Return Me.m_items1
        End Get
    End Property

    ''' <summary>
    ''' Propriété décrivant la liste 2 de combo 
    ''' </summary>
    ''' <value></value>
    ''' <returns>retourne une liste d'items </returns>
    ''' <remarks></remarks>
    Public ReadOnly Property items2() As List(Of clsItem)
        Get
            Return Me.m_items2
        End Get
    End Property

    ''' <summary>
    ''' Propriété décrivant l'item par defaut de la liste1
    ''' </summary>
    ''' <value></value>
    ''' <returns>retourne un item</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property default_item1() As clsItem
        Get
            Return Me.m_default_Item1
        End Get
    End Property

    ''' <summary>
    ''' Propriété décrivant l'item par defaut de la liste2
    ''' </summary>
    ''' <value></value>
    ''' <returns>retourne un item</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property default_item2() As clsItem
        Get
            Return Me.m_default_Item2
        End Get
    End Property

    ''' <summary>
    ''' Foncton permettant d'obtenir un liste d'items à partir du texte du champs
    ''' </summary>
    ''' <param name="strXMLInnerItem">Texte du champ</param>
    ''' <param name="lg">Langue du champ utilisé</param>
    ''' <returns>retourne une list d'item</returns>
    ''' <remarks></remarks>
    Private Function AddListSimpleItem(ByVal strXMLInnerItem As String, ByVal lg As String) As List(Of clsItem)
        Try
            Dim id As Integer
            Dim xliste As New List(Of clsItem)
            Dim cle As String
            Dim str1() As String
            Dim value As String
            'string contenant 1 item
            Dim strTempo As String
            Dim i As Integer


            ' This uses the same format as the single list field: "4;Oak;OAK|7;Pine;PIN" gives ids
            ' 4 and 7 with orders 1 and 2. Malformed items throw. No default is chosen here; the
            ' constructor does that afterwards.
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

            Next
            Return xliste

        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try

    End Function

End Class
End Namespace
