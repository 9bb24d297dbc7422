''' <summary>
''' Work area: shows the printable page (SurfaceBounds) with its margins (SurfaceMargins),
''' one surface unit being Zoom pixels, scrolled by the scrollbars.
''' </summary>
Public Class AreaTrabajo
    Inherits UserControl

    Private _marginColor As Color = Color.Black
    Private _marginLineWidth As Integer = 1
    Private _nonPrintingAreaColor As Color = Color.Gray
    Private _surfaceBounds As Rectangle
    Private _surfaceMargins As Rectangle
    Private _zoom As Single = 1.0!

    Public Sub New()
        ' OptimizedDoubleBuffer stops flicker from the clear-then-fill painting, and ResizeRedraw
        ' repaints the whole control on resize, because the gray fill covers the entire client
        ' area.
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
    End Sub

    'Object selected in the work area.
    Public Property SelectedObject As Object

    Public Property MarginColor() As Color
        Get
            Return _marginColor
        End Get
        Set(ByVal value As Color)
            _marginColor = value
            Me.Invalidate()
        End Set
    End Property

    Public Property MarginLineWidth() As Integer
        Get
            Return _marginLineWidth
        End Get
        Set(ByVal value As Integer)
            _marginLineWidth = value
            Me.Invalidate()
        End Set
    End Property

    Public Property NonPrintingAreaColor() As Color
        Get
            Return _nonPrintingAreaColor
        End Get
        Set(ByVal value As Color)
            _nonPrintingAreaColor = value
            Me.Invalidate()
        End Set
    End Property

    Public Property SurfaceBounds() As Rectangle
        Get
            Return _surfaceBounds
        End Get
        Set(ByVal value As Rectangle)
            _surfaceBounds = value
            UpdateScrollExtent()
        End Set
    End Property

    Public Property SurfaceMargins() As Rectangle
        Get
            Return _surfaceMargins
        End Get
        Set(ByVal value As Rectangle)
            ' Margins do not change the scroll extent, so only a repaint is needed, unlike
            ' SurfaceBounds and Zoom.
            _surfaceMargins = value
            Me.Invalidate()
        End Set
    End Property

    Public Property Zoom() As Single
        Get
            Return _zoom
        End Get
        Set(ByVal value As Single)
            _zoom = value
            UpdateScrollExtent()
        End Set
    End Property

    'The scrollbars reach the whole zoomed page.
    Private Sub UpdateScrollExtent()
        ' Right and Bottom are used instead of Width and Height, so a page offset from the origin
        ' stays reachable. For example, Right 828 and Bottom 1168 at zoom 0.25 give an extent of
        ' 207 by 292.
        Me.AutoScrollMinSize = New Size(CInt(_surfaceBounds.Right * _zoom), CInt(_surfaceBounds.Bottom * _zoom))
        Me.Invalidate()
    End Sub

    'Surface rectangle to view pixels, after zoom and scroll.
    Private Function ToView(ByVal r As Rectangle) As Rectangle
        ' AutoScrollPosition is negative once scrolled, so adding it moves the page up and left.
        ' Scrolled 30 pixels right, a margin at x 39 draws at x 9.
        Dim origin As Point = Me.AutoScrollPosition
        ' Each part is scaled and rounded on its own, so edges can be off by a pixel from a scaled
        ' Right.
        Return New Rectangle(CInt(r.X * _zoom) + origin.X, CInt(r.Y * _zoom) + origin.Y, CInt(r.Width * _zoom), CInt(r.Height * _zoom))
    End Function

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' Order matters: gray everywhere, then the page over it, then the margin on top.
        e.Graphics.Clear(_nonPrintingAreaColor)
        Using page As New SolidBrush(Me.BackColor)
            e.Graphics.FillRectangle(page, ToView(_surfaceBounds))
        End Using
        ' The pen width is in pixels and is not scaled by Zoom.
        Using margin As New Pen(_marginColor, _marginLineWidth)
            e.Graphics.DrawRectangle(margin, ToView(_surfaceMargins))
        End Using
        ' Paint handlers run after this drawing, so they draw over the page.
        MyBase.OnPaint(e)
    End Sub
End Class
