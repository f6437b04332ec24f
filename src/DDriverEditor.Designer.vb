<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DDriverEditor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DDriverEditor))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Group1 = New System.Windows.Forms.GroupBox()
        Me.BEditImage = New System.Windows.Forms.Button()
        Me.ComboLibraries = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BLoadPhoto = New System.Windows.Forms.Button()
        Me.BPastePhoto = New System.Windows.Forms.Button()
        Me.PicDriver = New System.Windows.Forms.PictureBox()
        Me.RadioFemale = New System.Windows.Forms.RadioButton()
        Me.RadioMale = New System.Windows.Forms.RadioButton()
        Me.TNewDriverName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Group1.SuspendLayout()
        CType(Me.PicDriver, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(429, 283)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(219, 40)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(4, 4)
        Me.OK_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(100, 32)
        Me.OK_Button.TabIndex = 6
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(114, 4)
        Me.Cancel_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(100, 32)
        Me.Cancel_Button.TabIndex = 7
        Me.Cancel_Button.Text = "Cancel"
        '
        'Group1
        '
        Me.Group1.Controls.Add(Me.BEditImage)
        Me.Group1.Controls.Add(Me.ComboLibraries)
        Me.Group1.Controls.Add(Me.Label3)
        Me.Group1.Controls.Add(Me.Label2)
        Me.Group1.Controls.Add(Me.BLoadPhoto)
        Me.Group1.Controls.Add(Me.BPastePhoto)
        Me.Group1.Controls.Add(Me.PicDriver)
        Me.Group1.Controls.Add(Me.RadioFemale)
        Me.Group1.Controls.Add(Me.RadioMale)
        Me.Group1.Controls.Add(Me.TNewDriverName)
        Me.Group1.Controls.Add(Me.Label1)
        Me.Group1.Location = New System.Drawing.Point(8, 8)
        Me.Group1.Name = "Group1"
        Me.Group1.Padding = New System.Windows.Forms.Padding(10)
        Me.Group1.Size = New System.Drawing.Size(645, 263)
        Me.Group1.TabIndex = 5
        Me.Group1.TabStop = False
        Me.Group1.Text = "Edit a Driver"
        '
        'BEditImage
        '
        Me.BEditImage.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BEditImage.Location = New System.Drawing.Point(201, 213)
        Me.BEditImage.Name = "BEditImage"
        Me.BEditImage.Size = New System.Drawing.Size(120, 38)
        Me.BEditImage.TabIndex = 5
        Me.BEditImage.Text = "Edit Image"
        Me.BEditImage.UseVisualStyleBackColor = True
        '
        'ComboLibraries
        '
        Me.ComboLibraries.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLibraries.FormattingEnabled = True
        Me.ComboLibraries.Location = New System.Drawing.Point(327, 29)
        Me.ComboLibraries.Name = "ComboLibraries"
        Me.ComboLibraries.Size = New System.Drawing.Size(306, 26)
        Me.ComboLibraries.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 18)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Library"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(136, 155)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(185, 52)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "The image should be 96x96 or larger."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'BLoadPhoto
        '
        Me.BLoadPhoto.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BLoadPhoto.Location = New System.Drawing.Point(429, 213)
        Me.BLoadPhoto.Name = "BLoadPhoto"
        Me.BLoadPhoto.Size = New System.Drawing.Size(196, 38)
        Me.BLoadPhoto.TabIndex = 4
        Me.BLoadPhoto.Text = "Load Image from File"
        Me.BLoadPhoto.UseVisualStyleBackColor = True
        '
        'BPastePhoto
        '
        Me.BPastePhoto.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BPastePhoto.Location = New System.Drawing.Point(429, 155)
        Me.BPastePhoto.Name = "BPastePhoto"
        Me.BPastePhoto.Size = New System.Drawing.Size(196, 52)
        Me.BPastePhoto.TabIndex = 3
        Me.BPastePhoto.Text = "Paste Image from Clipboard"
        Me.BPastePhoto.UseVisualStyleBackColor = True
        '
        'PicDriver
        '
        Me.PicDriver.Location = New System.Drawing.Point(327, 155)
        Me.PicDriver.Name = "PicDriver"
        Me.PicDriver.Size = New System.Drawing.Size(96, 96)
        Me.PicDriver.TabIndex = 6
        Me.PicDriver.TabStop = False
        '
        'RadioFemale
        '
        Me.RadioFemale.AutoSize = True
        Me.RadioFemale.Location = New System.Drawing.Point(327, 127)
        Me.RadioFemale.Name = "RadioFemale"
        Me.RadioFemale.Size = New System.Drawing.Size(79, 22)
        Me.RadioFemale.TabIndex = 2
        Me.RadioFemale.TabStop = True
        Me.RadioFemale.Text = "Female"
        Me.RadioFemale.UseVisualStyleBackColor = True
        '
        'RadioMale
        '
        Me.RadioMale.AutoSize = True
        Me.RadioMale.Checked = True
        Me.RadioMale.Location = New System.Drawing.Point(327, 99)
        Me.RadioMale.Name = "RadioMale"
        Me.RadioMale.Size = New System.Drawing.Size(60, 22)
        Me.RadioMale.TabIndex = 1
        Me.RadioMale.TabStop = True
        Me.RadioMale.Text = "Male"
        Me.RadioMale.UseVisualStyleBackColor = True
        '
        'TNewDriverName
        '
        Me.TNewDriverName.Location = New System.Drawing.Point(327, 67)
        Me.TNewDriverName.Name = "TNewDriverName"
        Me.TNewDriverName.Size = New System.Drawing.Size(307, 26)
        Me.TNewDriverName.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 70)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(226, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Enter a name for the new Driver"
        '
        'DDriverEditor
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(665, 340)
        Me.Controls.Add(Me.Group1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DDriverEditor"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Driver Editor"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Group1.ResumeLayout(False)
        Me.Group1.PerformLayout()
        CType(Me.PicDriver, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Group1 As System.Windows.Forms.GroupBox
    Friend WithEvents BEditImage As System.Windows.Forms.Button
    Friend WithEvents ComboLibraries As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents BLoadPhoto As Button
    Friend WithEvents BPastePhoto As Button
    Friend WithEvents PicDriver As PictureBox
    Friend WithEvents RadioFemale As RadioButton
    Friend WithEvents RadioMale As RadioButton
    Friend WithEvents TNewDriverName As TextBox
    Friend WithEvents Label1 As Label
End Class
