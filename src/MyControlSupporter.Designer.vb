<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyControlSupporter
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
        Me.PicStar = New System.Windows.Forms.PictureBox()
        Me.lName = New System.Windows.Forms.Label()
        CType(Me.PicStar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PicStar
        '
        Me.PicStar.Location = New System.Drawing.Point(0, 0)
        Me.PicStar.Name = "PicStar"
        Me.PicStar.Size = New System.Drawing.Size(32, 32)
        Me.PicStar.TabIndex = 0
        Me.PicStar.TabStop = False
        '
        'lName
        '
        Me.lName.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lName.Location = New System.Drawing.Point(38, 0)
        Me.lName.Name = "lName"
        Me.lName.Size = New System.Drawing.Size(234, 34)
        Me.lName.TabIndex = 1
        Me.lName.Text = "lName"
        Me.lName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MyControlSupporter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lName)
        Me.Controls.Add(Me.PicStar)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "MyControlSupporter"
        Me.Size = New System.Drawing.Size(275, 34)
        CType(Me.PicStar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PicStar As PictureBox
    Friend WithEvents lName As Label


End Class
