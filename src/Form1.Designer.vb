Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Mkc_ExpandingPanel1 As mkccontrols.windows.forms.control.mkc_ExpandingPanel
    Friend WithEvents Mkc_ExpandingPanel2 As mkccontrols.windows.forms.control.mkc_ExpandingPanel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.Mkc_ExpandingPanel1 = New mkccontrols.windows.forms.control.mkc_ExpandingPanel
        Me.Mkc_ExpandingPanel2 = New mkccontrols.windows.forms.control.mkc_ExpandingPanel
        Me.SuspendLayout()
        '
        'Mkc_ExpandingPanel1
        '
        Me.Mkc_ExpandingPanel1.BorderColor = System.Drawing.Color.FromArgb(CType(113, Byte), CType(111, Byte), CType(114, Byte))
        Me.Mkc_ExpandingPanel1.ContractedImage = CType(resources.GetObject("Mkc_ExpandingPanel1.ContractedImage"), System.Drawing.Image)
        Me.Mkc_ExpandingPanel1.ContractedImageHot = CType(resources.GetObject("Mkc_ExpandingPanel1.ContractedImageHot"), System.Drawing.Image)
        Me.Mkc_ExpandingPanel1.ExpandedImage = CType(resources.GetObject("Mkc_ExpandingPanel1.ExpandedImage"), System.Drawing.Image)
        Me.Mkc_ExpandingPanel1.ExpandedImageHot = CType(resources.GetObject("Mkc_ExpandingPanel1.ExpandedImageHot"), System.Drawing.Image)
        Me.Mkc_ExpandingPanel1.IsExpanded = False
        Me.Mkc_ExpandingPanel1.Location = New System.Drawing.Point(24, 32)
        Me.Mkc_ExpandingPanel1.Name = "Mkc_ExpandingPanel1"
        Me.Mkc_ExpandingPanel1.PanelColor = System.Drawing.Color.White
        Me.Mkc_ExpandingPanel1.RoundCorners = False
        Me.Mkc_ExpandingPanel1.Size = New System.Drawing.Size(208, 25)
        Me.Mkc_ExpandingPanel1.Size_ExpandedHeight = 96
        Me.Mkc_ExpandingPanel1.TabIndex = 0
        Me.Mkc_ExpandingPanel1.TextAreaHeight = 25
        Me.Mkc_ExpandingPanel1.TextBackgroundColor = System.Drawing.Color.FromArgb(CType(216, Byte), CType(215, Byte), CType(216, Byte))
        Me.Mkc_ExpandingPanel1.TextCaption = "mkc_ExpandingPanel"
        Me.Mkc_ExpandingPanel1.TextColor = System.Drawing.Color.FromArgb(CType(113, Byte), CType(111, Byte), CType(114, Byte))
        Me.Mkc_ExpandingPanel1.TextColorHot = System.Drawing.Color.Black
        Me.Mkc_ExpandingPanel1.TextFont = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        '
        'Mkc_ExpandingPanel2
        '
        Me.Mkc_ExpandingPanel2.BorderColor = System.Drawing.Color.FromArgb(CType(113, Byte), CType(111, Byte), CType(114, Byte))
        Me.Mkc_ExpandingPanel2.ContractedImage = CType(resources.GetObject("Mkc_ExpandingPanel2.ContractedImage"), System.Drawing.Image)
        Me.Mkc_ExpandingPanel2.ContractedImageHot = CType(resources.GetObject("Mkc_ExpandingPanel2.ContractedImageHot"), System.Drawing.Image)
        Me.Mkc_ExpandingPanel2.ExpandedImage = CType(resources.GetObject("Mkc_ExpandingPanel2.ExpandedImage"), System.Drawing.Image)
        Me.Mkc_ExpandingPanel2.ExpandedImageHot = CType(resources.GetObject("Mkc_ExpandingPanel2.ExpandedImageHot"), System.Drawing.Image)
        Me.Mkc_ExpandingPanel2.IsExpanded = True
        Me.Mkc_ExpandingPanel2.Location = New System.Drawing.Point(248, 32)
        Me.Mkc_ExpandingPanel2.Name = "Mkc_ExpandingPanel2"
        Me.Mkc_ExpandingPanel2.PanelColor = System.Drawing.Color.White
        Me.Mkc_ExpandingPanel2.RoundCorners = False
        Me.Mkc_ExpandingPanel2.Size = New System.Drawing.Size(208, 150)
        Me.Mkc_ExpandingPanel2.Size_ExpandedHeight = 150
        Me.Mkc_ExpandingPanel2.TabIndex = 1
        Me.Mkc_ExpandingPanel2.TextAreaHeight = 25
        Me.Mkc_ExpandingPanel2.TextBackgroundColor = System.Drawing.Color.FromArgb(CType(216, Byte), CType(215, Byte), CType(216, Byte))
        Me.Mkc_ExpandingPanel2.TextCaption = "mkc_ExpandingPanel"
        Me.Mkc_ExpandingPanel2.TextColor = System.Drawing.Color.FromArgb(CType(113, Byte), CType(111, Byte), CType(114, Byte))
        Me.Mkc_ExpandingPanel2.TextColorHot = System.Drawing.Color.Black
        Me.Mkc_ExpandingPanel2.TextFont = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(544, 273)
        Me.Controls.Add(Me.Mkc_ExpandingPanel2)
        Me.Controls.Add(Me.Mkc_ExpandingPanel1)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.ResumeLayout(False)

    End Sub

End Class
