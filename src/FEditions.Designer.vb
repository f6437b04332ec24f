Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FEditions
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FEditions))
        Me.PanelEditions = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'PanelEditions
        '
        Me.PanelEditions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEditions.Location = New System.Drawing.Point(0, 0)
        Me.PanelEditions.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelEditions.Name = "PanelEditions"
        Me.PanelEditions.Padding = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.PanelEditions.Size = New System.Drawing.Size(684, 561)
        Me.PanelEditions.TabIndex = 1
        '
        'FEditions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 561)
        Me.Controls.Add(Me.PanelEditions)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(700, 600)
        Me.Name = "FEditions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Compare Editions"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PanelEditions As Panel
End Class
