' Builds a boolean field definition from an XML fragment rooted at field_boolean. The constructor
' parses everything in one pass and fills the inherited id, name, display label, required and
' lastValue members, plus its own default value, which the only accessor exposes. Labels are
' chosen by comparing each node's first attribute with Fonctions.OsLanguage, so a fragment with no
' label in that language leaves the name and display label unset.
Imports System.Xml
Imports System.IO

Namespace Pocket_eRreleve
'''<summary>
'''Classe pour gérer les champs de type booléen
'''</summary>
Public Class clsFieldBoolean : Inherits ClsFieldsGenerique

    Private m_default_value As Boolean
    Sub New(ByVal XMLData As String)
        Try
            Dim xNoeudP_List As XmlNodeList
            Dim xNoeud As XmlNode
            Dim xDoc As New XmlDocument
            Dim strsens As String
            Dim leStringReader As New StringReader(XMLData)

            ' on cree une collection de noeuds
            xDoc.Load(leStringReader)

            'recuperation de l'id
            xNoeudP_List = xDoc.SelectNodes("/field_boolean")
            For Each xNoeud In xNoeudP_List
                ' The id is read by position from the root's first attribute, whatever that
                ' attribute is named.
                Me.fieldId = CInt(xNoeud.Attributes(0).Value)
            Next

            'recuperation du nom 
            xNoeudP_List = xDoc.SelectNodes("/field_boolean/name/label")
            For Each xNoeud In xNoeudP_List
                strsens = xNoeud.Attributes(0).Value
                ' When several labels carry the same language, the last one in document order
                ' wins.
                If strsens = Fonctions.OsLanguage Then
                    Me.name = xNoeud.InnerText
                End If
            Next

            'recuperation du label
            xNoeudP_List = xDoc.SelectNodes("/field_boolean/name/display_label")
            For Each xNoeud In xNoeudP_List
                strsens = xNoeud.Attributes(0).Value
                If strsens = Fonctions.OsLanguage Then
                    Me.FieldDisplayLabel = xNoeud.InnerText
                End If
            Next

            'recuperation de la valeur par defaut
            xNoeud = xDoc.SelectSingleNode("/field_boolean/default_value")
            If xNoeud Is Nothing Then
                Me.m_default_value = False
            Else
                ' CBool accepts "True" or "False" in any case, and also numbers, so "1" gives True
                ' and "0" gives False; other text throws and is rewrapped below.
                Me.m_default_value = CBool(xNoeud.InnerText)
            End If


            'recuperation des contraintes
            xNoeud = xDoc.SelectSingleNode("/field_boolean/constraints/required")
            If xNoeud Is Nothing Then
                Me.required = False
                Me.lastValue = False
                Exit Sub
            Else
                ' Unlike the default value, Boolean.Parse here accepts only "true" or "false",
                ' ignoring case and surrounding spaces, so "1" throws.
                Me.required = Boolean.Parse(xNoeud.InnerText)
                Dim xAttribute = xNoeud.Attributes("lastvalue")
                'les autres attributs pour d'eventuels contraintes
                If xAttribute Is Nothing Then
                    Me.lastValue = False
                Else
                    Me.lastValue = Boolean.Parse(xAttribute.Value)
                End If
            End If

        Catch ex As Exception
            ' Only the message is kept; the original exception's type and stack are not attached
            ' to the new exception.
            Throw New Exception("Erreur chargement fichier XML: " & ex.Message)
        End Try
    End Sub

    Public ReadOnly Property default_value() As Boolean
        Get
            Return Me.m_default_value
        End Get

    End Property

End Class
End Namespace
