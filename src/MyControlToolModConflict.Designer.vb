<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyControlToolModConflict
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
        Me.TPath = New System.Windows.Forms.TextBox()
        Me.BBrowse = New System.Windows.Forms.Button()
        Me.ChIncludeWorkshopMods = New System.Windows.Forms.CheckBox()
        Me.BStart = New System.Windows.Forms.Button()
        Me.FlowConflicts = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ChIncludeBaseFiles = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelNotAnalysed = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TNotAnalysed = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.PanelNotAnalysed.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TPath
        '
        Me.TPath.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TPath.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TPath.Location = New System.Drawing.Point(0, 5)
        Me.TPath.Name = "TPath"
        Me.TPath.ReadOnly = True
        Me.TPath.Size = New System.Drawing.Size(672, 22)
        Me.TPath.TabIndex = 3
        '
        'BBrowse
        '
        Me.BBrowse.Location = New System.Drawing.Point(3, 3)
        Me.BBrowse.Name = "BBrowse"
        Me.BBrowse.Size = New System.Drawing.Size(81, 25)
        Me.BBrowse.TabIndex = 6
        Me.BBrowse.Text = "Browse"
        Me.BBrowse.UseVisualStyleBackColor = True
        '
        'ChIncludeWorkshopMods
        '
        Me.ChIncludeWorkshopMods.AutoSize = True
        Me.ChIncludeWorkshopMods.Location = New System.Drawing.Point(111, 38)
        Me.ChIncludeWorkshopMods.Name = "ChIncludeWorkshopMods"
        Me.ChIncludeWorkshopMods.Size = New System.Drawing.Size(193, 22)
        Me.ChIncludeWorkshopMods.TabIndex = 7
        Me.ChIncludeWorkshopMods.Text = "Include Workshop Mods"
        Me.ChIncludeWorkshopMods.UseVisualStyleBackColor = True
        '
        'BStart
        '
        Me.BStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BStart.Location = New System.Drawing.Point(3, 67)
        Me.BStart.Name = "BStart"
        Me.BStart.Size = New System.Drawing.Size(81, 25)
        Me.BStart.TabIndex = 8
        Me.BStart.Text = "Start"
        Me.BStart.UseVisualStyleBackColor = True
        '
        'FlowConflicts
        '
        Me.FlowConflicts.AutoScroll = True
        Me.FlowConflicts.BackColor = System.Drawing.Color.Gray
        Me.FlowConflicts.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowConflicts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowConflicts.Location = New System.Drawing.Point(10, 10)
        Me.FlowConflicts.Name = "FlowConflicts"
        Me.FlowConflicts.Size = New System.Drawing.Size(761, 214)
        Me.FlowConflicts.TabIndex = 9
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ChIncludeBaseFiles)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.ChIncludeWorkshopMods)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(4)
        Me.Panel1.Size = New System.Drawing.Size(781, 103)
        Me.Panel1.TabIndex = 10
        '
        'ChIncludeBaseFiles
        '
        Me.ChIncludeBaseFiles.AutoSize = True
        Me.ChIncludeBaseFiles.Location = New System.Drawing.Point(310, 38)
        Me.ChIncludeBaseFiles.Name = "ChIncludeBaseFiles"
        Me.ChIncludeBaseFiles.Size = New System.Drawing.Size(154, 22)
        Me.ChIncludeBaseFiles.TabIndex = 9
        Me.ChIncludeBaseFiles.Text = "Include Base Files"
        Me.ChIncludeBaseFiles.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(105, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(672, 36)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Mods using the same files doesn't necessarily mean that they won't work together." &
    " It may only mean that you may need to modify their priority in the game's mod m" &
    "anager for them to work together."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.TPath)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(105, 4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Panel3.Size = New System.Drawing.Size(672, 28)
        Me.Panel3.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.BBrowse)
        Me.Panel2.Controls.Add(Me.BStart)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(4, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(101, 95)
        Me.Panel2.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.FlowConflicts)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 103)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel4.Size = New System.Drawing.Size(781, 234)
        Me.Panel4.TabIndex = 11
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Label1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Location = New System.Drawing.Point(0, 483)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(4)
        Me.Panel5.Size = New System.Drawing.Size(781, 37)
        Me.Panel5.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(4, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(773, 29)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Warning: If corrupted mods files are found they may render BEM unresponsive for a " &
    "few moments."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelNotAnalysed
        '
        Me.PanelNotAnalysed.Controls.Add(Me.GroupBox1)
        Me.PanelNotAnalysed.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelNotAnalysed.Location = New System.Drawing.Point(0, 337)
        Me.PanelNotAnalysed.Name = "PanelNotAnalysed"
        Me.PanelNotAnalysed.Padding = New System.Windows.Forms.Padding(4)
        Me.PanelNotAnalysed.Size = New System.Drawing.Size(781, 146)
        Me.PanelNotAnalysed.TabIndex = 13
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TNotAnalysed)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.GroupBox1.Size = New System.Drawing.Size(773, 138)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "These files could not be analyzed."
        '
        'TNotAnalysed
        '
        Me.TNotAnalysed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TNotAnalysed.Location = New System.Drawing.Point(6, 22)
        Me.TNotAnalysed.Multiline = True
        Me.TNotAnalysed.Name = "TNotAnalysed"
        Me.TNotAnalysed.ReadOnly = True
        Me.TNotAnalysed.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TNotAnalysed.Size = New System.Drawing.Size(761, 110)
        Me.TNotAnalysed.TabIndex = 0
        '
        'MyControlToolModConflict
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.PanelNotAnalysed)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(781, 520)
        Me.Name = "MyControlToolModConflict"
        Me.Size = New System.Drawing.Size(781, 520)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.PanelNotAnalysed.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TPath As System.Windows.Forms.TextBox
    Friend WithEvents BBrowse As System.Windows.Forms.Button
    Friend WithEvents ChIncludeWorkshopMods As System.Windows.Forms.CheckBox
    Friend WithEvents BStart As System.Windows.Forms.Button
    Friend WithEvents FlowConflicts As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents PanelNotAnalysed As Panel
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents TNotAnalysed As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents ChIncludeBaseFiles As CheckBox
End Class
