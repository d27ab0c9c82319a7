' Builds a date field definition from an XML fragment rooted at field_date: the inherited id, name
' and display label, the default as raw text, and optional minimum and maximum dates. All parsing
' happens in the constructor, which rethrows any failure with a French prefix, so no partly filled
' object is returned. Unlike the boolean field, no required or lastValue setting is read here.
' Date_min and Date_max expose the bounds.
Imports System.Xml
Imports System.IO

Namespace Pocket_eRreleve
''' <summary>
'''Classe pour gérer les champs de type date
''' </summary>
Public Class clsFieldDate : Inherits ClsFieldsGenerique

    Private m_default_value As String = ""
    Private m_minDate As Date? = Nothing
    Private m_maxDate As Date? = Nothing

    Sub New(ByVal XMLData As String)
        Try
            Dim xNoeudP_List As XmlNodeList
            Dim xNoeud As XmlNode
            Dim xDoc As New XmlDocument
            Dim strsens As String
            Dim leStringReader As New StringReader(XMLData)


            ' on cree une collection de noeuds
            xDoc.Load(leStringReader)

            'recuperatopn des attributs
            xNoeudP_List = xDoc.SelectNodes("/field_date")
            For Each xNoeud In xNoeudP_List
                Me.fieldId = CInt(xNoeud.Attributes(0).Value)
            Next

            'recuperation du nom 
            xNoeudP_List = xDoc.SelectNodes("/field_date/name/label")
            For Each xNoeud In xNoeudP_List
                strsens = xNoeud.Attributes(0).Value
                If strsens = Fonctions.OsLanguage Then
                    Me.name = xNoeud.InnerText
                End If
            Next

            xNoeudP_List = xDoc.SelectNodes("/field_date/name/display_label")
            For Each xNoeud In xNoeudP_List
                strsens = xNoeud.Attributes(0).Value
                If strsens = Fonctions.OsLanguage Then
                    Me.FieldDisplayLabel = xNoeud.InnerText
                End If
            Next

            'recuperation de la valeur par defaut
            xNoeud = xDoc.SelectSingleNode("/field_date/default_value")
            If xNoeud Is Nothing Then
                ' The field starts as "", but an absent element turns it into Nothing, so callers
                ' get Nothing rather than an empty string.
                Me.m_default_value = Nothing
            Else
                ' Kept as unparsed text; no date conversion is applied to the default.
                Me.m_default_value = xNoeud.InnerText
            End If

            'recuperation des contraintes
            xNoeud = xDoc.SelectSingleNode("/field_date/constraints/min_date")
            If xNoeud Is Nothing Then
                Me.m_minDate = Nothing
            Else
                ' CDate reads the text using the current culture, so day and month order depends
                ' on the device settings; unreadable text throws and is rewrapped below.
                Me.m_minDate = CDate(xNoeud.InnerText)
            End If

            'recuperation de la contrainte max
            xNoeud = xDoc.SelectSingleNode("/field_date/constraints/max_date")
            If xNoeud Is Nothing Then
                Me.m_maxDate = Nothing
            Else
                Me.m_maxDate = CDate(xNoeud.InnerText)
            End If


        Catch ex As Exception
            Throw New Exception("Erreur chargement fichier XML: " & ex.Message)
        End Try

    End Sub
    Public ReadOnly Property default_value() As String
        Get
            Return Me.m_default_value
        End Get

    End Property

    Public ReadOnly Property Date_min() As Date
        Get
            ' If no min_date element was present, reading this throws InvalidOperationException,
            ' because the underlying nullable has no value.
            Return Me.m_minDate.Value
        End Get

    End Property

    Public ReadOnly Property Date_max() As Date
        Get
            ' The same rule as Date_min applies: when max_date is absent, this getter throws.
            Return Me.m_maxDate.Value
        End Get

    End Property
End Class
End Namespace
