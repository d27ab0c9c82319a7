' Draws a custom push button entirely in OnPaint. A mouse press sets a flag and forces a repaint,
' so the button shows a dark fill inside a light border while held and only the border otherwise.
' An assigned image is centred with white keyed out; with no image, the caption is drawn instead.
Option Compare Text
Imports System.Windows.Forms

Namespace DeviceApplication1
Public Class Button

    Private m_Image As Image

    Public Property Image() As Image
        Get
            Return Me.m_Image
        End Get
        Set(ByVal Value As Image)
            Me.m_Image = Value
        End Set
    End Property

    Private m_BackColor As Color = SystemColors.Control
    Public Overrides Property BackColor() As Color
        Get
            Return Me.m_BackColor
        End Get
        Set(ByVal Value As Color)
            Me.m_BackColor = Value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' This flag is true between mouse down and mouse up, and only OnPaint reads it. Each change is
    ''' followed by Invalidate so the drawing follows the mouse.
    ''' </summary>
    Private bPressed As Boolean

    Protected Overloads Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.bPressed = True
        Me.Invalidate()
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overloads Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.bPressed = False
        Me.Invalidate()
        MyBase.OnMouseUp(e)
    End Sub

    Protected Overloads Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        If Me.bPressed Then
            Using DarkBrush As New SolidBrush(SystemColors.ControlDark)
                e.Graphics.FillRectangle( _
                DarkBrush, Me.ClientRectangle)
            End Using
            Using BorderPen As New Pen(SystemColors.ControlLight)
                ' One is subtracted because DrawRectangle includes the right and bottom edges. For
                ' example, a 40 by 20 client gives 0,0,39,19, which stays inside the visible
                ' pixels.
                e.Graphics.DrawRectangle(BorderPen, 0, 0, Me.ClientSize.Width - 1, Me.ClientSize.Height - 1)
            End Using
        Else
            Using BorderPen As New Pen(SystemColors.ControlLight)
                e.Graphics.DrawRectangle(BorderPen, 0, 0, Me.ClientSize.Width - 1, Me.ClientSize.Height - 1)
            End Using
        End If
        If Not Me.m_Image Is Nothing Then
            Dim TransparentAttrbiutes As New Imaging.ImageAttributes
            TransparentAttrbiutes.SetColorKey(Color.White, Color.White)
            ' The / operator yields a Double that is rounded to Integer. For example, a 48-pixel
            ' client and a 31-pixel image give 8.5, which rounds to 8. An image wider than the
            ' client gets a negative offset and is clipped on both sides.
            e.Graphics.DrawImage(Me.m_Image, New Rectangle(( _
            Me.ClientSize.Width - Me.m_Image.Width) / 2, ( _
            Me.ClientSize.Height - Me.m_Image.Height) / 2, Me.m_Image.Width, Me.m_Image.Height), _
            0, 0, Me.m_Image.Width, Me.m_Image.Height, GraphicsUnit.Pixel, TransparentAttrbiutes)
        Else
            ' Without an image the caption tells the buttons apart.
            TextRenderer.DrawText(e.Graphics, Me.Text, Me.Font, Me.ClientRectangle, Me.ForeColor)
        End If
        MyBase.OnPaint(e)
    End Sub

    Private Function SetColorAlpha(ByVal Color As Color, ByVal Alpha As Byte) As Color
        ' On a little-endian device the bytes B, G, R and Alpha form 0xAARRGGBB. For example, pure
        ' red with Alpha 128 gives 0x80FF0000.
        Return System.Drawing.Color.FromArgb(BitConverter.ToInt32( _
        New Byte() {Color.B, Color.G, Color.R, Alpha}, 0))
    End Function

End Class
End Namespace
