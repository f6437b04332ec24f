<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyControlUIPack
    Inherits System.Windows.Forms.UserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur de composants Windows
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur de composants Windows
    'Elle peut être modifiée à l'aide du Concepteur de composants Windows.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.BPackMod = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ChIncludeRouteAdviserLocation = New System.Windows.Forms.CheckBox()
        Me.ChIncludeRouteAdviserMap = New System.Windows.Forms.CheckBox()
        Me.PanelModInfoPadding = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BPackMod
        '
        Me.BPackMod.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.BPackMod.Location = New System.Drawing.Point(70, 108)
        Me.BPackMod.Margin = New System.Windows.Forms.Padding(5)
        Me.BPackMod.Name = "BPackMod"
        Me.BPackMod.Size = New System.Drawing.Size(140, 49)
        Me.BPackMod.TabIndex = 2
        Me.BPackMod.Text = "Pack Mod"
        Me.ToolTip1.SetToolTip(Me.BPackMod, "Create the mod and send it to the game")
        Me.BPackMod.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.00001!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 41)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.66666!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(828, 396)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.BPackMod)
        Me.Panel1.Location = New System.Drawing.Point(274, 79)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(279, 162)
        Me.Panel1.TabIndex = 3
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ChIncludeRouteAdviserLocation)
        Me.GroupBox1.Controls.Add(Me.ChIncludeRouteAdviserMap)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(273, 89)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select what to include in the mod"
        '
        'ChIncludeRouteAdviserLocation
        '
        Me.ChIncludeRouteAdviserLocation.AutoSize = True
        Me.ChIncludeRouteAdviserLocation.Location = New System.Drawing.Point(6, 25)
        Me.ChIncludeRouteAdviserLocation.Name = "ChIncludeRouteAdviserLocation"
        Me.ChIncludeRouteAdviserLocation.Size = New System.Drawing.Size(188, 22)
        Me.ChIncludeRouteAdviserLocation.TabIndex = 3
        Me.ChIncludeRouteAdviserLocation.Text = "Route Adviser Location"
        Me.ChIncludeRouteAdviserLocation.UseVisualStyleBackColor = True
        '
        'ChIncludeRouteAdviserMap
        '
        Me.ChIncludeRouteAdviserMap.AutoSize = True
        Me.ChIncludeRouteAdviserMap.Location = New System.Drawing.Point(6, 53)
        Me.ChIncludeRouteAdviserMap.Name = "ChIncludeRouteAdviserMap"
        Me.ChIncludeRouteAdviserMap.Size = New System.Drawing.Size(217, 22)
        Me.ChIncludeRouteAdviserMap.TabIndex = 4
        Me.ChIncludeRouteAdviserMap.Text = "Route Adviser Map Options"
        Me.ChIncludeRouteAdviserMap.UseVisualStyleBackColor = True
        '
        'PanelModInfoPadding
        '
        Me.PanelModInfoPadding.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelModInfoPadding.Location = New System.Drawing.Point(0, 0)
        Me.PanelModInfoPadding.Name = "PanelModInfoPadding"
        Me.PanelModInfoPadding.Size = New System.Drawing.Size(828, 41)
        Me.PanelModInfoPadding.TabIndex = 8
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 25000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'MyControlUIPack
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.PanelModInfoPadding)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(800, 400)
        Me.Name = "MyControlUIPack"
        Me.Size = New System.Drawing.Size(828, 437)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BPackMod As Button
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents ChIncludeRouteAdviserLocation As CheckBox
    Friend WithEvents ChIncludeRouteAdviserMap As CheckBox
    Friend WithEvents PanelModInfoPadding As Panel
    Friend WithEvents ToolTip1 As ToolTip
End Class
