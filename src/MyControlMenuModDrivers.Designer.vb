<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyControlMenuModDrivers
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MyControlMenuModDrivers))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.BPackMod = New System.Windows.Forms.Button()
        Me.BManageLibraries = New System.Windows.Forms.Button()
        Me.BManageDriverMods = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 12)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(557, 421)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.BPackMod, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.BManageLibraries, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.BManageDriverMods, 0, 1)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(202, 61)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(152, 180)
        Me.TableLayoutPanel2.TabIndex = 5
        '
        'BPackMod
        '
        Me.BPackMod.Location = New System.Drawing.Point(5, 123)
        Me.BPackMod.Margin = New System.Windows.Forms.Padding(5)
        Me.BPackMod.Name = "BPackMod"
        Me.BPackMod.Size = New System.Drawing.Size(140, 49)
        Me.BPackMod.TabIndex = 4
        Me.BPackMod.Text = "Pack Mod"
        Me.ToolTip1.SetToolTip(Me.BPackMod, "Create the mod and send it to the game")
        Me.BPackMod.UseVisualStyleBackColor = True
        '
        'BManageLibraries
        '
        Me.BManageLibraries.Location = New System.Drawing.Point(5, 5)
        Me.BManageLibraries.Margin = New System.Windows.Forms.Padding(5)
        Me.BManageLibraries.Name = "BManageLibraries"
        Me.BManageLibraries.Size = New System.Drawing.Size(140, 49)
        Me.BManageLibraries.TabIndex = 0
        Me.BManageLibraries.Text = "Manage Driver Libraries"
        Me.ToolTip1.SetToolTip(Me.BManageLibraries, "Manage the driver libraries that will be used to create driver mods." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The libraries are shared betw" &
        "een ATS and ETS2.")
        Me.BManageLibraries.UseVisualStyleBackColor = True
        '
        'BManageDriverMods
        '
        Me.BManageDriverMods.Location = New System.Drawing.Point(5, 64)
        Me.BManageDriverMods.Margin = New System.Windows.Forms.Padding(5)
        Me.BManageDriverMods.Name = "BManageDriverMods"
        Me.BManageDriverMods.Size = New System.Drawing.Size(140, 49)
        Me.BManageDriverMods.TabIndex = 2
        Me.BManageDriverMods.Text = "Manage Driver Mods"
        Me.ToolTip1.SetToolTip(Me.BManageDriverMods, resources.GetString("BManageDriverMods.ToolTip"))
        Me.BManageDriverMods.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 25000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'MyControlMenuModDrivers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(243, 263)
        Me.Name = "MyControlMenuModDrivers"
        Me.Padding = New System.Windows.Forms.Padding(12)
        Me.Size = New System.Drawing.Size(581, 445)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents BManageLibraries As Button
    Friend WithEvents BManageDriverMods As Button
    Friend WithEvents BPackMod As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
End Class
