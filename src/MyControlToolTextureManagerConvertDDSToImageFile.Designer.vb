<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyControlToolTextureManagerConvertDDSToImageFile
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
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.FlowFiles = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.LFormat = New System.Windows.Forms.Label()
        Me.ComboFormats = New System.Windows.Forms.ComboBox()
        Me.BConvert = New System.Windows.Forms.Button()
        Me.BBrowseOutput = New System.Windows.Forms.Button()
        Me.LOutputPath = New System.Windows.Forms.Label()
        Me.RadioOutputToOriginalPath = New System.Windows.Forms.RadioButton()
        Me.RadioOutputPath = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BRemoveAllFiles = New System.Windows.Forms.Button()
        Me.LabelExisting = New System.Windows.Forms.Label()
        Me.ChShowDestinations = New System.Windows.Forms.CheckBox()
        Me.BAddFiles = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.FlowFiles)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 40)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(10, 4, 10, 10)
        Me.Panel2.Size = New System.Drawing.Size(790, 432)
        Me.Panel2.TabIndex = 8
        '
        'FlowFiles
        '
        Me.FlowFiles.AutoScroll = True
        Me.FlowFiles.BackColor = System.Drawing.Color.Silver
        Me.FlowFiles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowFiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowFiles.Location = New System.Drawing.Point(10, 4)
        Me.FlowFiles.Name = "FlowFiles"
        Me.FlowFiles.Size = New System.Drawing.Size(770, 418)
        Me.FlowFiles.TabIndex = 2
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.LFormat)
        Me.Panel3.Controls.Add(Me.ComboFormats)
        Me.Panel3.Controls.Add(Me.BConvert)
        Me.Panel3.Controls.Add(Me.BBrowseOutput)
        Me.Panel3.Controls.Add(Me.LOutputPath)
        Me.Panel3.Controls.Add(Me.RadioOutputToOriginalPath)
        Me.Panel3.Controls.Add(Me.RadioOutputPath)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 472)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(790, 62)
        Me.Panel3.TabIndex = 9
        '
        'LFormat
        '
        Me.LFormat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LFormat.AutoSize = True
        Me.LFormat.Location = New System.Drawing.Point(535, 33)
        Me.LFormat.Name = "LFormat"
        Me.LFormat.Size = New System.Drawing.Size(67, 18)
        Me.LFormat.TabIndex = 10
        Me.LFormat.Text = "LFormat"
        '
        'ComboFormats
        '
        Me.ComboFormats.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboFormats.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFormats.FormattingEnabled = True
        Me.ComboFormats.Location = New System.Drawing.Point(608, 30)
        Me.ComboFormats.Name = "ComboFormats"
        Me.ComboFormats.Size = New System.Drawing.Size(61, 26)
        Me.ComboFormats.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.ComboFormats, "Select the output file format." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Note that converting to jpg files will not preserve" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the tran" &
        "sparency due to the jpg file format specifications.")
        '
        'BConvert
        '
        Me.BConvert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BConvert.Location = New System.Drawing.Point(675, 26)
        Me.BConvert.Name = "BConvert"
        Me.BConvert.Size = New System.Drawing.Size(112, 33)
        Me.BConvert.TabIndex = 6
        Me.BConvert.Text = "Convert"
        Me.BConvert.UseVisualStyleBackColor = True
        '
        'BBrowseOutput
        '
        Me.BBrowseOutput.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BBrowseOutput.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BBrowseOutput.Location = New System.Drawing.Point(10, 30)
        Me.BBrowseOutput.Name = "BBrowseOutput"
        Me.BBrowseOutput.Size = New System.Drawing.Size(69, 25)
        Me.BBrowseOutput.TabIndex = 5
        Me.BBrowseOutput.Text = "Browse"
        Me.BBrowseOutput.UseVisualStyleBackColor = True
        '
        'LOutputPath
        '
        Me.LOutputPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LOutputPath.AutoSize = True
        Me.LOutputPath.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LOutputPath.Location = New System.Drawing.Point(189, 36)
        Me.LOutputPath.Name = "LOutputPath"
        Me.LOutputPath.Size = New System.Drawing.Size(81, 16)
        Me.LOutputPath.TabIndex = 4
        Me.LOutputPath.Text = "LOutputPath"
        '
        'RadioOutputToOriginalPath
        '
        Me.RadioOutputToOriginalPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadioOutputToOriginalPath.AutoSize = True
        Me.RadioOutputToOriginalPath.Checked = True
        Me.RadioOutputToOriginalPath.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioOutputToOriginalPath.Location = New System.Drawing.Point(85, 11)
        Me.RadioOutputToOriginalPath.Name = "RadioOutputToOriginalPath"
        Me.RadioOutputToOriginalPath.Size = New System.Drawing.Size(268, 20)
        Me.RadioOutputToOriginalPath.TabIndex = 0
        Me.RadioOutputToOriginalPath.TabStop = True
        Me.RadioOutputToOriginalPath.Text = "Output each DDS in image's source folder"
        Me.RadioOutputToOriginalPath.UseVisualStyleBackColor = True
        '
        'RadioOutputPath
        '
        Me.RadioOutputPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadioOutputPath.AutoSize = True
        Me.RadioOutputPath.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioOutputPath.Location = New System.Drawing.Point(85, 34)
        Me.RadioOutputPath.Name = "RadioOutputPath"
        Me.RadioOutputPath.Size = New System.Drawing.Size(98, 20)
        Me.RadioOutputPath.TabIndex = 1
        Me.RadioOutputPath.Text = "Output here:"
        Me.RadioOutputPath.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BRemoveAllFiles)
        Me.Panel1.Controls.Add(Me.LabelExisting)
        Me.Panel1.Controls.Add(Me.ChShowDestinations)
        Me.Panel1.Controls.Add(Me.BAddFiles)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(790, 40)
        Me.Panel1.TabIndex = 7
        '
        'BRemoveAllFiles
        '
        Me.BRemoveAllFiles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BRemoveAllFiles.Location = New System.Drawing.Point(128, 7)
        Me.BRemoveAllFiles.Name = "BRemoveAllFiles"
        Me.BRemoveAllFiles.Size = New System.Drawing.Size(112, 33)
        Me.BRemoveAllFiles.TabIndex = 6
        Me.BRemoveAllFiles.Text = "Remove All"
        Me.BRemoveAllFiles.UseVisualStyleBackColor = True
        '
        'LabelExisting
        '
        Me.LabelExisting.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelExisting.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.LabelExisting.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelExisting.Location = New System.Drawing.Point(303, 5)
        Me.LabelExisting.Name = "LabelExisting"
        Me.LabelExisting.Size = New System.Drawing.Size(279, 35)
        Me.LabelExisting.TabIndex = 5
        Me.LabelExisting.Text = "Files with a red background have an already existing destination file."
        '
        'ChShowDestinations
        '
        Me.ChShowDestinations.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChShowDestinations.AutoSize = True
        Me.ChShowDestinations.Location = New System.Drawing.Point(623, 16)
        Me.ChShowDestinations.Name = "ChShowDestinations"
        Me.ChShowDestinations.Size = New System.Drawing.Size(157, 22)
        Me.ChShowDestinations.TabIndex = 4
        Me.ChShowDestinations.Text = "Show Destinations"
        Me.ChShowDestinations.UseVisualStyleBackColor = True
        '
        'BAddFiles
        '
        Me.BAddFiles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BAddFiles.Location = New System.Drawing.Point(10, 7)
        Me.BAddFiles.Name = "BAddFiles"
        Me.BAddFiles.Size = New System.Drawing.Size(112, 33)
        Me.BAddFiles.TabIndex = 3
        Me.BAddFiles.Text = "Add Files"
        Me.BAddFiles.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        '
        'MyControlToolTextureManagerConvertDDSToImageFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(790, 534)
        Me.Name = "MyControlToolTextureManagerConvertDDSToImageFile"
        Me.Size = New System.Drawing.Size(790, 534)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel2 As Panel
    Friend WithEvents FlowFiles As FlowLayoutPanel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents BConvert As Button
    Friend WithEvents BBrowseOutput As Button
    Friend WithEvents LOutputPath As Label
    Friend WithEvents RadioOutputToOriginalPath As RadioButton
    Friend WithEvents RadioOutputPath As RadioButton
    Friend WithEvents Panel1 As Panel
    Friend WithEvents BRemoveAllFiles As Button
    Friend WithEvents LabelExisting As Label
    Friend WithEvents ChShowDestinations As CheckBox
    Friend WithEvents BAddFiles As Button
    Friend WithEvents LFormat As Label
    Friend WithEvents ComboFormats As ComboBox
    Friend WithEvents ToolTip1 As ToolTip
End Class
