<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MyControlUVThumbnail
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
        Me.PicUV = New System.Windows.Forms.PictureBox()
        Me.LID = New System.Windows.Forms.Label()
        CType(Me.PicUV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PicUV
        '
        Me.PicUV.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PicUV.Location = New System.Drawing.Point(2, 2)
        Me.PicUV.Name = "PicUV"
        Me.PicUV.Size = New System.Drawing.Size(71, 71)
        Me.PicUV.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicUV.TabIndex = 0
        Me.PicUV.TabStop = False
        '
        'LID
        '
        Me.LID.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LID.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LID.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LID.Location = New System.Drawing.Point(2, 74)
        Me.LID.Name = "LID"
        Me.LID.Size = New System.Drawing.Size(71, 15)
        Me.LID.TabIndex = 1
        Me.LID.Text = "LID"
        Me.LID.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'MyControlUVThumbnail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.Controls.Add(Me.LID)
        Me.Controls.Add(Me.PicUV)
        Me.Name = "MyControlUVThumbnail"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.Size = New System.Drawing.Size(75, 91)
        CType(Me.PicUV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PicUV As PictureBox
    Friend WithEvents LID As Label
End Class
