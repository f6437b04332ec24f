<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyControlDriverInLibraryOrMod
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
        Me.LSex = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BAddToMod = New System.Windows.Forms.Button()
        Me.LName = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LUID = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PicPhoto = New System.Windows.Forms.PictureBox()
        Me.BRemoveFromMod = New System.Windows.Forms.Button()
        CType(Me.PicPhoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LSex
        '
        Me.LSex.AutoSize = True
        Me.LSex.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LSex.Location = New System.Drawing.Point(166, 30)
        Me.LSex.Name = "LSex"
        Me.LSex.Size = New System.Drawing.Size(41, 17)
        Me.LSex.TabIndex = 17
        Me.LSex.Text = "LSex"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(105, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 17)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Sex"
        '
        'BAddToMod
        '
        Me.BAddToMod.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BAddToMod.Location = New System.Drawing.Point(105, 75)
        Me.BAddToMod.Name = "BAddToMod"
        Me.BAddToMod.Size = New System.Drawing.Size(116, 24)
        Me.BAddToMod.TabIndex = 15
        Me.BAddToMod.Text = "Add to Mod"
        Me.BAddToMod.UseVisualStyleBackColor = True
        '
        'LName
        '
        Me.LName.AutoSize = True
        Me.LName.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LName.Location = New System.Drawing.Point(166, 13)
        Me.LName.Name = "LName"
        Me.LName.Size = New System.Drawing.Size(57, 18)
        Me.LName.TabIndex = 14
        Me.LName.Text = "LName"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(105, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 17)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Name"
        '
        'LUID
        '
        Me.LUID.AutoSize = True
        Me.LUID.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LUID.Location = New System.Drawing.Point(166, 47)
        Me.LUID.Name = "LUID"
        Me.LUID.Size = New System.Drawing.Size(40, 17)
        Me.LUID.TabIndex = 12
        Me.LUID.Text = "LUID"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(105, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 17)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "UID"
        '
        'PicPhoto
        '
        Me.PicPhoto.Location = New System.Drawing.Point(3, 3)
        Me.PicPhoto.Name = "PicPhoto"
        Me.PicPhoto.Size = New System.Drawing.Size(96, 96)
        Me.PicPhoto.TabIndex = 10
        Me.PicPhoto.TabStop = False
        '
        'BRemoveFromMod
        '
        Me.BRemoveFromMod.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BRemoveFromMod.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BRemoveFromMod.Location = New System.Drawing.Point(258, 75)
        Me.BRemoveFromMod.Name = "BRemoveFromMod"
        Me.BRemoveFromMod.Size = New System.Drawing.Size(148, 24)
        Me.BRemoveFromMod.TabIndex = 18
        Me.BRemoveFromMod.Text = "Remove from Mod"
        Me.BRemoveFromMod.UseVisualStyleBackColor = True
        '
        'MyControlDriverInLibraryOrMod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Controls.Add(Me.BRemoveFromMod)
        Me.Controls.Add(Me.LSex)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BAddToMod)
        Me.Controls.Add(Me.LName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LUID)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PicPhoto)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "MyControlDriverInLibraryOrMod"
        Me.Size = New System.Drawing.Size(409, 102)
        CType(Me.PicPhoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LSex As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents BAddToMod As Button
    Friend WithEvents LName As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents LUID As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents PicPhoto As PictureBox
    Friend WithEvents BRemoveFromMod As Button
End Class
