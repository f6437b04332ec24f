<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyControlModDriverPackModSelector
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
        components = New ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MyControlModDriverPackModSelector))
        Label1 = New Label()
        ComboMods = New ComboBox()
        TableLayoutPanel1 = New TableLayoutPanel()
        Panel1 = New Panel()
        TAuthor = New TextBox()
        Label3 = New Label()
        LGame = New Label()
        Label2 = New Label()
        BPackMod = New Button()
        Panel2 = New Panel()
        Label4 = New Label()
        ToolTip1 = New ToolTip(components)
        ChAddMissingDrivers = New CheckBox()
        TableLayoutPanel1.SuspendLayout()
        Panel1.SuspendLayout()
        Panel2.SuspendLayout()
        SuspendLayout()
        ' 
        ' label1
        ' 
        Label1.AutoSize = True
        Label1.Location = New Point(6, 78)
        Label1.Name = "Label1"
        Label1.Size = New Size(150, 18)
        Label1.TabIndex = 0
        Label1.Text = "Drivers Mod to Pack"
        ' 
        ' comboMods
        ' 
        ComboMods.DropDownStyle = ComboBoxStyle.DropDownList
        ComboMods.Font = New Font("Arial", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ComboMods.FormattingEnabled = True
        ComboMods.Location = New Point(171, 75)
        ComboMods.Name = "ComboMods"
        ComboMods.Size = New Size(260, 25)
        ComboMods.Sorted = True
        ComboMods.TabIndex = 2
        ' 
        ' TableLayoutPanel1
        ' 
        TableLayoutPanel1.ColumnCount = 3
        TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50F))
        TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle())
        TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50F))
        TableLayoutPanel1.Controls.Add(Panel1, 1, 1)
        TableLayoutPanel1.Controls.Add(Panel2, 1, 2)
        TableLayoutPanel1.Dock = DockStyle.Fill
        TableLayoutPanel1.Location = New Point(0, 0)
        TableLayoutPanel1.Name = "TableLayoutPanel1"
        TableLayoutPanel1.RowCount = 3
        TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 25F))
        TableLayoutPanel1.RowStyles.Add(New RowStyle())
        TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 75F))
        TableLayoutPanel1.Size = New Size(679, 361)
        TableLayoutPanel1.TabIndex = 3
        ' 
        ' Panel1
        ' 
        Panel1.Controls.Add(ChAddMissingDrivers)
        Panel1.Controls.Add(TAuthor)
        Panel1.Controls.Add(Label3)
        Panel1.Controls.Add(LGame)
        Panel1.Controls.Add(Label2)
        Panel1.Controls.Add(BPackMod)
        Panel1.Controls.Add(Label1)
        Panel1.Controls.Add(ComboMods)
        Panel1.Location = New Point(115, 46)
        Panel1.Name = "Panel1"
        Panel1.Size = New Size(448, 181)
        Panel1.TabIndex = 0
        ' 
        ' TAuthor
        ' 
        TAuthor.Location = New Point(171, 7)
        TAuthor.Name = "TAuthor"
        TAuthor.Size = New Size(181, 26)
        TAuthor.TabIndex = 8
        TAuthor.Visible = False
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Location = New Point(6, 10)
        Label3.Name = "Label3"
        Label3.Size = New Size(87, 18)
        Label3.TabIndex = 7
        Label3.Text = "Mod Author"
        Label3.Visible = False
        ' 
        ' LGame
        ' 
        LGame.AutoSize = True
        LGame.Location = New Point(168, 46)
        LGame.Name = "LGame"
        LGame.Size = New Size(60, 18)
        LGame.TabIndex = 5
        LGame.Text = "LGame"
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Location = New Point(6, 46)
        Label2.Name = "Label2"
        Label2.Size = New Size(115, 18)
        Label2.TabIndex = 4
        Label2.Text = "Drivers Mod for"
        ' 
        ' BPackMod
        ' 
        BPackMod.Location = New Point(171, 153)
        BPackMod.Name = "BPackMod"
        BPackMod.Size = New Size(120, 25)
        BPackMod.TabIndex = 3
        BPackMod.Text = "Pack Mod"
        ToolTip1.SetToolTip(BPackMod, "Create the mod and send it to the game")
        BPackMod.UseVisualStyleBackColor = True
        ' 
        ' Panel2
        ' 
        Panel2.Controls.Add(Label4)
        Panel2.Dock = DockStyle.Fill
        Panel2.Location = New Point(115, 233)
        Panel2.Name = "Panel2"
        Panel2.Size = New Size(448, 125)
        Panel2.TabIndex = 1
        ' 
        ' Label4
        ' 
        Label4.Dock = DockStyle.Top
        Label4.Location = New Point(0, 0)
        Label4.Name = "Label4"
        Label4.Size = New Size(448, 79)
        Label4.TabIndex = 0
        Label4.Text = "Make sure to activate the mod before choosing your photo when you create a driver for yourself. Once activated, find your photo and select it."
        ' 
        ' ChAddMissingDrivers
        ' 
        ChAddMissingDrivers.AutoSize = True
        ChAddMissingDrivers.Location = New Point(171, 106)
        ChAddMissingDrivers.Name = "ChAddMissingDrivers"
        ChAddMissingDrivers.Size = New Size(165, 22)
        ChAddMissingDrivers.TabIndex = 9
        ChAddMissingDrivers.Text = "Add missing drivers"
        ToolTip1.SetToolTip(ChAddMissingDrivers, resources.GetString("ChAddMissingDrivers.ToolTip"))
        ChAddMissingDrivers.UseVisualStyleBackColor = True
        ' 
        ' MyControlModDriverPackModSelector
        ' 
        AutoScaleDimensions = New SizeF(9F, 18F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(TableLayoutPanel1)
        DoubleBuffered = True
        Font = New Font("Arial", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Margin = New Padding(4)
        MinimumSize = New Size(679, 361)
        Name = "MyControlModDriverPackModSelector"
        Size = New Size(679, 361)
        TableLayoutPanel1.ResumeLayout(False)
        Panel1.ResumeLayout(False)
        Panel1.PerformLayout()
        Panel2.ResumeLayout(False)
        ResumeLayout(False)
    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents ComboMods As ComboBox
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents BPackMod As Button
    Friend WithEvents LGame As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents TAuthor As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ChAddMissingDrivers As CheckBox
End Class
