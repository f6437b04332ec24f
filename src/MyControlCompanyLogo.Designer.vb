<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyControlCompanyLogo
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MyControlCompanyLogo))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ChOwnedTrailerMetallic = New System.Windows.Forms.CheckBox()
        Me.NumAITrailersMultiplier = New System.Windows.Forms.NumericUpDown()
        Me.LAITrailersFrequency = New System.Windows.Forms.Label()
        Me.ChAIRearLogo = New System.Windows.Forms.CheckBox()
        Me.ChAITrailersHD = New System.Windows.Forms.CheckBox()
        Me.ChCreateAITrailers = New System.Windows.Forms.CheckBox()
        Me.ComboOwnedTrailerLocation = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ChPlayerLogo = New System.Windows.Forms.CheckBox()
        Me.BAdvancedMetallic = New System.Windows.Forms.Button()
        Me.ComboScale = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TUnlockLevel = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TPrice = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelColorPickers = New System.Windows.Forms.Panel()
        Me.ChMetallicPaint = New System.Windows.Forms.CheckBox()
        Me.BEditImage = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BLoadPhoto = New System.Windows.Forms.Button()
        Me.BPastePhoto = New System.Windows.Forms.Button()
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BPackMod = New System.Windows.Forms.Button()
        Me.BSave = New System.Windows.Forms.Button()
        Me.BEditSourceFiles = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PanelModInfoPadding = New System.Windows.Forms.Panel()
        Me.chUseRGBSeparateColors = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.NumAITrailersMultiplier, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.99999!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.00001!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 41)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.263158!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 94.73684!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(800, 581)
        Me.TableLayoutPanel1.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chUseRGBSeparateColors)
        Me.Panel1.Controls.Add(Me.ChOwnedTrailerMetallic)
        Me.Panel1.Controls.Add(Me.NumAITrailersMultiplier)
        Me.Panel1.Controls.Add(Me.LAITrailersFrequency)
        Me.Panel1.Controls.Add(Me.ChAIRearLogo)
        Me.Panel1.Controls.Add(Me.ChAITrailersHD)
        Me.Panel1.Controls.Add(Me.ChCreateAITrailers)
        Me.Panel1.Controls.Add(Me.ComboOwnedTrailerLocation)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.ChPlayerLogo)
        Me.Panel1.Controls.Add(Me.BAdvancedMetallic)
        Me.Panel1.Controls.Add(Me.ComboScale)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.TUnlockLevel)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.TPrice)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.PanelColorPickers)
        Me.Panel1.Controls.Add(Me.ChMetallicPaint)
        Me.Panel1.Controls.Add(Me.BEditImage)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.BLoadPhoto)
        Me.Panel1.Controls.Add(Me.BPastePhoto)
        Me.Panel1.Controls.Add(Me.PicLogo)
        Me.Panel1.Location = New System.Drawing.Point(68, 29)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(662, 478)
        Me.Panel1.TabIndex = 3
        '
        'ChOwnedTrailerMetallic
        '
        Me.ChOwnedTrailerMetallic.AutoSize = True
        Me.ChOwnedTrailerMetallic.Location = New System.Drawing.Point(448, 319)
        Me.ChOwnedTrailerMetallic.Name = "ChOwnedTrailerMetallic"
        Me.ChOwnedTrailerMetallic.Size = New System.Drawing.Size(149, 27)
        Me.ChOwnedTrailerMetallic.TabIndex = 33
        Me.ChOwnedTrailerMetallic.Text = "Metallic Paint"
        Me.ChOwnedTrailerMetallic.UseVisualStyleBackColor = True
        '
        'NumAITrailersMultiplier
        '
        Me.NumAITrailersMultiplier.Location = New System.Drawing.Point(421, 443)
        Me.NumAITrailersMultiplier.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NumAITrailersMultiplier.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumAITrailersMultiplier.Name = "NumAITrailersMultiplier"
        Me.NumAITrailersMultiplier.Size = New System.Drawing.Size(60, 30)
        Me.NumAITrailersMultiplier.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.NumAITrailersMultiplier, resources.GetString("NumAITrailersMultiplier.ToolTip"))
        Me.NumAITrailersMultiplier.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LAITrailersFrequency
        '
        Me.LAITrailersFrequency.AutoSize = True
        Me.LAITrailersFrequency.Location = New System.Drawing.Point(486, 445)
        Me.LAITrailersFrequency.Name = "LAITrailersFrequency"
        Me.LAITrailersFrequency.Size = New System.Drawing.Size(210, 23)
        Me.LAITrailersFrequency.TabIndex = 31
        Me.LAITrailersFrequency.Text = "A.I. Trailers Frequency"
        '
        'ChAIRearLogo
        '
        Me.ChAIRearLogo.AutoSize = True
        Me.ChAIRearLogo.Location = New System.Drawing.Point(468, 420)
        Me.ChAIRearLogo.Name = "ChAIRearLogo"
        Me.ChAIRearLogo.Size = New System.Drawing.Size(225, 27)
        Me.ChAIRearLogo.TabIndex = 30
        Me.ChAIRearLogo.Text = "Add Logo on the back"
        Me.ToolTip1.SetToolTip(Me.ChAIRearLogo, "Put a check here if you want to add" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "you company logo to the back of the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "a.i. trailers.")
        Me.ChAIRearLogo.UseVisualStyleBackColor = True
        '
        'ChAITrailersHD
        '
        Me.ChAITrailersHD.AutoSize = True
        Me.ChAITrailersHD.Location = New System.Drawing.Point(468, 392)
        Me.ChAITrailersHD.Name = "ChAITrailersHD"
        Me.ChAITrailersHD.Size = New System.Drawing.Size(169, 27)
        Me.ChAITrailersHD.TabIndex = 29
        Me.ChAITrailersHD.Text = "Use HD Texture"
        Me.ToolTip1.SetToolTip(Me.ChAITrailersHD, "A.I. trailers are usually seen at a distance so" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "their texture resolution is small but you " & _
        "can" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "choose a higher resolution if you want to see" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the trailers up close.")
        Me.ChAITrailersHD.UseVisualStyleBackColor = True
        '
        'ChCreateAITrailers
        '
        Me.ChCreateAITrailers.AutoSize = True
        Me.ChCreateAITrailers.Location = New System.Drawing.Point(448, 364)
        Me.ChCreateAITrailers.Name = "ChCreateAITrailers"
        Me.ChCreateAITrailers.Size = New System.Drawing.Size(199, 27)
        Me.ChCreateAITrailers.TabIndex = 28
        Me.ChCreateAITrailers.Text = "Create A.I. Trailers"
        Me.ToolTip1.SetToolTip(Me.ChCreateAITrailers, "Du to technical issues, the a.i. trailers" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "logo will only be in the middle of the" & _
        " trailers." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The base color is used to color the a.i. " & _
        "trailers.")
        Me.ChCreateAITrailers.UseVisualStyleBackColor = True
        '
        'ComboOwnedTrailerLocation
        '
        Me.ComboOwnedTrailerLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboOwnedTrailerLocation.FormattingEnabled = True
        Me.ComboOwnedTrailerLocation.Location = New System.Drawing.Point(448, 287)
        Me.ComboOwnedTrailerLocation.Name = "ComboOwnedTrailerLocation"
        Me.ComboOwnedTrailerLocation.Size = New System.Drawing.Size(210, 31)
        Me.ComboOwnedTrailerLocation.TabIndex = 27
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(274, 290)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(184, 23)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Owned Trailer Logo"
        '
        'ChPlayerLogo
        '
        Me.ChPlayerLogo.AutoSize = True
        Me.ChPlayerLogo.Location = New System.Drawing.Point(448, 246)
        Me.ChPlayerLogo.Name = "ChPlayerLogo"
        Me.ChPlayerLogo.Size = New System.Drawing.Size(179, 27)
        Me.ChPlayerLogo.TabIndex = 25
        Me.ChPlayerLogo.Text = "Create U.I. Logo"
        Me.ToolTip1.SetToolTip(Me.ChPlayerLogo, "Create the logo for the company in the user interface.")
        Me.ChPlayerLogo.UseVisualStyleBackColor = True
        '
        'BAdvancedMetallic
        '
        Me.BAdvancedMetallic.Location = New System.Drawing.Point(16, 218)
        Me.BAdvancedMetallic.Name = "BAdvancedMetallic"
        Me.BAdvancedMetallic.Size = New System.Drawing.Size(170, 50)
        Me.BAdvancedMetallic.TabIndex = 24
        Me.BAdvancedMetallic.Text = "Metallic Settings"
        Me.ToolTip1.SetToolTip(Me.BAdvancedMetallic, "Modify the advanced metallic settings.")
        Me.BAdvancedMetallic.UseVisualStyleBackColor = True
        '
        'ComboScale
        '
        Me.ComboScale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboScale.FormattingEnabled = True
        Me.ComboScale.Location = New System.Drawing.Point(448, 198)
        Me.ComboScale.Name = "ComboScale"
        Me.ComboScale.Size = New System.Drawing.Size(210, 31)
        Me.ComboScale.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.ComboScale, "Recommended resolution is 2048x2048. Higher resolution may cause performance decr" & _
        "ease on some systems.")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(274, 202)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(171, 23)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Texture Resolution"
        Me.ToolTip1.SetToolTip(Me.Label4, "Recommended resolution is 2048x2048. Higher resolution may cause performance decr" & _
        "ease on some systems.")
        '
        'TUnlockLevel
        '
        Me.TUnlockLevel.Location = New System.Drawing.Point(448, 149)
        Me.TUnlockLevel.Name = "TUnlockLevel"
        Me.TUnlockLevel.Size = New System.Drawing.Size(80, 30)
        Me.TUnlockLevel.TabIndex = 21
        Me.TUnlockLevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(274, 152)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 23)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Unlock Level"
        '
        'TPrice
        '
        Me.TPrice.Location = New System.Drawing.Point(448, 117)
        Me.TPrice.Name = "TPrice"
        Me.TPrice.Size = New System.Drawing.Size(80, 30)
        Me.TPrice.TabIndex = 19
        Me.TPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(274, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 23)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Price"
        '
        'PanelColorPickers
        '
        Me.PanelColorPickers.Location = New System.Drawing.Point(16, 117)
        Me.PanelColorPickers.MinimumSize = New System.Drawing.Size(100, 0)
        Me.PanelColorPickers.Name = "PanelColorPickers"
        Me.PanelColorPickers.Size = New System.Drawing.Size(240, 67)
        Me.PanelColorPickers.TabIndex = 17
        '
        'ChMetallicPaint
        '
        Me.ChMetallicPaint.AutoSize = True
        Me.ChMetallicPaint.Location = New System.Drawing.Point(16, 190)
        Me.ChMetallicPaint.Name = "ChMetallicPaint"
        Me.ChMetallicPaint.Size = New System.Drawing.Size(149, 27)
        Me.ChMetallicPaint.TabIndex = 16
        Me.ChMetallicPaint.Text = "Metallic Paint"
        Me.ChMetallicPaint.UseVisualStyleBackColor = True
        '
        'BEditImage
        '
        Me.BEditImage.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BEditImage.Location = New System.Drawing.Point(78, 61)
        Me.BEditImage.Name = "BEditImage"
        Me.BEditImage.Size = New System.Drawing.Size(120, 38)
        Me.BEditImage.TabIndex = 12
        Me.BEditImage.Text = "Edit Image"
        Me.BEditImage.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(13, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(185, 49)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "The image should be 900x517 or larger."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'BLoadPhoto
        '
        Me.BLoadPhoto.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BLoadPhoto.Location = New System.Drawing.Point(360, 61)
        Me.BLoadPhoto.Name = "BLoadPhoto"
        Me.BLoadPhoto.Size = New System.Drawing.Size(196, 38)
        Me.BLoadPhoto.TabIndex = 11
        Me.BLoadPhoto.Text = "Load Image from File"
        Me.BLoadPhoto.UseVisualStyleBackColor = True
        '
        'BPastePhoto
        '
        Me.BPastePhoto.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BPastePhoto.Location = New System.Drawing.Point(360, 3)
        Me.BPastePhoto.Name = "BPastePhoto"
        Me.BPastePhoto.Size = New System.Drawing.Size(196, 52)
        Me.BPastePhoto.TabIndex = 10
        Me.BPastePhoto.Text = "Paste Image from Clipboard"
        Me.BPastePhoto.UseVisualStyleBackColor = True
        '
        'PicLogo
        '
        Me.PicLogo.Location = New System.Drawing.Point(204, 6)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(150, 90)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicLogo.TabIndex = 13
        Me.PicLogo.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.BPackMod)
        Me.Panel2.Controls.Add(Me.BSave)
        Me.Panel2.Controls.Add(Me.BEditSourceFiles)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(68, 513)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(662, 65)
        Me.Panel2.TabIndex = 4
        '
        'BPackMod
        '
        Me.BPackMod.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.BPackMod.Location = New System.Drawing.Point(258, 35)
        Me.BPackMod.Margin = New System.Windows.Forms.Padding(5)
        Me.BPackMod.Name = "BPackMod"
        Me.BPackMod.Size = New System.Drawing.Size(140, 25)
        Me.BPackMod.TabIndex = 2
        Me.BPackMod.Text = "Pack Mod"
        Me.ToolTip1.SetToolTip(Me.BPackMod, "Create the mod and send it to the game")
        Me.BPackMod.UseVisualStyleBackColor = True
        '
        'BSave
        '
        Me.BSave.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.BSave.BackColor = System.Drawing.Color.Yellow
        Me.BSave.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BSave.Location = New System.Drawing.Point(258, 1)
        Me.BSave.Name = "BSave"
        Me.BSave.Size = New System.Drawing.Size(140, 26)
        Me.BSave.TabIndex = 15
        Me.BSave.Text = "&Save"
        Me.BSave.UseVisualStyleBackColor = False
        '
        'BEditSourceFiles
        '
        Me.BEditSourceFiles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BEditSourceFiles.Location = New System.Drawing.Point(3, 35)
        Me.BEditSourceFiles.Name = "BEditSourceFiles"
        Me.BEditSourceFiles.Size = New System.Drawing.Size(140, 25)
        Me.BEditSourceFiles.TabIndex = 4
        Me.BEditSourceFiles.Text = "Edit Source"
        Me.ToolTip1.SetToolTip(Me.BEditSourceFiles, "(For modders) Modify the files used to create the mod.")
        Me.BEditSourceFiles.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 25000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'PanelModInfoPadding
        '
        Me.PanelModInfoPadding.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelModInfoPadding.Location = New System.Drawing.Point(0, 0)
        Me.PanelModInfoPadding.Name = "PanelModInfoPadding"
        Me.PanelModInfoPadding.Size = New System.Drawing.Size(800, 41)
        Me.PanelModInfoPadding.TabIndex = 8
        '
        'chUseRGBSeparateColors
        '
        Me.chUseRGBSeparateColors.AutoSize = True
        Me.chUseRGBSeparateColors.Location = New System.Drawing.Point(16, 364)
        Me.chUseRGBSeparateColors.Name = "chUseRGBSeparateColors"
        Me.chUseRGBSeparateColors.Size = New System.Drawing.Size(276, 27)
        Me.chUseRGBSeparateColors.TabIndex = 34
        Me.chUseRGBSeparateColors.Text = "Use RGB Separated Colors"
        Me.ToolTip1.SetToolTip(Me.chUseRGBSeparateColors, "Check this option if your image only uses" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "pure Red, Green and Blue colors so that" & _
        " they" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "can be modified in the game.")
        Me.chUseRGBSeparateColors.UseVisualStyleBackColor = True
        '
        'MyControlCompanyLogo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(11.0!, 23.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.PanelModInfoPadding)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(800, 622)
        Me.Name = "MyControlCompanyLogo"
        Me.Size = New System.Drawing.Size(800, 622)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NumAITrailersMultiplier, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BPackMod As System.Windows.Forms.Button
    Friend WithEvents BEditImage As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BLoadPhoto As System.Windows.Forms.Button
    Friend WithEvents BPastePhoto As System.Windows.Forms.Button
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents BSave As System.Windows.Forms.Button
    Friend WithEvents ChMetallicPaint As System.Windows.Forms.CheckBox
    Friend WithEvents PanelColorPickers As Panel
    Friend WithEvents TUnlockLevel As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TPrice As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents ComboScale As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents BEditSourceFiles As Button
    Friend WithEvents BAdvancedMetallic As Button
    Friend WithEvents ChPlayerLogo As CheckBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents PanelModInfoPadding As Panel
    Friend WithEvents ComboOwnedTrailerLocation As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents ChCreateAITrailers As CheckBox
    Friend WithEvents ChAITrailersHD As CheckBox
    Friend WithEvents ChAIRearLogo As CheckBox
    Friend WithEvents NumAITrailersMultiplier As NumericUpDown
    Friend WithEvents LAITrailersFrequency As Label
    Friend WithEvents ChOwnedTrailerMetallic As CheckBox
    Friend WithEvents chUseRGBSeparateColors As CheckBox
End Class
