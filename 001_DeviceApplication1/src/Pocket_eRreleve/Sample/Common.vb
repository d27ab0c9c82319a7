' Keeps one shared set of screen-dependent settings and drawing objects: a scale factor, fonts,
' brushes, pens and two off-screen bitmaps with their Graphics. Callers reach them all through
' Common.Instance. The constructor settles ScreenFactor before it creates the pens, and the pens
' and LoadBitmap both scale by that factor. LoadBitmap stretches a stream image to a scaled size,
' and TruncateOneLine shortens a label with an ellipsis by measuring it again and again until it
' fits.
Imports System.IO

Namespace Pocket_eRreleve.Sample
Friend NotInheritable Class Common

#Region "Class Members"

    ''' <summary>
    ''' Set only to 1 or 2 by the constructor; it multiplies pen widths and the output size of
    ''' LoadBitmap.
    ''' </summary>
    Private m_ScreenFactor As Integer
    Private m_TouchDevice As Boolean
    ''' <summary>
    ''' Set to "2" when ScreenFactor is 2 and to an empty string otherwise, so it follows the
    ''' factor.
    ''' </summary>
    Private m_ScreenFactorSuffix As String
    ''' <summary>
    ''' The constructor sizes this and the copy bitmap at a fixed 240 by 290, unscaled by
    ''' ScreenFactor.
    ''' </summary>
    Private m_PaintBitmap As Bitmap
    Private m_PaintGraphics As Graphics
    Private m_PaintCopyBitmap As Bitmap
    Private m_PaintCopyGraphics As Graphics
    Private m_Font As Font
    Private m_SubFont As Font
    Private m_SmallFont As Font
    Private m_FontBrush As Brush
    Private m_GrayBrush As Brush
    Private m_OtherBrush As Brush
    Private m_BackBrush As Brush
    Private m_HighBrush As Brush
    Private m_HighTextBrush As Brush
    Private m_Pen As Pen
    Private m_Pen2 As Pen
    Private m_HighTextPen2 As Pen
    Private m_clientRectangle As Rectangle

    ''' <summary>
    ''' The constructor is private, so this shared read-only field holds the one object that the
    ''' rest of the code uses.
    ''' </summary>
    Public Shared ReadOnly Instance As Common = New Common

#End Region

#Region "Constructor"

    Private Sub New()
        ScreenFactor = 1
        ScreenFactorSuffix = String.Empty
        ClientRectangle = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea

        ' Takes the longer side of the full screen bounds, so the result is the same in portrait
        ' and landscape. For example, 480x640 gives 640, which is over 400, so the factor is 2,
        ' while 240x320 gives 320 and the factor stays 1. A longest side of exactly 400 also keeps
        ' 1.
        Dim longer As Integer = Math.Max(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width, System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height)
        If longer > 400 Then
            ScreenFactor = 2
            ScreenFactorSuffix = "2"
        End If

        ' True only when the platform is PocketPC; every other Windows CE platform gives False.
        TouchDevice = Microsoft.WindowsCE.Forms.SystemSettings.Platform = Microsoft.WindowsCE.Forms.WinCEPlatform.PocketPC
        PaintBitmap = New Bitmap(240, 290)
        PaintGraphics = Graphics.FromImage(PaintBitmap)
        PaintCopyBitmap = New Bitmap(240, 290)
        PaintCopyGraphics = Graphics.FromImage(PaintCopyBitmap)

        'Create drawing objects that can be used by any form
        Font = New Font("Tahoma", 9, System.Drawing.FontStyle.Bold)
        SubFont = New Font("Tahoma", 10, System.Drawing.FontStyle.Regular)
        SmallFont = New Font("Tahoma", 9, System.Drawing.FontStyle.Regular)

        FontBrush = New SolidBrush(SystemColors.WindowText)
        GrayBrush = New SolidBrush(SystemColors.ScrollBar)
        OtherBrush = New SolidBrush(Color.PaleGreen)
        BackBrush = New SolidBrush(SystemColors.Window)
        HighBrush = New SolidBrush(SystemColors.Highlight)
        HighTextBrush = New SolidBrush(SystemColors.HighlightText)

        ' These lines must run after ScreenFactor is set. With a factor of 2, Pen is 2 pixels wide
        ' and Pen2 and HighTextPen2 are 4 pixels wide.
        Pen = New Pen(SystemColors.WindowText, ScreenFactor)
        Pen2 = New Pen(SystemColors.WindowText, 2 * ScreenFactor)
        HighTextPen2 = New Pen(SystemColors.HighlightText, 2 * ScreenFactor)

    End Sub

#End Region

