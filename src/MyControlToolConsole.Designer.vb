<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MyControlToolConsole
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
        Me.ChActivateMiniConsole = New System.Windows.Forms.CheckBox()
        Me.ChActivateConsole = New System.Windows.Forms.CheckBox()
        Me.BSave = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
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
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 74.99999!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(437, 352)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ChActivateMiniConsole)
        Me.Panel1.Controls.Add(Me.ChActivateConsole)
        Me.Panel1.Controls.Add(Me.BSave)
        Me.Panel1.Location = New System.Drawing.Point(64, 31)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(308, 232)
        Me.Panel1.TabIndex = 4
        '
        'ChActivateMiniConsole
        '
        Me.ChActivateMiniConsole.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ChActivateMiniConsole.AutoSize = True
        Me.ChActivateMiniConsole.Location = New System.Drawing.Point(80, 95)
        Me.ChActivateMiniConsole.Name = "ChActivateMiniConsole"
        Me.ChActivateMiniConsole.Size = New System.Drawing.Size(178, 22)
        Me.ChActivateMiniConsole.TabIndex = 2
        Me.ChActivateMiniConsole.Text = "Activate Mini Console"
        Me.ToolTip1.SetToolTip(Me.ChActivateMiniConsole, "The mini-console displays information in the game" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "like what is loaded and error that may occur.")
        Me.ChActivateMiniConsole.UseVisualStyleBackColor = True
        '
        'ChActivateConsole
        '
        Me.ChActivateConsole.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ChActivateConsole.AutoSize = True
        Me.ChActivateConsole.Location = New System.Drawing.Point(80, 58)
        Me.ChActivateConsole.Name = "ChActivateConsole"
        Me.ChActivateConsole.Size = New System.Drawing.Size(145, 22)
        Me.ChActivateConsole.TabIndex = 1
        Me.ChActivateConsole.Text = "Activate Console"
        Me.ToolTip1.SetToolTip(Me.ChActivateConsole, "The console is used in the game to modify" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "some settings and to teleport. Search Google" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "on how to use the conso" &
        "le in ATS or ETS2.")
        Me.ChActivateConsole.UseVisualStyleBackColor = True
        '
        'BSave
        '
        Me.BSave.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.BSave.Location = New System.Drawing.Point(80, 171)
        Me.BSave.Margin = New System.Windows.Forms.Padding(5)
        Me.BSave.Name = "BSave"
        Me.BSave.Size = New System.Drawing.Size(148, 49)
        Me.BSave.TabIndex = 0
        Me.BSave.Text = "Save"
        Me.BSave.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 15000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'MyControlConsole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(427, 318)
        Me.Name = "MyControlConsole"
        Me.Size = New System.Drawing.Size(437, 352)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents BSave As Button
    Friend WithEvents ChActivateMiniConsole As CheckBox
    Friend WithEvents ChActivateConsole As CheckBox
    Friend WithEvents ToolTip1 As ToolTip
End Class
