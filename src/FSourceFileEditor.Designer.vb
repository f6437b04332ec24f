<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FSourceFileEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FSourceFileEditor))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TDescription = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.BRestoreOriginalFile = New System.Windows.Forms.Button()
        Me.BSave = New System.Windows.Forms.Button()
        Me.ComboSourceFiles = New System.Windows.Forms.ComboBox()
        Me.LCategory = New System.Windows.Forms.Label()
        Me.LGame = New System.Windows.Forms.Label()
        Me.LSCSFilename = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TSourceFileData = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(864, 141)
        Me.Panel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TDescription)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(441, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel2.Size = New System.Drawing.Size(423, 141)
        Me.Panel2.TabIndex = 4
        '
        'TDescription
        '
        Me.TDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TDescription.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TDescription.Location = New System.Drawing.Point(10, 10)
        Me.TDescription.Multiline = True
        Me.TDescription.Name = "TDescription"
        Me.TDescription.ReadOnly = True
        Me.TDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TDescription.Size = New System.Drawing.Size(403, 121)
        Me.TDescription.TabIndex = 4
        '
        'Panel4
        '
        Me.Panel4.AutoSize = True
        Me.Panel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel4.Controls.Add(Me.BRestoreOriginalFile)
        Me.Panel4.Controls.Add(Me.BSave)
        Me.Panel4.Controls.Add(Me.ComboSourceFiles)
        Me.Panel4.Controls.Add(Me.LCategory)
        Me.Panel4.Controls.Add(Me.LGame)
        Me.Panel4.Controls.Add(Me.LSCSFilename)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(441, 141)
        Me.Panel4.TabIndex = 5
        '
        'BRestoreOriginalFile
        '
        Me.BRestoreOriginalFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BRestoreOriginalFile.Location = New System.Drawing.Point(12, 106)
        Me.BRestoreOriginalFile.Name = "BRestoreOriginalFile"
        Me.BRestoreOriginalFile.Size = New System.Drawing.Size(140, 29)
        Me.BRestoreOriginalFile.TabIndex = 1
        Me.BRestoreOriginalFile.Text = "Restore Original"
        Me.ToolTip1.SetToolTip(Me.BRestoreOriginalFile, "Return the source to it's original value cancelling all the modifications made.")
        Me.BRestoreOriginalFile.UseVisualStyleBackColor = True
        '
        'BSave
        '
        Me.BSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BSave.BackColor = System.Drawing.Color.Yellow
        Me.BSave.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BSave.Location = New System.Drawing.Point(295, 106)
        Me.BSave.Name = "BSave"
        Me.BSave.Size = New System.Drawing.Size(140, 29)
        Me.BSave.TabIndex = 2
        Me.BSave.Text = "&Save"
        Me.BSave.UseVisualStyleBackColor = False
        '
        'ComboSourceFiles
        '
        Me.ComboSourceFiles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSourceFiles.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboSourceFiles.FormattingEnabled = True
        Me.ComboSourceFiles.Location = New System.Drawing.Point(10, 10)
        Me.ComboSourceFiles.Name = "ComboSourceFiles"
        Me.ComboSourceFiles.Size = New System.Drawing.Size(428, 25)
        Me.ComboSourceFiles.TabIndex = 0
        '
        'LCategory
        '
        Me.LCategory.AutoSize = True
        Me.LCategory.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LCategory.Location = New System.Drawing.Point(7, 56)
        Me.LCategory.Name = "LCategory"
        Me.LCategory.Size = New System.Drawing.Size(75, 17)
        Me.LCategory.TabIndex = 1
        Me.LCategory.Text = "LCategory"
        Me.ToolTip1.SetToolTip(Me.LCategory, "File category")
        '
        'LGame
        '
        Me.LGame.AutoSize = True
        Me.LGame.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LGame.Location = New System.Drawing.Point(7, 38)
        Me.LGame.Name = "LGame"
        Me.LGame.Size = New System.Drawing.Size(56, 17)
        Me.LGame.TabIndex = 3
        Me.LGame.Text = "LGame"
        '
        'LSCSFilename
        '
        Me.LSCSFilename.AutoSize = True
        Me.LSCSFilename.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LSCSFilename.Location = New System.Drawing.Point(7, 74)
        Me.LSCSFilename.Name = "LSCSFilename"
        Me.LSCSFilename.Size = New System.Drawing.Size(107, 17)
        Me.LSCSFilename.TabIndex = 2
        Me.LSCSFilename.Text = "LSCSFilename"
        Me.ToolTip1.SetToolTip(Me.LSCSFilename, "File name of the SCS file.")
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.TSourceFileData)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 141)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel3.Size = New System.Drawing.Size(864, 383)
        Me.Panel3.TabIndex = 1
        '
        'TSourceFileData
        '
        Me.TSourceFileData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TSourceFileData.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSourceFileData.Location = New System.Drawing.Point(10, 10)
        Me.TSourceFileData.Multiline = True
        Me.TSourceFileData.Name = "TSourceFileData"
        Me.TSourceFileData.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TSourceFileData.Size = New System.Drawing.Size(844, 363)
        Me.TSourceFileData.TabIndex = 3
        Me.TSourceFileData.WordWrap = False
        '
        'ToolTip1
        '
        '
        'FSourceFileEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(864, 524)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(880, 563)
        Me.Name = "FSourceFileEditor"
        Me.Text = "Source File Editor"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents ComboSourceFiles As ComboBox
    Friend WithEvents LCategory As Label
    Friend WithEvents LSCSFilename As Label
    Friend WithEvents LGame As Label
    Friend WithEvents TDescription As TextBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents TSourceFileData As TextBox
    Friend WithEvents Panel4 As Panel
    Friend WithEvents BSave As Button
    Friend WithEvents BRestoreOriginalFile As Button
    Friend WithEvents ToolTip1 As ToolTip
End Class
