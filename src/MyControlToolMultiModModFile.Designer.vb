<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyControlToolMultiModModFile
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
        Me.PicModIcon = New System.Windows.Forms.PictureBox()
        Me.LDisplayName = New System.Windows.Forms.Label()
        Me.LFilename = New System.Windows.Forms.Label()
        Me.LVersion = New System.Windows.Forms.Label()
        Me.BAddRemoveMod = New System.Windows.Forms.Button()
        Me.PanelDrag = New System.Windows.Forms.Panel()
        Me.PanelData = New System.Windows.Forms.Panel()
        Me.LFileSize = New System.Windows.Forms.Label()
        CType(Me.PicModIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelData.SuspendLayout()
        Me.SuspendLayout()
        '
        'PicModIcon
        '
        Me.PicModIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PicModIcon.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PicModIcon.Location = New System.Drawing.Point(4, 6)
        Me.PicModIcon.Name = "PicModIcon"
        Me.PicModIcon.Size = New System.Drawing.Size(138, 81)
        Me.PicModIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicModIcon.TabIndex = 0
        Me.PicModIcon.TabStop = False
        '
        'LDisplayName
        '
        Me.LDisplayName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LDisplayName.AutoSize = True
        Me.LDisplayName.Location = New System.Drawing.Point(147, 6)
        Me.LDisplayName.Name = "LDisplayName"
        Me.LDisplayName.Size = New System.Drawing.Size(111, 18)
        Me.LDisplayName.TabIndex = 1
        Me.LDisplayName.Text = "LDisplayName"
        '
        'LFilename
        '
        Me.LFilename.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LFilename.AutoSize = True
        Me.LFilename.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LFilename.Location = New System.Drawing.Point(147, 53)
        Me.LFilename.Name = "LFilename"
        Me.LFilename.Size = New System.Drawing.Size(76, 17)
        Me.LFilename.TabIndex = 2
        Me.LFilename.Text = "LFilename"
        '
        'LVersion
        '
        Me.LVersion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LVersion.AutoSize = True
        Me.LVersion.Location = New System.Drawing.Point(147, 24)
        Me.LVersion.Name = "LVersion"
        Me.LVersion.Size = New System.Drawing.Size(69, 18)
        Me.LVersion.TabIndex = 3
        Me.LVersion.Text = "LVersion"
        '
        'BAddRemoveMod
        '
        Me.BAddRemoveMod.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BAddRemoveMod.Location = New System.Drawing.Point(315, 24)
        Me.BAddRemoveMod.Name = "BAddRemoveMod"
        Me.BAddRemoveMod.Size = New System.Drawing.Size(127, 25)
        Me.BAddRemoveMod.TabIndex = 5
        Me.BAddRemoveMod.Text = "BAddRemoveMod"
        Me.BAddRemoveMod.UseVisualStyleBackColor = True
        '
        'PanelDrag
        '
        Me.PanelDrag.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.PanelDrag.Location = New System.Drawing.Point(4, 4)
        Me.PanelDrag.Name = "PanelDrag"
        Me.PanelDrag.Size = New System.Drawing.Size(440, 18)
        Me.PanelDrag.TabIndex = 6
        '
        'PanelData
        '
        Me.PanelData.Controls.Add(Me.LFileSize)
        Me.PanelData.Controls.Add(Me.PicModIcon)
        Me.PanelData.Controls.Add(Me.LDisplayName)
        Me.PanelData.Controls.Add(Me.BAddRemoveMod)
        Me.PanelData.Controls.Add(Me.LFilename)
        Me.PanelData.Controls.Add(Me.LVersion)
        Me.PanelData.Location = New System.Drawing.Point(0, 24)
        Me.PanelData.Name = "PanelData"
        Me.PanelData.Size = New System.Drawing.Size(445, 94)
        Me.PanelData.TabIndex = 7
        '
        'LFileSize
        '
        Me.LFileSize.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LFileSize.AutoSize = True
        Me.LFileSize.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LFileSize.Location = New System.Drawing.Point(147, 70)
        Me.LFileSize.Name = "LFileSize"
        Me.LFileSize.Size = New System.Drawing.Size(68, 17)
        Me.LFileSize.TabIndex = 6
        Me.LFileSize.Text = "LFileSize"
        '
        'MyControlToolMultiModModFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Silver
        Me.Controls.Add(Me.PanelData)
        Me.Controls.Add(Me.PanelDrag)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "MyControlToolMultiModModFile"
        Me.Padding = New System.Windows.Forms.Padding(2, 2, 0, 0)
        Me.Size = New System.Drawing.Size(448, 121)
        CType(Me.PicModIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelData.ResumeLayout(False)
        Me.PanelData.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PicModIcon As PictureBox
    Friend WithEvents LDisplayName As Label
    Friend WithEvents LFilename As Label
    Friend WithEvents LVersion As Label
    Friend WithEvents BAddRemoveMod As Button
    Friend WithEvents PanelDrag As Panel
    Friend WithEvents PanelData As Panel
    Friend WithEvents LFileSize As Label
End Class
