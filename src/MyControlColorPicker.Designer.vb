<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyControlColorPicker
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
        Me.PicColor = New System.Windows.Forms.PictureBox()
        Me.LColorName = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PicDefaultColor = New System.Windows.Forms.PictureBox()
        Me.TColorValue = New System.Windows.Forms.TextBox()
        CType(Me.PicColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicDefaultColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PicColor
        '
        Me.PicColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PicColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicColor.Location = New System.Drawing.Point(3, 3)
        Me.PicColor.Name = "PicColor"
        Me.PicColor.Size = New System.Drawing.Size(50, 50)
        Me.PicColor.TabIndex = 0
        Me.PicColor.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicColor, "Click on this color to choose another color.")
        '
        'LColorName
        '
        Me.LColorName.AutoSize = True
        Me.LColorName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LColorName.Location = New System.Drawing.Point(56, 3)
        Me.LColorName.Name = "LColorName"
        Me.LColorName.Size = New System.Drawing.Size(79, 16)
        Me.LColorName.TabIndex = 1
        Me.LColorName.Text = "LColorName"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'PicDefaultColor
        '
        Me.PicDefaultColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PicDefaultColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicDefaultColor.Location = New System.Drawing.Point(59, 38)
        Me.PicDefaultColor.Name = "PicDefaultColor"
        Me.PicDefaultColor.Size = New System.Drawing.Size(25, 15)
        Me.PicDefaultColor.TabIndex = 3
        Me.PicDefaultColor.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicDefaultColor, "Click on this color to use the default color.")
        '
        'TColorValue
        '
        Me.TColorValue.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TColorValue.Location = New System.Drawing.Point(90, 31)
        Me.TColorValue.Name = "TColorValue"
        Me.TColorValue.Size = New System.Drawing.Size(99, 22)
        Me.TColorValue.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.TColorValue, "Right-Click to switch between the value of the color in" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Hex (ABGR) or Decimal (RGB)" & _
        ".")
        '
        'MyControlColorPicker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TColorValue)
        Me.Controls.Add(Me.PicDefaultColor)
        Me.Controls.Add(Me.LColorName)
        Me.Controls.Add(Me.PicColor)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "MyControlColorPicker"
        Me.Size = New System.Drawing.Size(193, 56)
        CType(Me.PicColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicDefaultColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PicColor As PictureBox
    Friend WithEvents LColorName As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents PicDefaultColor As PictureBox
    Friend WithEvents TColorValue As TextBox
End Class
