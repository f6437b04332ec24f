<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DMetallicPaintJob
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DMetallicPaintJob))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NumFlipStrength = New System.Windows.Forms.NumericUpDown()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NumFlakeScale = New System.Windows.Forms.NumericUpDown()
        Me.NumFlakeShininess = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NumFlakeDensity = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NumFlakeRolloff = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.BReset = New System.Windows.Forms.Button()
        Me.PicFlake = New System.Windows.Forms.PictureBox()
        Me.BLoadFlake = New System.Windows.Forms.Button()
        Me.BRemoveFlake = New System.Windows.Forms.Button()
        Me.PicPreview = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PanelColorPickers = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.NumFlipStrength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumFlakeScale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumFlakeShininess, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumFlakeDensity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumFlakeRolloff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFlake, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(633, 532)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(219, 40)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(4, 4)
        Me.OK_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(100, 32)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Save"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(114, 4)
        Me.Cancel_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(100, 32)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 146)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Flip Strength"
        Me.ToolTip1.SetToolTip(Me.Label1, "For modders: flip_strength")
        '
        'NumFlipStrength
        '
        Me.NumFlipStrength.DecimalPlaces = 2
        Me.NumFlipStrength.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.NumFlipStrength.Location = New System.Drawing.Point(167, 144)
        Me.NumFlipStrength.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumFlipStrength.Minimum = New Decimal(New Integer() {2, 0, 0, -2147483648})
        Me.NumFlipStrength.Name = "NumFlipStrength"
        Me.NumFlipStrength.Size = New System.Drawing.Size(85, 26)
        Me.NumFlipStrength.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.NumFlipStrength, "For modders: flip_strength")
        Me.NumFlipStrength.Value = New Decimal(New Integer() {125, 0, 0, 131072})
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 25000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(25, 178)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 18)
        Me.Label2.TabIndex = 4
        Me.Label2.Tag = ""
        Me.Label2.Text = "Flake Scale"
        Me.ToolTip1.SetToolTip(Me.Label2, "For modders: flake_uvscale")
        '
        'NumFlakeScale
        '
        Me.NumFlakeScale.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumFlakeScale.Location = New System.Drawing.Point(167, 176)
        Me.NumFlakeScale.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumFlakeScale.Name = "NumFlakeScale"
        Me.NumFlakeScale.Size = New System.Drawing.Size(85, 26)
        Me.NumFlakeScale.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.NumFlakeScale, "For modders: flake_uvscale")
        Me.NumFlakeScale.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'NumFlakeShininess
        '
        Me.NumFlakeShininess.Increment = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NumFlakeShininess.Location = New System.Drawing.Point(167, 208)
        Me.NumFlakeShininess.Name = "NumFlakeShininess"
        Me.NumFlakeShininess.Size = New System.Drawing.Size(85, 26)
        Me.NumFlakeShininess.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.NumFlakeShininess, "For modders: flake_shininess")
        Me.NumFlakeShininess.Value = New Decimal(New Integer() {35, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(25, 210)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(119, 18)
        Me.Label3.TabIndex = 6
        Me.Label3.Tag = ""
        Me.Label3.Text = "Flake Shininess"
        Me.ToolTip1.SetToolTip(Me.Label3, "For modders: flake_shininess")
        '
        'NumFlakeDensity
        '
        Me.NumFlakeDensity.DecimalPlaces = 2
        Me.NumFlakeDensity.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumFlakeDensity.Location = New System.Drawing.Point(167, 240)
        Me.NumFlakeDensity.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumFlakeDensity.Name = "NumFlakeDensity"
        Me.NumFlakeDensity.Size = New System.Drawing.Size(85, 26)
        Me.NumFlakeDensity.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.NumFlakeDensity, "For modders: flake_density")
        Me.NumFlakeDensity.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(25, 242)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(103, 18)
        Me.Label5.TabIndex = 10
        Me.Label5.Tag = ""
        Me.Label5.Text = "Flake Density"
        Me.ToolTip1.SetToolTip(Me.Label5, "For modders: flake_density")
        '
        'NumFlakeRolloff
        '
        Me.NumFlakeRolloff.DecimalPlaces = 2
        Me.NumFlakeRolloff.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NumFlakeRolloff.Location = New System.Drawing.Point(167, 272)
        Me.NumFlakeRolloff.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumFlakeRolloff.Name = "NumFlakeRolloff"
        Me.NumFlakeRolloff.Size = New System.Drawing.Size(85, 26)
        Me.NumFlakeRolloff.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.NumFlakeRolloff, "For modders: flake_clearcoat_rolloff")
        Me.NumFlakeRolloff.Value = New Decimal(New Integer() {45, 0, 0, 65536})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(25, 274)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(94, 18)
        Me.Label6.TabIndex = 12
        Me.Label6.Tag = ""
        Me.Label6.Text = "Flake Rolloff"
        Me.ToolTip1.SetToolTip(Me.Label6, "For modders: flake_clearcoat_rolloff")
        '
        'BReset
        '
        Me.BReset.Location = New System.Drawing.Point(141, 304)
        Me.BReset.Name = "BReset"
        Me.BReset.Size = New System.Drawing.Size(111, 34)
        Me.BReset.TabIndex = 15
        Me.BReset.Text = "Reset"
        Me.ToolTip1.SetToolTip(Me.BReset, "Replace the current values with the default values.")
        Me.BReset.UseVisualStyleBackColor = True
        '
        'PicFlake
        '
        Me.PicFlake.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PicFlake.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicFlake.Location = New System.Drawing.Point(12, 366)
        Me.PicFlake.Name = "PicFlake"
        Me.PicFlake.Size = New System.Drawing.Size(128, 128)
        Me.PicFlake.TabIndex = 19
        Me.PicFlake.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicFlake, "This is the image that is used to create the flake noise." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If no " &
                "image is loaded, the default flake noise image" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "from the game will be used." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) &
                Global.Microsoft.VisualBasic.ChrW(10) & "This image must be 128x128 pixels.")
        '
        'BLoadFlake
        '
        Me.BLoadFlake.Location = New System.Drawing.Point(146, 366)
        Me.BLoadFlake.Name = "BLoadFlake"
        Me.BLoadFlake.Size = New System.Drawing.Size(106, 34)
        Me.BLoadFlake.TabIndex = 20
        Me.BLoadFlake.Text = "Load Image"
        Me.ToolTip1.SetToolTip(Me.BLoadFlake, "Load an image to use as the flake texture (noise)." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This image should be" &
                " seamless when repeated side by side.")
        Me.BLoadFlake.UseVisualStyleBackColor = True
        '
        'BRemoveFlake
        '
        Me.BRemoveFlake.Location = New System.Drawing.Point(146, 460)
        Me.BRemoveFlake.Name = "BRemoveFlake"
        Me.BRemoveFlake.Size = New System.Drawing.Size(106, 34)
        Me.BRemoveFlake.TabIndex = 21
        Me.BRemoveFlake.Text = "Remove Image"
        Me.ToolTip1.SetToolTip(Me.BRemoveFlake, "Remove the image and use the default flake noise.")
        Me.BRemoveFlake.UseVisualStyleBackColor = True
        '
        'PicPreview
        '
        Me.PicPreview.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PicPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicPreview.Location = New System.Drawing.Point(258, 15)
        Me.PicPreview.Name = "PicPreview"
        Me.PicPreview.Size = New System.Drawing.Size(589, 501)
        Me.PicPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicPreview.TabIndex = 3
        Me.PicPreview.TabStop = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 519)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(627, 61)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = resources.GetString("Label4.Text")
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'PanelColorPickers
        '
        Me.PanelColorPickers.Location = New System.Drawing.Point(12, 15)
        Me.PanelColorPickers.MinimumSize = New System.Drawing.Size(100, 100)
        Me.PanelColorPickers.Name = "PanelColorPickers"
        Me.PanelColorPickers.Size = New System.Drawing.Size(240, 123)
        Me.PanelColorPickers.TabIndex = 18
        '
        'DMetallicPaintJob
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(869, 589)
        Me.Controls.Add(Me.BRemoveFlake)
        Me.Controls.Add(Me.BLoadFlake)
        Me.Controls.Add(Me.PicFlake)
        Me.Controls.Add(Me.PanelColorPickers)
        Me.Controls.Add(Me.BReset)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.NumFlakeRolloff)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.NumFlakeDensity)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.NumFlakeShininess)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.NumFlakeScale)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PicPreview)
        Me.Controls.Add(Me.NumFlipStrength)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DMetallicPaintJob"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Metallic Settings"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.NumFlipStrength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumFlakeScale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumFlakeShininess, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumFlakeDensity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumFlakeRolloff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFlake, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As Windows.Forms.Button
    Friend WithEvents Cancel_Button As Windows.Forms.Button
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents NumFlipStrength As Windows.Forms.NumericUpDown
    Friend WithEvents ToolTip1 As Windows.Forms.ToolTip
    Friend WithEvents PicPreview As Windows.Forms.PictureBox
    Friend WithEvents Label2 As Windows.Forms.Label
    Friend WithEvents NumFlakeScale As Windows.Forms.NumericUpDown
    Friend WithEvents NumFlakeShininess As Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As Windows.Forms.Label
    Friend WithEvents NumFlakeDensity As Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As Windows.Forms.Label
    Friend WithEvents NumFlakeRolloff As Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As Windows.Forms.Label
    Friend WithEvents Label4 As Windows.Forms.Label
    Friend WithEvents BReset As Windows.Forms.Button
    Friend WithEvents PanelColorPickers As Windows.Forms.Panel
    Friend WithEvents PicFlake As Windows.Forms.PictureBox
    Friend WithEvents BLoadFlake As Windows.Forms.Button
    Friend WithEvents BRemoveFlake As Windows.Forms.Button
End Class
