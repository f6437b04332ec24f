<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FPhotoEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FPhotoEditor))
        Me.PicOriginal = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.PicPreview = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NumHue = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NumZoom = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.NumBrightness = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NumGamma = New System.Windows.Forms.NumericUpDown()
        Me.NumContrast = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LImageSize = New System.Windows.Forms.Label()
        Me.NumSaturation = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.NumCrop = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TimerCrop = New System.Windows.Forms.Timer(Me.components)
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.BCancel = New System.Windows.Forms.Button()
        Me.BOK = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PicOriginal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.PicPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.NumHue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumBrightness, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumGamma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumContrast, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.NumSaturation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumCrop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'PicOriginal
        '
        Me.PicOriginal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PicOriginal.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PicOriginal.Location = New System.Drawing.Point(6, 25)
        Me.PicOriginal.Name = "PicOriginal"
        Me.PicOriginal.Size = New System.Drawing.Size(166, 209)
        Me.PicOriginal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicOriginal.TabIndex = 0
        Me.PicOriginal.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicOriginal, "Click on this image to quickly position the crop region where you clicked.")
        '
        'GroupBox1
        '
        Me.GroupBox1.AutoSize = True
        Me.GroupBox1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox1.Controls.Add(Me.PicOriginal)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(180, 259)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Original Image"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.FlowLayoutPanel1)
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(606, 474)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Final Image"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.Silver
        Me.FlowLayoutPanel1.Controls.Add(Me.PicPreview)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 55)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Padding = New System.Windows.Forms.Padding(5)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(600, 416)
        Me.FlowLayoutPanel1.TabIndex = 15
        '
        'PicPreview
        '
        Me.PicPreview.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PicPreview.Location = New System.Drawing.Point(8, 8)
        Me.PicPreview.Name = "PicPreview"
        Me.PicPreview.Size = New System.Drawing.Size(136, 114)
        Me.PicPreview.TabIndex = 7
        Me.PicPreview.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicPreview, "Drag the mouse to move the image")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.NumHue)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.NumZoom)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(3, 22)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(600, 33)
        Me.Panel1.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 18)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Zoom %"
        '
        'NumHue
        '
        Me.NumHue.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumHue.Location = New System.Drawing.Point(194, 4)
        Me.NumHue.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumHue.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NumHue.Name = "NumHue"
        Me.NumHue.Size = New System.Drawing.Size(67, 26)
        Me.NumHue.TabIndex = 4
        Me.NumHue.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(152, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 18)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Hue"
        Me.Label6.Visible = False
        '
        'NumZoom
        '
        Me.NumZoom.Increment = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NumZoom.Location = New System.Drawing.Point(75, 3)
        Me.NumZoom.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumZoom.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumZoom.Name = "NumZoom"
        Me.NumZoom.Size = New System.Drawing.Size(55, 26)
        Me.NumZoom.TabIndex = 6
        Me.NumZoom.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(486, 17)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Large images are resized for performance but original image isn't resized."
        Me.Label8.Visible = False
        '
        'NumBrightness
        '
        Me.NumBrightness.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumBrightness.Location = New System.Drawing.Point(110, 132)
        Me.NumBrightness.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NumBrightness.Name = "NumBrightness"
        Me.NumBrightness.Size = New System.Drawing.Size(67, 26)
        Me.NumBrightness.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.NumBrightness, "Increase or decrease the general brightness of the image")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 134)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 18)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Brightness"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 18)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Contrast"
        '
        'NumGamma
        '
        Me.NumGamma.DecimalPlaces = 1
        Me.NumGamma.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumGamma.Location = New System.Drawing.Point(110, 102)
        Me.NumGamma.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumGamma.Minimum = New Decimal(New Integer() {2, 0, 0, -2147483648})
        Me.NumGamma.Name = "NumGamma"
        Me.NumGamma.Size = New System.Drawing.Size(67, 26)
        Me.NumGamma.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.NumGamma, "Lighten or darken the brighter parts of the image." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WARNING: Modifying gamma will remove t" &
        "he" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "transparency of images with transparency.")
        Me.NumGamma.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumContrast
        '
        Me.NumContrast.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumContrast.Location = New System.Drawing.Point(110, 68)
        Me.NumContrast.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NumContrast.Name = "NumContrast"
        Me.NumContrast.Size = New System.Drawing.Size(67, 26)
        Me.NumContrast.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.NumContrast, "Increase the difference between the light" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and dark parts of the image")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 102)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 18)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Gamma"
        Me.ToolTip1.SetToolTip(Me.Label3, "Gamma will remove the transparency of images with transparency.")
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(12, 12)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel1.Padding = New System.Windows.Forms.Padding(3)
        Me.SplitContainer1.Panel1MinSize = 175
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Panel2.Padding = New System.Windows.Forms.Padding(3)
        Me.SplitContainer1.Size = New System.Drawing.Size(802, 480)
        Me.SplitContainer1.SplitterDistance = 186
        Me.SplitContainer1.TabIndex = 3
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LImageSize)
        Me.Panel2.Controls.Add(Me.NumSaturation)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.NumCrop)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.NumContrast)
        Me.Panel2.Controls.Add(Me.NumBrightness)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.NumGamma)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(3, 262)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(180, 212)
        Me.Panel2.TabIndex = 2
        '
        'LImageSize
        '
        Me.LImageSize.AutoSize = True
        Me.LImageSize.Location = New System.Drawing.Point(7, 3)
        Me.LImageSize.Name = "LImageSize"
        Me.LImageSize.Size = New System.Drawing.Size(91, 18)
        Me.LImageSize.TabIndex = 9
        Me.LImageSize.Text = "LImageSize"
        '
        'NumSaturation
        '
        Me.NumSaturation.DecimalPlaces = 2
        Me.NumSaturation.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumSaturation.Location = New System.Drawing.Point(110, 164)
        Me.NumSaturation.Maximum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NumSaturation.Minimum = New Decimal(New Integer() {5, 0, 0, -2147418112})
        Me.NumSaturation.Name = "NumSaturation"
        Me.NumSaturation.Size = New System.Drawing.Size(67, 26)
        Me.NumSaturation.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.NumSaturation, "Increase or decrease the color of the image")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 166)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 18)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Saturation"
        '
        'NumCrop
        '
        Me.NumCrop.Location = New System.Drawing.Point(110, 36)
        Me.NumCrop.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumCrop.Name = "NumCrop"
        Me.NumCrop.Size = New System.Drawing.Size(67, 26)
        Me.NumCrop.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 38)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 18)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Crop Size"
        '
        'TimerCrop
        '
        Me.TimerCrop.Interval = 25
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.BCancel)
        Me.Panel3.Controls.Add(Me.BOK)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(12, 492)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(802, 37)
        Me.Panel3.TabIndex = 4
        '
        'BCancel
        '
        Me.BCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BCancel.Location = New System.Drawing.Point(674, 3)
        Me.BCancel.Name = "BCancel"
        Me.BCancel.Size = New System.Drawing.Size(122, 31)
        Me.BCancel.TabIndex = 8
        Me.BCancel.Text = "&Cancel"
        Me.BCancel.UseVisualStyleBackColor = True
        '
        'BOK
        '
        Me.BOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BOK.Location = New System.Drawing.Point(546, 3)
        Me.BOK.Name = "BOK"
        Me.BOK.Size = New System.Drawing.Size(122, 31)
        Me.BOK.TabIndex = 7
        Me.BOK.Text = "&OK"
        Me.BOK.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 25000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'FPhotoEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(826, 541)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel3)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(842, 580)
        Me.Name = "FPhotoEditor"
        Me.Padding = New System.Windows.Forms.Padding(12)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Image Editor"
        CType(Me.PicOriginal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        CType(Me.PicPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NumHue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumZoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumBrightness, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumGamma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumContrast, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.NumSaturation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumCrop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PicOriginal As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents NumZoom As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PicPreview As System.Windows.Forms.PictureBox
    Friend WithEvents TimerCrop As System.Windows.Forms.Timer
    Friend WithEvents NumContrast As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NumGamma As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NumBrightness As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents NumCrop As System.Windows.Forms.NumericUpDown
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents BCancel As System.Windows.Forms.Button
    Friend WithEvents BOK As System.Windows.Forms.Button
    Friend WithEvents NumHue As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents NumSaturation As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LImageSize As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
