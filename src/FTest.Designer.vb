<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FTest
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.ListEntries = New System.Windows.Forms.ListBox()
        Me.TEntry = New System.Windows.Forms.TextBox()
        Me.TFind = New System.Windows.Forms.TextBox()
        Me.BFind = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ListEntries
        '
        Me.ListEntries.FormattingEnabled = True
        Me.ListEntries.ItemHeight = 18
        Me.ListEntries.Location = New System.Drawing.Point(29, 21)
        Me.ListEntries.Name = "ListEntries"
        Me.ListEntries.Size = New System.Drawing.Size(922, 400)
        Me.ListEntries.TabIndex = 0
        '
        'TEntry
        '
        Me.TEntry.Location = New System.Drawing.Point(35, 483)
        Me.TEntry.Multiline = True
        Me.TEntry.Name = "TEntry"
        Me.TEntry.ReadOnly = True
        Me.TEntry.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TEntry.Size = New System.Drawing.Size(915, 117)
        Me.TEntry.TabIndex = 1
        Me.TEntry.WordWrap = False
        '
        'TFind
        '
        Me.TFind.Location = New System.Drawing.Point(35, 438)
        Me.TFind.Name = "TFind"
        Me.TFind.Size = New System.Drawing.Size(390, 26)
        Me.TFind.TabIndex = 2
        '
        'BFind
        '
        Me.BFind.Location = New System.Drawing.Point(440, 437)
        Me.BFind.Name = "BFind"
        Me.BFind.Size = New System.Drawing.Size(125, 26)
        Me.BFind.TabIndex = 3
        Me.BFind.Text = "Find"
        Me.BFind.UseVisualStyleBackColor = True
        '
        'FTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(996, 623)
        Me.Controls.Add(Me.BFind)
        Me.Controls.Add(Me.TFind)
        Me.Controls.Add(Me.TEntry)
        Me.Controls.Add(Me.ListEntries)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "FTest"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FTest"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ListEntries As ListBox
    Friend WithEvents TEntry As TextBox
    Friend WithEvents TFind As TextBox
    Friend WithEvents BFind As Button
End Class
