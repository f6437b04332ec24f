<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FWorking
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
        Me.LWork = New System.Windows.Forms.Label()
        Me.BCancel = New System.Windows.Forms.Button()
        Me.ProgressWork = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'LWork
        '
        Me.LWork.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LWork.Location = New System.Drawing.Point(12, 92)
        Me.LWork.Name = "LWork"
        Me.LWork.Size = New System.Drawing.Size(615, 59)
        Me.LWork.TabIndex = 0
        Me.LWork.Text = "Working..."
        Me.LWork.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BCancel
        '
        Me.BCancel.Location = New System.Drawing.Point(247, 267)
        Me.BCancel.Name = "BCancel"
        Me.BCancel.Size = New System.Drawing.Size(123, 45)
        Me.BCancel.TabIndex = 1
        Me.BCancel.Text = "Cancel"
        Me.BCancel.UseVisualStyleBackColor = True
        '
        'ProgressWork
        '
        Me.ProgressWork.Location = New System.Drawing.Point(195, 154)
        Me.ProgressWork.Name = "ProgressWork"
        Me.ProgressWork.Size = New System.Drawing.Size(227, 35)
        Me.ProgressWork.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressWork.TabIndex = 2
        Me.ProgressWork.Value = 50
        '
        'FWorking
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(639, 389)
        Me.ControlBox = False
        Me.Controls.Add(Me.ProgressWork)
        Me.Controls.Add(Me.BCancel)
        Me.Controls.Add(Me.LWork)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "FWorking"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Working..."
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LWork As Label
    Friend WithEvents BCancel As Button
    Friend WithEvents ProgressWork As ProgressBar
End Class
