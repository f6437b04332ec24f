<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyControlUIRouteAdviser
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
        Me.PicCabView = New System.Windows.Forms.PictureBox()
        Me.LAbsolute = New System.Windows.Forms.Label()
        Me.LLayerName = New System.Windows.Forms.Label()
        Me.LLocation = New System.Windows.Forms.Label()
        Me.BSave = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.PicCabView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'PicCabView
        '
        Me.PicCabView.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PicCabView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PicCabView.Location = New System.Drawing.Point(10, 10)
        Me.PicCabView.Name = "PicCabView"
        Me.PicCabView.Size = New System.Drawing.Size(731, 529)
        Me.PicCabView.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicCabView.TabIndex = 0
        Me.PicCabView.TabStop = False
        '
        'LAbsolute
        '
        Me.LAbsolute.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LAbsolute.AutoSize = True
        Me.LAbsolute.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LAbsolute.Location = New System.Drawing.Point(420, 22)
        Me.LAbsolute.Name = "LAbsolute"
        Me.LAbsolute.Size = New System.Drawing.Size(72, 17)
        Me.LAbsolute.TabIndex = 1
        Me.LAbsolute.Text = "LAbsolute"
        '
        'LLayerName
        '
        Me.LLayerName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LLayerName.Location = New System.Drawing.Point(751, 4)
        Me.LLayerName.Name = "LLayerName"
        Me.LLayerName.Size = New System.Drawing.Size(172, 18)
        Me.LLayerName.TabIndex = 2
        Me.LLayerName.Text = "LLayerName"
        Me.LLayerName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LLayerName.Visible = False
        '
        'LLocation
        '
        Me.LLocation.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LLocation.AutoSize = True
        Me.LLocation.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LLocation.Location = New System.Drawing.Point(420, 4)
        Me.LLocation.Name = "LLocation"
        Me.LLocation.Size = New System.Drawing.Size(71, 17)
        Me.LLocation.TabIndex = 3
        Me.LLocation.Text = "LLocation"
        '
        'BSave
        '
        Me.BSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BSave.BackColor = System.Drawing.Color.Yellow
        Me.BSave.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BSave.Location = New System.Drawing.Point(773, 38)
        Me.BSave.Name = "BSave"
        Me.BSave.Size = New System.Drawing.Size(150, 26)
        Me.BSave.TabIndex = 9
        Me.BSave.Text = "&Save"
        Me.BSave.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(363, 56)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "In-game location may be different from what is shown here so you may need to test" &
    " the mod and adjust the location here a few times."
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(751, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(175, 580)
        Me.Panel1.TabIndex = 11
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.LAbsolute)
        Me.Panel2.Controls.Add(Me.LLayerName)
        Me.Panel2.Controls.Add(Me.BSave)
        Me.Panel2.Controls.Add(Me.LLocation)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 580)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(926, 67)
        Me.Panel2.TabIndex = 12
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.PicCabView)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel3.Size = New System.Drawing.Size(751, 580)
        Me.Panel3.TabIndex = 13
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(10, 539)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(731, 31)
        Me.Panel4.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(347, 18)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Drag the route advisor to place it where you want."
        '
        'MyControlUIRouteAdviser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(926, 647)
        Me.Name = "MyControlUIRouteAdviser"
        Me.Size = New System.Drawing.Size(926, 647)
        CType(Me.PicCabView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PicCabView As PictureBox
    Friend WithEvents LAbsolute As Label
    Friend WithEvents LLayerName As Label
    Friend WithEvents LLocation As Label
    Friend WithEvents BSave As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label2 As Label
End Class
