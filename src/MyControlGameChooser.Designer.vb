<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MyControlGameChooser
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MyControlGameChooser))
        Me.GroupGameChooser = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TLatestNews = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.BCredits = New System.Windows.Forms.Button()
        Me.PanelNewVersion = New System.Windows.Forms.Panel()
        Me.LNewVersion = New System.Windows.Forms.Label()
        Me.BNewVersionInfo = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.BSelectGameATS = New System.Windows.Forms.Button()
        Me.BSelectFoldersATS = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.BSelectFoldersETS2 = New System.Windows.Forms.Button()
        Me.BSelectGameETS2 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BDonator = New System.Windows.Forms.Button()
        Me.BDonate = New System.Windows.Forms.Button()
        Me.ChAutoCheckForUpdates = New System.Windows.Forms.CheckBox()
        Me.BReleaseInfo = New System.Windows.Forms.Button()
        Me.LDonator = New System.Windows.Forms.Label()
        Me.LinkMoreInfo = New System.Windows.Forms.LinkLabel()
        Me.LWin32Warning = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.GroupGameChooser.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.PanelNewVersion.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupGameChooser
        '
        Me.GroupGameChooser.AutoSize = True
        Me.GroupGameChooser.Controls.Add(Me.TableLayoutPanel3)
        Me.GroupGameChooser.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupGameChooser.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupGameChooser.Controls.Add(Me.LinkMoreInfo)
        Me.GroupGameChooser.Controls.Add(Me.LWin32Warning)
        Me.GroupGameChooser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupGameChooser.Location = New System.Drawing.Point(10, 10)
        Me.GroupGameChooser.Name = "GroupGameChooser"
        Me.GroupGameChooser.Padding = New System.Windows.Forms.Padding(10)
        Me.GroupGameChooser.Size = New System.Drawing.Size(692, 587)
        Me.GroupGameChooser.TabIndex = 1
        Me.GroupGameChooser.TabStop = False
        Me.GroupGameChooser.Text = "Let's Start!"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Panel2, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 1, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(10, 371)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(672, 144)
        Me.TableLayoutPanel3.TabIndex = 15
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.TLatestNews)
        Me.Panel2.Location = New System.Drawing.Point(39, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(594, 58)
        Me.Panel2.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Latest News:"
        '
        'TLatestNews
        '
        Me.TLatestNews.Location = New System.Drawing.Point(107, 0)
        Me.TLatestNews.Multiline = True
        Me.TLatestNews.Name = "TLatestNews"
        Me.TLatestNews.ReadOnly = True
        Me.TLatestNews.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TLatestNews.Size = New System.Drawing.Size(484, 55)
        Me.TLatestNews.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(39, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(594, 73)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = resources.GetString("Label3.Text")
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.00001!))
        Me.TableLayoutPanel2.Controls.Add(Me.BCredits, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PanelNewVersion, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(10, 283)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(672, 88)
        Me.TableLayoutPanel2.TabIndex = 14
        '
        'BCredits
        '
        Me.BCredits.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.BCredits.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BCredits.Location = New System.Drawing.Point(537, 31)
        Me.BCredits.Margin = New System.Windows.Forms.Padding(4)
        Me.BCredits.Name = "BCredits"
        Me.BCredits.Size = New System.Drawing.Size(118, 53)
        Me.BCredits.TabIndex = 5
        Me.BCredits.Text = "Credits"
        Me.BCredits.UseVisualStyleBackColor = True
        Me.BCredits.Visible = False
        '
        'PanelNewVersion
        '
        Me.PanelNewVersion.Controls.Add(Me.LNewVersion)
        Me.PanelNewVersion.Controls.Add(Me.BNewVersionInfo)
        Me.PanelNewVersion.Location = New System.Drawing.Point(154, 3)
        Me.PanelNewVersion.Name = "PanelNewVersion"
        Me.PanelNewVersion.Padding = New System.Windows.Forms.Padding(5)
        Me.PanelNewVersion.Size = New System.Drawing.Size(440, 76)
        Me.PanelNewVersion.TabIndex = 9
        '
        'LNewVersion
        '
        Me.LNewVersion.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LNewVersion.Location = New System.Drawing.Point(0, 5)
        Me.LNewVersion.Name = "LNewVersion"
        Me.LNewVersion.Size = New System.Drawing.Size(440, 30)
        Me.LNewVersion.TabIndex = 0
        Me.LNewVersion.Text = "LNewVersion"
        Me.LNewVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BNewVersionInfo
        '
        Me.BNewVersionInfo.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BNewVersionInfo.Location = New System.Drawing.Point(137, 38)
        Me.BNewVersionInfo.Name = "BNewVersionInfo"
        Me.BNewVersionInfo.Size = New System.Drawing.Size(165, 29)
        Me.BNewVersionInfo.TabIndex = 1
        Me.BNewVersionInfo.Text = "Show Information"
        Me.BNewVersionInfo.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 300.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LDonator, 2, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(10, 33)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(672, 250)
        Me.TableLayoutPanel1.TabIndex = 13
        '
        'Panel3
        '
        Me.Panel3.AutoSize = True
        Me.Panel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel3.Controls.Add(Me.BSelectGameATS)
        Me.Panel3.Controls.Add(Me.BSelectFoldersATS)
        Me.Panel3.Location = New System.Drawing.Point(33, 28)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(150, 90)
        Me.Panel3.TabIndex = 3
        '
        'BSelectGameATS
        '
        Me.BSelectGameATS.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BSelectGameATS.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BSelectGameATS.Location = New System.Drawing.Point(4, 4)
        Me.BSelectGameATS.Margin = New System.Windows.Forms.Padding(4)
        Me.BSelectGameATS.Name = "BSelectGameATS"
        Me.BSelectGameATS.Size = New System.Drawing.Size(142, 43)
        Me.BSelectGameATS.TabIndex = 1
        Me.BSelectGameATS.Text = "ATS"
        Me.BSelectGameATS.UseVisualStyleBackColor = False
        '
        'BSelectFoldersATS
        '
        Me.BSelectFoldersATS.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.BSelectFoldersATS.Location = New System.Drawing.Point(4, 55)
        Me.BSelectFoldersATS.Margin = New System.Windows.Forms.Padding(4)
        Me.BSelectFoldersATS.Name = "BSelectFoldersATS"
        Me.BSelectFoldersATS.Size = New System.Drawing.Size(142, 31)
        Me.BSelectFoldersATS.TabIndex = 3
        Me.BSelectFoldersATS.Text = "Select Folders"
        Me.ToolTip1.SetToolTip(Me.BSelectFoldersATS, "Select the ATS Game, Data or Base folders")
        Me.BSelectFoldersATS.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.AutoSize = True
        Me.Panel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel4.Controls.Add(Me.BSelectFoldersETS2)
        Me.Panel4.Controls.Add(Me.BSelectGameETS2)
        Me.Panel4.Location = New System.Drawing.Point(489, 28)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(150, 90)
        Me.Panel4.TabIndex = 4
        '
        'BSelectFoldersETS2
        '
        Me.BSelectFoldersETS2.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.BSelectFoldersETS2.Location = New System.Drawing.Point(4, 55)
        Me.BSelectFoldersETS2.Margin = New System.Windows.Forms.Padding(4)
        Me.BSelectFoldersETS2.Name = "BSelectFoldersETS2"
        Me.BSelectFoldersETS2.Size = New System.Drawing.Size(142, 31)
        Me.BSelectFoldersETS2.TabIndex = 4
        Me.BSelectFoldersETS2.Text = "Select Folders"
        Me.ToolTip1.SetToolTip(Me.BSelectFoldersETS2, "Select the ETS2 Game, Data or Base folders")
        Me.BSelectFoldersETS2.UseVisualStyleBackColor = True
        '
        'BSelectGameETS2
        '
        Me.BSelectGameETS2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BSelectGameETS2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BSelectGameETS2.Location = New System.Drawing.Point(4, 4)
        Me.BSelectGameETS2.Margin = New System.Windows.Forms.Padding(4)
        Me.BSelectGameETS2.Name = "BSelectGameETS2"
        Me.BSelectGameETS2.Size = New System.Drawing.Size(142, 43)
        Me.BSelectGameETS2.TabIndex = 2
        Me.BSelectGameETS2.Text = "ETS2"
        Me.BSelectGameETS2.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BDonator)
        Me.Panel1.Controls.Add(Me.BDonate)
        Me.Panel1.Controls.Add(Me.ChAutoCheckForUpdates)
        Me.Panel1.Controls.Add(Me.BReleaseInfo)
        Me.Panel1.Location = New System.Drawing.Point(189, 28)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(294, 216)
        Me.Panel1.TabIndex = 5
        '
        'BDonator
        '
        Me.BDonator.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.BDonator.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BDonator.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BDonator.Location = New System.Drawing.Point(141, 136)
        Me.BDonator.Margin = New System.Windows.Forms.Padding(4)
        Me.BDonator.Name = "BDonator"
        Me.BDonator.Size = New System.Drawing.Size(128, 53)
        Me.BDonator.TabIndex = 5
        Me.BDonator.Text = "Made a donation? Click here!"
        Me.BDonator.UseVisualStyleBackColor = False
        Me.BDonator.Visible = False
        '
        'BDonate
        '
        Me.BDonate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BDonate.BackColor = System.Drawing.Color.Yellow
        Me.BDonate.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BDonate.Location = New System.Drawing.Point(30, 4)
        Me.BDonate.Margin = New System.Windows.Forms.Padding(4)
        Me.BDonate.Name = "BDonate"
        Me.BDonate.Size = New System.Drawing.Size(239, 124)
        Me.BDonate.TabIndex = 2
        Me.BDonate.Text = "I update BEM when I want to work on it. Updates will not be regular (if/when ther" &
    "e are updates)."
        Me.BDonate.UseVisualStyleBackColor = False
        '
        'ChAutoCheckForUpdates
        '
        Me.ChAutoCheckForUpdates.AutoSize = True
        Me.ChAutoCheckForUpdates.Location = New System.Drawing.Point(30, 194)
        Me.ChAutoCheckForUpdates.Name = "ChAutoCheckForUpdates"
        Me.ChAutoCheckForUpdates.Size = New System.Drawing.Size(311, 27)
        Me.ChAutoCheckForUpdates.TabIndex = 0
        Me.ChAutoCheckForUpdates.Text = "Automatically check for updates"
        Me.ChAutoCheckForUpdates.UseVisualStyleBackColor = True
        '
        'BReleaseInfo
        '
        Me.BReleaseInfo.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.BReleaseInfo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BReleaseInfo.Location = New System.Drawing.Point(30, 136)
        Me.BReleaseInfo.Margin = New System.Windows.Forms.Padding(4)
        Me.BReleaseInfo.Name = "BReleaseInfo"
        Me.BReleaseInfo.Size = New System.Drawing.Size(110, 53)
        Me.BReleaseInfo.TabIndex = 4
        Me.BReleaseInfo.Text = "Release Information"
        Me.BReleaseInfo.UseVisualStyleBackColor = True
        '
        'LDonator
        '
        Me.LDonator.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LDonator.Location = New System.Drawing.Point(189, 0)
        Me.LDonator.Name = "LDonator"
        Me.LDonator.Size = New System.Drawing.Size(294, 25)
        Me.LDonator.TabIndex = 6
        Me.LDonator.Text = "Thanks for your support!"
        Me.LDonator.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LDonator.Visible = False
        '
        'LinkMoreInfo
        '
        Me.LinkMoreInfo.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LinkMoreInfo.Location = New System.Drawing.Point(115, 547)
        Me.LinkMoreInfo.Name = "LinkMoreInfo"
        Me.LinkMoreInfo.Size = New System.Drawing.Size(457, 30)
        Me.LinkMoreInfo.TabIndex = 1
        Me.LinkMoreInfo.TabStop = True
        Me.LinkMoreInfo.Text = "Click here to order the PRO edition or get the latest news"
        Me.LinkMoreInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LinkMoreInfo.Visible = False
        '
        'LWin32Warning
        '
        Me.LWin32Warning.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LWin32Warning.BackColor = System.Drawing.Color.Yellow
        Me.LWin32Warning.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LWin32Warning.Location = New System.Drawing.Point(47, 514)
        Me.LWin32Warning.Name = "LWin32Warning"
        Me.LWin32Warning.Size = New System.Drawing.Size(598, 28)
        Me.LWin32Warning.TabIndex = 0
        Me.LWin32Warning.Text = "Warning: Windows 32bits is not officially supported."
        Me.LWin32Warning.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolTip1
        '
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Panel5, 1, 1)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(12, 12)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 3
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 32.28656!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 67.71345!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(742, 642)
        Me.TableLayoutPanel4.TabIndex = 2
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.GroupGameChooser)
        Me.Panel5.Location = New System.Drawing.Point(15, 12)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel5.Size = New System.Drawing.Size(712, 607)
        Me.Panel5.TabIndex = 2
        '
        'MyControlGameChooser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(11.0!, 23.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(766, 656)
        Me.Name = "MyControlGameChooser"
        Me.Padding = New System.Windows.Forms.Padding(12)
        Me.Size = New System.Drawing.Size(766, 666)
        Me.GroupGameChooser.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.PanelNewVersion.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupGameChooser As GroupBox
    Friend WithEvents BSelectGameETS2 As Button
    Friend WithEvents BSelectGameATS As Button
    Friend WithEvents BDonate As Button
    Friend WithEvents LinkMoreInfo As LinkLabel
    Friend WithEvents BReleaseInfo As Button
    Friend WithEvents Panel3 As Panel
    Friend WithEvents BSelectFoldersATS As Button
    Friend WithEvents Panel4 As Panel
    Friend WithEvents BSelectFoldersETS2 As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents PanelNewVersion As Panel
    Friend WithEvents LNewVersion As Label
    Friend WithEvents BNewVersionInfo As Button
    Friend WithEvents ChAutoCheckForUpdates As CheckBox
    Friend WithEvents TLatestNews As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents LWin32Warning As Label
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents BCredits As Button
    Friend WithEvents LDonator As Label
    Friend WithEvents BDonator As Button
End Class
