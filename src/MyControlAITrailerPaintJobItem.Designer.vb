<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyControlAITrailerPaintJobItem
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MyControlAITrailerPaintJobItem))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LName = New System.Windows.Forms.Label()
        Me.BRemove = New System.Windows.Forms.Button()
        Me.ChIncludeInMod = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PanelTrailerColor = New System.Windows.Forms.Panel()
        Me.ComboResolution = New System.Windows.Forms.ComboBox()
        Me.ComboTextureType = New System.Windows.Forms.ComboBox()
        Me.BPreview = New System.Windows.Forms.Button()
        Me.LType = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.FlowLocations = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BViewMaps = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.TReplaces = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.BReplaces = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BDuplicate = New System.Windows.Forms.Button()
        Me.BRename = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name:"
        Me.ToolTip1.SetToolTip(Me.Label1, "Only the first 12 characters are used for the name.")
        '
        'LName
        '
        Me.LName.AutoSize = True
        Me.LName.Location = New System.Drawing.Point(69, 9)
        Me.LName.Name = "LName"
        Me.LName.Size = New System.Drawing.Size(59, 18)
        Me.LName.TabIndex = 1
        Me.LName.Text = "LName"
        Me.ToolTip1.SetToolTip(Me.LName, "Only the first 12 characters are used for the name.")
        '
        'BRemove
        '
        Me.BRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BRemove.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BRemove.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BRemove.Location = New System.Drawing.Point(771, 6)
        Me.BRemove.Name = "BRemove"
        Me.BRemove.Size = New System.Drawing.Size(83, 25)
        Me.BRemove.TabIndex = 16
        Me.BRemove.Text = "Remove"
        Me.BRemove.UseVisualStyleBackColor = False
        '
        'ChIncludeInMod
        '
        Me.ChIncludeInMod.AutoSize = True
        Me.ChIncludeInMod.Location = New System.Drawing.Point(445, 38)
        Me.ChIncludeInMod.Name = "ChIncludeInMod"
        Me.ChIncludeInMod.Size = New System.Drawing.Size(169, 22)
        Me.ChIncludeInMod.TabIndex = 19
        Me.ChIncludeInMod.Text = "Include trailer in mod"
        Me.ChIncludeInMod.UseVisualStyleBackColor = True
        '
        'PanelTrailerColor
        '
        Me.PanelTrailerColor.Location = New System.Drawing.Point(238, 9)
        Me.PanelTrailerColor.Name = "PanelTrailerColor"
        Me.PanelTrailerColor.Size = New System.Drawing.Size(31, 33)
        Me.PanelTrailerColor.TabIndex = 24
        Me.ToolTip1.SetToolTip(Me.PanelTrailerColor, "Trailer color")
        '
        'ComboResolution
        '
        Me.ComboResolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboResolution.FormattingEnabled = True
        Me.ComboResolution.Location = New System.Drawing.Point(529, 6)
        Me.ComboResolution.Name = "ComboResolution"
        Me.ComboResolution.Size = New System.Drawing.Size(125, 26)
        Me.ComboResolution.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.ComboResolution, resources.GetString("ComboResolution.ToolTip"))
        '
        'ComboTextureType
        '
        Me.ComboTextureType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTextureType.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboTextureType.FormattingEnabled = True
        Me.ComboTextureType.Location = New System.Drawing.Point(275, 6)
        Me.ComboTextureType.Name = "ComboTextureType"
        Me.ComboTextureType.Size = New System.Drawing.Size(149, 24)
        Me.ComboTextureType.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.ComboTextureType, "Texture mapping." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Click the View Maps button" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to view the different texture" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mapping methods available.")
        '
        'BPreview
        '
        Me.BPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BPreview.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BPreview.Location = New System.Drawing.Point(771, 34)
        Me.BPreview.Name = "BPreview"
        Me.BPreview.Size = New System.Drawing.Size(83, 25)
        Me.BPreview.TabIndex = 31
        Me.BPreview.Text = "Preview"
        Me.ToolTip1.SetToolTip(Me.BPreview, "Preview the texture image.")
        Me.BPreview.UseVisualStyleBackColor = True
        '
        'LType
        '
        Me.LType.AutoSize = True
        Me.LType.Location = New System.Drawing.Point(69, 27)
        Me.LType.Name = "LType"
        Me.LType.Size = New System.Drawing.Size(49, 18)
        Me.LType.TabIndex = 23
        Me.LType.Text = "LType"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(5, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 18)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Type:"
        '
        'FlowLocations
        '
        Me.FlowLocations.AutoScroll = True
        Me.FlowLocations.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.FlowLocations.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowLocations.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLocations.Location = New System.Drawing.Point(5, 5)
        Me.FlowLocations.Name = "FlowLocations"
        Me.FlowLocations.Size = New System.Drawing.Size(849, 171)
        Me.FlowLocations.TabIndex = 24
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BRename)
        Me.Panel1.Controls.Add(Me.BDuplicate)
        Me.Panel1.Controls.Add(Me.BPreview)
        Me.Panel1.Controls.Add(Me.BViewMaps)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.ComboTextureType)
        Me.Panel1.Controls.Add(Me.ChIncludeInMod)
        Me.Panel1.Controls.Add(Me.ComboResolution)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.PanelTrailerColor)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.LName)
        Me.Panel1.Controls.Add(Me.LType)
        Me.Panel1.Controls.Add(Me.BRemove)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(859, 94)
        Me.Panel1.TabIndex = 25
        '
        'BViewMaps
        '
        Me.BViewMaps.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BViewMaps.Location = New System.Drawing.Point(275, 35)
        Me.BViewMaps.Name = "BViewMaps"
        Me.BViewMaps.Size = New System.Drawing.Size(149, 25)
        Me.BViewMaps.TabIndex = 30
        Me.BViewMaps.Text = "View Maps"
        Me.BViewMaps.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Panel5)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 60)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(859, 34)
        Me.Panel3.TabIndex = 29
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.TReplaces)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(92, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(767, 34)
        Me.Panel5.TabIndex = 1
        '
        'TReplaces
        '
        Me.TReplaces.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TReplaces.Location = New System.Drawing.Point(3, 5)
        Me.TReplaces.Name = "TReplaces"
        Me.TReplaces.ReadOnly = True
        Me.TReplaces.Size = New System.Drawing.Size(759, 26)
        Me.TReplaces.TabIndex = 30
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.BReplaces)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(92, 34)
        Me.Panel4.TabIndex = 0
        '
        'BReplaces
        '
        Me.BReplaces.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BReplaces.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BReplaces.Location = New System.Drawing.Point(3, 4)
        Me.BReplaces.Name = "BReplaces"
        Me.BReplaces.Size = New System.Drawing.Size(86, 27)
        Me.BReplaces.TabIndex = 29
        Me.BReplaces.Text = "Replaces"
        Me.BReplaces.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(442, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 18)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "Resolution"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(186, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 18)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Color:"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.FlowLocations)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 94)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel2.Size = New System.Drawing.Size(859, 181)
        Me.Panel2.TabIndex = 26
        '
        'BDuplicate
        '
        Me.BDuplicate.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BDuplicate.Location = New System.Drawing.Point(669, 6)
        Me.BDuplicate.Name = "BDuplicate"
        Me.BDuplicate.Size = New System.Drawing.Size(83, 25)
        Me.BDuplicate.TabIndex = 32
        Me.BDuplicate.Text = "Duplicate"
        Me.BDuplicate.UseVisualStyleBackColor = True
        '
        'BRename
        '
        Me.BRename.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BRename.Location = New System.Drawing.Point(669, 34)
        Me.BRename.Name = "BRename"
        Me.BRename.Size = New System.Drawing.Size(83, 25)
        Me.BRename.TabIndex = 33
        Me.BRename.Text = "Rename"
        Me.ToolTip1.SetToolTip(Me.BRename, "Preview the texture image.")
        Me.BRename.UseVisualStyleBackColor = True
        '
        'MyControlAITrailerPaintJobItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "MyControlAITrailerPaintJobItem"
        Me.Size = New System.Drawing.Size(859, 275)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents LName As Label
    Friend WithEvents BRemove As Button
    Friend WithEvents ChIncludeInMod As CheckBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents LType As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents FlowLocations As FlowLayoutPanel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents PanelTrailerColor As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents ComboResolution As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents ComboTextureType As ComboBox
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents TReplaces As TextBox
    Friend WithEvents Panel4 As Panel
    Friend WithEvents BReplaces As Button
    Friend WithEvents BViewMaps As Button
    Friend WithEvents BPreview As Button
    Friend WithEvents BRename As Button
    Friend WithEvents BDuplicate As Button
End Class
