Imports System.Xml
Imports System.IO

Namespace Pocket_eRreleve
'''<summary>
'''Classe pour gérer les champs de type photo
'''</summary>
Public Class clsFieldPhoto : Inherits ClsFieldsGenerique


    ''' <summary>
    ''' Constructeur de la classe
    ''' </summary>
    ''' <param name="XMLData">cdata du champ</param>
    ''' <remarks></remarks>
    Sub New(ByVal XMLData As String)
        ' A photo field carries only its id and labels. Required and lastValue are not set here.
        Try
            Dim xNoeudP_List As XmlNodeList
            Dim xNoeud As XmlNode
            Dim xDoc As New XmlDocument
            Dim strsens As String
            Dim leStringReader As New StringReader(XMLData)


            ' on cree une collection de noeuds
            xDoc.Load(leStringReader)

            'recuperatopn des attributs
            xNoeudP_List = xDoc.SelectNodes("/field_photo")
            For Each xNoeud In xNoeudP_List
                Me.fieldId = CInt(xNoeud.Attributes(0).Value)
            Next

            'recuperation du nom 
            xNoeudP_List = xDoc.SelectNodes("/field_photo/name/label")
            For Each xNoeud In xNoeudP_List
                strsens = xNoeud.Attributes(0).Value
                If strsens = Fonctions.OsLanguage Then
                    Me.name = xNoeud.InnerText
                End If
            Next

            'recuperation du display label
            xNoeudP_List = xDoc.SelectNodes("/field_photo/name/display_label")
            For Each xNoeud In xNoeudP_List
                strsens = xNoeud.Attributes(0).Value
                If strsens = Fonctions.OsLanguage Then
                    Me.FieldDisplayLabel = xNoeud.InnerText
                End If
            Next

        Catch ex As Exception
            ' Any parse error, including a root without attributes, is rethrown with only its
            ' message kept.
            Throw New Exception("Erreur chargement fichier XML: " & ex.Message)
        End Try
    End Sub

End Class
End Namespace
