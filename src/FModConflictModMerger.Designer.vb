<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FModConflictModMerger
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FModConflictModMerger))
        Me.LModA = New System.Windows.Forms.Label()
        Me.LModB = New System.Windows.Forms.Label()
        Me.ComboFileNames = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabModA = New System.Windows.Forms.TabPage()
        Me.ListModA = New System.Windows.Forms.ListBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.BInsertLinesA = New System.Windows.Forms.Button()
        Me.BAddLinesA = New System.Windows.Forms.Button()
        Me.TabModB = New System.Windows.Forms.TabPage()
        Me.ListModB = New System.Windows.Forms.ListBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.BInsertLinesB = New System.Windows.Forms.Button()
        Me.BAddLinesB = New System.Windows.Forms.Button()
        Me.TabMerge = New System.Windows.Forms.TabPage()
        Me.ListMerge = New System.Windows.Forms.ListBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.BPackMod = New System.Windows.Forms.Button()
        Me.BRemoveLinesMerge = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabModA.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TabModB.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TabMerge.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'LModA
        '
        Me.LModA.Dock = System.Windows.Forms.DockStyle.Top
        Me.LModA.Location = New System.Drawing.Point(10, 10)
        Me.LModA.Name = "LModA"
        Me.LModA.Size = New System.Drawing.Size(1054, 27)
        Me.LModA.TabIndex = 0
        Me.LModA.Text = "LModA"
        Me.LModA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LModB
        '
        Me.LModB.Dock = System.Windows.Forms.DockStyle.Top
        Me.LModB.Location = New System.Drawing.Point(10, 37)
        Me.LModB.Name = "LModB"
        Me.LModB.Size = New System.Drawing.Size(1054, 27)
        Me.LModB.TabIndex = 1
        Me.LModB.Text = "LModB"
        Me.LModB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboFileNames
        '
        Me.ComboFileNames.Dock = System.Windows.Forms.DockStyle.Top
        Me.ComboFileNames.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFileNames.FormattingEnabled = True
        Me.ComboFileNames.Location = New System.Drawing.Point(73, 64)
        Me.ComboFileNames.Name = "ComboFileNames"
        Me.ComboFileNames.Size = New System.Drawing.Size(991, 26)
        Me.ComboFileNames.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ComboFileNames)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.LModB)
        Me.Panel1.Controls.Add(Me.LModA)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel1.Size = New System.Drawing.Size(1074, 98)
        Me.Panel1.TabIndex = 3
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabModA)
        Me.TabControl1.Controls.Add(Me.TabModB)
        Me.TabControl1.Controls.Add(Me.TabMerge)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(10, 10)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1054, 526)
        Me.TabControl1.TabIndex = 4
        '
        'TabModA
        '
        Me.TabModA.Controls.Add(Me.ListModA)
        Me.TabModA.Controls.Add(Me.Panel4)
        Me.TabModA.Location = New System.Drawing.Point(4, 27)
        Me.TabModA.Name = "TabModA"
        Me.TabModA.Padding = New System.Windows.Forms.Padding(3)
        Me.TabModA.Size = New System.Drawing.Size(1046, 495)
        Me.TabModA.TabIndex = 0
        Me.TabModA.Text = "Mod A"
        Me.TabModA.UseVisualStyleBackColor = True
        '
        'ListModA
        '
        Me.ListModA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListModA.FormattingEnabled = True
        Me.ListModA.ItemHeight = 18
        Me.ListModA.Location = New System.Drawing.Point(3, 3)
        Me.ListModA.Name = "ListModA"
        Me.ListModA.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListModA.Size = New System.Drawing.Size(1040, 449)
        Me.ListModA.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.BInsertLinesA)
        Me.Panel4.Controls.Add(Me.BAddLinesA)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(3, 452)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1040, 40)
        Me.Panel4.TabIndex = 1
        '
        'BInsertLinesA
        '
        Me.BInsertLinesA.Location = New System.Drawing.Point(269, 3)
        Me.BInsertLinesA.Name = "BInsertLinesA"
        Me.BInsertLinesA.Size = New System.Drawing.Size(260, 32)
        Me.BInsertLinesA.TabIndex = 2
        Me.BInsertLinesA.Text = "Insert Selected Lines to Merge"
        Me.BInsertLinesA.UseVisualStyleBackColor = True
        '
        'BAddLinesA
        '
        Me.BAddLinesA.Location = New System.Drawing.Point(3, 3)
        Me.BAddLinesA.Name = "BAddLinesA"
        Me.BAddLinesA.Size = New System.Drawing.Size(260, 32)
        Me.BAddLinesA.TabIndex = 1
        Me.BAddLinesA.Text = "Add Selected Lines to Merge"
        Me.BAddLinesA.UseVisualStyleBackColor = True
        '
        'TabModB
        '
        Me.TabModB.Controls.Add(Me.ListModB)
        Me.TabModB.Controls.Add(Me.Panel5)
        Me.TabModB.Location = New System.Drawing.Point(4, 27)
        Me.TabModB.Name = "TabModB"
        Me.TabModB.Padding = New System.Windows.Forms.Padding(3)
        Me.TabModB.Size = New System.Drawing.Size(943, 431)
        Me.TabModB.TabIndex = 1
        Me.TabModB.Text = "Mod B"
        Me.TabModB.UseVisualStyleBackColor = True
        '
        'ListModB
        '
        Me.ListModB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListModB.FormattingEnabled = True
        Me.ListModB.ItemHeight = 18
        Me.ListModB.Location = New System.Drawing.Point(3, 3)
        Me.ListModB.Name = "ListModB"
        Me.ListModB.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListModB.Size = New System.Drawing.Size(937, 385)
        Me.ListModB.TabIndex = 2
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.BInsertLinesB)
        Me.Panel5.Controls.Add(Me.BAddLinesB)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Location = New System.Drawing.Point(3, 388)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(937, 40)
        Me.Panel5.TabIndex = 3
        '
        'BInsertLinesB
        '
        Me.BInsertLinesB.Location = New System.Drawing.Point(269, 3)
        Me.BInsertLinesB.Name = "BInsertLinesB"
        Me.BInsertLinesB.Size = New System.Drawing.Size(260, 32)
        Me.BInsertLinesB.TabIndex = 3
        Me.BInsertLinesB.Text = "Insert Selected Lines to Merge"
        Me.BInsertLinesB.UseVisualStyleBackColor = True
        '
        'BAddLinesB
        '
        Me.BAddLinesB.Location = New System.Drawing.Point(3, 3)
        Me.BAddLinesB.Name = "BAddLinesB"
        Me.BAddLinesB.Size = New System.Drawing.Size(260, 32)
        Me.BAddLinesB.TabIndex = 0
        Me.BAddLinesB.Text = "Add Selected Lines to Merge"
        Me.BAddLinesB.UseVisualStyleBackColor = True
        '
        'TabMerge
        '
        Me.TabMerge.Controls.Add(Me.ListMerge)
        Me.TabMerge.Controls.Add(Me.Panel6)
        Me.TabMerge.Location = New System.Drawing.Point(4, 27)
        Me.TabMerge.Name = "TabMerge"
        Me.TabMerge.Padding = New System.Windows.Forms.Padding(3)
        Me.TabMerge.Size = New System.Drawing.Size(1046, 514)
        Me.TabMerge.TabIndex = 2
        Me.TabMerge.Text = "Merge"
        Me.TabMerge.UseVisualStyleBackColor = True
        '
        'ListMerge
        '
        Me.ListMerge.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListMerge.FormattingEnabled = True
        Me.ListMerge.ItemHeight = 18
        Me.ListMerge.Location = New System.Drawing.Point(3, 3)
        Me.ListMerge.Name = "ListMerge"
        Me.ListMerge.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListMerge.Size = New System.Drawing.Size(1040, 468)
        Me.ListMerge.TabIndex = 2
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.BPackMod)
        Me.Panel6.Controls.Add(Me.BRemoveLinesMerge)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(3, 471)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1040, 40)
        Me.Panel6.TabIndex = 3
        '
        'BPackMod
        '
        Me.BPackMod.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BPackMod.Location = New System.Drawing.Point(905, 3)
        Me.BPackMod.Name = "BPackMod"
        Me.BPackMod.Size = New System.Drawing.Size(132, 32)
        Me.BPackMod.TabIndex = 2
        Me.BPackMod.Text = "Pack Mod"
        Me.BPackMod.UseVisualStyleBackColor = True
        '
        'BRemoveLinesMerge
        '
        Me.BRemoveLinesMerge.Location = New System.Drawing.Point(3, 3)
        Me.BRemoveLinesMerge.Name = "BRemoveLinesMerge"
        Me.BRemoveLinesMerge.Size = New System.Drawing.Size(260, 32)
        Me.BRemoveLinesMerge.TabIndex = 1
        Me.BRemoveLinesMerge.Text = "Remove Selected Lines"
        Me.BRemoveLinesMerge.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TabControl1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 98)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel2.Size = New System.Drawing.Size(1074, 546)
        Me.Panel2.TabIndex = 5
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 644)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(3)
        Me.Panel3.Size = New System.Drawing.Size(1074, 70)
        Me.Panel3.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1068, 64)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label2.Location = New System.Drawing.Point(10, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 24)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "File:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FModConflictModMerger
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1074, 714)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(668, 420)
        Me.Name = "FModConflictModMerger"
        Me.Text = "Merge Mods"
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabModA.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.TabModB.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.TabMerge.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LModA As Label
    Friend WithEvents LModB As Label
    Friend WithEvents ComboFileNames As ComboBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabModA As TabPage
    Friend WithEvents Panel4 As Panel
    Friend WithEvents ListModA As ListBox
    Friend WithEvents TabModB As TabPage
    Friend WithEvents Panel5 As Panel
    Friend WithEvents ListModB As ListBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents BAddLinesB As Button
    Friend WithEvents TabMerge As TabPage
    Friend WithEvents ListMerge As ListBox
    Friend WithEvents Panel6 As Panel
    Friend WithEvents BAddLinesA As Button
    Friend WithEvents BRemoveLinesMerge As Button
    Friend WithEvents BInsertLinesA As Button
    Friend WithEvents BInsertLinesB As Button
    Friend WithEvents BPackMod As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
End Class
