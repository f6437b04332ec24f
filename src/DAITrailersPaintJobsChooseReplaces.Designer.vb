<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DAITrailersPaintJobsChooseReplaces
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DAITrailersPaintJobsChooseReplaces))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LTrailerName = New System.Windows.Forms.Label()
        Me.ListAvailableBaseTrailers = New System.Windows.Forms.ListBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ListReplaces = New System.Windows.Forms.ListBox()
        Me.BAddToReplaces = New System.Windows.Forms.Button()
        Me.BRemoveFromReplaces = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(416, 470)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(219, 40)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(4, 4)
        Me.OK_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(100, 32)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(114, 4)
        Me.Cancel_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(100, 32)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Name:"
        '
        'LTrailerName
        '
        Me.LTrailerName.AutoSize = True
        Me.LTrailerName.Location = New System.Drawing.Point(90, 15)
        Me.LTrailerName.Name = "LTrailerName"
        Me.LTrailerName.Size = New System.Drawing.Size(101, 18)
        Me.LTrailerName.TabIndex = 2
        Me.LTrailerName.Text = "LTrailerName"
        '
        'ListAvailableBaseTrailers
        '
        Me.ListAvailableBaseTrailers.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListAvailableBaseTrailers.FormattingEnabled = True
        Me.ListAvailableBaseTrailers.ItemHeight = 17
        Me.ListAvailableBaseTrailers.Location = New System.Drawing.Point(6, 25)
        Me.ListAvailableBaseTrailers.Name = "ListAvailableBaseTrailers"
        Me.ListAvailableBaseTrailers.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListAvailableBaseTrailers.Size = New System.Drawing.Size(242, 378)
        Me.ListAvailableBaseTrailers.Sorted = True
        Me.ListAvailableBaseTrailers.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.ListAvailableBaseTrailers, "Double-click on a trailer name to view it.")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ListAvailableBaseTrailers)
        Me.GroupBox1.Location = New System.Drawing.Point(386, 47)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(254, 414)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Available game trailers"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ListReplaces)
        Me.GroupBox2.Location = New System.Drawing.Point(25, 47)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(254, 414)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Replaces these trailers"
        '
        'ListReplaces
        '
        Me.ListReplaces.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListReplaces.FormattingEnabled = True
        Me.ListReplaces.ItemHeight = 17
        Me.ListReplaces.Location = New System.Drawing.Point(6, 25)
        Me.ListReplaces.Name = "ListReplaces"
        Me.ListReplaces.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListReplaces.Size = New System.Drawing.Size(242, 378)
        Me.ListReplaces.Sorted = True
        Me.ListReplaces.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.ListReplaces, "Double-click on a trailer name to view it.")
        '
        'BAddToReplaces
        '
        Me.BAddToReplaces.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BAddToReplaces.Location = New System.Drawing.Point(285, 72)
        Me.BAddToReplaces.Name = "BAddToReplaces"
        Me.BAddToReplaces.Size = New System.Drawing.Size(95, 30)
        Me.BAddToReplaces.TabIndex = 6
        Me.BAddToReplaces.Text = "<---"
        Me.ToolTip1.SetToolTip(Me.BAddToReplaces, "Click this button to add the selected" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "available trailer to the replacement list.")
        Me.BAddToReplaces.UseVisualStyleBackColor = True
        '
        'BRemoveFromReplaces
        '
        Me.BRemoveFromReplaces.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BRemoveFromReplaces.Location = New System.Drawing.Point(285, 108)
        Me.BRemoveFromReplaces.Name = "BRemoveFromReplaces"
        Me.BRemoveFromReplaces.Size = New System.Drawing.Size(95, 30)
        Me.BRemoveFromReplaces.TabIndex = 7
        Me.BRemoveFromReplaces.Text = "-->"
        Me.ToolTip1.SetToolTip(Me.BRemoveFromReplaces, "Click this button to remove the selected" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "replacement trailer.")
        Me.BRemoveFromReplaces.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 25000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'DAITrailersPaintJobsChooseReplaces
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(652, 527)
        Me.Controls.Add(Me.BRemoveFromReplaces)
        Me.Controls.Add(Me.BAddToReplaces)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LTrailerName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DAITrailersPaintJobsChooseReplaces"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select the trailers that this trailer replaces"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents LTrailerName As Windows.Forms.Label
    Friend WithEvents ListAvailableBaseTrailers As Windows.Forms.ListBox
    Friend WithEvents GroupBox1 As Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As Windows.Forms.GroupBox
    Friend WithEvents ListReplaces As Windows.Forms.ListBox
    Friend WithEvents BAddToReplaces As Windows.Forms.Button
    Friend WithEvents BRemoveFromReplaces As Windows.Forms.Button
    Friend WithEvents ToolTip1 As Windows.Forms.ToolTip
End Class
