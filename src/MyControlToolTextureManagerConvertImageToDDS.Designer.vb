<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MyControlToolTextureManagerConvertImageToDDS
	Inherits System.Windows.Forms.UserControl

	'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

	'Wird vom Windows Form-Designer benötigt.
	Private components As System.ComponentModel.IContainer

	'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
	'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
	'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Me.RadioOutputToOriginalPath = New System.Windows.Forms.RadioButton()
		Me.RadioOutputPath = New System.Windows.Forms.RadioButton()
		Me.FlowFiles = New System.Windows.Forms.FlowLayoutPanel()
		Me.BAddFiles = New System.Windows.Forms.Button()
		Me.Panel1 = New System.Windows.Forms.Panel()
		Me.BRemoveAllFiles = New System.Windows.Forms.Button()
		Me.LabelExisting = New System.Windows.Forms.Label()
		Me.ChShowDestinations = New System.Windows.Forms.CheckBox()
		Me.Panel2 = New System.Windows.Forms.Panel()
		Me.Panel3 = New System.Windows.Forms.Panel()
		Me.BConvert = New System.Windows.Forms.Button()
		Me.BBrowseOutput = New System.Windows.Forms.Button()
		Me.LOutputPath = New System.Windows.Forms.Label()
		Me.Panel1.SuspendLayout()
		Me.Panel2.SuspendLayout()
		Me.Panel3.SuspendLayout()
		Me.SuspendLayout()
		'
		'RadioOutputToOriginalPath
		'
		Me.RadioOutputToOriginalPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.RadioOutputToOriginalPath.AutoSize = True
		Me.RadioOutputToOriginalPath.Checked = True
		Me.RadioOutputToOriginalPath.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.RadioOutputToOriginalPath.Location = New System.Drawing.Point(85, 11)
		Me.RadioOutputToOriginalPath.Name = "RadioOutputToOriginalPath"
		Me.RadioOutputToOriginalPath.Size = New System.Drawing.Size(288, 20)
		Me.RadioOutputToOriginalPath.TabIndex = 0
		Me.RadioOutputToOriginalPath.TabStop = True
		Me.RadioOutputToOriginalPath.Text = "Output each image file in DDS's source folder"
		Me.RadioOutputToOriginalPath.UseVisualStyleBackColor = True
		'
		'RadioOutputPath
		'
		Me.RadioOutputPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.RadioOutputPath.AutoSize = True
		Me.RadioOutputPath.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.RadioOutputPath.Location = New System.Drawing.Point(85, 33)
		Me.RadioOutputPath.Name = "RadioOutputPath"
		Me.RadioOutputPath.Size = New System.Drawing.Size(98, 20)
		Me.RadioOutputPath.TabIndex = 1
		Me.RadioOutputPath.Text = "Output here:"
		Me.RadioOutputPath.UseVisualStyleBackColor = True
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
		Me.Panel1.TabIndex = 4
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
		'Panel2
		'
		Me.Panel2.Controls.Add(Me.FlowFiles)
		Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Panel2.Location = New System.Drawing.Point(0, 40)
		Me.Panel2.Name = "Panel2"
		Me.Panel2.Padding = New System.Windows.Forms.Padding(10, 4, 10, 10)
		Me.Panel2.Size = New System.Drawing.Size(790, 432)
		Me.Panel2.TabIndex = 5
		'
		'Panel3
		'
		Me.Panel3.Controls.Add(Me.BConvert)
		Me.Panel3.Controls.Add(Me.BBrowseOutput)
		Me.Panel3.Controls.Add(Me.LOutputPath)
		Me.Panel3.Controls.Add(Me.RadioOutputToOriginalPath)
		Me.Panel3.Controls.Add(Me.RadioOutputPath)
		Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.Panel3.Location = New System.Drawing.Point(0, 472)
		Me.Panel3.Name = "Panel3"
		Me.Panel3.Size = New System.Drawing.Size(790, 62)
		Me.Panel3.TabIndex = 6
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
		Me.BBrowseOutput.Location = New System.Drawing.Point(10, 31)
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
		Me.LOutputPath.Location = New System.Drawing.Point(189, 35)
		Me.LOutputPath.Name = "LOutputPath"
		Me.LOutputPath.Size = New System.Drawing.Size(81, 16)
		Me.LOutputPath.TabIndex = 4
		Me.LOutputPath.Text = "LOutputPath"
		'
		'MyControlToolTextureManagerConvertImageToDDS
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Controls.Add(Me.Panel2)
		Me.Controls.Add(Me.Panel3)
		Me.Controls.Add(Me.Panel1)
		Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Margin = New System.Windows.Forms.Padding(4)
		Me.MinimumSize = New System.Drawing.Size(790, 534)
		Me.Name = "MyControlToolTextureManagerConvertImageToDDS"
		Me.Size = New System.Drawing.Size(790, 534)
		Me.Panel1.ResumeLayout(False)
		Me.Panel1.PerformLayout()
		Me.Panel2.ResumeLayout(False)
		Me.Panel3.ResumeLayout(False)
		Me.Panel3.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents RadioOutputToOriginalPath As RadioButton
	Friend WithEvents RadioOutputPath As RadioButton
	Friend WithEvents FlowFiles As FlowLayoutPanel
	Friend WithEvents BAddFiles As Button
	Friend WithEvents Panel1 As Panel
	Friend WithEvents Panel2 As Panel
	Friend WithEvents Panel3 As Panel
	Friend WithEvents BBrowseOutput As Button
	Friend WithEvents LOutputPath As Label
	Friend WithEvents ChShowDestinations As CheckBox
	Friend WithEvents BConvert As Button
	Friend WithEvents LabelExisting As Label
	Friend WithEvents BRemoveAllFiles As Button
End Class
