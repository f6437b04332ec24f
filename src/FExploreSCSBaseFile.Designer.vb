<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FExploreSCSBaseFile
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FExploreSCSBaseFile))
        Me.ComboEntryType = New System.Windows.Forms.ComboBox()
        Me.ListEntries = New System.Windows.Forms.ListBox()
        Me.LBytesSize = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.PanelViewer = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboEntryType
        '
        Me.ComboEntryType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboEntryType.FormattingEnabled = True
        Me.ComboEntryType.Location = New System.Drawing.Point(10, 3)
        Me.ComboEntryType.Name = "ComboEntryType"
        Me.ComboEntryType.Size = New System.Drawing.Size(232, 26)
        Me.ComboEntryType.Sorted = True
        Me.ComboEntryType.TabIndex = 0
        '
        'ListEntries
        '
        Me.ListEntries.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListEntries.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListEntries.FormattingEnabled = True
        Me.ListEntries.ItemHeight = 19
        Me.ListEntries.Location = New System.Drawing.Point(10, 10)
        Me.ListEntries.Name = "ListEntries"
        Me.ListEntries.Size = New System.Drawing.Size(232, 414)
        Me.ListEntries.TabIndex = 2
        '
        'LBytesSize
        '
        Me.LBytesSize.AutoSize = True
        Me.LBytesSize.Location = New System.Drawing.Point(13, 10)
        Me.LBytesSize.Name = "LBytesSize"
        Me.LBytesSize.Size = New System.Drawing.Size(87, 18)
        Me.LBytesSize.TabIndex = 3
        Me.LBytesSize.Text = "LBytesSize"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(10, 10)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(4)
        Me.Panel1.Size = New System.Drawing.Size(260, 477)
        Me.Panel1.TabIndex = 5
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.ListEntries)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(4, 39)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel3.Size = New System.Drawing.Size(252, 434)
        Me.Panel3.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ComboEntryType)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(4, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel2.Size = New System.Drawing.Size(252, 35)
        Me.Panel2.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.LBytesSize)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(270, 10)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel4.Size = New System.Drawing.Size(440, 39)
        Me.Panel4.TabIndex = 6
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.PanelViewer)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(270, 49)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel5.Size = New System.Drawing.Size(440, 438)
        Me.Panel5.TabIndex = 7
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Panel5)
        Me.Panel6.Controls.Add(Me.Panel4)
        Me.Panel6.Controls.Add(Me.Panel1)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel6.Size = New System.Drawing.Size(720, 497)
        Me.Panel6.TabIndex = 8
        '
        'PanelViewer
        '
        Me.PanelViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelViewer.Location = New System.Drawing.Point(10, 10)
        Me.PanelViewer.Name = "PanelViewer"
        Me.PanelViewer.Size = New System.Drawing.Size(420, 418)
        Me.PanelViewer.TabIndex = 0
        '
        'FExploreSCSBaseFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(720, 497)
        Me.Controls.Add(Me.Panel6)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(736, 536)
        Me.Name = "FExploreSCSBaseFile"
        Me.Text = "Explore Base File"
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ComboEntryType As ComboBox
    Friend WithEvents ListEntries As ListBox
    Friend WithEvents LBytesSize As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents PanelViewer As Panel
End Class
