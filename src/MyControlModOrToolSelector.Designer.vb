<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MyControlModOrToolSelector
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.BSelector = New System.Windows.Forms.Button()
        Me.TSelector = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'BSelector
        '
        Me.BSelector.Image = Global.LordeTra.My.Resources.Resources.IconDriver
        Me.BSelector.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BSelector.Location = New System.Drawing.Point(3, 2)
        Me.BSelector.Name = "BSelector"
        Me.BSelector.Size = New System.Drawing.Size(165, 56)
        Me.BSelector.TabIndex = 0
        Me.BSelector.Text = "BSelector"
        Me.BSelector.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BSelector.UseVisualStyleBackColor = True
        '
        'TSelector
        '
        Me.TSelector.BackColor = System.Drawing.SystemColors.Control
        Me.TSelector.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TSelector.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSelector.Location = New System.Drawing.Point(174, 3)
        Me.TSelector.Multiline = True
        Me.TSelector.Name = "TSelector"
        Me.TSelector.ReadOnly = True
        Me.TSelector.Size = New System.Drawing.Size(183, 56)
        Me.TSelector.TabIndex = 0
        Me.TSelector.Text = "Modify your or other drivers photos and names."
        '
        'MyControlModOrToolSelector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.TSelector)
        Me.Controls.Add(Me.BSelector)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "MyControlModOrToolSelector"
        Me.Size = New System.Drawing.Size(360, 62)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents BSelector As Button
    Public WithEvents TSelector As TextBox
End Class
