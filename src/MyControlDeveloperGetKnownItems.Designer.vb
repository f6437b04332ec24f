<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyControlDeveloperGetKnownItems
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
        Me.LGameFolder = New System.Windows.Forms.Label()
        Me.BStart = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BOutputFolder = New System.Windows.Forms.Button()
        Me.LOutput = New System.Windows.Forms.Label()
        Me.ListOutput = New System.Windows.Forms.ListBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Game folder:"
        '
        'LGameFolder
        '
        Me.LGameFolder.AutoSize = True
        Me.LGameFolder.Location = New System.Drawing.Point(148, 9)
        Me.LGameFolder.Name = "LGameFolder"
        Me.LGameFolder.Size = New System.Drawing.Size(105, 18)
        Me.LGameFolder.TabIndex = 1
        Me.LGameFolder.Text = "LGameFolder"
        '
        'BStart
        '
        Me.BStart.Location = New System.Drawing.Point(16, 64)
        Me.BStart.Name = "BStart"
        Me.BStart.Size = New System.Drawing.Size(126, 28)
        Me.BStart.TabIndex = 2
        Me.BStart.Text = "Start"
        Me.BStart.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label2.Location = New System.Drawing.Point(0, 472)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(646, 45)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "WARNING: The game's base files will be modified. You should verify the integrity" &
    " of the files in Steam after this procedure."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LOutput)
        Me.Panel1.Controls.Add(Me.BOutputFolder)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.BStart)
        Me.Panel1.Controls.Add(Me.LGameFolder)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(646, 103)
        Me.Panel1.TabIndex = 4
        '
        'BOutputFolder
        '
        Me.BOutputFolder.Location = New System.Drawing.Point(16, 30)
        Me.BOutputFolder.Name = "BOutputFolder"
        Me.BOutputFolder.Size = New System.Drawing.Size(126, 28)
        Me.BOutputFolder.TabIndex = 3
        Me.BOutputFolder.Text = "Output"
        Me.BOutputFolder.UseVisualStyleBackColor = True
        '
        'LOutput
        '
        Me.LOutput.AutoSize = True
        Me.LOutput.Location = New System.Drawing.Point(148, 35)
        Me.LOutput.Name = "LOutput"
        Me.LOutput.Size = New System.Drawing.Size(62, 18)
        Me.LOutput.TabIndex = 4
        Me.LOutput.Text = "LOutput"
        '
        'ListOutput
        '
        Me.ListOutput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListOutput.FormattingEnabled = True
        Me.ListOutput.ItemHeight = 18
        Me.ListOutput.Location = New System.Drawing.Point(10, 10)
        Me.ListOutput.Name = "ListOutput"
        Me.ListOutput.Size = New System.Drawing.Size(626, 349)
        Me.ListOutput.TabIndex = 5
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ListOutput)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 103)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel2.Size = New System.Drawing.Size(646, 369)
        Me.Panel2.TabIndex = 6
        '
        'MyControlDeveloperGetKnownItems
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "MyControlDeveloperGetKnownItems"
        Me.Size = New System.Drawing.Size(646, 517)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents LGameFolder As Label
    Friend WithEvents BStart As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents LOutput As Label
    Friend WithEvents BOutputFolder As Button
    Friend WithEvents ListOutput As ListBox
    Friend WithEvents Panel2 As Panel
End Class
