<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MyControlModInformation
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MyControlModInformation))
        Me.GroupModInfo = New System.Windows.Forms.GroupBox()
        Me.BExpand = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TName = New System.Windows.Forms.TextBox()
        Me.BRemoveImage = New System.Windows.Forms.Button()
        Me.BLoadPhoto = New System.Windows.Forms.Button()
        Me.BPastePhoto = New System.Windows.Forms.Button()
        Me.TAuthor = New System.Windows.Forms.TextBox()
        Me.BEditImage = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PicMod = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LName = New System.Windows.Forms.Label()
        Me.TDescription = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TVersion = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupModInfo.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PicMod, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupModInfo
        '
        Me.GroupModInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.GroupModInfo.Controls.Add(Me.BExpand)
        Me.GroupModInfo.Controls.Add(Me.Panel1)
        Me.GroupModInfo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupModInfo.Location = New System.Drawing.Point(10, 3)
        Me.GroupModInfo.Name = "GroupModInfo"
        Me.GroupModInfo.Size = New System.Drawing.Size(770, 158)
        Me.GroupModInfo.TabIndex = 15
        Me.GroupModInfo.TabStop = False
        Me.GroupModInfo.Text = "Mod Information"
        '
        'BExpand
        '
        Me.BExpand.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BExpand.Location = New System.Drawing.Point(741, 0)
        Me.BExpand.Name = "BExpand"
        Me.BExpand.Size = New System.Drawing.Size(23, 22)
        Me.BExpand.TabIndex = 1
        Me.BExpand.Text = "+"
        Me.ToolTip1.SetToolTip(Me.BExpand, "Click this button to expand or collapse" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the mod information panel")
        Me.BExpand.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.Controls.Add(Me.TName)
        Me.Panel1.Controls.Add(Me.BRemoveImage)
        Me.Panel1.Controls.Add(Me.BLoadPhoto)
        Me.Panel1.Controls.Add(Me.BPastePhoto)
        Me.Panel1.Controls.Add(Me.TAuthor)
        Me.Panel1.Controls.Add(Me.BEditImage)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.PicMod)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.LName)
        Me.Panel1.Controls.Add(Me.TDescription)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.TVersion)
        Me.Panel1.Location = New System.Drawing.Point(6, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(758, 129)
        Me.Panel1.TabIndex = 0
        '
        'TName
        '
        Me.TName.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TName.Location = New System.Drawing.Point(118, 3)
        Me.TName.Name = "TName"
        Me.TName.Size = New System.Drawing.Size(240, 25)
        Me.TName.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.TName, resources.GetString("TName.ToolTip"))
        '
        'BRemoveImage
        '
        Me.BRemoveImage.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BRemoveImage.Location = New System.Drawing.Point(586, 78)
        Me.BRemoveImage.Name = "BRemoveImage"
        Me.BRemoveImage.Size = New System.Drawing.Size(163, 32)
        Me.BRemoveImage.TabIndex = 25
        Me.BRemoveImage.Text = "Remove Image"
        Me.BRemoveImage.UseVisualStyleBackColor = True
        '
        'BLoadPhoto
        '
        Me.BLoadPhoto.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BLoadPhoto.Location = New System.Drawing.Point(586, 40)
        Me.BLoadPhoto.Name = "BLoadPhoto"
        Me.BLoadPhoto.Size = New System.Drawing.Size(163, 32)
        Me.BLoadPhoto.TabIndex = 10
        Me.BLoadPhoto.Text = "Load Image from File"
        Me.ToolTip1.SetToolTip(Me.BLoadPhoto, "The mod information image does not support transparency." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Im" &
        "ages files with transparency may appear incorrectly.")
        Me.BLoadPhoto.UseVisualStyleBackColor = True
        '
        'BPastePhoto
        '
        Me.BPastePhoto.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BPastePhoto.Location = New System.Drawing.Point(522, 3)
        Me.BPastePhoto.Name = "BPastePhoto"
        Me.BPastePhoto.Size = New System.Drawing.Size(227, 32)
        Me.BPastePhoto.TabIndex = 9
        Me.BPastePhoto.Text = "Paste Image from Clipboard"
        Me.BPastePhoto.UseVisualStyleBackColor = True
        '
        'TAuthor
        '
        Me.TAuthor.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TAuthor.Location = New System.Drawing.Point(118, 34)
        Me.TAuthor.Name = "TAuthor"
        Me.TAuthor.Size = New System.Drawing.Size(113, 25)
        Me.TAuthor.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.TAuthor, "Author of the mod (optional)")
        '
        'BEditImage
        '
        Me.BEditImage.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BEditImage.Location = New System.Drawing.Point(522, 40)
        Me.BEditImage.Name = "BEditImage"
        Me.BEditImage.Size = New System.Drawing.Size(58, 32)
        Me.BEditImage.TabIndex = 13
        Me.BEditImage.Text = "Edit"
        Me.BEditImage.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(9, 37)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 18)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Author"
        '
        'PicMod
        '
        Me.PicMod.BackColor = System.Drawing.Color.Silver
        Me.PicMod.Location = New System.Drawing.Point(378, 3)
        Me.PicMod.Name = "PicMod"
        Me.PicMod.Size = New System.Drawing.Size(138, 81)
        Me.PicMod.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicMod.TabIndex = 0
        Me.PicMod.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicMod, "Mod image that will appear in" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the game's mod manager's mods list")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 18)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Description"
        '
        'LName
        '
        Me.LName.AutoSize = True
        Me.LName.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LName.Location = New System.Drawing.Point(9, 6)
        Me.LName.Name = "LName"
        Me.LName.Size = New System.Drawing.Size(85, 18)
        Me.LName.TabIndex = 20
        Me.LName.Text = "Mod Name"
        '
        'TDescription
        '
        Me.TDescription.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TDescription.Location = New System.Drawing.Point(118, 66)
        Me.TDescription.Multiline = True
        Me.TDescription.Name = "TDescription"
        Me.TDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TDescription.Size = New System.Drawing.Size(240, 58)
        Me.TDescription.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.TDescription, "Description of the mod (optional)")
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(364, 87)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(168, 22)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Mod Image (276x162)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(237, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 18)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Version"
        '
        'TVersion
        '
        Me.TVersion.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TVersion.Location = New System.Drawing.Point(304, 34)
        Me.TVersion.Name = "TVersion"
        Me.TVersion.Size = New System.Drawing.Size(54, 25)
        Me.TVersion.TabIndex = 17
        Me.TVersion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TVersion, "Version of the mod (optional)")
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupModInfo, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(790, 164)
        Me.TableLayoutPanel1.TabIndex = 26
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 25000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'MyControlModInformation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(800, 0)
        Me.Name = "MyControlModInformation"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Size = New System.Drawing.Size(800, 174)
        Me.GroupModInfo.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PicMod, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupModInfo As GroupBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TVersion As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TDescription As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents PicMod As PictureBox
    Friend WithEvents BEditImage As Button
    Friend WithEvents BPastePhoto As Button
    Friend WithEvents BLoadPhoto As Button
    Friend WithEvents TName As TextBox
    Friend WithEvents LName As Label
    Friend WithEvents TAuthor As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents BRemoveImage As Button
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents BExpand As Button
    Friend WithEvents ToolTip1 As ToolTip
End Class
