<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MyControlToolTextureManagerMenu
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.BEditTobjFile = New System.Windows.Forms.Button()
        Me.BConvertFromDDS = New System.Windows.Forms.Button()
        Me.BConvertImagesToDDS = New System.Windows.Forms.Button()
        Me.BCreateTobjFiles = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 250.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(584, 402)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.BEditTobjFile, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.BConvertFromDDS, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.BConvertImagesToDDS, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.BCreateTobjFiles, 0, 2)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(217, 41)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(150, 244)
        Me.TableLayoutPanel2.TabIndex = 5
        '
        'BEditTobjFile
        '
        Me.BEditTobjFile.Location = New System.Drawing.Point(5, 188)
        Me.BEditTobjFile.Margin = New System.Windows.Forms.Padding(5)
        Me.BEditTobjFile.Name = "BEditTobjFile"
        Me.BEditTobjFile.Size = New System.Drawing.Size(140, 40)
        Me.BEditTobjFile.TabIndex = 5
        Me.BEditTobjFile.Text = "Edit Tobj file"
        Me.BEditTobjFile.UseVisualStyleBackColor = True
        '
        'BConvertFromDDS
        '
        Me.BConvertFromDDS.Location = New System.Drawing.Point(5, 66)
        Me.BConvertFromDDS.Margin = New System.Windows.Forms.Padding(5)
        Me.BConvertFromDDS.Name = "BConvertFromDDS"
        Me.BConvertFromDDS.Size = New System.Drawing.Size(140, 49)
        Me.BConvertFromDDS.TabIndex = 4
        Me.BConvertFromDDS.Text = "Convert DDS file(s) to image"
        Me.BConvertFromDDS.UseVisualStyleBackColor = True
        '
        'BConvertImagesToDDS
        '
        Me.BConvertImagesToDDS.Location = New System.Drawing.Point(5, 5)
        Me.BConvertImagesToDDS.Margin = New System.Windows.Forms.Padding(5)
        Me.BConvertImagesToDDS.Name = "BConvertImagesToDDS"
        Me.BConvertImagesToDDS.Size = New System.Drawing.Size(140, 51)
        Me.BConvertImagesToDDS.TabIndex = 0
        Me.BConvertImagesToDDS.Text = "Convert image file(s) to DDS"
        Me.BConvertImagesToDDS.UseVisualStyleBackColor = True
        '
        'BCreateTobjFiles
        '
        Me.BCreateTobjFiles.Location = New System.Drawing.Point(5, 127)
        Me.BCreateTobjFiles.Margin = New System.Windows.Forms.Padding(5)
        Me.BCreateTobjFiles.Name = "BCreateTobjFiles"
        Me.BCreateTobjFiles.Size = New System.Drawing.Size(140, 49)
        Me.BCreateTobjFiles.TabIndex = 1
        Me.BCreateTobjFiles.Text = "Create Tobj file(s)"
        Me.BCreateTobjFiles.UseVisualStyleBackColor = True
        '
        'MyControlToolTextureManagerMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(584, 402)
        Me.Name = "MyControlToolTextureManagerMenu"
        Me.Size = New System.Drawing.Size(584, 402)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents BConvertFromDDS As Button
    Friend WithEvents BConvertImagesToDDS As Button
    Friend WithEvents BCreateTobjFiles As Button
    Friend WithEvents BEditTobjFile As Button
End Class
