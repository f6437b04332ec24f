<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MyControlToolSCSFilesManagerMenu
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
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.BExtractSCSFiles = New System.Windows.Forms.Button()
        Me.BConvert3DModelFile = New System.Windows.Forms.Button()
        Me.BConvertAllBaseFiles = New System.Windows.Forms.Button()
        Me.BExtractOneSCSFile = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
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
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(548, 471)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.BExtractSCSFiles, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.BConvert3DModelFile, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.BConvertAllBaseFiles, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.BExtractOneSCSFile, 0, 1)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(199, 58)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(150, 244)
        Me.TableLayoutPanel2.TabIndex = 5
        '
        'BExtractSCSFiles
        '
        Me.BExtractSCSFiles.Location = New System.Drawing.Point(5, 5)
        Me.BExtractSCSFiles.Margin = New System.Windows.Forms.Padding(5)
        Me.BExtractSCSFiles.Name = "BExtractSCSFiles"
        Me.BExtractSCSFiles.Size = New System.Drawing.Size(140, 51)
        Me.BExtractSCSFiles.TabIndex = 0
        Me.BExtractSCSFiles.Text = "Extract All" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SCS Files"
        Me.BExtractSCSFiles.UseVisualStyleBackColor = True
        '
        'BConvert3DModelFile
        '
        Me.BConvert3DModelFile.Location = New System.Drawing.Point(5, 188)
        Me.BConvert3DModelFile.Margin = New System.Windows.Forms.Padding(5)
        Me.BConvert3DModelFile.Name = "BConvert3DModelFile"
        Me.BConvert3DModelFile.Size = New System.Drawing.Size(140, 49)
        Me.BConvert3DModelFile.TabIndex = 4
        Me.BConvert3DModelFile.Text = "Convert One 3D Model File"
        Me.ToolTip1.SetToolTip(Me.BConvert3DModelFile, "This will convert a SCS 3D model file so it can" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "be read by the" &
                " file import in Blender (using the SCS" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Blender Tools)." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.BConvert3DModelFile.UseVisualStyleBackColor = True
        '
        'BConvertAllBaseFiles
        '
        Me.BConvertAllBaseFiles.Location = New System.Drawing.Point(5, 127)
        Me.BConvertAllBaseFiles.Margin = New System.Windows.Forms.Padding(5)
        Me.BConvertAllBaseFiles.Name = "BConvertAllBaseFiles"
        Me.BConvertAllBaseFiles.Size = New System.Drawing.Size(140, 49)
        Me.BConvertAllBaseFiles.TabIndex = 5
        Me.BConvertAllBaseFiles.Text = "Convert All 3D Model Files"
        Me.ToolTip1.SetToolTip(Me.BConvertAllBaseFiles, "This will create a second base folder next the the original" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &
        "one with all the 3d model files converted so they can" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "be read by the" &
        " file import in Blender (using the SCS" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Blender Tools).")
        Me.BConvertAllBaseFiles.UseVisualStyleBackColor = True
        '
        'BExtractOneSCSFile
        '
        Me.BExtractOneSCSFile.Location = New System.Drawing.Point(5, 66)
        Me.BExtractOneSCSFile.Margin = New System.Windows.Forms.Padding(5)
        Me.BExtractOneSCSFile.Name = "BExtractOneSCSFile"
        Me.BExtractOneSCSFile.Size = New System.Drawing.Size(140, 51)
        Me.BExtractOneSCSFile.TabIndex = 6
        Me.BExtractOneSCSFile.Text = "Extract Specific" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SCS Files"
        Me.BExtractOneSCSFile.UseVisualStyleBackColor = True
        '
        'MyControlToolSCSFilesManagerMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "MyControlToolSCSFilesManagerMenu"
        Me.Size = New System.Drawing.Size(548, 471)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents BConvert3DModelFile As Button
    Friend WithEvents BExtractSCSFiles As Button
    Friend WithEvents BConvertAllBaseFiles As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents BExtractOneSCSFile As Button
End Class
