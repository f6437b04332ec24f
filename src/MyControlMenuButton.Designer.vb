<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyControlMenuButton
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
        Me.BMenuButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'BMenuButton
        '
        Me.BMenuButton.AutoSize = True
        Me.BMenuButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BMenuButton.BackColor = System.Drawing.SystemColors.Control
        Me.BMenuButton.Location = New System.Drawing.Point(5, 5)
        Me.BMenuButton.Margin = New System.Windows.Forms.Padding(5)
        Me.BMenuButton.Name = "BMenuButton"
        Me.BMenuButton.Size = New System.Drawing.Size(94, 28)
        Me.BMenuButton.TabIndex = 6
        Me.BMenuButton.Text = "Main Menu"
        Me.BMenuButton.UseVisualStyleBackColor = False
        '
        'MyControlMenuButton
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.BMenuButton)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "MyControlMenuButton"
        Me.Size = New System.Drawing.Size(104, 38)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BMenuButton As Button
End Class
