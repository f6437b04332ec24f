<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FModelViewer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FModelViewer))
        Me.PanelMain = New System.Windows.Forms.Panel()
        Me.PanelWPF = New System.Windows.Forms.Panel()
        Me.PanelMessages = New System.Windows.Forms.Panel()
        Me.LMessage = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.PicUV = New System.Windows.Forms.PictureBox()
        Me.BRemoveImage = New System.Windows.Forms.Button()
        Me.BSetColorToAll = New System.Windows.Forms.Button()
        Me.PanelBaseColor = New System.Windows.Forms.Panel()
        Me.ChVisible = New System.Windows.Forms.CheckBox()
        Me.ComboTextures = New System.Windows.Forms.ComboBox()
        Me.BAddImage = New System.Windows.Forms.Button()
        Me.ComboUVs = New System.Windows.Forms.ComboBox()
        Me.ComboPieces = New System.Windows.Forms.ComboBox()
        Me.PanelSmallWPF = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ChSpecularLight = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ChRoll = New System.Windows.Forms.CheckBox()
        Me.NumAmbient = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BResetView = New System.Windows.Forms.Button()
        Me.ListVariants = New System.Windows.Forms.ListBox()
        Me.ChAutoCenter = New System.Windows.Forms.CheckBox()
        Me.BRecolor = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BSetUVAsImage = New System.Windows.Forms.Button()
        Me.PanelMain.SuspendLayout()
        Me.PanelMessages.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.PicUV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.NumAmbient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelMain
        '
        Me.PanelMain.Controls.Add(Me.PanelWPF)
        Me.PanelMain.Controls.Add(Me.PanelMessages)
        Me.PanelMain.Controls.Add(Me.Panel3)
        Me.PanelMain.Controls.Add(Me.Panel1)
        Me.PanelMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMain.Location = New System.Drawing.Point(0, 24)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Padding = New System.Windows.Forms.Padding(10)
        Me.PanelMain.Size = New System.Drawing.Size(1008, 749)
        Me.PanelMain.TabIndex = 0
        '
        'PanelWPF
        '
        Me.PanelWPF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelWPF.Location = New System.Drawing.Point(10, 10)
        Me.PanelWPF.Name = "PanelWPF"
        Me.PanelWPF.Size = New System.Drawing.Size(552, 680)
        Me.PanelWPF.TabIndex = 0
        '
        'PanelMessages
        '
        Me.PanelMessages.Controls.Add(Me.LMessage)
        Me.PanelMessages.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelMessages.Location = New System.Drawing.Point(10, 690)
        Me.PanelMessages.Name = "PanelMessages"
        Me.PanelMessages.Padding = New System.Windows.Forms.Padding(5)
        Me.PanelMessages.Size = New System.Drawing.Size(552, 49)
        Me.PanelMessages.TabIndex = 3
        '
        'LMessage
        '
        Me.LMessage.BackColor = System.Drawing.Color.Yellow
        Me.LMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LMessage.Location = New System.Drawing.Point(5, 5)
        Me.LMessage.Name = "LMessage"
        Me.LMessage.Size = New System.Drawing.Size(542, 39)
        Me.LMessage.TabIndex = 0
        Me.LMessage.Text = "LMessage"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.BSetUVAsImage)
        Me.Panel3.Controls.Add(Me.PicUV)
        Me.Panel3.Controls.Add(Me.BRemoveImage)
        Me.Panel3.Controls.Add(Me.BSetColorToAll)
        Me.Panel3.Controls.Add(Me.PanelBaseColor)
        Me.Panel3.Controls.Add(Me.ChVisible)
        Me.Panel3.Controls.Add(Me.ComboTextures)
        Me.Panel3.Controls.Add(Me.BAddImage)
        Me.Panel3.Controls.Add(Me.ComboUVs)
        Me.Panel3.Controls.Add(Me.ComboPieces)
        Me.Panel3.Controls.Add(Me.PanelSmallWPF)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(562, 10)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(235, 729)
        Me.Panel3.TabIndex = 2
        '
        'PicUV
        '
        Me.PicUV.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PicUV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicUV.Location = New System.Drawing.Point(19, 487)
        Me.PicUV.Name = "PicUV"
        Me.PicUV.Size = New System.Drawing.Size(200, 200)
        Me.PicUV.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicUV.TabIndex = 47
        Me.PicUV.TabStop = False
        '
        'BRemoveImage
        '
        Me.BRemoveImage.Location = New System.Drawing.Point(121, 277)
        Me.BRemoveImage.Name = "BRemoveImage"
        Me.BRemoveImage.Size = New System.Drawing.Size(108, 30)
        Me.BRemoveImage.TabIndex = 46
        Me.BRemoveImage.Text = "Remove"
        Me.BRemoveImage.UseVisualStyleBackColor = True
        '
        'BSetColorToAll
        '
        Me.BSetColorToAll.Location = New System.Drawing.Point(3, 411)
        Me.BSetColorToAll.Name = "BSetColorToAll"
        Me.BSetColorToAll.Size = New System.Drawing.Size(132, 30)
        Me.BSetColorToAll.TabIndex = 45
        Me.BSetColorToAll.Text = "Set Color to All"
        Me.BSetColorToAll.UseVisualStyleBackColor = True
        '
        'PanelBaseColor
        '
        Me.PanelBaseColor.Location = New System.Drawing.Point(3, 349)
        Me.PanelBaseColor.Name = "PanelBaseColor"
        Me.PanelBaseColor.Size = New System.Drawing.Size(226, 56)
        Me.PanelBaseColor.TabIndex = 44
        '
        'ChVisible
        '
        Me.ChVisible.AutoSize = True
        Me.ChVisible.Location = New System.Drawing.Point(6, 327)
        Me.ChVisible.Name = "ChVisible"
        Me.ChVisible.Size = New System.Drawing.Size(75, 22)
        Me.ChVisible.TabIndex = 43
        Me.ChVisible.Text = "Visible"
        Me.ChVisible.UseVisualStyleBackColor = True
        '
        'ComboTextures
        '
        Me.ComboTextures.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTextures.FormattingEnabled = True
        Me.ComboTextures.Location = New System.Drawing.Point(6, 245)
        Me.ComboTextures.Name = "ComboTextures"
        Me.ComboTextures.Size = New System.Drawing.Size(223, 26)
        Me.ComboTextures.TabIndex = 42
        Me.ToolTip1.SetToolTip(Me.ComboTextures, "Click on an image name to assign it to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the selectd part and UV." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The image will be automa" &
        "tically reloaded" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when the file is modified.")
        '
        'BAddImage
        '
        Me.BAddImage.Location = New System.Drawing.Point(6, 277)
        Me.BAddImage.Name = "BAddImage"
        Me.BAddImage.Size = New System.Drawing.Size(108, 30)
        Me.BAddImage.TabIndex = 41
        Me.BAddImage.Text = "Add Image"
        Me.BAddImage.UseVisualStyleBackColor = True
        '
        'ComboUVs
        '
        Me.ComboUVs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboUVs.FormattingEnabled = True
        Me.ComboUVs.Location = New System.Drawing.Point(6, 213)
        Me.ComboUVs.Name = "ComboUVs"
        Me.ComboUVs.Size = New System.Drawing.Size(223, 26)
        Me.ComboUVs.TabIndex = 2
        '
        'ComboPieces
        '
        Me.ComboPieces.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPieces.FormattingEnabled = True
        Me.ComboPieces.Location = New System.Drawing.Point(6, 181)
        Me.ComboPieces.Name = "ComboPieces"
        Me.ComboPieces.Size = New System.Drawing.Size(223, 26)
        Me.ComboPieces.Sorted = True
        Me.ComboPieces.TabIndex = 1
        '
        'PanelSmallWPF
        '
        Me.PanelSmallWPF.Location = New System.Drawing.Point(6, 0)
        Me.PanelSmallWPF.Name = "PanelSmallWPF"
        Me.PanelSmallWPF.Size = New System.Drawing.Size(223, 175)
        Me.PanelSmallWPF.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ChSpecularLight)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.NumAmbient)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.BResetView)
        Me.Panel1.Controls.Add(Me.ListVariants)
        Me.Panel1.Controls.Add(Me.ChAutoCenter)
        Me.Panel1.Controls.Add(Me.BRecolor)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(797, 10)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(201, 729)
        Me.Panel1.TabIndex = 1
        '
        'ChSpecularLight
        '
        Me.ChSpecularLight.AutoSize = True
        Me.ChSpecularLight.Checked = True
        Me.ChSpecularLight.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChSpecularLight.Location = New System.Drawing.Point(68, 349)
        Me.ChSpecularLight.Name = "ChSpecularLight"
        Me.ChSpecularLight.Size = New System.Drawing.Size(127, 22)
        Me.ChSpecularLight.TabIndex = 46
        Me.ChSpecularLight.Text = "Specular Light"
        Me.ChSpecularLight.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.ChRoll)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 573)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(201, 156)
        Me.Panel2.TabIndex = 41
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 2)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(201, 111)
        Me.Label5.TabIndex = 35
        Me.Label5.Text = "Drag mouse:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Left button: Rotate" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right button: Mov" &
    "e" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Mouse Wheel: Zoom (Ctrl)"
        '
        'ChRoll
        '
        Me.ChRoll.AutoSize = True
        Me.ChRoll.Location = New System.Drawing.Point(6, 116)
        Me.ChRoll.Name = "ChRoll"
        Me.ChRoll.Size = New System.Drawing.Size(85, 22)
        Me.ChRoll.TabIndex = 36
        Me.ChRoll.Text = "Roll (Alt)"
        Me.ChRoll.UseVisualStyleBackColor = True
        '
        'NumAmbient
        '
        Me.NumAmbient.Location = New System.Drawing.Point(131, 377)
        Me.NumAmbient.Name = "NumAmbient"
        Me.NumAmbient.Size = New System.Drawing.Size(64, 26)
        Me.NumAmbient.TabIndex = 34
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 379)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 18)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Ambient Light"
        '
        'BResetView
        '
        Me.BResetView.Location = New System.Drawing.Point(87, 294)
        Me.BResetView.Name = "BResetView"
        Me.BResetView.Size = New System.Drawing.Size(108, 30)
        Me.BResetView.TabIndex = 40
        Me.BResetView.Text = "Reset View"
        Me.BResetView.UseVisualStyleBackColor = True
        '
        'ListVariants
        '
        Me.ListVariants.FormattingEnabled = True
        Me.ListVariants.ItemHeight = 18
        Me.ListVariants.Location = New System.Drawing.Point(8, 36)
        Me.ListVariants.Name = "ListVariants"
        Me.ListVariants.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListVariants.Size = New System.Drawing.Size(187, 184)
        Me.ListVariants.TabIndex = 39
        '
        'ChAutoCenter
        '
        Me.ChAutoCenter.AutoSize = True
        Me.ChAutoCenter.Checked = True
        Me.ChAutoCenter.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChAutoCenter.Location = New System.Drawing.Point(8, 8)
        Me.ChAutoCenter.Name = "ChAutoCenter"
        Me.ChAutoCenter.Size = New System.Drawing.Size(111, 22)
        Me.ChAutoCenter.TabIndex = 38
        Me.ChAutoCenter.Text = "Auto-Center"
        Me.ChAutoCenter.UseVisualStyleBackColor = True
        '
        'BRecolor
        '
        Me.BRecolor.Location = New System.Drawing.Point(102, 258)
        Me.BRecolor.Name = "BRecolor"
        Me.BRecolor.Size = New System.Drawing.Size(93, 30)
        Me.BRecolor.TabIndex = 37
        Me.BRecolor.Text = "Recolor"
        Me.BRecolor.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1008, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFileOpen})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'MenuFileOpen
        '
        Me.MenuFileOpen.Name = "MenuFileOpen"
        Me.MenuFileOpen.Size = New System.Drawing.Size(103, 22)
        Me.MenuFileOpen.Text = "&Open"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 25000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'BSetUVAsImage
        '
        Me.BSetUVAsImage.Location = New System.Drawing.Point(19, 451)
        Me.BSetUVAsImage.Name = "BSetUVAsImage"
        Me.BSetUVAsImage.Size = New System.Drawing.Size(200, 30)
        Me.BSetUVAsImage.TabIndex = 48
        Me.BSetUVAsImage.Text = "Set UV as Texture"
        Me.BSetUVAsImage.UseVisualStyleBackColor = True
        '
        'FModelViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 773)
        Me.Controls.Add(Me.PanelMain)
        Me.Controls.Add(Me.MenuStrip1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(1024, 779)
        Me.Name = "FModelViewer"
        Me.Text = "Model Viewer"
        Me.PanelMain.ResumeLayout(False)
        Me.PanelMessages.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PicUV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.NumAmbient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PanelMain As Panel
    Friend WithEvents PanelWPF As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents NumAmbient As NumericUpDown
    Friend WithEvents Label4 As Label
    Friend WithEvents BResetView As Button
    Friend WithEvents ListVariants As ListBox
    Friend WithEvents ChAutoCenter As CheckBox
    Friend WithEvents BRecolor As Button
    Friend WithEvents ChRoll As CheckBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MenuFileOpen As ToolStripMenuItem
    Friend WithEvents Panel3 As Panel
    Friend WithEvents PanelMessages As Panel
    Friend WithEvents LMessage As Label
    Friend WithEvents PanelSmallWPF As Panel
    Friend WithEvents ComboPieces As ComboBox
    Friend WithEvents ComboUVs As ComboBox
    Friend WithEvents BAddImage As Button
    Friend WithEvents ComboTextures As ComboBox
    Friend WithEvents ChVisible As CheckBox
    Friend WithEvents PanelBaseColor As Panel
    Friend WithEvents BSetColorToAll As Button
    Friend WithEvents ChSpecularLight As CheckBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents BRemoveImage As Button
    Friend WithEvents PicUV As PictureBox
    Friend WithEvents BSetUVAsImage As Button
End Class
