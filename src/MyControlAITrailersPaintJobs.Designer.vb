<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyControlAITrailersPaintJobs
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
        Me.FlowTrailers = New System.Windows.Forms.FlowLayoutPanel()
        Me.BAddTrailer = New System.Windows.Forms.Button()
        Me.BSave = New System.Windows.Forms.Button()
        Me.PanelModInfoPadding = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelMiddle = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BEditSourceFiles = New System.Windows.Forms.Button()
        Me.BPackMod = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.PanelMiddle.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'FlowTrailers
        '
        Me.FlowTrailers.AutoScroll = True
        Me.FlowTrailers.BackColor = System.Drawing.Color.Gray
        Me.FlowTrailers.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowTrailers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowTrailers.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowTrailers.Location = New System.Drawing.Point(10, 10)
        Me.FlowTrailers.Name = "FlowTrailers"
        Me.FlowTrailers.Size = New System.Drawing.Size(860, 384)
        Me.FlowTrailers.TabIndex = 0
        '
        'BAddTrailer
        '
        Me.BAddTrailer.Location = New System.Drawing.Point(10, 3)
        Me.BAddTrailer.Name = "BAddTrailer"
        Me.BAddTrailer.Size = New System.Drawing.Size(110, 32)
        Me.BAddTrailer.TabIndex = 1
        Me.BAddTrailer.Text = "Add Trailer"
        Me.BAddTrailer.UseVisualStyleBackColor = True
        '
        'BSave
        '
        Me.BSave.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.BSave.BackColor = System.Drawing.Color.Yellow
        Me.BSave.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BSave.Location = New System.Drawing.Point(379, 2)
        Me.BSave.Name = "BSave"
        Me.BSave.Size = New System.Drawing.Size(140, 26)
        Me.BSave.TabIndex = 16
        Me.BSave.Text = "&Save"
        Me.BSave.UseVisualStyleBackColor = False
        '
        'PanelModInfoPadding
        '
        Me.PanelModInfoPadding.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelModInfoPadding.Location = New System.Drawing.Point(0, 0)
        Me.PanelModInfoPadding.Name = "PanelModInfoPadding"
        Me.PanelModInfoPadding.Size = New System.Drawing.Size(996, 41)
        Me.PanelModInfoPadding.TabIndex = 17
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 90.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PanelMiddle, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 41)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(996, 548)
        Me.TableLayoutPanel1.TabIndex = 18
        '
        'PanelMiddle
        '
        Me.PanelMiddle.Controls.Add(Me.Panel4)
        Me.PanelMiddle.Controls.Add(Me.Panel3)
        Me.PanelMiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMiddle.Location = New System.Drawing.Point(52, 23)
        Me.PanelMiddle.Name = "PanelMiddle"
        Me.PanelMiddle.Padding = New System.Windows.Forms.Padding(5)
        Me.PanelMiddle.Size = New System.Drawing.Size(890, 452)
        Me.PanelMiddle.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.FlowTrailers)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(5, 43)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel4.Size = New System.Drawing.Size(880, 404)
        Me.Panel4.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.BAddTrailer)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(5, 5)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(880, 38)
        Me.Panel3.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.BEditSourceFiles)
        Me.Panel2.Controls.Add(Me.BPackMod)
        Me.Panel2.Controls.Add(Me.BSave)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(52, 481)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(890, 64)
        Me.Panel2.TabIndex = 1
        '
        'BEditSourceFiles
        '
        Me.BEditSourceFiles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BEditSourceFiles.Location = New System.Drawing.Point(15, 34)
        Me.BEditSourceFiles.Name = "BEditSourceFiles"
        Me.BEditSourceFiles.Size = New System.Drawing.Size(140, 25)
        Me.BEditSourceFiles.TabIndex = 18
        Me.BEditSourceFiles.Text = "Edit Source"
        Me.BEditSourceFiles.UseVisualStyleBackColor = True
        '
        'BPackMod
        '
        Me.BPackMod.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.BPackMod.Location = New System.Drawing.Point(379, 34)
        Me.BPackMod.Margin = New System.Windows.Forms.Padding(5)
        Me.BPackMod.Name = "BPackMod"
        Me.BPackMod.Size = New System.Drawing.Size(140, 25)
        Me.BPackMod.TabIndex = 17
        Me.BPackMod.Text = "Pack Mod"
        Me.BPackMod.UseVisualStyleBackColor = True
        '
        'MyControlAITrailersPaintJobs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.PanelModInfoPadding)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(995, 589)
        Me.Name = "MyControlAITrailersPaintJobs"
        Me.Size = New System.Drawing.Size(996, 589)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.PanelMiddle.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FlowTrailers As FlowLayoutPanel
    Friend WithEvents BAddTrailer As Button
    Friend WithEvents BSave As Button
    Friend WithEvents PanelModInfoPadding As Panel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents PanelMiddle As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents BPackMod As Button
    Friend WithEvents BEditSourceFiles As Button
End Class
