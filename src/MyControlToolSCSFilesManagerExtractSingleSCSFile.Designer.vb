<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyControlToolSCSFilesManagerExtractSingleSCSFile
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.TExtractItem = New System.Windows.Forms.TextBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.BExtract = New System.Windows.Forms.Button()
        Me.BViewItem = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PanelRightMiddle = New System.Windows.Forms.Panel()
        Me.BSearchInList = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboFileExtensions = New System.Windows.Forms.ComboBox()
        Me.BExtractSelectedItems = New System.Windows.Forms.Button()
        Me.ListSCSItems = New System.Windows.Forms.ListBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PanelLeftMiddle = New System.Windows.Forms.Panel()
        Me.ListSCSFiles = New System.Windows.Forms.ListBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.BExplore = New System.Windows.Forms.Button()
        Me.BSearchAll = New System.Windows.Forms.Button()
        Me.BBrowse = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LExtractToFolder = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.BBrowseForBaseFolder = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.BGetHash = New System.Windows.Forms.Button()
        Me.ChCreateSubFolders = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelRightMiddle.SuspendLayout()
        Me.PanelLeftMiddle.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 90.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel7, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 1, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.437356!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 94.56264!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(937, 540)
        Me.TableLayoutPanel1.TabIndex = 5
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.TExtractItem)
        Me.Panel7.Controls.Add(Me.Panel8)
        Me.Panel7.Controls.Add(Me.Label1)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(49, 427)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.Panel7.Size = New System.Drawing.Size(837, 29)
        Me.Panel7.TabIndex = 2
        '
        'TExtractItem
        '
        Me.TExtractItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TExtractItem.Location = New System.Drawing.Point(123, 0)
        Me.TExtractItem.Name = "TExtractItem"
        Me.TExtractItem.Size = New System.Drawing.Size(531, 26)
        Me.TExtractItem.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.TExtractItem, "Item to extract from the file." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "For example: def/cargo.sii")
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.BExtract)
        Me.Panel8.Controls.Add(Me.BViewItem)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel8.Location = New System.Drawing.Point(654, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(183, 29)
        Me.Panel8.TabIndex = 4
        '
        'BExtract
        '
        Me.BExtract.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BExtract.Location = New System.Drawing.Point(6, 0)
        Me.BExtract.Name = "BExtract"
        Me.BExtract.Size = New System.Drawing.Size(82, 29)
        Me.BExtract.TabIndex = 4
        Me.BExtract.Text = "Extract"
        Me.BExtract.UseVisualStyleBackColor = True
        '
        'BViewItem
        '
        Me.BViewItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BViewItem.Location = New System.Drawing.Point(94, 0)
        Me.BViewItem.Name = "BViewItem"
        Me.BViewItem.Size = New System.Drawing.Size(86, 29)
        Me.BViewItem.TabIndex = 6
        Me.BViewItem.Text = "View"
        Me.BViewItem.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Location = New System.Drawing.Point(8, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(115, 29)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Item to extract:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PanelRightMiddle)
        Me.Panel1.Controls.Add(Me.PanelLeftMiddle)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(49, 26)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(4)
        Me.Panel1.Size = New System.Drawing.Size(837, 395)
        Me.Panel1.TabIndex = 0
        '
        'PanelRightMiddle
        '
        Me.PanelRightMiddle.Controls.Add(Me.BSearchInList)
        Me.PanelRightMiddle.Controls.Add(Me.Label2)
        Me.PanelRightMiddle.Controls.Add(Me.ComboFileExtensions)
        Me.PanelRightMiddle.Controls.Add(Me.BExtractSelectedItems)
        Me.PanelRightMiddle.Controls.Add(Me.ListSCSItems)
        Me.PanelRightMiddle.Controls.Add(Me.Label3)
        Me.PanelRightMiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelRightMiddle.Location = New System.Drawing.Point(299, 4)
        Me.PanelRightMiddle.Name = "PanelRightMiddle"
        Me.PanelRightMiddle.Padding = New System.Windows.Forms.Padding(4)
        Me.PanelRightMiddle.Size = New System.Drawing.Size(534, 387)
        Me.PanelRightMiddle.TabIndex = 8
        '
        'BSearchInList
        '
        Me.BSearchInList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BSearchInList.Location = New System.Drawing.Point(308, 7)
        Me.BSearchInList.Name = "BSearchInList"
        Me.BSearchInList.Size = New System.Drawing.Size(79, 29)
        Me.BSearchInList.TabIndex = 7
        Me.BSearchInList.Text = "Search"
        Me.BSearchInList.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(151, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 18)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Show:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboFileExtensions
        '
        Me.ComboFileExtensions.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboFileExtensions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFileExtensions.FormattingEnabled = True
        Me.ComboFileExtensions.Location = New System.Drawing.Point(208, 9)
        Me.ComboFileExtensions.Name = "ComboFileExtensions"
        Me.ComboFileExtensions.Size = New System.Drawing.Size(94, 26)
        Me.ComboFileExtensions.TabIndex = 5
        '
        'BExtractSelectedItems
        '
        Me.BExtractSelectedItems.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BExtractSelectedItems.Location = New System.Drawing.Point(393, 7)
        Me.BExtractSelectedItems.Name = "BExtractSelectedItems"
        Me.BExtractSelectedItems.Size = New System.Drawing.Size(134, 29)
        Me.BExtractSelectedItems.TabIndex = 4
        Me.BExtractSelectedItems.Text = "Extract Selected Items"
        Me.BExtractSelectedItems.UseVisualStyleBackColor = True
        '
        'ListSCSItems
        '
        Me.ListSCSItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListSCSItems.Font = New System.Drawing.Font("Consolas", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListSCSItems.FormattingEnabled = True
        Me.ListSCSItems.ItemHeight = 22
        Me.ListSCSItems.Location = New System.Drawing.Point(4, 39)
        Me.ListSCSItems.Name = "ListSCSItems"
        Me.ListSCSItems.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListSCSItems.Size = New System.Drawing.Size(526, 344)
        Me.ListSCSItems.Sorted = True
        Me.ListSCSItems.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.ListSCSItems, "These are the items that are known" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to be in the selected SCS file." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Doublie-cl" &
        "ick on an item to view it.")
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Location = New System.Drawing.Point(4, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(526, 35)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Items:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelLeftMiddle
        '
        Me.PanelLeftMiddle.Controls.Add(Me.ListSCSFiles)
        Me.PanelLeftMiddle.Controls.Add(Me.Panel3)
        Me.PanelLeftMiddle.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelLeftMiddle.Location = New System.Drawing.Point(4, 4)
        Me.PanelLeftMiddle.Name = "PanelLeftMiddle"
        Me.PanelLeftMiddle.Padding = New System.Windows.Forms.Padding(4)
        Me.PanelLeftMiddle.Size = New System.Drawing.Size(295, 387)
        Me.PanelLeftMiddle.TabIndex = 7
        '
        'ListSCSFiles
        '
        Me.ListSCSFiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListSCSFiles.FormattingEnabled = True
        Me.ListSCSFiles.ItemHeight = 18
        Me.ListSCSFiles.Location = New System.Drawing.Point(4, 39)
        Me.ListSCSFiles.Name = "ListSCSFiles"
        Me.ListSCSFiles.Size = New System.Drawing.Size(287, 344)
        Me.ListSCSFiles.TabIndex = 2
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.BExplore)
        Me.Panel3.Controls.Add(Me.BSearchAll)
        Me.Panel3.Controls.Add(Me.BBrowse)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(4, 4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(287, 35)
        Me.Panel3.TabIndex = 5
        '
        'BExplore
        '
        Me.BExplore.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BExplore.Location = New System.Drawing.Point(89, 3)
        Me.BExplore.Name = "BExplore"
        Me.BExplore.Size = New System.Drawing.Size(79, 29)
        Me.BExplore.TabIndex = 5
        Me.BExplore.Text = "Explore"
        Me.BExplore.UseVisualStyleBackColor = True
        '
        'BSearchAll
        '
        Me.BSearchAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BSearchAll.Location = New System.Drawing.Point(174, 3)
        Me.BSearchAll.Name = "BSearchAll"
        Me.BSearchAll.Size = New System.Drawing.Size(110, 29)
        Me.BSearchAll.TabIndex = 4
        Me.BSearchAll.Text = "Search in All"
        Me.BSearchAll.UseVisualStyleBackColor = True
        '
        'BBrowse
        '
        Me.BBrowse.Location = New System.Drawing.Point(3, 3)
        Me.BBrowse.Name = "BBrowse"
        Me.BBrowse.Size = New System.Drawing.Size(80, 29)
        Me.BBrowse.TabIndex = 3
        Me.BBrowse.Text = "Browse"
        Me.BBrowse.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LExtractToFolder)
        Me.Panel2.Controls.Add(Me.Panel6)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(49, 502)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(4)
        Me.Panel2.Size = New System.Drawing.Size(837, 35)
        Me.Panel2.TabIndex = 1
        '
        'LExtractToFolder
        '
        Me.LExtractToFolder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LExtractToFolder.Location = New System.Drawing.Point(152, 4)
        Me.LExtractToFolder.Name = "LExtractToFolder"
        Me.LExtractToFolder.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.LExtractToFolder.Size = New System.Drawing.Size(681, 27)
        Me.LExtractToFolder.TabIndex = 1
        Me.LExtractToFolder.Text = "LExtractToFolder"
        Me.LExtractToFolder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.BBrowseForBaseFolder)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel6.Location = New System.Drawing.Point(4, 4)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.Panel6.Size = New System.Drawing.Size(148, 27)
        Me.Panel6.TabIndex = 6
        '
        'BBrowseForBaseFolder
        '
        Me.BBrowseForBaseFolder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BBrowseForBaseFolder.Location = New System.Drawing.Point(5, 0)
        Me.BBrowseForBaseFolder.Name = "BBrowseForBaseFolder"
        Me.BBrowseForBaseFolder.Size = New System.Drawing.Size(143, 27)
        Me.BBrowseForBaseFolder.TabIndex = 4
        Me.BBrowseForBaseFolder.Text = "Extract to Folder:"
        Me.BBrowseForBaseFolder.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.BGetHash)
        Me.Panel4.Controls.Add(Me.ChCreateSubFolders)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(49, 462)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(837, 34)
        Me.Panel4.TabIndex = 3
        '
        'BGetHash
        '
        Me.BGetHash.Location = New System.Drawing.Point(4, 3)
        Me.BGetHash.Name = "BGetHash"
        Me.BGetHash.Size = New System.Drawing.Size(211, 27)
        Me.BGetHash.TabIndex = 5
        Me.BGetHash.Text = "Get City Hash Value"
        Me.BGetHash.UseVisualStyleBackColor = True
        '
        'ChCreateSubFolders
        '
        Me.ChCreateSubFolders.AutoSize = True
        Me.ChCreateSubFolders.Dock = System.Windows.Forms.DockStyle.Right
        Me.ChCreateSubFolders.Location = New System.Drawing.Point(672, 0)
        Me.ChCreateSubFolders.Name = "ChCreateSubFolders"
        Me.ChCreateSubFolders.Size = New System.Drawing.Size(165, 34)
        Me.ChCreateSubFolders.TabIndex = 3
        Me.ChCreateSubFolders.Text = "Create Sub-Folders"
        Me.ToolTip1.SetToolTip(Me.ChCreateSubFolders, "Check to create the folder" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "hierarchy of the extracted items.")
        Me.ChCreateSubFolders.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 25000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'MyControlToolSCSFilesManagerExtractSingleSCSFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(937, 540)
        Me.Name = "MyControlToolSCSFilesManagerExtractSingleSCSFile"
        Me.Size = New System.Drawing.Size(937, 540)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.PanelRightMiddle.ResumeLayout(False)
        Me.PanelRightMiddle.PerformLayout()
        Me.PanelLeftMiddle.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents ListSCSFiles As ListBox
    Friend WithEvents Panel6 As Panel
    Friend WithEvents BBrowseForBaseFolder As Button
    Friend WithEvents BExtract As Button
    Friend WithEvents Panel3 As Panel
    Friend WithEvents BBrowse As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents LExtractToFolder As Label
    Friend WithEvents Panel7 As Panel
    Friend WithEvents TExtractItem As TextBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label1 As Label
    Friend WithEvents PanelRightMiddle As Panel
    Friend WithEvents ListSCSItems As ListBox
    Friend WithEvents PanelLeftMiddle As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel8 As Panel
    Friend WithEvents ChCreateSubFolders As CheckBox
    Friend WithEvents BExtractSelectedItems As Button
    Friend WithEvents BSearchAll As Button
    Friend WithEvents BExplore As Button
    Friend WithEvents BViewItem As Button
    Friend WithEvents ComboFileExtensions As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents BSearchInList As Button
    Friend WithEvents Panel4 As Panel
    Friend WithEvents BGetHash As Button
End Class
