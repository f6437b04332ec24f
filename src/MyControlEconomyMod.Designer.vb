<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyControlEconomyMod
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.FlowData = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.BSave = New System.Windows.Forms.Button()
        Me.BEditSourceFiles = New System.Windows.Forms.Button()
        Me.BPackMod = New System.Windows.Forms.Button()
        Me.PanelModInfoPadding = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.BRestoreDefaultValues = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 41)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(897, 459)
        Me.TableLayoutPanel1.TabIndex = 5
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(92, 23)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel1.Size = New System.Drawing.Size(711, 363)
        Me.Panel1.TabIndex = 0
        '
        'FlowData
        '
        Me.FlowData.AutoScroll = True
        Me.FlowData.BackColor = System.Drawing.Color.Gray
        Me.FlowData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowData.Location = New System.Drawing.Point(4, 4)
        Me.FlowData.Name = "FlowData"
        Me.FlowData.Size = New System.Drawing.Size(693, 314)
        Me.FlowData.TabIndex = 18
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.BSave)
        Me.Panel3.Controls.Add(Me.BEditSourceFiles)
        Me.Panel3.Controls.Add(Me.BPackMod)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(92, 392)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(711, 64)
        Me.Panel3.TabIndex = 1
        '
        'BSave
        '
        Me.BSave.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.BSave.BackColor = System.Drawing.Color.Yellow
        Me.BSave.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BSave.Location = New System.Drawing.Point(280, 4)
        Me.BSave.Name = "BSave"
        Me.BSave.Size = New System.Drawing.Size(140, 26)
        Me.BSave.TabIndex = 16
        Me.BSave.Text = "&Save"
        Me.BSave.UseVisualStyleBackColor = False
        '
        'BEditSourceFiles
        '
        Me.BEditSourceFiles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BEditSourceFiles.Location = New System.Drawing.Point(3, 39)
        Me.BEditSourceFiles.Name = "BEditSourceFiles"
        Me.BEditSourceFiles.Size = New System.Drawing.Size(140, 25)
        Me.BEditSourceFiles.TabIndex = 4
        Me.BEditSourceFiles.Text = "Edit Source"
        Me.ToolTip1.SetToolTip(Me.BEditSourceFiles, "(For modders) Modify the files used to create the mod.")
        Me.BEditSourceFiles.UseVisualStyleBackColor = True
        '
        'BPackMod
        '
        Me.BPackMod.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.BPackMod.Location = New System.Drawing.Point(280, 36)
        Me.BPackMod.Name = "BPackMod"
        Me.BPackMod.Size = New System.Drawing.Size(140, 25)
        Me.BPackMod.TabIndex = 3
        Me.BPackMod.Text = "Pack Mod"
        Me.ToolTip1.SetToolTip(Me.BPackMod, "Create the mod and send it to the game")
        Me.BPackMod.UseVisualStyleBackColor = True
        '
        'PanelModInfoPadding
        '
        Me.PanelModInfoPadding.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelModInfoPadding.Location = New System.Drawing.Point(0, 0)
        Me.PanelModInfoPadding.Name = "PanelModInfoPadding"
        Me.PanelModInfoPadding.Size = New System.Drawing.Size(897, 41)
        Me.PanelModInfoPadding.TabIndex = 7
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 25000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.BRestoreDefaultValues)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(5, 5)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(701, 31)
        Me.Panel2.TabIndex = 19
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.FlowData)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(5, 36)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(4)
        Me.Panel4.Size = New System.Drawing.Size(701, 322)
        Me.Panel4.TabIndex = 20
        '
        'BRestoreDefaultValues
        '
        Me.BRestoreDefaultValues.Location = New System.Drawing.Point(4, 3)
        Me.BRestoreDefaultValues.Name = "BRestoreDefaultValues"
        Me.BRestoreDefaultValues.Size = New System.Drawing.Size(204, 25)
        Me.BRestoreDefaultValues.TabIndex = 4
        Me.BRestoreDefaultValues.Text = "Reset to Default Values"
        Me.ToolTip1.SetToolTip(Me.BRestoreDefaultValues, "Create the mod and send it to the game")
        Me.BRestoreDefaultValues.UseVisualStyleBackColor = True
        '
        'MyControlEconomyMod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.PanelModInfoPadding)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(800, 500)
        Me.Name = "MyControlEconomyMod"
        Me.Size = New System.Drawing.Size(897, 500)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents BEditSourceFiles As Button
    Friend WithEvents BSave As Button
    Friend WithEvents BPackMod As Button
    Friend WithEvents FlowData As FlowLayoutPanel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents PanelModInfoPadding As Panel
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents BRestoreDefaultValues As Button
End Class
