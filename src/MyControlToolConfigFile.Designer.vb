<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MyControlToolConfigFile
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Num_g_traffic = New System.Windows.Forms.NumericUpDown()
        Me.Ch_g_save_indicator = New System.Windows.Forms.CheckBox()
        Me.BSave = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Ch_g_pedestrian = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.Num_g_traffic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.MinimumSize = New System.Drawing.Size(717, 558)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 74.99999!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(717, 558)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Ch_g_pedestrian)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Num_g_traffic)
        Me.Panel1.Controls.Add(Me.Ch_g_save_indicator)
        Me.Panel1.Controls.Add(Me.BSave)
        Me.Panel1.Location = New System.Drawing.Point(190, 67)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(336, 293)
        Me.Panel1.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(92, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(184, 18)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Traffic quantity (default: 1)"
        '
        'Num_g_traffic
        '
        Me.Num_g_traffic.Location = New System.Drawing.Point(18, 82)
        Me.Num_g_traffic.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.Num_g_traffic.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Num_g_traffic.Name = "Num_g_traffic"
        Me.Num_g_traffic.Size = New System.Drawing.Size(68, 26)
        Me.Num_g_traffic.TabIndex = 6
        Me.Num_g_traffic.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Ch_g_save_indicator
        '
        Me.Ch_g_save_indicator.AutoSize = True
        Me.Ch_g_save_indicator.Location = New System.Drawing.Point(18, 22)
        Me.Ch_g_save_indicator.Name = "Ch_g_save_indicator"
        Me.Ch_g_save_indicator.Size = New System.Drawing.Size(169, 22)
        Me.Ch_g_save_indicator.TabIndex = 1
        Me.Ch_g_save_indicator.Text = "Show Save Indicator"
        Me.ToolTip1.SetToolTip(Me.Ch_g_save_indicator, "Show or hide the indicator that appears" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when the game is automatically saved" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when playing the ga" &
        "me.")
        Me.Ch_g_save_indicator.UseVisualStyleBackColor = True
        '
        'BSave
        '
        Me.BSave.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.BSave.Location = New System.Drawing.Point(94, 232)
        Me.BSave.Margin = New System.Windows.Forms.Padding(5)
        Me.BSave.Name = "BSave"
        Me.BSave.Size = New System.Drawing.Size(148, 49)
        Me.BSave.TabIndex = 0
        Me.BSave.Text = "Save"
        Me.BSave.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 25000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'Ch_g_pedestrian
        '
        Me.Ch_g_pedestrian.AutoSize = True
        Me.Ch_g_pedestrian.Location = New System.Drawing.Point(18, 50)
        Me.Ch_g_pedestrian.Name = "Ch_g_pedestrian"
        Me.Ch_g_pedestrian.Size = New System.Drawing.Size(162, 22)
        Me.Ch_g_pedestrian.TabIndex = 8
        Me.Ch_g_pedestrian.Text = "Enable pedestrians"
        Me.Ch_g_pedestrian.UseVisualStyleBackColor = True
        '
        'MyControlToolConfigFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "MyControlToolConfigFile"
        Me.Size = New System.Drawing.Size(717, 558)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.Num_g_traffic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents BSave As Button
    Friend WithEvents Ch_g_save_indicator As CheckBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label3 As Label
    Friend WithEvents Num_g_traffic As NumericUpDown
    Friend WithEvents Ch_g_pedestrian As CheckBox
End Class
