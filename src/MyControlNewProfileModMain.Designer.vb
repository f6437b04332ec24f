<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyControlNewProfileModMain
    Inherits System.Windows.Forms.UserControl

    'UserControl monitrava o dispose para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'ObservaчŃo: o procedimento a seguir • exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'NŃo o modifique usando o editor de cѓdigo.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MyControlNewProfileModMain))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TMoney = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboLevels = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BSave = New System.Windows.Forms.Button()
        Me.BEditSourceFiles = New System.Windows.Forms.Button()
        Me.BPackMod = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PanelModInfoPadding = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 41)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(800, 522)
        Me.TableLayoutPanel1.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TMoney)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.ComboLevels)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(177, 162)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(445, 287)
        Me.Panel1.TabIndex = 0
        '
        'TMoney
        '
        Me.TMoney.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TMoney.Location = New System.Drawing.Point(252, 73)
        Me.TMoney.Name = "TMoney"
        Me.TMoney.Size = New System.Drawing.Size(179, 26)
        Me.TMoney.TabIndex = 10
        Me.TMoney.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 18)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Starting Money"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 18)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Starting Level"
        '
        'ComboLevels
        '
        Me.ComboLevels.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboLevels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLevels.FormattingEnabled = True
        Me.ComboLevels.Location = New System.Drawing.Point(252, 41)
        Me.ComboLevels.Name = "ComboLevels"
        Me.ComboLevels.Size = New System.Drawing.Size(179, 26)
        Me.ComboLevels.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(177, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(445, 159)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = resources.GetString("Label4.Text")
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.BSave)
        Me.Panel2.Controls.Add(Me.BEditSourceFiles)
        Me.Panel2.Controls.Add(Me.BPackMod)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(177, 455)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(445, 64)
        Me.Panel2.TabIndex = 3
        '
        'BSave
        '
        Me.BSave.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.BSave.BackColor = System.Drawing.Color.Yellow
        Me.BSave.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BSave.Location = New System.Drawing.Point(145, 4)
        Me.BSave.Name = "BSave"
        Me.BSave.Size = New System.Drawing.Size(140, 26)
        Me.BSave.TabIndex = 16
        Me.BSave.Text = "&Save"
        Me.BSave.UseVisualStyleBackColor = False
        '
        'BEditSourceFiles
        '
        Me.BEditSourceFiles.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.BEditSourceFiles.Location = New System.Drawing.Point(3, 36)
        Me.BEditSourceFiles.Name = "BEditSourceFiles"
        Me.BEditSourceFiles.Size = New System.Drawing.Size(115, 25)
        Me.BEditSourceFiles.TabIndex = 4
        Me.BEditSourceFiles.Text = "Edit Source"
        Me.ToolTip1.SetToolTip(Me.BEditSourceFiles, "(For modders) Modify the files used to create the mod.")
        Me.BEditSourceFiles.UseVisualStyleBackColor = True
        Me.BEditSourceFiles.Visible = False
        '
        'BPackMod
        '
        Me.BPackMod.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.BPackMod.Location = New System.Drawing.Point(145, 36)
        Me.BPackMod.Name = "BPackMod"
        Me.BPackMod.Size = New System.Drawing.Size(140, 25)
        Me.BPackMod.TabIndex = 3
        Me.BPackMod.Text = "Pack Mod"
        Me.ToolTip1.SetToolTip(Me.BPackMod, "Create the mod and send it to the game")
        Me.BPackMod.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 25000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'PanelModInfoPadding
        '
        Me.PanelModInfoPadding.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelModInfoPadding.Location = New System.Drawing.Point(0, 0)
        Me.PanelModInfoPadding.Name = "PanelModInfoPadding"
        Me.PanelModInfoPadding.Size = New System.Drawing.Size(800, 41)
        Me.PanelModInfoPadding.TabIndex = 6
        '
        'MyControlNewProfileModMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.PanelModInfoPadding)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(800, 418)
        Me.Name = "MyControlNewProfileModMain"
        Me.Size = New System.Drawing.Size(800, 563)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents BPackMod As Button
    Friend WithEvents ComboLevels As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TMoney As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BSave As System.Windows.Forms.Button
    Friend WithEvents BEditSourceFiles As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PanelModInfoPadding As System.Windows.Forms.Panel
End Class
