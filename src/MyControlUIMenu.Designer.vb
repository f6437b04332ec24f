<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyControlUIMenu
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BEditSourceFiles = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.BAdviserMap = New System.Windows.Forms.Button()
        Me.BRouteAdvisor = New System.Windows.Forms.Button()
        Me.BPackMod = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(503, 443)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.BEditSourceFiles)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 365)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(166, 75)
        Me.Panel2.TabIndex = 6
        '
        'BEditSourceFiles
        '
        Me.BEditSourceFiles.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.BEditSourceFiles.Location = New System.Drawing.Point(0, 47)
        Me.BEditSourceFiles.Name = "BEditSourceFiles"
        Me.BEditSourceFiles.Size = New System.Drawing.Size(140, 25)
        Me.BEditSourceFiles.TabIndex = 4
        Me.BEditSourceFiles.Text = "Edit Source"
        Me.ToolTip1.SetToolTip(Me.BEditSourceFiles, "(For modders) Modify the files used to create the mod.")
        Me.BEditSourceFiles.UseVisualStyleBackColor = True
        Me.BEditSourceFiles.Visible = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.BAdviserMap, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.BRouteAdvisor, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.BPackMod, 0, 2)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(175, 47)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(152, 180)
        Me.TableLayoutPanel2.TabIndex = 5
        '
        'BAdviserMap
        '
        Me.BAdviserMap.Location = New System.Drawing.Point(5, 64)
        Me.BAdviserMap.Margin = New System.Windows.Forms.Padding(5)
        Me.BAdviserMap.Name = "BAdviserMap"
        Me.BAdviserMap.Size = New System.Drawing.Size(140, 49)
        Me.BAdviserMap.TabIndex = 4
        Me.BAdviserMap.Text = "Adviser Map"
        Me.ToolTip1.SetToolTip(Me.BAdviserMap, "Prepare the mod for the game.")
        Me.BAdviserMap.UseVisualStyleBackColor = True
        '
        'BRouteAdvisor
        '
        Me.BRouteAdvisor.Location = New System.Drawing.Point(5, 5)
        Me.BRouteAdvisor.Margin = New System.Windows.Forms.Padding(5)
        Me.BRouteAdvisor.Name = "BRouteAdvisor"
        Me.BRouteAdvisor.Size = New System.Drawing.Size(140, 49)
        Me.BRouteAdvisor.TabIndex = 0
        Me.BRouteAdvisor.Text = "Route Adviser"
        Me.ToolTip1.SetToolTip(Me.BRouteAdvisor, "Modify the position of the route advisor.")
        Me.BRouteAdvisor.UseVisualStyleBackColor = True
        '
        'BPackMod
        '
        Me.BPackMod.Location = New System.Drawing.Point(5, 124)
        Me.BPackMod.Margin = New System.Windows.Forms.Padding(5)
        Me.BPackMod.Name = "BPackMod"
        Me.BPackMod.Size = New System.Drawing.Size(140, 49)
        Me.BPackMod.TabIndex = 1
        Me.BPackMod.Text = "Pack Mod"
        Me.ToolTip1.SetToolTip(Me.BPackMod, "Create the mod and send it to the game")
        Me.BPackMod.UseVisualStyleBackColor = True
        '
        'MyControlUIMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "MyControlUIMenu"
        Me.Size = New System.Drawing.Size(503, 443)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BRouteAdvisor As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BPackMod As System.Windows.Forms.Button
    Friend WithEvents BAdviserMap As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents BEditSourceFiles As Button
End Class
