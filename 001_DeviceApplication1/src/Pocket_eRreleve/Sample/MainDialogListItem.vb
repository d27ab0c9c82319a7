' Draws one row of the taxon list: the name, split over two lines when it exceeds 26 characters,
' and a small right-pointing chevron near the right edge. Brush and pen switch to the highlight
' versions while the row is selected. Text starts 40 × ScreenFactor pixels from the left edge, and
' any second line sits one text height plus 10 × ScreenFactor below the row top.
Imports TouchUI

Imports System.Drawing
Imports System.Windows.Forms

Namespace Pocket_eRreleve.Sample
Public Class MainDialogListItem
    Inherits ScrollListItem
    
    Private row As Integer
    Private image As Bitmap
    
    ''' <summary>
    ''' Full text given to the constructor; Paint derives the displayed text from it on every call.
    ''' </summary>
    Private m_item as String
    
    
    Public Sub New(ByVal item As String, ByVal screenFactor As Integer)
        Me.m_item = item
        Me.ScreenFactor = screenFactor
    End Sub
    

    Public Overrides Sub Paint(ByVal g As Graphics)
        
        Dim BrushFont As Brush
        Dim PenFont As Pen
        
        If Not Me.Selected Then
            BrushFont = Common.Instance.FontBrush
            PenFont = Common.Instance.Pen2
        Else
            BrushFont = Common.Instance.HighTextBrush
            PenFont = Common.Instance.HighTextPen2
        End If
            
        ' The width passed is Rectangle.Width plus 6 × ScreenFactor, since a negative amount is
        ' subtracted; every later length test works on this result, not on m_item.
        Dim newitem As String = Common.Instance.TruncateOneLine(g, me.m_item, Common.Instance.Font, Me.Rectangle.Width - (-6 * Me.ScreenFactor) )
        ' Only the height is used, to place the second line below the first.
        Dim taille As Size = g.MeasureString(newitem, Common.Instance.Font).ToSize()
        Dim longueur As Short = newitem.Length
        
        ' The limit counts characters, not pixels, so short wide text stays on one line.
        If longueur > 26 Then
            
            Dim espace As String = " "
            Dim tableau() As String
            
            Dim taillereference As Integer = 26
            
            Dim strdeb As String
            Dim strfin As String
            
            tableau = Split(newitem, espace)
            Dim tablong As Integer = tableau.Length
            
            Select Case tablong
                
                ' A single word has no break point, so it is cut after 26 characters: a
                ' 30-character word gives 26 above and 4 below.
                Case 1
                    strdeb = newitem.Substring(0, taillereference)
                    strfin = newitem.Substring(taillereference, longueur - taillereference)
                    g.DrawString(strdeb, Common.Instance.Font, BrushFont, Me.Rectangle.Left + 40 * Me.ScreenFactor, Me.Rectangle.Top + 8 * Me.ScreenFactor)
                    g.DrawString(strfin, Common.Instance.Font, BrushFont, Me.Rectangle.Left + 40 * Me.ScreenFactor, Me.Rectangle.Top + taille.Height + 10 * Me.ScreenFactor)
                    
                ' Exactly two words each take their own line, whatever their lengths.
                Case 2
                    g.DrawString(tableau(0).ToString, Common.Instance.Font, BrushFont, Me.Rectangle.Left + 40 * Me.ScreenFactor, Me.Rectangle.Top + 8 * Me.ScreenFactor)
                    g.DrawString(tableau(1).ToString, Common.Instance.Font, BrushFont, Me.Rectangle.Left + 40 * Me.ScreenFactor, Me.Rectangle.Top + taille.Height + 10 * Me.ScreenFactor)
                Case Else
                    ' If the first two words total at most 26 characters, not counting the space,
                    ' they share the first line. For example, 10 + 12 = 22 keeps them together,
                    ' and the remaining words go below. Otherwise the first word stands alone and
                    ' the remaining words share the second line.
                    If tableau(0).Length + tableau(1).Length < 27 Then
                    	Dim strligne1 As String
                    	strligne1 = tableau(0).ToString + " " + tableau(1).ToString
                        g.DrawString(strligne1, Common.Instance.Font, BrushFont, Me.Rectangle.Left + 40 * Me.ScreenFactor, Me.Rectangle.Top + 8 * Me.ScreenFactor)
                        ' Joins the words from the third one on, tablong - 2 of them, for the
                        ' second line.
                        g.DrawString(String.Join(" ", tableau, 2, tablong - 2), Common.Instance.Font, BrushFont, Me.Rectangle.Left + 40 * Me.ScreenFactor, Me.Rectangle.Top + taille.Height + 10 * Me.ScreenFactor)
                    Else
                    	g.DrawString(tableau(0), Common.Instance.Font, BrushFont, Me.Rectangle.Left + 40 * Me.ScreenFactor, Me.Rectangle.Top + 8 * Me.ScreenFactor)     
                    	Dim strligne2 As String
                    	strligne2 = String.Join(" ", tableau, 1, tablong - 1)
                    	g.DrawString(strligne2, Common.Instance.Font, BrushFont, Me.Rectangle.Left + 40 * Me.ScreenFactor, Me.Rectangle.Top + taille.Height + 10 * Me.ScreenFactor)
                        
                    End If
            End Select
        Else
            g.DrawString(newitem, Common.Instance.Font, BrushFont, Me.Rectangle.Left + 40 * Me.ScreenFactor, Me.Rectangle.Top + 8 * Me.ScreenFactor)

        End If
        
        ' The chevron tip is 8 × ScreenFactor from the right edge: at width 200, factor 1 and Left
        ' 0, x1 = 188 and x2 = 192.
        Dim x1 As Integer = Me.Rectangle.Left + Me.Rectangle.Width - (12 * Me.ScreenFactor)
        Dim x2 As Integer = x1 + 4 * Me.ScreenFactor
        ' Vertical centre of the row; for Top 0 and height 44, y = 22, so the arms end at 18 and
        ' 26.
        Dim y As Integer = Me.Rectangle.Top + Me.Rectangle.Height \ 2
        Dim y1 As Integer = y - 4 * Me.ScreenFactor
        Dim y2 As Integer = y + 4 * Me.ScreenFactor

        ' Three points make an open ">" shape, drawn in the same normal or highlight state as the
        ' text.
        g.DrawLines(PenFont, New Point(){New Point(x1, y1), New Point(x2, y), New Point(x1, y2)})

    End Sub
    
    
End Class
End Namespace
