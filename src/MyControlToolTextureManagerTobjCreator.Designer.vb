<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyControlToolTextureManagerTobjCreator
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MyControlToolTextureManagerTobjCreator))
    Me.Panel2 = New System.Windows.Forms.Panel()
    Me.FlowFiles = New System.Windows.Forms.FlowLayoutPanel()
    Me.Panel3 = New System.Windows.Forms.Panel()
    Me.BCreate = New System.Windows.Forms.Button()
    Me.BBrowseOutput = New System.Windows.Forms.Button()
    Me.LOutputPath = New System.Windows.Forms.Label()
    Me.RadioOutputToOriginalPath = New System.Windows.Forms.RadioButton()
    Me.RadioOutputPath = New System.Windows.Forms.RadioButton()
    Me.Panel1 = New System.Windows.Forms.Panel()
    Me.BRemoveAllFiles = New System.Windows.Forms.Button()
    Me.LabelExisting = New System.Windows.Forms.Label()
    Me.ChShowDestinations = New System.Windows.Forms.CheckBox()
    Me.BAddFiles = New System.Windows.Forms.Button()
    Me.Panel4 = New System.Windows.Forms.Panel()
    Me.TCustomTobj = New System.Windows.Forms.TextBox()
    Me.BBrowseCustomTobj = New System.Windows.Forms.Button()
    Me.ComboHeaders = New System.Windows.Forms.ComboBox()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.TTobjBasePath = New System.Windows.Forms.TextBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.Panel2.SuspendLayout()
    Me.Panel3.SuspendLayout()
    Me.Panel1.SuspendLayout()
    Me.Panel4.SuspendLayout()
    Me.SuspendLayout()
    '
    'Panel2
    '
    Me.Panel2.Controls.Add(Me.FlowFiles)
    Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Panel2.Location = New System.Drawing.Point(0, 40)
    Me.Panel2.Name = "Panel2"
    Me.Panel2.Padding = New System.Windows.Forms.Padding(10, 4, 10, 10)
    Me.Panel2.Size = New System.Drawing.Size(790, 362)
    Me.Panel2.TabIndex = 11
    '
    'FlowFiles
    '
    Me.FlowFiles.AutoScroll = True
    Me.FlowFiles.BackColor = System.Drawing.Color.Silver
    Me.FlowFiles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.FlowFiles.Dock = System.Windows.Forms.DockStyle.Fill
    Me.FlowFiles.Location = New System.Drawing.Point(10, 4)
    Me.FlowFiles.Name = "FlowFiles"
    Me.FlowFiles.Size = New System.Drawing.Size(770, 348)
    Me.FlowFiles.TabIndex = 2
    '
    'Panel3
    '
    Me.Panel3.Controls.Add(Me.BCreate)
    Me.Panel3.Controls.Add(Me.BBrowseOutput)
    Me.Panel3.Controls.Add(Me.LOutputPath)
    Me.Panel3.Controls.Add(Me.RadioOutputToOriginalPath)
    Me.Panel3.Controls.Add(Me.RadioOutputPath)
    Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.Panel3.Location = New System.Drawing.Point(0, 472)
    Me.Panel3.Name = "Panel3"
    Me.Panel3.Size = New System.Drawing.Size(790, 62)
    Me.Panel3.TabIndex = 12
    '
    'BCreate
    '
    Me.BCreate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.BCreate.Location = New System.Drawing.Point(675, 26)
    Me.BCreate.Name = "BCreate"
    Me.BCreate.Size = New System.Drawing.Size(112, 33)
    Me.BCreate.TabIndex = 6
    Me.BCreate.Text = "Create"
    Me.BCreate.UseVisualStyleBackColor = True
    '
    'BBrowseOutput
    '
    Me.BBrowseOutput.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.BBrowseOutput.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.BBrowseOutput.Location = New System.Drawing.Point(10, 35)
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
    Me.LOutputPath.Location = New System.Drawing.Point(189, 39)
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
    Me.RadioOutputToOriginalPath.Size = New System.Drawing.Size(284, 20)
    Me.RadioOutputToOriginalPath.TabIndex = 0
    Me.RadioOutputToOriginalPath.TabStop = True
    Me.RadioOutputToOriginalPath.Text = "Output each Tobj file in image's source folder"
    Me.RadioOutputToOriginalPath.UseVisualStyleBackColor = True
    '
    'RadioOutputPath
    '
    Me.RadioOutputPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.RadioOutputPath.AutoSize = True
    Me.RadioOutputPath.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.RadioOutputPath.Location = New System.Drawing.Point(85, 37)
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
    Me.Panel1.TabIndex = 10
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
    'Panel4
    '
    Me.Panel4.Controls.Add(Me.TCustomTobj)
    Me.Panel4.Controls.Add(Me.BBrowseCustomTobj)
    Me.Panel4.Controls.Add(Me.ComboHeaders)
    Me.Panel4.Controls.Add(Me.Label2)
    Me.Panel4.Controls.Add(Me.TTobjBasePath)
    Me.Panel4.Controls.Add(Me.Label1)
    Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.Panel4.Location = New System.Drawing.Point(0, 402)
    Me.Panel4.Name = "Panel4"
    Me.Panel4.Size = New System.Drawing.Size(790, 70)
    Me.Panel4.TabIndex = 13
    '
    'TCustomTobj
    '
    Me.TCustomTobj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.TCustomTobj.Location = New System.Drawing.Point(427, 9)
    Me.TCustomTobj.Name = "TCustomTobj"
    Me.TCustomTobj.ReadOnly = True
    Me.TCustomTobj.Size = New System.Drawing.Size(353, 26)
    Me.TCustomTobj.TabIndex = 7
    '
    'BBrowseCustomTobj
    '
    Me.BBrowseCustomTobj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.BBrowseCustomTobj.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.BBrowseCustomTobj.Location = New System.Drawing.Point(348, 9)
    Me.BBrowseCustomTobj.Name = "BBrowseCustomTobj"
    Me.BBrowseCustomTobj.Size = New System.Drawing.Size(69, 25)
    Me.BBrowseCustomTobj.TabIndex = 6
    Me.BBrowseCustomTobj.Text = "Browse"
    Me.BBrowseCustomTobj.UseVisualStyleBackColor = True
    '
    'ComboHeaders
    '
    Me.ComboHeaders.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.ComboHeaders.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.ComboHeaders.FormattingEnabled = True
    Me.ComboHeaders.Location = New System.Drawing.Point(130, 8)
    Me.ComboHeaders.Name = "ComboHeaders"
    Me.ComboHeaders.Size = New System.Drawing.Size(200, 26)
    Me.ComboHeaders.TabIndex = 3
    Me.ToolTip1.SetToolTip(Me.ComboHeaders, resources.GetString("ComboHeaders.ToolTip"))
    '
    'Label2
    '
    Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(7, 11)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(92, 18)
    Me.Label2.TabIndex = 2
    Me.Label2.Text = "Tobj Header"
    '
    'TTobjBasePath
    '
    Me.TTobjBasePath.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.TTobjBasePath.Location = New System.Drawing.Point(130, 41)
    Me.TTobjBasePath.Name = "TTobjBasePath"
    Me.TTobjBasePath.Size = New System.Drawing.Size(393, 26)
    Me.TTobjBasePath.TabIndex = 1
    Me.ToolTip1.SetToolTip(Me.TTobjBasePath, "The Tobj base path is the path to the texture file(s)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "starting from the base folder. For example:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "/def/vehicl" &
        "e/truck/")
    '
    'Label1
    '
    Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(3, 44)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(113, 18)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "Tobj Base Path"
    '
    'ToolTip1
    '
    Me.ToolTip1.AutoPopDelay = 15000
    Me.ToolTip1.InitialDelay = 500
    Me.ToolTip1.IsBalloon = True
    Me.ToolTip1.ReshowDelay = 100
    '
    'MyControlToolTextureManagerTobjCreator
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.Panel2)
    Me.Controls.Add(Me.Panel4)
    Me.Controls.Add(Me.Panel3)
    Me.Controls.Add(Me.Panel1)
    Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Margin = New System.Windows.Forms.Padding(4)
    Me.MinimumSize = New System.Drawing.Size(790, 534)
    Me.Name = "MyControlToolTextureManagerTobjCreator"
    Me.Size = New System.Drawing.Size(790, 534)
    Me.Panel2.ResumeLayout(False)
    Me.Panel3.ResumeLayout(False)
    Me.Panel3.PerformLayout()
    Me.Panel1.ResumeLayout(False)
    Me.Panel1.PerformLayout()
    Me.Panel4.ResumeLayout(False)
    Me.Panel4.PerformLayout()
    Me.ResumeLayout(False)

  End Sub

  Friend WithEvents Panel2 As Panel
  Friend WithEvents FlowFiles As FlowLayoutPanel
  Friend WithEvents Panel3 As Panel
  Friend WithEvents BCreate As Button
  Friend WithEvents BBrowseOutput As Button
  Friend WithEvents LOutputPath As Label
  Friend WithEvents RadioOutputToOriginalPath As RadioButton
  Friend WithEvents RadioOutputPath As RadioButton
  Friend WithEvents Panel1 As Panel
  Friend WithEvents BRemoveAllFiles As Button
  Friend WithEvents LabelExisting As Label
  Friend WithEvents ChShowDestinations As CheckBox
  Friend WithEvents BAddFiles As Button
  Friend WithEvents Panel4 As Panel
  Friend WithEvents TTobjBasePath As TextBox
  Friend WithEvents Label1 As Label
  Friend WithEvents ToolTip1 As ToolTip
  Friend WithEvents ComboHeaders As ComboBox
  Friend WithEvents Label2 As Label
  Friend WithEvents TCustomTobj As TextBox
  Friend WithEvents BBrowseCustomTobj As Button
End Class
