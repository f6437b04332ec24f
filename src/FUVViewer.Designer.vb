<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FUVViewer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FUVViewer))
        Me.PicUV = New System.Windows.Forms.PictureBox()
        Me.ComboUVs = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ListPieces = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PanelOptions = New System.Windows.Forms.Panel()
        Me.NumLineWidth = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.NumFillAlpha = New System.Windows.Forms.NumericUpDown()
        Me.NumLinesAlpha = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PanelFillColor = New System.Windows.Forms.Panel()
        Me.PanelLinesColor = New System.Windows.Forms.Panel()
        Me.NumBackgroundAlpha = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PanelBackgroundColor = New System.Windows.Forms.Panel()
        Me.ComboHeight = New System.Windows.Forms.ComboBox()
        Me.ComboWidth = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LMessage = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MSaveImageAsPng = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.FlowUVThumbs = New System.Windows.Forms.FlowLayoutPanel()
        Me.PanelMain = New System.Windows.Forms.Panel()
        CType(Me.PicUV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelOptions.SuspendLayout()
        CType(Me.NumLineWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumFillAlpha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumLinesAlpha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumBackgroundAlpha, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'PicUV
        '
        Me.PicUV.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PicUV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicUV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PicUV.Location = New System.Drawing.Point(10, 10)
        Me.PicUV.Name = "PicUV"
        Me.PicUV.Size = New System.Drawing.Size(487, 541)
        Me.PicUV.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicUV.TabIndex = 7
        Me.PicUV.TabStop = False
        '
        'ComboUVs
        '
        Me.ComboUVs.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboUVs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboUVs.FormattingEnabled = True
        Me.ComboUVs.Location = New System.Drawing.Point(63, 83)
        Me.ComboUVs.Name = "ComboUVs"
        Me.ComboUVs.Size = New System.Drawing.Size(90, 26)
        Me.ComboUVs.Sorted = True
        Me.ComboUVs.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 86)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 18)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "UV"
        '
        'ListPieces
        '
        Me.ListPieces.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListPieces.FormattingEnabled = True
        Me.ListPieces.ItemHeight = 18
        Me.ListPieces.Location = New System.Drawing.Point(63, 115)
        Me.ListPieces.Name = "ListPieces"
        Me.ListPieces.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListPieces.Size = New System.Drawing.Size(90, 166)
        Me.ListPieces.Sorted = True
        Me.ListPieces.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.ListPieces, resources.GetString("ListPieces.ToolTip"))
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 117)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 18)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Parts"
        '
        'PanelOptions
        '
        Me.PanelOptions.Controls.Add(Me.NumLineWidth)
        Me.PanelOptions.Controls.Add(Me.Label11)
        Me.PanelOptions.Controls.Add(Me.NumFillAlpha)
        Me.PanelOptions.Controls.Add(Me.NumLinesAlpha)
        Me.PanelOptions.Controls.Add(Me.Label9)
        Me.PanelOptions.Controls.Add(Me.Label7)
        Me.PanelOptions.Controls.Add(Me.Label10)
        Me.PanelOptions.Controls.Add(Me.Label8)
        Me.PanelOptions.Controls.Add(Me.PanelFillColor)
        Me.PanelOptions.Controls.Add(Me.PanelLinesColor)
        Me.PanelOptions.Controls.Add(Me.NumBackgroundAlpha)
        Me.PanelOptions.Controls.Add(Me.Label6)
        Me.PanelOptions.Controls.Add(Me.Label5)
        Me.PanelOptions.Controls.Add(Me.PanelBackgroundColor)
        Me.PanelOptions.Controls.Add(Me.ComboHeight)
        Me.PanelOptions.Controls.Add(Me.ComboWidth)
        Me.PanelOptions.Controls.Add(Me.Label4)
        Me.PanelOptions.Controls.Add(Me.Label3)
        Me.PanelOptions.Controls.Add(Me.Label1)
        Me.PanelOptions.Controls.Add(Me.Label2)
        Me.PanelOptions.Controls.Add(Me.ComboUVs)
        Me.PanelOptions.Controls.Add(Me.ListPieces)
        Me.PanelOptions.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelOptions.Location = New System.Drawing.Point(658, 0)
        Me.PanelOptions.Name = "PanelOptions"
        Me.PanelOptions.Size = New System.Drawing.Size(165, 582)
        Me.PanelOptions.TabIndex = 13
        '
        'NumLineWidth
        '
        Me.NumLineWidth.Location = New System.Drawing.Point(96, 439)
        Me.NumLineWidth.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumLineWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumLineWidth.Name = "NumLineWidth"
        Me.NumLineWidth.Size = New System.Drawing.Size(57, 26)
        Me.NumLineWidth.TabIndex = 31
        Me.ToolTip1.SetToolTip(Me.NumLineWidth, "Lines width")
        Me.NumLineWidth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 441)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 18)
        Me.Label11.TabIndex = 30
        Me.Label11.Text = "Width"
        Me.ToolTip1.SetToolTip(Me.Label11, "Lines transparency")
        '
        'NumFillAlpha
        '
        Me.NumFillAlpha.Location = New System.Drawing.Point(96, 520)
        Me.NumFillAlpha.Name = "NumFillAlpha"
        Me.NumFillAlpha.Size = New System.Drawing.Size(57, 26)
        Me.NumFillAlpha.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.NumFillAlpha, "Lines transparency")
        '
        'NumLinesAlpha
        '
        Me.NumLinesAlpha.Location = New System.Drawing.Point(96, 407)
        Me.NumLinesAlpha.Name = "NumLinesAlpha"
        Me.NumLinesAlpha.Size = New System.Drawing.Size(57, 26)
        Me.NumLinesAlpha.TabIndex = 24
        Me.ToolTip1.SetToolTip(Me.NumLinesAlpha, "Lines transparency")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 522)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(68, 18)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "Trans. %"
        Me.ToolTip1.SetToolTip(Me.Label9, "Fill transparency")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 409)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 18)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Trans. %"
        Me.ToolTip1.SetToolTip(Me.Label7, "Lines transparency")
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 488)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(28, 18)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Fill"
        Me.ToolTip1.SetToolTip(Me.Label10, "Fill color")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 375)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 18)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Lines"
        Me.ToolTip1.SetToolTip(Me.Label8, "Lines color")
        '
        'PanelFillColor
        '
        Me.PanelFillColor.Location = New System.Drawing.Point(122, 481)
        Me.PanelFillColor.Name = "PanelFillColor"
        Me.PanelFillColor.Size = New System.Drawing.Size(31, 33)
        Me.PanelFillColor.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.PanelFillColor, "Lines color")
        '
        'PanelLinesColor
        '
        Me.PanelLinesColor.Location = New System.Drawing.Point(122, 368)
        Me.PanelLinesColor.Name = "PanelLinesColor"
        Me.PanelLinesColor.Size = New System.Drawing.Size(31, 33)
        Me.PanelLinesColor.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.PanelLinesColor, "Lines color")
        '
        'NumBackgroundAlpha
        '
        Me.NumBackgroundAlpha.Location = New System.Drawing.Point(96, 327)
        Me.NumBackgroundAlpha.Name = "NumBackgroundAlpha"
        Me.NumBackgroundAlpha.Size = New System.Drawing.Size(57, 26)
        Me.NumBackgroundAlpha.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.NumBackgroundAlpha, "Background transparency")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 329)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 18)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Trans. %"
        Me.ToolTip1.SetToolTip(Me.Label6, "Background transparency")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 295)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(92, 18)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Background"
        Me.ToolTip1.SetToolTip(Me.Label5, "Background color")
        '
        'PanelBackgroundColor
        '
        Me.PanelBackgroundColor.Location = New System.Drawing.Point(122, 288)
        Me.PanelBackgroundColor.Name = "PanelBackgroundColor"
        Me.PanelBackgroundColor.Size = New System.Drawing.Size(31, 33)
        Me.PanelBackgroundColor.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.PanelBackgroundColor, "Background color")
        '
        'ComboHeight
        '
        Me.ComboHeight.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboHeight.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboHeight.FormattingEnabled = True
        Me.ComboHeight.Location = New System.Drawing.Point(63, 42)
        Me.ComboHeight.Name = "ComboHeight"
        Me.ComboHeight.Size = New System.Drawing.Size(90, 26)
        Me.ComboHeight.TabIndex = 16
        '
        'ComboWidth
        '
        Me.ComboWidth.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboWidth.FormattingEnabled = True
        Me.ComboWidth.Location = New System.Drawing.Point(63, 10)
        Me.ComboWidth.Name = "ComboWidth"
        Me.ComboWidth.Size = New System.Drawing.Size(90, 26)
        Me.ComboWidth.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 18)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Height"
        Me.ToolTip1.SetToolTip(Me.Label4, "Output image Height")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 18)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Width"
        Me.ToolTip1.SetToolTip(Me.Label3, "Output image Width")
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.PicUV)
        Me.Panel2.Controls.Add(Me.LMessage)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel2.Size = New System.Drawing.Size(507, 582)
        Me.Panel2.TabIndex = 14
        '
        'LMessage
        '
        Me.LMessage.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LMessage.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LMessage.Location = New System.Drawing.Point(10, 551)
        Me.LMessage.Name = "LMessage"
        Me.LMessage.Size = New System.Drawing.Size(487, 21)
        Me.LMessage.TabIndex = 8
        Me.LMessage.Text = "LMessage"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 15000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 100
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(823, 24)
        Me.MenuStrip1.TabIndex = 15
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MFileOpen, Me.MSaveImageAsPng})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'MFileOpen
        '
        Me.MFileOpen.Name = "MFileOpen"
        Me.MFileOpen.Size = New System.Drawing.Size(175, 22)
        Me.MFileOpen.Text = "&Open Model"
        '
        'MSaveImageAsPng
        '
        Me.MSaveImageAsPng.Name = "MSaveImageAsPng"
        Me.MSaveImageAsPng.Size = New System.Drawing.Size(175, 22)
        Me.MSaveImageAsPng.Text = "&Save image as PNG"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.FlowUVThumbs)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(507, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(5, 10, 5, 10)
        Me.Panel1.Size = New System.Drawing.Size(151, 582)
        Me.Panel1.TabIndex = 16
        '
        'FlowUVThumbs
        '
        Me.FlowUVThumbs.AutoScroll = True
        Me.FlowUVThumbs.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.FlowUVThumbs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowUVThumbs.Location = New System.Drawing.Point(5, 10)
        Me.FlowUVThumbs.Name = "FlowUVThumbs"
        Me.FlowUVThumbs.Size = New System.Drawing.Size(141, 562)
        Me.FlowUVThumbs.TabIndex = 0
        '
        'PanelMain
        '
        Me.PanelMain.Controls.Add(Me.Panel2)
        Me.PanelMain.Controls.Add(Me.Panel1)
        Me.PanelMain.Controls.Add(Me.PanelOptions)
        Me.PanelMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMain.Location = New System.Drawing.Point(0, 24)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Size = New System.Drawing.Size(823, 582)
        Me.PanelMain.TabIndex = 17
        '
        'FUVViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(823, 606)
        Me.Controls.Add(Me.PanelMain)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(839, 645)
        Me.Name = "FUVViewer"
        Me.Text = "UV Viewer"
        CType(Me.PicUV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelOptions.ResumeLayout(False)
        Me.PanelOptions.PerformLayout()
        CType(Me.NumLineWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumFillAlpha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumLinesAlpha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumBackgroundAlpha, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.PanelMain.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PicUV As PictureBox
    Friend WithEvents ComboUVs As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents ListPieces As ListBox
    Friend WithEvents Label2 As Label
    Friend WithEvents PanelOptions As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents ComboHeight As ComboBox
    Friend WithEvents ComboWidth As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents PanelBackgroundColor As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents NumBackgroundAlpha As NumericUpDown
    Friend WithEvents Label6 As Label
    Friend WithEvents NumLinesAlpha As NumericUpDown
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents PanelLinesColor As Panel
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents NumFillAlpha As NumericUpDown
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents PanelFillColor As Panel
    Friend WithEvents LMessage As Label
    Friend WithEvents NumLineWidth As NumericUpDown
    Friend WithEvents Label11 As Label
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MFileOpen As ToolStripMenuItem
    Friend WithEvents MSaveImageAsPng As ToolStripMenuItem
    Friend WithEvents Panel1 As Panel
    Friend WithEvents FlowUVThumbs As FlowLayoutPanel
    Friend WithEvents PanelMain As Panel
End Class
