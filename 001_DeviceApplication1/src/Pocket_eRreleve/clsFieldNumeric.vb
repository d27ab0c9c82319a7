' Builds a numeric field definition from an XML fragment rooted at field_numeric: the inherited
' id, name, display label, required and lastValue, plus unit, bounds, precision and default value.
' Everything is parsed in the constructor, and the properties only return what it stored. Decimal
' text is normalised by turning commas into dots and parsing with the invariant culture, so the
' result does not depend on the device language. lastValue is set twice, and in most cases the
' later default_value step decides its final value.
Imports System.Xml
Imports System.IO

Namespace Pocket_eRreleve
'''<summary>
'''Classe pour gérer les champs de type numerique
'''</summary>
Public Class clsFieldNumeric : Inherits ClsFieldsGenerique

    Private m_unit As String
    Private m_default_value As Decimal? ' valeur par defaut 
    Private m_maxBound As Decimal? 'valeur maximun
    Private m_minBound As Decimal? 'valeur  minimun
    Private m_precision As Integer 'nombre de chiffres apres la virgule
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
            xNoeudP_List = xDoc.SelectNodes("/field_numeric")
            For Each xNoeud In xNoeudP_List
                Me.fieldId = CInt(xNoeud.Attributes(0).Value)
            Next

            'recuperation du nom 
            xNoeudP_List = xDoc.SelectNodes("/field_numeric/name/label")
            For Each xNoeud In xNoeudP_List
                strsens = xNoeud.Attributes(0).Value
                If strsens = Fonctions.OsLanguage Then
                    Me.name = xNoeud.InnerText
                End If
            Next


            'recuperation du display label
            xNoeudP_List = xDoc.SelectNodes("/field_numeric/name/display_label")
            For Each xNoeud In xNoeudP_List
                strsens = xNoeud.Attributes(0).Value
                If strsens = Fonctions.OsLanguage Then
                    Me.FieldDisplayLabel = xNoeud.InnerText
                End If
            Next

            'recuperation de l'unite
            xNoeud = xDoc.SelectSingleNode("/field_numeric/unit")
            If xNoeud Is Nothing Then
                ' With no unit element, the unit is the literal four-letter text "NULL", not
                ' Nothing, so a comparison with Nothing will not treat it as absent.
                Me.m_unit = "NULL"
            Else
                Me.m_unit = xNoeud.InnerText
            End If


            'recuperation de la limite maximum
            xNoeud = xDoc.SelectSingleNode("/field_numeric/constraints/max_bound")
            If xNoeud Is Nothing Then
                Me.m_maxBound = Nothing
            ElseIf xNoeud.InnerText = "" Then
                Me.m_maxBound = Nothing
            Else
                ' Example: "12,5" becomes "12.5" and parses to 12.5. "1.234,5" becomes "1.234.5"
                ' and throws, because the comma swap leaves two dots.
                Me.m_maxBound = Decimal.Parse(Replace(xNoeud.InnerText, ",", "."), System.Globalization.CultureInfo.InvariantCulture)
            End If

            'recuperation de la limite minimum
            xNoeud = xDoc.SelectSingleNode("/field_numeric/constraints/min_bound")
            If xNoeud Is Nothing Then
                Me.m_minBound = Nothing
            ElseIf xNoeud.InnerText = "" Then
                Me.m_minBound = Nothing
            Else
                ' Uses the same comma-to-dot normalisation and the same handling of missing or
                ' empty text as the maximum bound.
                Me.m_minBound = Decimal.Parse(Replace(xNoeud.InnerText, ",", "."), System.Globalization.CultureInfo.InvariantCulture)
            End If

            'recuperation de la contrainte de precision
            xNoeud = xDoc.SelectSingleNode("/field_numeric/constraints/precision")
            If xNoeud Is Nothing Then
                ' An absent precision element gives 0 digits after the decimal point.
                Me.m_precision = 0
            Else
                Me.m_precision = CInt(xNoeud.InnerText)
            End If


            'recuperation des contraintes
            xNoeud = xDoc.SelectSingleNode("/field_numeric/constraints/required")
            If xNoeud Is Nothing Then
                Me.required = False
            Else
                Me.required = CBool(xNoeud.InnerText)
            End If
            ' valeur du champs
            xNoeud = xDoc.SelectSingleNode("/field_numeric/last_value")
            If xNoeud Is Nothing Then
                Me.lastValue = False
            Else
                ' This value is provisional: the default_value step below overwrites it unless
                ' default_value is present with empty text.
                Me.lastValue = CBool(xNoeud.InnerText)
            End If

            'recuperation de la valeur par defaut
            xNoeud = xDoc.SelectSingleNode("/field_numeric/default_value")
            If xNoeud Is Nothing Then
                Me.m_default_value = Nothing
                ' Trace: a fragment with last_value "true" but no default_value ends with
                ' lastValue False, because this line runs after the last_value read.
                Me.lastValue = False
            ElseIf xNoeud.InnerText = "" Then
                ' Here lastValue keeps whatever the last_value element gave, because this branch
                ' does not touch it.
                Me.m_default_value = Nothing
            Else
                ' Read as "2.5" or "2,5" whatever the device language, keeping any fraction.
                Dim value = Decimal.Parse(Replace(xNoeud.InnerText, ",", "."), System.Globalization.CultureInfo.InvariantCulture)
                Me.m_default_value = value
                ' on teste si il y a un attribut lastvalue
                Dim xAttr_lastvalue = xNoeud.Attributes("lastvalue")
                If xAttr_lastvalue Is Nothing Then
                    Me.lastValue = False
                Else
                    ' With a non-empty default, only the lastvalue attribute on default_value
                    ' counts, and Boolean.Parse accepts only "true" or "false" in any case.
                    Me.lastValue = Boolean.Parse(xAttr_lastvalue.Value)
                End If
            End If

        Catch ex As Exception
            Throw New Exception("Erreur chargement fichier XML: " & ex.Message)
        End Try
    End Sub

    Public ReadOnly Property unit() As String
        Get
            Return m_unit
        End Get
    End Property

    Public ReadOnly Property default_value() As Decimal?
        Get
            ' Nothing when the field has no default.
            Return m_default_value
        End Get
    End Property

    ''' <summary>
    ''' Nothing when max_bound is absent or its text is empty; the same holds for minBound.
    ''' </summary>
    Public ReadOnly Property maxBound() As Decimal?
        Get
            Return m_maxBound
        End Get

    End Property

    Public ReadOnly Property minBound() As Decimal?
        Get
            Return m_minBound
        End Get
    End Property

    Public ReadOnly Property precision() As Integer
        Get
            Return m_precision
        End Get
    End Property

End Class
End Namespace