#Region "Properties"

    Public Property ScreenFactor() As Integer
        Get
            Return m_ScreenFactor
        End Get
        Set(ByVal value As Integer)
            m_ScreenFactor = value
        End Set
    End Property

    Public Property TouchDevice() As Boolean
        Get
            Return m_TouchDevice
        End Get
        Set(ByVal value As Boolean)
            m_TouchDevice = value
        End Set
    End Property

    Public Property ScreenFactorSuffix() As String
        Get
            Return m_ScreenFactorSuffix
        End Get
        Set(ByVal value As String)
            m_ScreenFactorSuffix = value
        End Set
    End Property

    Public Property PaintBitmap() As Bitmap
        Get
            Return m_PaintBitmap
        End Get
        Set(ByVal value As Bitmap)
            m_PaintBitmap = value
        End Set
    End Property

    Public Property PaintGraphics() As Graphics
        Get
            Return m_PaintGraphics
        End Get
        Set(ByVal value As Graphics)
            m_PaintGraphics = value
        End Set
    End Property

    Public Property PaintCopyBitmap() As Bitmap
        Get
            Return m_PaintCopyBitmap
        End Get
        Set(ByVal value As Bitmap)
            m_PaintCopyBitmap = value
        End Set
    End Property

    Public Property PaintCopyGraphics() As Graphics
        Get
            Return m_PaintCopyGraphics
        End Get
        Set(ByVal value As Graphics)
            m_PaintCopyGraphics = value
        End Set
    End Property

    Public Property Font() As Font
        Get
            Return m_Font
        End Get
        Set(ByVal value As Font)
            m_Font = value
        End Set
    End Property

    Public Property SubFont() As Font
        Get
            Return m_SubFont
        End Get
        Set(ByVal value As Font)
            m_SubFont = value
        End Set
    End Property

    Public Property SmallFont() As Font
        Get
            Return m_SmallFont
        End Get
        Set(ByVal value As Font)
            m_SmallFont = value
        End Set
    End Property

    Public Property FontBrush() As Brush
        Get
            Return m_FontBrush
        End Get
        Set(ByVal value As Brush)
            m_FontBrush = value
        End Set
    End Property

    Public Property GrayBrush() As Brush
        Get
            Return m_GrayBrush
        End Get
        Set(ByVal value As Brush)
            m_GrayBrush = value
        End Set
    End Property

    Public Property OtherBrush() As Brush
        Get
            Return m_OtherBrush
        End Get
        Set(ByVal value As Brush)
            m_OtherBrush = value
        End Set
    End Property

    Public Property BackBrush() As Brush
        Get
            Return m_BackBrush
        End Get
        Set(ByVal value As Brush)
            m_BackBrush = value
        End Set
    End Property

    Public Property HighBrush() As Brush
        Get
            Return m_HighBrush
        End Get
        Set(ByVal value As Brush)
            m_HighBrush = value
        End Set
    End Property

    Public Property HighTextBrush() As Brush
        Get
            Return m_HighTextBrush
        End Get
        Set(ByVal value As Brush)
            m_HighTextBrush = value
        End Set
    End Property

    Public Property Pen() As Pen
        Get
            Return m_Pen
        End Get
        Set(ByVal value As Pen)
            m_Pen = value
        End Set
    End Property

    Public Property Pen2() As Pen
        Get
            Return m_Pen2
        End Get
        Set(ByVal value As Pen)
            m_Pen2 = value
        End Set
    End Property

    Public Property HighTextPen2() As Pen
        Get
            Return m_HighTextPen2
        End Get
        Set(ByVal value As Pen)
            m_HighTextPen2 = value
        End Set
    End Property

    Public Property ClientRectangle() As Rectangle
        Get
            Return m_clientRectangle
        End Get
        Set(ByVal value As Rectangle)
            m_clientRectangle = value
            ' The working area's X, width and height are kept, but Y is forced to 0 on every
            ' assignment, including the one in the constructor.
            m_clientRectangle.Y = 0 ' Because the Contact application's tabs are in the client area
        End Set
    End Property

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Decodes the stream and draws the whole source image stretched into a new bitmap. For
    ''' example, width 16 and height 16 with factor 2 always give a 32x32 result, whatever the
    ''' source size. The temporary image and Graphics are disposed here, and the caller owns the
    ''' returned bitmap.
    ''' </summary>
    Public Function LoadBitmap(ByVal s As Stream, ByVal width As Integer, ByVal height As Integer) As Bitmap
        Dim cache As Bitmap = New Bitmap(s)
        Dim b As Bitmap = New Bitmap(width * ScreenFactor, height * ScreenFactor)
        Dim bg As Graphics = Graphics.FromImage(b)
        bg.DrawImage(cache, _
                     New Rectangle(0, 0, width * ScreenFactor, height * ScreenFactor), _
                     New Rectangle(0, 0, cache.Width, cache.Height), _
                     GraphicsUnit.Pixel)
        bg.Dispose()
        cache.Dispose()
        Return b
    End Function

    Public Function TruncateOneLine(ByVal g As Graphics, ByVal label As String, ByVal font As Font, ByVal totalWidth As Integer) As String

        Dim width As Integer = totalWidth
        ' Returns the label unchanged only when its measured width is strictly less than
        ' totalWidth, so a label exactly as wide as the space still goes through truncation.
        Dim stringSize As SizeF = g.MeasureString(label, font)
        ' If the label can fit within the total width, return it
        If stringSize.Width < width Then
            Return label
        End If

        ' Save room for the ellipses
        width -= Convert.ToInt32(Decimal.Truncate(CDec(g.MeasureString("...", font).Width + 0.5)))

        ' Start deleting characters from the end until it fits
        Dim returnString As String = label
        ' Each pass drops one character from the end and measures the string again, so the cost
        ' grows with the number of characters removed. The check here is "greater than", so a
        ' prefix exactly as wide as the reduced width is accepted.
        Do While stringSize.Width > width
            returnString = returnString.Substring(0, returnString.Length - 1)
            stringSize = g.MeasureString(returnString, font)
        Loop

        ' Delete trailing space
        Do While returnString.Length > 1 AndAlso _
             returnString.EndsWith(" ")
            returnString = returnString.Substring(0, returnString.Length - 1)
        Loop

        ' The text fits the reduced width, so the text plus the ellipsis comes to about
        ' totalWidth.
        Return returnString + "..."

    End Function

#End Region

End Class
End Namespace
