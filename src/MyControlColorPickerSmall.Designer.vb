<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyControlColorPickerSmall
    Inherits System.Windows.Forms.UserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.PicDefaultColor = New System.Windows.Forms.PictureBox()
        Me.PicColor = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PicDefaultColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PicDefaultColor
        '
        Me.PicDefaultColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PicDefaultColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicDefaultColor.Location = New System.Drawing.Point(3, 20)
        Me.PicDefaultColor.Name = "PicDefaultColor"
        Me.PicDefaultColor.Size = New System.Drawing.Size(25, 10)
        Me.PicDefaultColor.TabIndex = 5
        Me.PicDefaultColor.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicDefaultColor, "Click on this color to use the default color.")
        '
        'PicColor
        '
        Me.PicColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PicColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicColor.Location = New System.Drawing.Point(3, 3)
        Me.PicColor.Name = "PicColor"
        Me.PicColor.Size = New System.Drawing.Size(25, 15)
        Me.PicColor.TabIndex = 4
        Me.PicColor.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicColor, "Click on the color to choose another color.")
        '
        'MyControlColorPickerSmall
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PicDefaultColor)
        Me.Controls.Add(Me.PicColor)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "MyControlColorPickerSmall"
        Me.Size = New System.Drawing.Size(31, 33)
        CType(Me.PicDefaultColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PicDefaultColor As PictureBox
    Friend WithEvents PicColor As PictureBox
    Friend WithEvents ToolTip1 As ToolTip
End Class
