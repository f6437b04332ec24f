<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DGetMiscFolders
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DGetMiscFolders))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.LGameFolder = New System.Windows.Forms.Label()
        Me.BBrowseGame = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LDataFolder = New System.Windows.Forms.Label()
        Me.BBrowseData = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LBaseFolder = New System.Windows.Forms.Label()
        Me.BBrowseBase = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(764, 157)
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
        Me.OK_Button.TabIndex = 0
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
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'LGameFolder
        '
        Me.LGameFolder.AutoSize = True
        Me.LGameFolder.Location = New System.Drawing.Point(265, 30)
        Me.LGameFolder.Name = "LGameFolder"
        Me.LGameFolder.Size = New System.Drawing.Size(105, 18)
        Me.LGameFolder.TabIndex = 15
        Me.LGameFolder.Text = "LGameFolder"
        Me.ToolTip1.SetToolTip(Me.LGameFolder, "This is the folder where the game is located." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "It should contain the file base.sc" &
        "s." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'BBrowseGame
        '
        Me.BBrowseGame.Location = New System.Drawing.Point(22, 23)
        Me.BBrowseGame.Name = "BBrowseGame"
        Me.BBrowseGame.Size = New System.Drawing.Size(111, 33)
        Me.BBrowseGame.TabIndex = 14
        Me.BBrowseGame.Text = "Browse"
        Me.BBrowseGame.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(155, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 18)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Game Folder:"
        Me.ToolTip1.SetToolTip(Me.Label1, "This is the folder where the game is located." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "It should contain the file base.sc" &
        "s.")
        '
        'LDataFolder
        '
        Me.LDataFolder.AutoSize = True
        Me.LDataFolder.Location = New System.Drawing.Point(265, 69)
        Me.LDataFolder.Name = "LDataFolder"
        Me.LDataFolder.Size = New System.Drawing.Size(96, 18)
        Me.LDataFolder.TabIndex = 18
        Me.LDataFolder.Text = "LDataFolder"
        Me.ToolTip1.SetToolTip(Me.LDataFolder, "This is the folder that contains the game's data." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This folder should conta" &
        "in the mod, profiles and other subfolders." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "It should be located in y" &
        "our documents folder." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'BBrowseData
        '
        Me.BBrowseData.Location = New System.Drawing.Point(22, 62)
        Me.BBrowseData.Name = "BBrowseData"
        Me.BBrowseData.Size = New System.Drawing.Size(111, 33)
        Me.BBrowseData.TabIndex = 17
        Me.BBrowseData.Text = "Browse"
        Me.BBrowseData.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(155, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 18)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Data Folder:"
        Me.ToolTip1.SetToolTip(Me.Label3, "This is the folder that contains the game's data." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This folder should conta" &
        "in the mod, profiles and other subfolders." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "It should be located in y" &
        "our documents folder.")
        '
        'LBaseFolder
        '
        Me.LBaseFolder.AutoSize = True
        Me.LBaseFolder.Location = New System.Drawing.Point(265, 108)
        Me.LBaseFolder.Name = "LBaseFolder"
        Me.LBaseFolder.Size = New System.Drawing.Size(99, 18)
        Me.LBaseFolder.TabIndex = 21
        Me.LBaseFolder.Text = "LBaseFolder"
        Me.ToolTip1.SetToolTip(Me.LBaseFolder, "This should be an empty folder where" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the game's base files will be extract" &
        "ed." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'BBrowseBase
        '
        Me.BBrowseBase.Location = New System.Drawing.Point(22, 101)
        Me.BBrowseBase.Name = "BBrowseBase"
        Me.BBrowseBase.Size = New System.Drawing.Size(111, 33)
        Me.BBrowseBase.TabIndex = 20
        Me.BBrowseBase.Text = "Browse"
        Me.BBrowseBase.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(155, 108)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(98, 18)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Base Folder:"
        Me.ToolTip1.SetToolTip(Me.Label5, "This should be an empty folder where" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the game's base files will be extract" &
        "ed.")
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 25000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'DGetMiscFolders
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(1000, 214)
        Me.Controls.Add(Me.LBaseFolder)
        Me.Controls.Add(Me.BBrowseBase)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LDataFolder)
        Me.Controls.Add(Me.BBrowseData)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LGameFolder)
        Me.Controls.Add(Me.BBrowseGame)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DGetMiscFolders"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Folders"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents OK_Button As Button
    Friend WithEvents Cancel_Button As Button
    Friend WithEvents LGameFolder As Label
    Friend WithEvents BBrowseGame As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents LDataFolder As Label
    Friend WithEvents BBrowseData As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents LBaseFolder As Label
    Friend WithEvents BBrowseBase As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents ToolTip1 As ToolTip
End Class
