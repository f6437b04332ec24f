<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyControlSiiFileKeyItemEditor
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
        Me.LName = New System.Windows.Forms.Label()
        Me.LDescription = New System.Windows.Forms.Label()
        Me.PanelControlValue = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'LName
        '
        Me.LName.AutoSize = True
        Me.LName.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LName.Location = New System.Drawing.Point(0, 4)
        Me.LName.Name = "LName"
        Me.LName.Size = New System.Drawing.Size(63, 19)
        Me.LName.TabIndex = 0
        Me.LName.Text = "LName"
        '
        'LDescription
        '
        Me.LDescription.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LDescription.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LDescription.Location = New System.Drawing.Point(0, 34)
        Me.LDescription.Name = "LDescription"
        Me.LDescription.Size = New System.Drawing.Size(383, 37)
        Me.LDescription.TabIndex = 1
        Me.LDescription.Text = "LDescription"
        '
        'PanelControlValue
        '
        Me.PanelControlValue.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControlValue.Location = New System.Drawing.Point(383, 0)
        Me.PanelControlValue.Name = "PanelControlValue"
        Me.PanelControlValue.Padding = New System.Windows.Forms.Padding(4)
        Me.PanelControlValue.Size = New System.Drawing.Size(228, 71)
        Me.PanelControlValue.TabIndex = 2
        '
        'MyControlSiiFileKeyItemEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Controls.Add(Me.LDescription)
        Me.Controls.Add(Me.PanelControlValue)
        Me.Controls.Add(Me.LName)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.Name = "MyControlSiiFileKeyItemEditor"
        Me.Size = New System.Drawing.Size(611, 71)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LName As Label
    Friend WithEvents LDescription As Label
    Friend WithEvents PanelControlValue As Panel
End Class
