<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MyControlSourceDestinationFile
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.LSourceFile = New System.Windows.Forms.Label()
        Me.LDestinationFile = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BRemove = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LSourceFile
        '
        Me.LSourceFile.AutoSize = True
        Me.LSourceFile.BackColor = System.Drawing.SystemColors.Control
        Me.LSourceFile.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LSourceFile.Location = New System.Drawing.Point(100, 0)
        Me.LSourceFile.Name = "LSourceFile"
        Me.LSourceFile.Size = New System.Drawing.Size(93, 18)
        Me.LSourceFile.TabIndex = 0
        Me.LSourceFile.Text = "LSourceFile"
        '
        'LDestinationFile
        '
        Me.LDestinationFile.AutoSize = True
        Me.LDestinationFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.LDestinationFile.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LDestinationFile.Location = New System.Drawing.Point(100, 20)
        Me.LDestinationFile.Name = "LDestinationFile"
        Me.LDestinationFile.Size = New System.Drawing.Size(122, 18)
        Me.LDestinationFile.TabIndex = 1
        Me.LDestinationFile.Text = "LDestinationFile"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 18)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Source:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 18)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Destination:"
        '
        'BRemove
        '
        Me.BRemove.Dock = System.Windows.Forms.DockStyle.Right
        Me.BRemove.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BRemove.Location = New System.Drawing.Point(519, 0)
        Me.BRemove.Name = "BRemove"
        Me.BRemove.Size = New System.Drawing.Size(64, 42)
        Me.BRemove.TabIndex = 4
        Me.BRemove.Text = "Remove"
        Me.BRemove.UseVisualStyleBackColor = True
        '
        'MyControlSourceDestinationFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.BRemove)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LDestinationFile)
        Me.Controls.Add(Me.LSourceFile)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(0, 0, 4, 2)
        Me.Name = "MyControlSourceDestinationFile"
        Me.Size = New System.Drawing.Size(583, 42)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LSourceFile As Label
    Friend WithEvents LDestinationFile As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents BRemove As Button
End Class
