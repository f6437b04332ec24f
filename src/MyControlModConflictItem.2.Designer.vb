<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyControlModConflictItem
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LModA = New System.Windows.Forms.Label()
        Me.LModB = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BBrowseB = New System.Windows.Forms.Button()
        Me.BBrowseA = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TConflicts = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'LModA
        '
        Me.LModA.AutoSize = True
        Me.LModA.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LModA.Location = New System.Drawing.Point(127, 6)
        Me.LModA.Name = "LModA"
        Me.LModA.Size = New System.Drawing.Size(59, 18)
        Me.LModA.TabIndex = 0
        Me.LModA.Text = "LModA"
        '
        'LModB
        '
        Me.LModB.AutoSize = True
        Me.LModB.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LModB.Location = New System.Drawing.Point(127, 36)
        Me.LModB.Name = "LModB"
        Me.LModB.Size = New System.Drawing.Size(59, 18)
        Me.LModB.TabIndex = 1
        Me.LModB.Text = "LModB"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BBrowseB)
        Me.Panel1.Controls.Add(Me.BBrowseA)
        Me.Panel1.Controls.Add(Me.LModA)
        Me.Panel1.Controls.Add(Me.LModB)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.Panel1.Size = New System.Drawing.Size(718, 62)
        Me.Panel1.TabIndex = 2
        '
        'BBrowseB
        '
        Me.BBrowseB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BBrowseB.Location = New System.Drawing.Point(3, 34)
        Me.BBrowseB.Name = "BBrowseB"
        Me.BBrowseB.Size = New System.Drawing.Size(103, 24)
        Me.BBrowseB.TabIndex = 4
        Me.BBrowseB.Text = "Open Folder"
        Me.BBrowseB.UseVisualStyleBackColor = True
        '
        'BBrowseA
        '
        Me.BBrowseA.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BBrowseA.Location = New System.Drawing.Point(3, 4)
        Me.BBrowseA.Name = "BBrowseA"
        Me.BBrowseA.Size = New System.Drawing.Size(103, 24)
        Me.BBrowseA.TabIndex = 3
        Me.BBrowseA.Text = "Open Folder"
        Me.BBrowseA.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TConflicts)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 62)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel2.Size = New System.Drawing.Size(718, 304)
        Me.Panel2.TabIndex = 3
        '
        'TConflicts
        '
        Me.TConflicts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TConflicts.Font = New System.Drawing.Font("Consolas", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TConflicts.Location = New System.Drawing.Point(5, 5)
        Me.TConflicts.Multiline = True
        Me.TConflicts.Name = "TConflicts"
        Me.TConflicts.ReadOnly = True
        Me.TConflicts.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TConflicts.Size = New System.Drawing.Size(708, 294)
        Me.TConflicts.TabIndex = 0
        Me.TConflicts.WordWrap = False
        '
        'MyControlModConflictItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "MyControlModConflictItem"
        Me.Size = New System.Drawing.Size(718, 366)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
