' Form1 as Main starts it; the mouse reaches a panel through its own On... handlers.
Public Class ExpandingPanelTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates a new instance of the class for each test and disposes it afterwards, so every
    ''' test starts from a freshly shown form.
    ''' </summary>
    Private ReadOnly form As New Tester.Form1
    Private ReadOnly p1, p2 As mkc_ExpandingPanel

    Public Sub New()
        ' Started from another folder.
        Environment.CurrentDirectory = IO.Path.GetTempPath()
        form.Show()
        ' Lookup is by name among the form's direct children, so both panels must be placed
        ' directly on the form.
        p1 = form.Controls("Mkc_ExpandingPanel1")
        p2 = form.Controls("Mkc_ExpandingPanel2")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    ''' <summary>
    ''' The protected On… method is found through reflection and invoked on the control, so the
    ''' panel's override runs. y = 0 passes EventArgs.Empty, which suits MouseLeave; any other y
    ''' sends a single left click at x = 10.
    ''' </summary>
    Private Shared Sub Mouse(p As Control, handler As String, Optional y As Integer = 0)
        GetType(Control).GetMethod("On" & handler, BindingFlags.NonPublic Or BindingFlags.Instance) _
            .Invoke(p, {If(y = 0, EventArgs.Empty, New MouseEventArgs(MouseButtons.Left, 1, 10, y, 0))})
    End Sub

    Private Shared Function Render(p As Control) As Bitmap
        Render = New Bitmap(p.Width, p.Height)
        ' DrawToBitmap runs the panel's own paint path into a bitmap the size of the panel.
        p.DrawToBitmap(Render, p.ClientRectangle)
    End Function

    Private Shared Function CaptionPixels(p As mkc_ExpandingPanel, c As Color) As Integer
        Dim b As Bitmap = Render(p)
        ' The count covers every pixel in the caption strip: index i maps to x = i Mod Width and y
        ' = i \ Width.
        Return Enumerable.Range(0, p.Width * p.TextAreaHeight).Count(Function(i) b.GetPixel(i Mod p.Width, i \ p.Width).ToArgb() = c.ToArgb())
    End Function

    <Fact>
    Public Sub StartShowsBothPanelsAsDesignedAndLoaded()
        Assert.Equal({False, 25, True, Color.FromArgb(11, 67, 123), p1.TextBackgroundColor, True, 150},
                     {p1.IsExpanded, p1.Height, p1.RoundCorners, p1.BorderColor, p1.BorderColor, p2.IsExpanded, p2.Height})
        ' Panel 1's images are from the files, made transparent; panel 2's from the resources.
        For Each img As Bitmap In {p1.ContractedImage, p1.ContractedImageHot, p1.ExpandedImage, p1.ExpandedImageHot}
            ' A fully transparent top-left pixel shows that MakeImagesTransparent was applied.
            Assert.Equal(0, img.GetPixel(0, 0).A)
        Next
        ' Panel 2's untreated image keeps an opaque corner.
        Assert.Equal(255, CType(p2.ExpandedImage, Bitmap).GetPixel(0, 0).A)
    End Sub

    <Fact>
    Public Sub ClickOnCaptionBarTogglesAndClickOnBodyDoesNot()
        ' The click at y = 5 is in the caption bar and expands the panel. The click at y = 50
        ' lands in the now-visible body and changes nothing.
        Mouse(p1, "MouseClick", 5)
        Assert.Equal(96, p1.Height)
        Mouse(p1, "MouseClick", 50)
        Assert.True(p1.IsExpanded)
        Mouse(p1, "MouseClick", 5)
        Assert.Equal({False, 25}, {p1.IsExpanded, p1.Height})
    End Sub

    <Fact>
    Public Sub HotTrackingFollowsTheMouseOverTheCaptionBar()
        p2.ExpandedImageHot = p1.ExpandedImageHot
        Mouse(p2, "MouseMove", 5)
        ' While hot, some pixels in the caption bar must use the hot text color.
        Assert.Equal({0, True}, {CaptionPixels(p2, Color.White), CaptionPixels(p2, p2.TextColorHot) > 0})
        Mouse(p2, "MouseMove", 50)
        Assert.Equal(0, CaptionPixels(p2, p2.TextColorHot))
        Mouse(p2, "MouseMove", 5)
        Mouse(p2, "MouseLeave")
        ' Leaving the panel after hovering returns the caption to its non-hot painting.
        Assert.Equal({144, 0}, {CaptionPixels(p2, Color.White), CaptionPixels(p2, p2.TextColorHot)})
    End Sub

    <Fact>
    Public Sub SettingsArePaintedWhereTheyBelong()
        Dim b As Bitmap = Render(p2)
        Assert.Equal({p2.BorderColor.ToArgb(), p2.TextBackgroundColor.ToArgb(), p2.PanelColor.ToArgb()},
                     {b.GetPixel(0, 0).ToArgb(), b.GetPixel(p2.Width - 30, 3).ToArgb(), b.GetPixel(100, 100).ToArgb()})
        p2.RoundCorners = True
        b = Render(p2)
        ' With round corners, the top-left pixel lies outside the path, so only the background
        ' painted by the base class shows there.
        Assert.Equal(p2.BackColor.ToArgb(), b.GetPixel(0, 0).ToArgb())
    End Sub

End Class
