<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyControlItemViewerDDS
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
        Me.PicImage = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ChZoomFit = New System.Windows.Forms.CheckBox()
        Me.FlowImage = New System.Windows.Forms.FlowLayoutPanel()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.FlowImage.SuspendLayout()
        Me.SuspendLayout()
        '
        'PicImage
        '
        Me.PicImage.BackColor = System.Drawing.Color.Silver
        Me.PicImage.Location = New System.Drawing.Point(3, 3)
        Me.PicImage.Name = "PicImage"
        Me.PicImage.Size = New System.Drawing.Size(153, 138)
        Me.PicImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicImage.TabIndex = 0
        Me.PicImage.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ChZoomFit)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(572, 31)
        Me.Panel1.TabIndex = 1
        '
        'ChZoomFit
        '
        Me.ChZoomFit.AutoSize = True
        Me.ChZoomFit.Location = New System.Drawing.Point(3, 3)
        Me.ChZoomFit.Name = "ChZoomFit"
        Me.ChZoomFit.Size = New System.Drawing.Size(100, 22)
        Me.ChZoomFit.TabIndex = 0
        Me.ChZoomFit.Text = "Zoom to fit"
        Me.ChZoomFit.UseVisualStyleBackColor = True
        '
        'FlowImage
        '
        Me.FlowImage.AutoScroll = True
        Me.FlowImage.Controls.Add(Me.PicImage)
        Me.FlowImage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowImage.Location = New System.Drawing.Point(0, 31)
        Me.FlowImage.Name = "FlowImage"
        Me.FlowImage.Size = New System.Drawing.Size(572, 419)
        Me.FlowImage.TabIndex = 2
        '
        'MyControlItemViewerDDS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.FlowImage)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "MyControlItemViewerDDS"
        Me.Size = New System.Drawing.Size(572, 450)
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.FlowImage.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PicImage As PictureBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents ChZoomFit As CheckBox
    Friend WithEvents FlowImage As FlowLayoutPanel
End Class
