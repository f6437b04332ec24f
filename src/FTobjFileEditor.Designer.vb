<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FTobjFileEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FTobjFileEditor))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TTextData = New System.Windows.Forms.TextBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.FlowFiles = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.TSimpleText = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.FlowTobjEditor = New System.Windows.Forms.FlowLayoutPanel()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TTextData
        '
        Me.TTextData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TTextData.Location = New System.Drawing.Point(4, 4)
        Me.TTextData.Multiline = True
        Me.TTextData.Name = "TTextData"
        Me.TTextData.ReadOnly = True
        Me.TTextData.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TTextData.Size = New System.Drawing.Size(580, 81)
        Me.TTextData.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.TTextData, "Copy this text to a spreadsheet" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and paste it as comma separated values" &
        ".")
        Me.TTextData.WordWrap = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(851, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(12, 20)
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFileOpen, Me.MenuFileSave})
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
        'MenuFileSave
        '
        Me.MenuFileSave.Name = "MenuFileSave"
        Me.MenuFileSave.Size = New System.Drawing.Size(103, 22)
        Me.MenuFileSave.Text = "&Save"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.FlowFiles)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 24)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(4)
        Me.Panel3.Size = New System.Drawing.Size(588, 400)
        Me.Panel3.TabIndex = 9
        '
        'FlowFiles
        '
        Me.FlowFiles.AutoScroll = True
        Me.FlowFiles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowFiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowFiles.Location = New System.Drawing.Point(4, 4)
        Me.FlowFiles.Name = "FlowFiles"
        Me.FlowFiles.Size = New System.Drawing.Size(580, 392)
        Me.FlowFiles.TabIndex = 1
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.TSimpleText)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Location = New System.Drawing.Point(0, 424)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(4)
        Me.Panel5.Size = New System.Drawing.Size(588, 65)
        Me.Panel5.TabIndex = 11
        '
        'TSimpleText
        '
        Me.TSimpleText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TSimpleText.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSimpleText.Location = New System.Drawing.Point(4, 4)
        Me.TSimpleText.Multiline = True
        Me.TSimpleText.Name = "TSimpleText"
        Me.TSimpleText.ReadOnly = True
        Me.TSimpleText.Size = New System.Drawing.Size(580, 57)
        Me.TSimpleText.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.TTextData)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 489)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(4)
        Me.Panel4.Size = New System.Drawing.Size(588, 89)
        Me.Panel4.TabIndex = 10
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.FlowTobjEditor)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(588, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(4)
        Me.Panel1.Size = New System.Drawing.Size(263, 554)
        Me.Panel1.TabIndex = 8
        '
        'FlowTobjEditor
        '
        Me.FlowTobjEditor.AutoScroll = True
        Me.FlowTobjEditor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowTobjEditor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowTobjEditor.Location = New System.Drawing.Point(4, 4)
        Me.FlowTobjEditor.Name = "FlowTobjEditor"
        Me.FlowTobjEditor.Size = New System.Drawing.Size(255, 546)
        Me.FlowTobjEditor.TabIndex = 3
        '
        'FTobjFileEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(851, 578)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FTobjFileEditor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "tobj File Editor"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents FlowFiles As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents TSimpleText As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TTextData As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents FlowTobjEditor As System.Windows.Forms.FlowLayoutPanel
End Class
