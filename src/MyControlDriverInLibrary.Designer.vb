<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyControlDriverInLibrary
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
        Me.components = New System.ComponentModel.Container()
        Me.PicPhoto = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LUID = New System.Windows.Forms.Label()
        Me.LName = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BEdit = New System.Windows.Forms.Button()
        Me.BRemove = New System.Windows.Forms.Button()
        Me.LSex = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LCropped = New System.Windows.Forms.Label()
        CType(Me.PicPhoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PicPhoto
        '
        Me.PicPhoto.Location = New System.Drawing.Point(3, 3)
        Me.PicPhoto.Name = "PicPhoto"
        Me.PicPhoto.Size = New System.Drawing.Size(96, 96)
        Me.PicPhoto.TabIndex = 0
        Me.PicPhoto.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(105, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "UID"
        Me.ToolTip1.SetToolTip(Me.Label1, "Unique identifying number")
        '
        'LUID
        '
        Me.LUID.AutoSize = True
        Me.LUID.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LUID.Location = New System.Drawing.Point(166, 47)
        Me.LUID.Name = "LUID"
        Me.LUID.Size = New System.Drawing.Size(40, 17)
        Me.LUID.TabIndex = 2
        Me.LUID.Text = "LUID"
        Me.ToolTip1.SetToolTip(Me.LUID, "Unique identifying number")
        '
        'LName
        '
        Me.LName.AutoSize = True
        Me.LName.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LName.Location = New System.Drawing.Point(166, 13)
        Me.LName.Name = "LName"
        Me.LName.Size = New System.Drawing.Size(57, 18)
        Me.LName.TabIndex = 4
        Me.LName.Text = "LName"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(105, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 17)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Name"
        '
        'BEdit
        '
        Me.BEdit.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BEdit.Location = New System.Drawing.Point(105, 75)
        Me.BEdit.Name = "BEdit"
        Me.BEdit.Size = New System.Drawing.Size(44, 24)
        Me.BEdit.TabIndex = 5
        Me.BEdit.Text = "Edit"
        Me.BEdit.UseVisualStyleBackColor = True
        '
        'BRemove
        '
        Me.BRemove.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BRemove.Location = New System.Drawing.Point(155, 75)
        Me.BRemove.Name = "BRemove"
        Me.BRemove.Size = New System.Drawing.Size(73, 24)
        Me.BRemove.TabIndex = 6
        Me.BRemove.Text = "Remove"
        Me.BRemove.UseVisualStyleBackColor = True
        '
        'LSex
        '
        Me.LSex.AutoSize = True
        Me.LSex.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LSex.Location = New System.Drawing.Point(166, 30)
        Me.LSex.Name = "LSex"
        Me.LSex.Size = New System.Drawing.Size(41, 17)
        Me.LSex.TabIndex = 9
        Me.LSex.Text = "LSex"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(105, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 17)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Sex"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'LCropped
        '
        Me.LCropped.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LCropped.Location = New System.Drawing.Point(303, 75)
        Me.LCropped.Name = "LCropped"
        Me.LCropped.Size = New System.Drawing.Size(103, 24)
        Me.LCropped.TabIndex = 10
        Me.LCropped.Text = "(Cropped)"
        Me.LCropped.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LCropped.Visible = False
        '
        'MyControlDriverInLibrary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Controls.Add(Me.LCropped)
        Me.Controls.Add(Me.LSex)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BRemove)
        Me.Controls.Add(Me.BEdit)
        Me.Controls.Add(Me.LName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LUID)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PicPhoto)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "MyControlDriverInLibrary"
        Me.Size = New System.Drawing.Size(409, 102)
        CType(Me.PicPhoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PicPhoto As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents LUID As Label
    Friend WithEvents LName As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents BEdit As Button
    Friend WithEvents BRemove As Button
    Friend WithEvents LSex As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents LCropped As Label
End Class
