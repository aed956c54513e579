' A panel that a click on its caption bar expands or contracts.
Public Class mkc_ExpandingPanel
    Inherits Panel

    ''' <summary>
    ''' _hot is true while the pointer is over the caption bar, and OnPaint uses it to pick the hot
    ''' image and caption color. _isExpanded decides which height ApplyHeight sets.
    ''' </summary>
    Private _isExpanded, _hot, _roundCorners As Boolean
    ''' <summary>
    ''' _textAreaHeight does three jobs: it is the contracted height, the strip from the top where
    ''' hover and clicks are tested, and the clip region OnPaint fills with the caption background.
    ''' _expandedHeight is used only while expanded.
    ''' </summary>
    Private _expandedHeight, _textAreaHeight As Integer
    Private _textCaption As String
    Private _borderColor, _panelColor, _textBackgroundColor, _textColorHot As Color
    Private _contractedImage, _contractedImageHot, _expandedImage, _expandedImageHot As Image

    Public Property IsExpanded As Boolean
        Get
            Return _isExpanded
        End Get
        Set(value As Boolean)
            _isExpanded = value
            ' The setters for expanded state and both heights all go through ApplyHeight, so
            ' Height always matches the current state. For example, with a text area height of 25
            ' and an expanded height of 96, toggling switches Height between 25 and 96.
            ApplyHeight()
        End Set
    End Property

    Public Property Size_ExpandedHeight As Integer
        Get
            Return _expandedHeight
        End Get
        Set(value As Integer)
            _expandedHeight = value
            ' When the panel is contracted, a new expanded height is only stored; ApplyHeight
            ' keeps Height at the text area height.
            ApplyHeight()
        End Set
    End Property

    Public Property TextAreaHeight As Integer
        Get
            Return _textAreaHeight
        End Get
        Set(value As Integer)
            _textAreaHeight = value
            ' Changing this value also moves the hover and click boundary and the caption fill
            ' region used by OnPaint.
            ApplyHeight()
        End Set
    End Property

    Public Property RoundCorners As Boolean
        Get
            Return _roundCorners
        End Get
        Set(value As Boolean)
            _roundCorners = value
            Invalidate()
        End Set
    End Property

    Public Property TextCaption As String
        Get
            Return _textCaption
        End Get
        Set(value As String)
            _textCaption = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' TextFont forwards to the inherited Font, which OnPaint uses for the caption and for
    ''' centering it vertically.
    ''' </summary>
    Public Property TextFont As Font
        Get
            Return Font
        End Get
        Set(value As Font)
            Font = value
        End Set
    End Property

    Public Property BorderColor As Color
        Get
            Return _borderColor
        End Get
        Set(value As Color)
            _borderColor = value
            Invalidate()
        End Set
    End Property

    Public Property PanelColor As Color
        Get
            Return _panelColor
        End Get
        Set(value As Color)
            _panelColor = value
            Invalidate()
        End Set
    End Property

    Public Property TextBackgroundColor As Color
        Get
            Return _textBackgroundColor
        End Get
        Set(value As Color)
            _textBackgroundColor = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' TextColor is the inherited ForeColor, which is the caption color when the panel is not hot.
    ''' </summary>
    Public Property TextColor As Color
        Get
            Return ForeColor
        End Get
        Set(value As Color)
            ForeColor = value
        End Set
    End Property

    Public Property TextColorHot As Color
        Get
            Return _textColorHot
        End Get
        Set(value As Color)
            _textColorHot = value
            Invalidate()
        End Set
    End Property

    Public Property ContractedImage As Image
        Get
            Return _contractedImage
        End Get
        Set(value As Image)
            _contractedImage = value
            Invalidate()
        End Set
    End Property

    Public Property ContractedImageHot As Image
        Get
            Return _contractedImageHot
        End Get
        Set(value As Image)
            _contractedImageHot = value
            Invalidate()
        End Set
    End Property

    Public Property ExpandedImage As Image
        Get
            Return _expandedImage
        End Get
        Set(value As Image)
            _expandedImage = value
            Invalidate()
        End Set
    End Property

    Public Property ExpandedImageHot As Image
        Get
            Return _expandedImageHot
        End Get
        Set(value As Image)
            _expandedImageHot = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The fields are assigned directly instead of through the properties, so the panel repaints
    ''' once rather than four times. Call this after all four images are set, because each slot is
    ''' replaced by a treated copy of whatever it holds now.
    ''' </summary>
    Public Sub MakeImagesTransparent()
        _contractedImage = Transparent(_contractedImage)
        _contractedImageHot = Transparent(_contractedImageHot)
        _expandedImage = Transparent(_expandedImage)
        _expandedImageHot = Transparent(_expandedImageHot)
        Invalidate()
    End Sub

    ' Copied, as Mono's MakeTransparent leaves images without alpha opaque.
    Private Shared Function Transparent(img As Image) As Image
        ' The work is done on a new Bitmap, so the image the caller passed in is left unchanged.
        ' The copy replaces the field.
        Dim bmp As New Bitmap(img)
        bmp.MakeTransparent()
        Return bmp
    End Function

    Private Sub ApplyHeight()
        ' A contracted panel is exactly the caption bar's height, so the body is hidden.
        Height = If(_isExpanded, _expandedHeight, _textAreaHeight)
        Invalidate()
    End Sub

    Private Sub SetHot(hot As Boolean)
        ' The panel repaints only when the hot state actually changes, so moving within one region
        ' does not repaint on every move.
        If hot <> _hot Then _hot = hot : Invalidate()
    End Sub

    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        ' With a text area height of 25, y = 5 makes the panel hot and y = 50 does not.
        SetHot(e.Y < _textAreaHeight)
        MyBase.OnMouseMove(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(e As EventArgs)
        ' No more move events arrive after the pointer leaves, so the hot state is cleared here.
        SetHot(False)
        MyBase.OnMouseLeave(e)
    End Sub

    Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
        ' The toggle goes through the IsExpanded property so the height is reapplied. Clicks in
        ' the body still reach the base handler but do not toggle.
        If e.Y < _textAreaHeight Then IsExpanded = Not _isExpanded
        MyBase.OnMouseClick(e)
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        ' d is the diameter of each corner arc. w and h are one less than the size so the border's
        ' right and bottom edges fall on the last pixel column and row.
        Dim outline As New GraphicsPath, d As Integer = 12, w As Integer = Width - 1, h As Integer = Height - 1
        If _roundCorners Then
            ' Corners are added clockwise: top-left (from 180°), top-right, bottom-right,
            ' bottom-left. CloseFigure joins the last arc back to the first.
            outline.AddArc(0, 0, d, d, 180, 90)
            outline.AddArc(w - d, 0, d, d, 270, 90)
            outline.AddArc(w - d, h - d, d, d, 0, 90)
            outline.AddArc(0, h - d, d, d, 90, 90)
            outline.CloseFigure()
        Else
            outline.AddRectangle(New Rectangle(0, 0, w, h))
        End If
        ' The whole outline is filled with the panel color first. Then the same path is refilled,
        ' clipped to the caption strip, so the caption background follows the rounded top corners.
        g.FillPath(New SolidBrush(_panelColor), outline)
        g.SetClip(New Rectangle(0, 0, Width, _textAreaHeight))
        g.FillPath(New SolidBrush(_textBackgroundColor), outline)
        ' The clip is reset so the border drawn afterwards covers the whole panel, not just the
        ' caption strip.
        g.ResetClip()
        ' Expanded state and hot state together choose one of the four images.
        Dim img As Image = If(_isExpanded, If(_hot, _expandedImageHot, _expandedImage), If(_hot, _contractedImageHot, _contractedImage))
        ' The image sits 6 px from the right edge and is centered in the caption bar with integer
        ' division; for example, a 16 px image in a 25 px bar gets y = (25 - 16) \ 2 = 4.
        g.DrawImage(img, Width - img.Width - 6, (_textAreaHeight - img.Height) \ 2, img.Width, img.Height)
        g.DrawString(_textCaption, Font, New SolidBrush(If(_hot, _textColorHot, ForeColor)), 4, (_textAreaHeight - Font.Height) \ 2)
        ' The border is drawn last so it lies on top of both fills.
        g.DrawPath(New Pen(_borderColor), outline)
        MyBase.OnPaint(e)
    End Sub

End Class
