<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyControlAITrailerPaintJobItemLocation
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.GroupLocation = New System.Windows.Forms.GroupBox()
        Me.BEditImage = New System.Windows.Forms.Button()
        Me.BLoadPhoto = New System.Windows.Forms.Button()
        Me.BPastePhoto = New System.Windows.Forms.Button()
        Me.PicLocation = New System.Windows.Forms.PictureBox()
        Me.BRemoveImage = New System.Windows.Forms.Button()
        Me.GroupLocation.SuspendLayout()
        CType(Me.PicLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupLocation
        '
        Me.GroupLocation.Controls.Add(Me.BRemoveImage)
        Me.GroupLocation.Controls.Add(Me.BEditImage)
        Me.GroupLocation.Controls.Add(Me.BLoadPhoto)
        Me.GroupLocation.Controls.Add(Me.BPastePhoto)
        Me.GroupLocation.Controls.Add(Me.PicLocation)
        Me.GroupLocation.Location = New System.Drawing.Point(3, 3)
        Me.GroupLocation.Name = "GroupLocation"
        Me.GroupLocation.Size = New System.Drawing.Size(241, 120)
        Me.GroupLocation.TabIndex = 3
        Me.GroupLocation.TabStop = False
        Me.GroupLocation.Text = "Side (x x y or larger)"
        '
        'BEditImage
        '
        Me.BEditImage.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BEditImage.Location = New System.Drawing.Point(162, 70)
        Me.BEditImage.Name = "BEditImage"
        Me.BEditImage.Size = New System.Drawing.Size(64, 22)
        Me.BEditImage.TabIndex = 17
        Me.BEditImage.Text = "Edit"
        Me.BEditImage.UseVisualStyleBackColor = True
        '
        'BLoadPhoto
        '
        Me.BLoadPhoto.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BLoadPhoto.Location = New System.Drawing.Point(162, 47)
        Me.BLoadPhoto.Name = "BLoadPhoto"
        Me.BLoadPhoto.Size = New System.Drawing.Size(64, 22)
        Me.BLoadPhoto.TabIndex = 16
        Me.BLoadPhoto.Text = "Load"
        Me.BLoadPhoto.UseVisualStyleBackColor = True
        '
        'BPastePhoto
        '
        Me.BPastePhoto.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BPastePhoto.Location = New System.Drawing.Point(162, 24)
        Me.BPastePhoto.Name = "BPastePhoto"
        Me.BPastePhoto.Size = New System.Drawing.Size(64, 22)
        Me.BPastePhoto.TabIndex = 15
        Me.BPastePhoto.Text = "Paste"
        Me.BPastePhoto.UseVisualStyleBackColor = True
        '
        'PicLocation
        '
        Me.PicLocation.Location = New System.Drawing.Point(6, 24)
        Me.PicLocation.Name = "PicLocation"
        Me.PicLocation.Size = New System.Drawing.Size(150, 90)
        Me.PicLocation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicLocation.TabIndex = 18
        Me.PicLocation.TabStop = False
        '
        'BRemoveImage
        '
        Me.BRemoveImage.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BRemoveImage.Location = New System.Drawing.Point(162, 93)
        Me.BRemoveImage.Name = "BRemoveImage"
        Me.BRemoveImage.Size = New System.Drawing.Size(64, 22)
        Me.BRemoveImage.TabIndex = 19
        Me.BRemoveImage.Text = "Remove"
        Me.BRemoveImage.UseVisualStyleBackColor = True
        '
        'MyControlAITrailerPaintJobItemLocation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Controls.Add(Me.GroupLocation)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "MyControlAITrailerPaintJobItemLocation"
        Me.Size = New System.Drawing.Size(248, 126)
        Me.GroupLocation.ResumeLayout(False)
        CType(Me.PicLocation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupLocation As GroupBox
    Friend WithEvents BEditImage As Button
    Friend WithEvents BLoadPhoto As Button
    Friend WithEvents BPastePhoto As Button
    Friend WithEvents PicLocation As PictureBox
    Friend WithEvents BRemoveImage As Button
End Class
