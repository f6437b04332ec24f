<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyControlModDriverDriversManager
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ComboMods = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BRename = New System.Windows.Forms.Button()
        Me.BAdd = New System.Windows.Forms.Button()
        Me.BRemove = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LOverMax = New System.Windows.Forms.Label()
        Me.LTotalDrivers = New System.Windows.Forms.Label()
        Me.BSave = New System.Windows.Forms.Button()
        Me.GroupDrivers = New System.Windows.Forms.GroupBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.FlowDrivers = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.BRemoveAllModOfThisLibrary = New System.Windows.Forms.Button()
        Me.SplitDriversLibs = New System.Windows.Forms.SplitContainer()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.FlowLibraryDrivers = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.BAddAllFromLibraryToMod = New System.Windows.Forms.Button()
        Me.ComboLibraries = New System.Windows.Forms.ComboBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TimerFirstShow = New System.Windows.Forms.Timer(Me.components)
        Me.PanelModInfoPadding = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupDrivers.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.SplitDriversLibs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitDriversLibs.Panel1.SuspendLayout()
        Me.SplitDriversLibs.Panel2.SuspendLayout()
        Me.SplitDriversLibs.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ComboMods)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.BRename)
        Me.Panel1.Controls.Add(Me.BAdd)
        Me.Panel1.Controls.Add(Me.BRemove)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 41)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(947, 36)
        Me.Panel1.TabIndex = 8
        '
        'ComboMods
        '
        Me.ComboMods.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMods.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboMods.FormattingEnabled = True
        Me.ComboMods.Location = New System.Drawing.Point(83, 3)
        Me.ComboMods.Name = "ComboMods"
        Me.ComboMods.Size = New System.Drawing.Size(260, 25)
        Me.ComboMods.Sorted = True
        Me.ComboMods.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Mods"
        '
        'BRename
        '
        Me.BRename.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BRename.Location = New System.Drawing.Point(459, 3)
        Me.BRename.Name = "BRename"
        Me.BRename.Size = New System.Drawing.Size(86, 25)
        Me.BRename.TabIndex = 5
        Me.BRename.Text = "Rename"
        Me.BRename.UseVisualStyleBackColor = True
        '
        'BAdd
        '
        Me.BAdd.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BAdd.Location = New System.Drawing.Point(349, 3)
        Me.BAdd.Name = "BAdd"
        Me.BAdd.Size = New System.Drawing.Size(104, 26)
        Me.BAdd.TabIndex = 2
        Me.BAdd.Text = "&Add Mod"
        Me.BAdd.UseVisualStyleBackColor = True
        '
        'BRemove
        '
        Me.BRemove.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BRemove.Location = New System.Drawing.Point(551, 3)
        Me.BRemove.Name = "BRemove"
        Me.BRemove.Size = New System.Drawing.Size(86, 25)
        Me.BRemove.TabIndex = 3
        Me.BRemove.Text = "Remove"
        Me.BRemove.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LOverMax)
        Me.Panel2.Controls.Add(Me.LTotalDrivers)
        Me.Panel2.Controls.Add(Me.BSave)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 503)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(947, 34)
        Me.Panel2.TabIndex = 9
        '
        'LOverMax
        '
        Me.LOverMax.AutoSize = True
        Me.LOverMax.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LOverMax.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LOverMax.Location = New System.Drawing.Point(121, 11)
        Me.LOverMax.Name = "LOverMax"
        Me.LOverMax.Size = New System.Drawing.Size(311, 16)
        Me.LOverMax.TabIndex = 9
        Me.LOverMax.Text = "More drivers than the maximum recommended."
        '
        'LTotalDrivers
        '
        Me.LTotalDrivers.AutoSize = True
        Me.LTotalDrivers.Location = New System.Drawing.Point(5, 9)
        Me.LTotalDrivers.Name = "LTotalDrivers"
        Me.LTotalDrivers.Size = New System.Drawing.Size(98, 18)
        Me.LTotalDrivers.TabIndex = 8
        Me.LTotalDrivers.Text = "LTotalDrivers"
        '
        'BSave
        '
        Me.BSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BSave.BackColor = System.Drawing.Color.Yellow
        Me.BSave.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BSave.Location = New System.Drawing.Point(790, 5)
        Me.BSave.Name = "BSave"
        Me.BSave.Size = New System.Drawing.Size(154, 26)
        Me.BSave.TabIndex = 7
        Me.BSave.Text = "&Save"
        Me.BSave.UseVisualStyleBackColor = False
        '
        'GroupDrivers
        '
        Me.GroupDrivers.Controls.Add(Me.Panel5)
        Me.GroupDrivers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupDrivers.Location = New System.Drawing.Point(0, 0)
        Me.GroupDrivers.Name = "GroupDrivers"
        Me.GroupDrivers.Size = New System.Drawing.Size(475, 426)
        Me.GroupDrivers.TabIndex = 10
        Me.GroupDrivers.TabStop = False
        Me.GroupDrivers.Text = "Drivers in this Mod"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.FlowDrivers)
        Me.Panel5.Controls.Add(Me.Panel7)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(3, 22)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel5.Size = New System.Drawing.Size(469, 401)
        Me.Panel5.TabIndex = 5
        '
        'FlowDrivers
        '
        Me.FlowDrivers.AutoScroll = True
        Me.FlowDrivers.BackColor = System.Drawing.Color.Gray
        Me.FlowDrivers.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowDrivers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowDrivers.Location = New System.Drawing.Point(5, 36)
        Me.FlowDrivers.Name = "FlowDrivers"
        Me.FlowDrivers.Size = New System.Drawing.Size(459, 360)
        Me.FlowDrivers.TabIndex = 0
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.BRemoveAllModOfThisLibrary)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(5, 5)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(459, 31)
        Me.Panel7.TabIndex = 1
        '
        'BRemoveAllModOfThisLibrary
        '
        Me.BRemoveAllModOfThisLibrary.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BRemoveAllModOfThisLibrary.Location = New System.Drawing.Point(3, 2)
        Me.BRemoveAllModOfThisLibrary.Name = "BRemoveAllModOfThisLibrary"
        Me.BRemoveAllModOfThisLibrary.Size = New System.Drawing.Size(307, 26)
        Me.BRemoveAllModOfThisLibrary.TabIndex = 15
        Me.BRemoveAllModOfThisLibrary.Text = "Remove All Drivers of the Selected Library"
        Me.BRemoveAllModOfThisLibrary.UseVisualStyleBackColor = True
        '
        'SplitDriversLibs
        '
        Me.SplitDriversLibs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitDriversLibs.Location = New System.Drawing.Point(0, 77)
        Me.SplitDriversLibs.Name = "SplitDriversLibs"
        '
        'SplitDriversLibs.Panel1
        '
        Me.SplitDriversLibs.Panel1.Controls.Add(Me.GroupDrivers)
        '
        'SplitDriversLibs.Panel2
        '
        Me.SplitDriversLibs.Panel2.Controls.Add(Me.GroupBox1)
        Me.SplitDriversLibs.Size = New System.Drawing.Size(947, 426)
        Me.SplitDriversLibs.SplitterDistance = 475
        Me.SplitDriversLibs.TabIndex = 11
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel3)
        Me.GroupBox1.Controls.Add(Me.Panel4)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(468, 426)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Libraries"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.FlowLibraryDrivers)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 58)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel3.Size = New System.Drawing.Size(462, 365)
        Me.Panel3.TabIndex = 5
        '
        'FlowLibraryDrivers
        '
        Me.FlowLibraryDrivers.AutoScroll = True
        Me.FlowLibraryDrivers.BackColor = System.Drawing.Color.Gray
        Me.FlowLibraryDrivers.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowLibraryDrivers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLibraryDrivers.Location = New System.Drawing.Point(5, 5)
        Me.FlowLibraryDrivers.Name = "FlowLibraryDrivers"
        Me.FlowLibraryDrivers.Size = New System.Drawing.Size(452, 355)
        Me.FlowLibraryDrivers.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.BAddAllFromLibraryToMod)
        Me.Panel4.Controls.Add(Me.ComboLibraries)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(3, 22)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(462, 36)
        Me.Panel4.TabIndex = 6
        '
        'BAddAllFromLibraryToMod
        '
        Me.BAddAllFromLibraryToMod.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BAddAllFromLibraryToMod.Location = New System.Drawing.Point(271, 5)
        Me.BAddAllFromLibraryToMod.Name = "BAddAllFromLibraryToMod"
        Me.BAddAllFromLibraryToMod.Size = New System.Drawing.Size(144, 26)
        Me.BAddAllFromLibraryToMod.TabIndex = 14
        Me.BAddAllFromLibraryToMod.Text = "Add All to the Mod"
        Me.ToolTip1.SetToolTip(Me.BAddAllFromLibraryToMod, "Add all the drivers in the selected library to the mod.")
        Me.BAddAllFromLibraryToMod.UseVisualStyleBackColor = True
        '
        'ComboLibraries
        '
        Me.ComboLibraries.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLibraries.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboLibraries.FormattingEnabled = True
        Me.ComboLibraries.Location = New System.Drawing.Point(5, 5)
        Me.ComboLibraries.Name = "ComboLibraries"
        Me.ComboLibraries.Size = New System.Drawing.Size(260, 25)
        Me.ComboLibraries.Sorted = True
        Me.ComboLibraries.TabIndex = 2
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'TimerFirstShow
        '
        Me.TimerFirstShow.Interval = 250
        '
        'PanelModInfoPadding
        '
        Me.PanelModInfoPadding.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelModInfoPadding.Location = New System.Drawing.Point(0, 0)
        Me.PanelModInfoPadding.Name = "PanelModInfoPadding"
        Me.PanelModInfoPadding.Size = New System.Drawing.Size(947, 41)
        Me.PanelModInfoPadding.TabIndex = 12
        '
        'MyControlModDriverDriversManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitDriversLibs)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PanelModInfoPadding)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(924, 537)
        Me.Name = "MyControlModDriverDriversManager"
        Me.Size = New System.Drawing.Size(947, 537)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupDrivers.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.SplitDriversLibs.Panel1.ResumeLayout(False)
        Me.SplitDriversLibs.Panel2.ResumeLayout(False)
        CType(Me.SplitDriversLibs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitDriversLibs.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents ComboMods As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents BRename As Button
    Friend WithEvents BAdd As Button
    Friend WithEvents BRemove As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents BSave As Button
    Friend WithEvents GroupDrivers As GroupBox
    Friend WithEvents Panel5 As Panel
    Friend WithEvents FlowDrivers As FlowLayoutPanel
    Friend WithEvents SplitDriversLibs As SplitContainer
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Panel3 As Panel
    Friend WithEvents FlowLibraryDrivers As FlowLayoutPanel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents ComboLibraries As ComboBox
    Friend WithEvents LTotalDrivers As Label
    Friend WithEvents LOverMax As Label
    Friend WithEvents BAddAllFromLibraryToMod As Button
    Friend WithEvents Panel7 As Panel
    Friend WithEvents BRemoveAllModOfThisLibrary As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents TimerFirstShow As Timer
    Friend WithEvents PanelModInfoPadding As Panel
End Class
