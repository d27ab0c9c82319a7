' Shows a titled, scrollable list of taxon names and reports which line the user picks. The
' constructor builds a ScrollList below an optional header, fills it with one MainDialogListItem
' per entry of TaxonsList and subscribes to the list's Selected event. Pointer events are shifted
' up by the header height before they reach the list, and key events are passed on unchanged.
' SelectedLine copies the list's selection after a Selected event or a key release, so handlers of
' this dialog's Selected event can read it.
Imports System.Data.SqlServerCe
Imports TouchUI
Imports System.Drawing

Namespace Pocket_eRreleve.Sample
Public Class MainDialog
    Inherits Dialog
    
    Private scrollList As ScrollList
    ''' <summary>
    ''' Stays 0 unless the device is a touch device, which removes the header from layout, painting
    ''' and pointer offsets alike.
    ''' </summary>
    Private headerHeight As Integer

    
    #Region "Properties"

    Private m_SelectedLine As Integer
    Public Property SelectedLine() As Integer
        Get
            Return Me.m_SelectedLine
        End Get
        Set(ByVal value As Integer)
            Me.m_SelectedLine = value
        End Set
    End Property
    
    #End Region
    
    #Region "Constructor"
    
    Public Sub New(ByVal screenFactor__1 As Integer, ByVal r As Rectangle, ByVal strHeaderText As String, ByVal listkind As String)
        Me.Text = strHeaderText
        
        Dim x As Integer
        Dim ConditionFont As SolidBrush
        
        ' Only the exact value "group" draws items with OtherBrush; any other value, Nothing
        ' included, uses GrayBrush.
        If listkind = "group" Then
            ConditionFont = Common.Instance.OtherBrush
        Else
            ConditionFont = Common.Instance.GrayBrush
        End If
        
        Me.ScreenFactor = screenFactor__1
        Me.Rectangle = r
        
        If Common.Instance.TouchDevice Then
            Me.headerHeight = 40 * screenFactor__1
        End If
        
        ' The list starts just below the header and leaves 20 pixels free at the right and bottom;
        ' Resize repeats this same geometry.
        Me.scrollList = New ScrollList With { _
             .Rectangle = New Rectangle(0, Me.headerHeight, r.Width - 20, r.Height - Me.headerHeight - 20), _
             .ListItemHeight = 44 * screenFactor__1, _
             .ScreenFactor = screenFactor__1, _
             .HighBrush = Common.Instance.HighBrush, _
             .GrayBrush = ConditionFont _
       }

        'Remplissage du scrollList par les éléments de la liste des taxons
        
        If Not TaxonsList Is Nothing Then
            For x = 0 To TaxonsList.Count - 1
                scrollList.ListItems.Add(New MainDialogListItem(TaxonsList.Item(x), Me.ScreenFactor))
            Next
        End If

        ' Total scroll extent is fixed here from the item count: 12 items at factor 2 give 88 × 12
        ' = 1056 pixels.
        Me.scrollList.ScrollHeight = Me.scrollList.ListItemHeight * Me.scrollList.ListItems.Count
        Me.HasScrollControl = True

        ' Add event handlers

        AddHandler Me.scrollList.Selected, New EventHandler(AddressOf Me.scrollList_Selected)
        
    End Sub
    
    #End Region
    
    #Region "Events"
    
    Public Event Selected As EventHandler
    
    Protected Overridable Sub OnSelected(ByVal e As EventArgs)
        RaiseEvent Selected(Me, e)
    End Sub
    
    Private Sub scrollList_Selected(ByVal sender As Object, ByVal e As EventArgs)
        
    	' The line is copied before raising, so Selected handlers already see the new value.
    	Me.SelectedLine = Me.scrollList.SelectedLine
    	Me.OnSelected(e)
    End Sub
    
    #End Region
    
    #Region "GUI"

    Public Overrides Sub Paint(ByVal g As Graphics)
        ' Clear background
        g.Clear(Me.BackColor)

        ' Paint the scroll list
        Me.scrollList.Paint(g)

        ' The header is drawn after the list so that rows scrolled up under it are covered.
        If Me.headerHeight > 0 Then
            ' Draw background
            g.FillRectangle(Common.Instance.BackBrush, 0, 0, Me.Rectangle.Width, Me.headerHeight)

            ' Draw text
            g.DrawString(Me.Text, Common.Instance.Font, Common.Instance.HighBrush, 8 * Me.ScreenFactor, 5 * Me.ScreenFactor)

            ' Draw line
            g.DrawLine(Common.Instance.Pen, 0, Me.headerHeight - 1, Me.Rectangle.Width, Me.headerHeight - 1)
        End If
    End Sub

    Public Overrides Sub MouseDown(ByVal p As Point)
        ' Converts to list coordinates: with a 40-pixel header, a tap at Y = 50 reaches the list
        ' as Y = 10.
        Me.scrollList.MouseDown(New Point(p.X, p.Y - Me.headerHeight))
    End Sub

    Public Overrides Sub MouseMove(ByVal p As Point)
        Me.scrollList.MouseMove(New Point(p.X, p.Y - Me.headerHeight))
    End Sub

    Public Overrides Sub MouseUp(ByVal p As Point)
        Me.scrollList.MouseUp(New Point(p.X, p.Y - Me.headerHeight))
    End Sub

    Public Overrides Sub KeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        Me.scrollList.KeyDown(e)
    End Sub

    Public Overrides Sub KeyUp(ByVal e As System.Windows.Forms.KeyEventArgs)
        Me.scrollList.KeyUp(e)
        ' Keeps SelectedLine in step when keys move the selection; unlike the Selected path, no
        ' event is raised here.
        Me.SelectedLine = Me.scrollList.SelectedLine
    End Sub

    Public Overrides Sub Resize(ByVal r As Rectangle)

        Me.Rectangle = r
        Me.scrollList.Rectangle = New Rectangle(0, Me.headerHeight, r.Width - 20, r.Height - Me.headerHeight - 20)

    End Sub
    
    #End Region
End Class
End Namespace
