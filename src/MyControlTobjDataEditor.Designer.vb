<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyControlTobjDataEditor
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TMagic = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TUnk0 = New System.Windows.Forms.TextBox()
        Me.TUnk1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TUnk2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TUnk3 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TUnk4 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TBias = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TUnk4_0 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ComboMapType = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TUnk5 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ComboMagFilter = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ComboMinFilter = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ComboMipFilter = New System.Windows.Forms.ComboBox()
        Me.TUnk6 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ComboAddrU = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ComboAddrV = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ComboAddrW = New System.Windows.Forms.ComboBox()
        Me.TUI = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TUnk7 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TUnk8 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TUnk9 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TUnk10 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TIsNormal = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TUnk11 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TNameLen = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TUnk12 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Magic"
        '
        'TMagic
        '
        Me.TMagic.Location = New System.Drawing.Point(82, 3)
        Me.TMagic.Name = "TMagic"
        Me.TMagic.Size = New System.Drawing.Size(128, 25)
        Me.TMagic.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.TMagic, "4 bytes, Always the same value?")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Unk.0"
        '
        'TUnk0
        '
        Me.TUnk0.Location = New System.Drawing.Point(82, 34)
        Me.TUnk0.Name = "TUnk0"
        Me.TUnk0.Size = New System.Drawing.Size(128, 25)
        Me.TUnk0.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.TUnk0, "4 bytes")
        '
        'TUnk1
        '
        Me.TUnk1.Location = New System.Drawing.Point(82, 65)
        Me.TUnk1.Name = "TUnk1"
        Me.TUnk1.Size = New System.Drawing.Size(128, 25)
        Me.TUnk1.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.TUnk1, "4 bytes")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 17)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Unk.1"
        '
        'TUnk2
        '
        Me.TUnk2.Location = New System.Drawing.Point(82, 96)
        Me.TUnk2.Name = "TUnk2"
        Me.TUnk2.Size = New System.Drawing.Size(128, 25)
        Me.TUnk2.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.TUnk2, "4 bytes")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 17)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Unk.2"
        '
        'TUnk3
        '
        Me.TUnk3.Location = New System.Drawing.Point(82, 127)
        Me.TUnk3.Name = "TUnk3"
        Me.TUnk3.Size = New System.Drawing.Size(128, 25)
        Me.TUnk3.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.TUnk3, "4 bytes")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 130)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 17)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Unk.3"
        '
        'TUnk4
        '
        Me.TUnk4.Location = New System.Drawing.Point(82, 158)
        Me.TUnk4.Name = "TUnk4"
        Me.TUnk4.Size = New System.Drawing.Size(128, 25)
        Me.TUnk4.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.TUnk4, "2 bytes")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 161)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 17)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Unk.4"
        '
        'TBias
        '
        Me.TBias.Location = New System.Drawing.Point(82, 189)
        Me.TBias.Name = "TBias"
        Me.TBias.Size = New System.Drawing.Size(128, 25)
        Me.TBias.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.TBias, "1 byte")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 192)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 17)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Bias"
        '
        'TUnk4_0
        '
        Me.TUnk4_0.Location = New System.Drawing.Point(82, 220)
        Me.TUnk4_0.Name = "TUnk4_0"
        Me.TUnk4_0.Size = New System.Drawing.Size(128, 25)
        Me.TUnk4_0.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.TUnk4_0, "1 byte")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 223)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(61, 17)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Unk.4_0"
        '
        'ComboMapType
        '
        Me.ComboMapType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMapType.FormattingEnabled = True
        Me.ComboMapType.Location = New System.Drawing.Point(82, 251)
        Me.ComboMapType.Name = "ComboMapType"
        Me.ComboMapType.Size = New System.Drawing.Size(128, 25)
        Me.ComboMapType.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.ComboMapType, "1 byte")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 254)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 17)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Map Type"
        '
        'TUnk5
        '
        Me.TUnk5.Location = New System.Drawing.Point(82, 282)
        Me.TUnk5.Name = "TUnk5"
        Me.TUnk5.Size = New System.Drawing.Size(128, 25)
        Me.TUnk5.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.TUnk5, "1 byte")
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 285)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 17)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Unk.5"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 316)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(71, 17)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Mag Filter"
        '
        'ComboMagFilter
        '
        Me.ComboMagFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMagFilter.FormattingEnabled = True
        Me.ComboMagFilter.Location = New System.Drawing.Point(82, 313)
        Me.ComboMagFilter.Name = "ComboMagFilter"
        Me.ComboMagFilter.Size = New System.Drawing.Size(128, 25)
        Me.ComboMagFilter.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.ComboMagFilter, "1 byte")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 347)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(66, 17)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "Min Filter"
        '
        'ComboMinFilter
        '
        Me.ComboMinFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMinFilter.FormattingEnabled = True
        Me.ComboMinFilter.Location = New System.Drawing.Point(82, 344)
        Me.ComboMinFilter.Name = "ComboMinFilter"
        Me.ComboMinFilter.Size = New System.Drawing.Size(128, 25)
        Me.ComboMinFilter.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.ComboMinFilter, "1 byte")
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(3, 378)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(66, 17)
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "Mip Filter"
        '
        'ComboMipFilter
        '
        Me.ComboMipFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMipFilter.FormattingEnabled = True
        Me.ComboMipFilter.Location = New System.Drawing.Point(82, 375)
        Me.ComboMipFilter.Name = "ComboMipFilter"
        Me.ComboMipFilter.Size = New System.Drawing.Size(128, 25)
        Me.ComboMipFilter.TabIndex = 24
        Me.ToolTip1.SetToolTip(Me.ComboMipFilter, "1 byte")
        '
        'TUnk6
        '
        Me.TUnk6.Location = New System.Drawing.Point(82, 406)
        Me.TUnk6.Name = "TUnk6"
        Me.TUnk6.Size = New System.Drawing.Size(128, 25)
        Me.TUnk6.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.TUnk6, "1 byte")
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(3, 409)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(45, 17)
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "Unk.6"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(3, 440)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 17)
        Me.Label15.TabIndex = 29
        Me.Label15.Text = "Addr U"
        '
        'ComboAddrU
        '
        Me.ComboAddrU.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAddrU.FormattingEnabled = True
        Me.ComboAddrU.Location = New System.Drawing.Point(82, 437)
        Me.ComboAddrU.Name = "ComboAddrU"
        Me.ComboAddrU.Size = New System.Drawing.Size(128, 25)
        Me.ComboAddrU.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.ComboAddrU, "1 byte")
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(3, 471)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(51, 17)
        Me.Label16.TabIndex = 31
        Me.Label16.Text = "Addr V"
        '
        'ComboAddrV
        '
        Me.ComboAddrV.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAddrV.FormattingEnabled = True
        Me.ComboAddrV.Location = New System.Drawing.Point(82, 468)
        Me.ComboAddrV.Name = "ComboAddrV"
        Me.ComboAddrV.Size = New System.Drawing.Size(128, 25)
        Me.ComboAddrV.TabIndex = 30
        Me.ToolTip1.SetToolTip(Me.ComboAddrV, "1 byte")
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(3, 502)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(57, 17)
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "Addr W"
        '
        'ComboAddrW
        '
        Me.ComboAddrW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAddrW.FormattingEnabled = True
        Me.ComboAddrW.Location = New System.Drawing.Point(82, 499)
        Me.ComboAddrW.Name = "ComboAddrW"
        Me.ComboAddrW.Size = New System.Drawing.Size(128, 25)
        Me.ComboAddrW.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.ComboAddrW, "1 byte")
        '
        'TUI
        '
        Me.TUI.Location = New System.Drawing.Point(82, 530)
        Me.TUI.Name = "TUI"
        Me.TUI.Size = New System.Drawing.Size(128, 25)
        Me.TUI.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.TUI, "1 byte (boolean)")
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(3, 533)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(29, 17)
        Me.Label18.TabIndex = 34
        Me.Label18.Text = "U.I."
        '
        'TUnk7
        '
        Me.TUnk7.Location = New System.Drawing.Point(82, 561)
        Me.TUnk7.Name = "TUnk7"
        Me.TUnk7.Size = New System.Drawing.Size(128, 25)
        Me.TUnk7.TabIndex = 37
        Me.ToolTip1.SetToolTip(Me.TUnk7, "1 byte")
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(3, 564)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(45, 17)
        Me.Label19.TabIndex = 36
        Me.Label19.Text = "Unk.7"
        '
        'TUnk8
        '
        Me.TUnk8.Location = New System.Drawing.Point(82, 592)
        Me.TUnk8.Name = "TUnk8"
        Me.TUnk8.Size = New System.Drawing.Size(128, 25)
        Me.TUnk8.TabIndex = 39
        Me.ToolTip1.SetToolTip(Me.TUnk8, "1 byte")
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(3, 595)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(45, 17)
        Me.Label20.TabIndex = 38
        Me.Label20.Text = "Unk.8"
        '
        'TUnk9
        '
        Me.TUnk9.Location = New System.Drawing.Point(82, 623)
        Me.TUnk9.Name = "TUnk9"
        Me.TUnk9.Size = New System.Drawing.Size(128, 25)
        Me.TUnk9.TabIndex = 41
        Me.ToolTip1.SetToolTip(Me.TUnk9, "1 byte")
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(3, 626)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(45, 17)
        Me.Label21.TabIndex = 40
        Me.Label21.Text = "Unk.9"
        '
        'TUnk10
        '
        Me.TUnk10.Location = New System.Drawing.Point(82, 654)
        Me.TUnk10.Name = "TUnk10"
        Me.TUnk10.Size = New System.Drawing.Size(128, 25)
        Me.TUnk10.TabIndex = 43
        Me.ToolTip1.SetToolTip(Me.TUnk10, "1 byte")
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(3, 657)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(53, 17)
        Me.Label22.TabIndex = 42
        Me.Label22.Text = "Unk.10"
        '
        'TIsNormal
        '
        Me.TIsNormal.Location = New System.Drawing.Point(82, 685)
        Me.TIsNormal.Name = "TIsNormal"
        Me.TIsNormal.Size = New System.Drawing.Size(128, 25)
        Me.TIsNormal.TabIndex = 45
        Me.ToolTip1.SetToolTip(Me.TIsNormal, "1 byte (boolean)")
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(3, 688)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(70, 17)
        Me.Label23.TabIndex = 44
        Me.Label23.Text = "Is Normal"
        '
        'TUnk11
        '
        Me.TUnk11.Location = New System.Drawing.Point(82, 716)
        Me.TUnk11.Name = "TUnk11"
        Me.TUnk11.Size = New System.Drawing.Size(128, 25)
        Me.TUnk11.TabIndex = 47
        Me.ToolTip1.SetToolTip(Me.TUnk11, "1 byte")
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(3, 719)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(52, 17)
        Me.Label24.TabIndex = 46
        Me.Label24.Text = "Unk.11"
        '
        'TNameLen
        '
        Me.TNameLen.Location = New System.Drawing.Point(82, 747)
        Me.TNameLen.Name = "TNameLen"
        Me.TNameLen.ReadOnly = True
        Me.TNameLen.Size = New System.Drawing.Size(128, 25)
        Me.TNameLen.TabIndex = 49
        Me.ToolTip1.SetToolTip(Me.TNameLen, "4 bytes")
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(3, 750)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(79, 17)
        Me.Label25.TabIndex = 48
        Me.Label25.Text = "Name Len."
        '
        'TUnk12
        '
        Me.TUnk12.Location = New System.Drawing.Point(82, 778)
        Me.TUnk12.Name = "TUnk12"
        Me.TUnk12.Size = New System.Drawing.Size(128, 25)
        Me.TUnk12.TabIndex = 51
        Me.ToolTip1.SetToolTip(Me.TUnk12, "4 bytes")
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(3, 781)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(53, 17)
        Me.Label26.TabIndex = 50
        Me.Label26.Text = "Unk.12"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 25000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'MyControlTobjDataEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TUnk12)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.TNameLen)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.TUnk11)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.TIsNormal)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.TUnk10)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.TUnk9)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.TUnk8)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.TUnk7)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.TUI)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.ComboAddrW)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.ComboAddrV)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.ComboAddrU)
        Me.Controls.Add(Me.TUnk6)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.ComboMipFilter)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.ComboMinFilter)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.ComboMagFilter)
        Me.Controls.Add(Me.TUnk5)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ComboMapType)
        Me.Controls.Add(Me.TUnk4_0)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TBias)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TUnk4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TUnk3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TUnk2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TUnk1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TUnk0)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TMagic)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "MyControlTobjDataEditor"
        Me.Size = New System.Drawing.Size(213, 826)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents TMagic As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TUnk0 As TextBox
    Friend WithEvents TUnk1 As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TUnk2 As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TUnk3 As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TUnk4 As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TBias As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents TUnk4_0 As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents ComboMapType As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents TUnk5 As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents ComboMagFilter As ComboBox
    Friend WithEvents Label12 As Label
    Friend WithEvents ComboMinFilter As ComboBox
    Friend WithEvents Label13 As Label
    Friend WithEvents ComboMipFilter As ComboBox
    Friend WithEvents TUnk6 As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents ComboAddrU As ComboBox
    Friend WithEvents Label16 As Label
    Friend WithEvents ComboAddrV As ComboBox
    Friend WithEvents Label17 As Label
    Friend WithEvents ComboAddrW As ComboBox
    Friend WithEvents TUI As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents TUnk7 As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents TUnk8 As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents TUnk9 As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents TUnk10 As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents TIsNormal As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents TUnk11 As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents TNameLen As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents TUnk12 As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents ToolTip1 As ToolTip
End Class
