<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyControlModDriverLibrariesManager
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboLibraries = New System.Windows.Forms.ComboBox()
        Me.BAddLibrary = New System.Windows.Forms.Button()
        Me.BRemoveLibrary = New System.Windows.Forms.Button()
        Me.GroupDrivers = New System.Windows.Forms.GroupBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.FlowDrivers = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.LTotal = New System.Windows.Forms.Label()
        Me.BCreateNewDriver = New System.Windows.Forms.Button()
        Me.BRenameLibrary = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BSave = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.GroupDrivers.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Libraries"
        '
        'ComboLibraries
        '
        Me.ComboLibraries.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLibraries.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboLibraries.FormattingEnabled = True
        Me.ComboLibraries.Location = New System.Drawing.Point(83, 3)
        Me.ComboLibraries.Name = "ComboLibraries"
        Me.ComboLibraries.Size = New System.Drawing.Size(260, 25)
        Me.ComboLibraries.Sorted = True
        Me.ComboLibraries.TabIndex = 1
        '
        'BAddLibrary
        '
        Me.BAddLibrary.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BAddLibrary.Location = New System.Drawing.Point(349, 3)
        Me.BAddLibrary.Name = "BAddLibrary"
        Me.BAddLibrary.Size = New System.Drawing.Size(104, 26)
        Me.BAddLibrary.TabIndex = 2
        Me.BAddLibrary.Text = "&Add Library"
        Me.BAddLibrary.UseVisualStyleBackColor = True
        '
        'BRemoveLibrary
        '
        Me.BRemoveLibrary.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BRemoveLibrary.Location = New System.Drawing.Point(551, 3)
        Me.BRemoveLibrary.Name = "BRemoveLibrary"
        Me.BRemoveLibrary.Size = New System.Drawing.Size(86, 26)
        Me.BRemoveLibrary.TabIndex = 3
        Me.BRemoveLibrary.Text = "Remove"
        Me.BRemoveLibrary.UseVisualStyleBackColor = True
        '
        'GroupDrivers
        '
        Me.GroupDrivers.Controls.Add(Me.Panel5)
        Me.GroupDrivers.Controls.Add(Me.Panel4)
        Me.GroupDrivers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupDrivers.Location = New System.Drawing.Point(5, 5)
        Me.GroupDrivers.Name = "GroupDrivers"
        Me.GroupDrivers.Size = New System.Drawing.Size(761, 422)
        Me.GroupDrivers.TabIndex = 4
        Me.GroupDrivers.TabStop = False
        Me.GroupDrivers.Text = "Drivers in this Library"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.FlowDrivers)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(3, 56)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel5.Size = New System.Drawing.Size(755, 363)
        Me.Panel5.TabIndex = 5
        '
        'FlowDrivers
        '
        Me.FlowDrivers.AutoScroll = True
        Me.FlowDrivers.BackColor = System.Drawing.Color.Gray
        Me.FlowDrivers.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowDrivers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowDrivers.Location = New System.Drawing.Point(5, 5)
        Me.FlowDrivers.Name = "FlowDrivers"
        Me.FlowDrivers.Size = New System.Drawing.Size(745, 353)
        Me.FlowDrivers.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.LTotal)
        Me.Panel4.Controls.Add(Me.BCreateNewDriver)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(3, 22)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(755, 34)
        Me.Panel4.TabIndex = 4
        '
        'LTotal
        '
        Me.LTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LTotal.Location = New System.Drawing.Point(650, 7)
        Me.LTotal.Name = "LTotal"
        Me.LTotal.Size = New System.Drawing.Size(100, 18)
        Me.LTotal.TabIndex = 4
        Me.LTotal.Text = "LTotal"
        Me.LTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'BCreateNewDriver
        '
        Me.BCreateNewDriver.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BCreateNewDriver.Location = New System.Drawing.Point(3, 3)
        Me.BCreateNewDriver.Name = "BCreateNewDriver"
        Me.BCreateNewDriver.Size = New System.Drawing.Size(158, 26)
        Me.BCreateNewDriver.TabIndex = 3
        Me.BCreateNewDriver.Text = "&Create New Driver"
        Me.BCreateNewDriver.UseVisualStyleBackColor = True
        '
        'BRenameLibrary
        '
        Me.BRenameLibrary.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BRenameLibrary.Location = New System.Drawing.Point(459, 3)
        Me.BRenameLibrary.Name = "BRenameLibrary"
        Me.BRenameLibrary.Size = New System.Drawing.Size(86, 26)
        Me.BRenameLibrary.TabIndex = 5
        Me.BRenameLibrary.Text = "Rename"
        Me.BRenameLibrary.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.ComboLibraries)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.BRenameLibrary)
        Me.Panel1.Controls.Add(Me.BAddLibrary)
        Me.Panel1.Controls.Add(Me.BRemoveLibrary)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(771, 60)
        Me.Panel1.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(612, 17)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Libraries are used to group drivers together so you can find them rapidly when cr" & _
    "eating mods."
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.BSave)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(12, 504)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(771, 34)
        Me.Panel2.TabIndex = 8
        '
        'BSave
        '
        Me.BSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BSave.BackColor = System.Drawing.Color.Yellow
        Me.BSave.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BSave.Location = New System.Drawing.Point(614, 3)
        Me.BSave.Name = "BSave"
        Me.BSave.Size = New System.Drawing.Size(154, 26)
        Me.BSave.TabIndex = 7
        Me.BSave.Text = "&Save"
        Me.BSave.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.GroupDrivers)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(12, 72)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel3.Size = New System.Drawing.Size(771, 432)
        Me.Panel3.TabIndex = 9
        '
        'MyControlModDriverLibrariesManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(795, 550)
        Me.Name = "MyControlModDriverLibrariesManager"
        Me.Padding = New System.Windows.Forms.Padding(12)
        Me.Size = New System.Drawing.Size(795, 550)
        Me.GroupDrivers.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboLibraries As System.Windows.Forms.ComboBox
    Friend WithEvents BAddLibrary As System.Windows.Forms.Button
    Friend WithEvents BRemoveLibrary As System.Windows.Forms.Button
    Friend WithEvents GroupDrivers As System.Windows.Forms.GroupBox
    Friend WithEvents BCreateNewDriver As System.Windows.Forms.Button
    Friend WithEvents FlowDrivers As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents BRenameLibrary As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents BSave As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LTotal As System.Windows.Forms.Label
End Class
