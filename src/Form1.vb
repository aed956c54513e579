' Runs a single form whose load handler styles its expanding panel: rounded corners, a dark blue
' border and title band, white text, and arrow bitmaps read from the executable's folder.
Imports mkccontrols.windows.forms.control

Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#Region " Run "

    ' The main entry point for the application.
    <STAThread()> Shared Sub Main()
        Application.Run(New Form1)
    End Sub

#End Region

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me.Mkc_ExpandingPanel1
            .RoundCorners = True
            .BorderColor = Color.FromArgb(11, 67, 123)
            ' Reads BorderColor back, so BorderColor must be set on the line above first.
            .TextBackgroundColor = .BorderColor
            .TextColor = Color.White
            .TextColorHot = Color.White
            Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
            ' Image.FromFile throws if a bitmap is missing, which ends the load handler early.
            .ContractedImage = Image.FromFile(IO.Path.Combine(folder, "down.bmp"))
            .ContractedImageHot = Image.FromFile(IO.Path.Combine(folder, "down.bmp"))
            .ExpandedImage = Image.FromFile(IO.Path.Combine(folder, "up.bmp"))
            .ExpandedImageHot = Image.FromFile(IO.Path.Combine(folder, "up.bmp"))
            .MakeImagesTransparent()
        End With
    End Sub


End Class
