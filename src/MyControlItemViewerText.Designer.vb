<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyControlItemViewerText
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
        Me.TTextData = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'TTextData
        '
        Me.TTextData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TTextData.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TTextData.Location = New System.Drawing.Point(0, 0)
        Me.TTextData.Multiline = True
        Me.TTextData.Name = "TTextData"
        Me.TTextData.ReadOnly = True
        Me.TTextData.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TTextData.Size = New System.Drawing.Size(610, 482)
        Me.TTextData.TabIndex = 2
        Me.TTextData.WordWrap = False
        '
        'MyControlItemViewerText
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TTextData)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "MyControlItemViewerText"
        Me.Size = New System.Drawing.Size(610, 482)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TTextData As TextBox
End Class
