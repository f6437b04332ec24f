' Shows a labeled color swatch, an editable text value and a default-color swatch, and lets the
' user pick a color through a ColorDialog, the default swatch or typed text. Every change goes
' through the PickedColor setter, which raises ColorChanged and repaints through ShowColor. The
' text format, hex ABGR or comma-separated RGB, is shared by all instances. Right-clicking the
' text cycles the format and saves it to configuration, which Load reads back.
Option Explicit On
Option Infer Off
Option Strict On
Public Class MyControlColorPicker

    Private MyColorPicker As New ColorDialog With {
        .AnyColor = True,
        .FullOpen = True,
        .SolidColorOnly = False
    }

    Public DefaultColor As Drawing.Color = Nothing
    ''' <summary>
    ''' Shared, so one format change reaches every loaded instance through the handler added in
    ''' Load.
    ''' </summary>
    Public Shared Event ColorModeChanged()
    Public Event ColorChanged(ByVal TempColor As Drawing.Color)

    ''' <summary>
    ''' Load overwrites this from configuration by writing the field directly, so no change event
    ''' fires.
    ''' </summary>
    Private Shared _ColorMode As EColorMode = EColorMode.HexABGR
    Public Shared Property ColorMode As EColorMode
        Get
            Return _ColorMode
        End Get
        Set(value As EColorMode)
            _ColorMode = value
            RaiseEvent ColorModeChanged()
        End Set
    End Property
    Enum EColorMode
        HexABGR = 0
        RGB
    End Enum
    Private Sub ColorModeChanged_EventHandler()
        ShowColor()
    End Sub

    'Convert a string to the ColorModeValue enumeration.
    Public Shared Function EColorModeValueFromString(ByVal TempString As String) As EColorMode
        ' Enum.Parse accepts a stored name such as "RGB" or a numeric string such as "0", and
        ' throws on anything else.
        Return CType([Enum].Parse(GetType(EColorMode), TempString), EColorMode)
    End Function
    Public Property PickedColor As Drawing.Color
        Set(value As Drawing.Color)
            ' Every assignment raises ColorChanged and redraws, including the constructor's and
            ' each valid typed value.
            _PickedColor = value
            RaiseEvent ColorChanged(value)
            ShowColor()
        End Set
        Get
            Return _PickedColor
        End Get
    End Property
    Public ReadOnly Property PickedColorAsMediaColor As Windows.Media.Color
        Get
            Return MyLibs.Graphics.GetMediaColorFromDrawingColor(PickedColor)
        End Get
    End Property

    Private _PickedColor As Drawing.Color = Nothing
    Private PausePickedColorUpdate As Boolean = False

    Private Sub ShowColor()
        Me.PicColor.BackColor = Me.PickedColor
        ' Skipped while TColorValue_TextChanged applies typed text, so the box is not rewritten
        ' while the user edits it.
        If Me.PausePickedColorUpdate = False Then
            If Me.ColorMode = EColorMode.HexABGR Then
                Me.TColorValue.Text = MyLibs.Graphics.GetHexColorFromABGR(Me.PickedColor, True)
            Else
                ' Alpha is dropped: Color.FromArgb(255, 255, 128, 0) shows as 255,128,0.
                Me.TColorValue.Text = Me.PickedColor.R.ToString & "," & Me.PickedColor.G.ToString & "," & Me.PickedColor.B.ToString
            End If
        End If
        Me.PicDefaultColor.BackColor = Me.DefaultColor
    End Sub

    'The constructor is using the value as parameter.
    Public Sub New(ByVal TempColorName As String, Optional ByVal TempColor As Drawing.Color = Nothing, Optional ByVal TempDefaultColor As Drawing.Color = Nothing)
        Me.InitializeComponent()
        'Set the value to the value provided as parameter.
        Me.LColorName.Text = TempColorName
        ' Nothing is the empty default Color, so an omitted argument gives blue. PickedColor is
        ' set before DefaultColor, so the Load call to ShowColor first paints the default swatch.
        If TempColor <> Nothing Then
            Me.PickedColor = TempColor
        Else
            Me.PickedColor = Drawing.Color.Blue
        End If
        If TempDefaultColor = Nothing Then
            TempDefaultColor = Drawing.Color.White
        End If
        Me.DefaultColor = TempDefaultColor
    End Sub

    Private Sub MyControlColorPicker_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        _ColorMode = EColorModeValueFromString(MyData.Config.GetData("MyControlColorPicker.ColorMode", "0"))
        ' Paired with the RemoveHandler in Disposed, so the shared event stops calling this
        ' instance once it is disposed.
        AddHandler Me.ColorModeChanged, AddressOf ColorModeChanged_EventHandler
        Me.ShowColor()
    End Sub

    Private Sub MyControlColorPicker_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        RemoveHandler Me.ColorModeChanged, AddressOf ColorModeChanged_EventHandler
    End Sub

    Private Sub PicColor_Click(sender As System.Object, e As System.EventArgs) Handles PicColor.Click
        Me.MyColorPicker.Color = Me.PickedColor
        If Me.MyColorPicker.ShowDialog = DialogResult.OK Then
            Me.PickedColor = Me.MyColorPicker.Color
            ShowColor()
        End If
    End Sub

    Private Sub PicDefaultColor_Click(sender As System.Object, e As System.EventArgs) Handles PicDefaultColor.Click
        Me.PickedColor = Me.DefaultColor
        ShowColor()
    End Sub

    Private Sub TColorValue_TextChanged(sender As Object, e As EventArgs) Handles TColorValue.TextChanged
        Try
            Me.PausePickedColorUpdate = True
            Dim TMPLen As Integer = Me.TColorValue.SelectionStart
            If Me.ColorMode = EColorMode.RGB Then
                ' Needs three comma parts holding integers from 0 to 255. For example, "10,20,30"
                ' gives an opaque color, while partial input such as "10,20" throws and is ignored
                ' by the empty Catch.
                Dim TempArray() As String = Me.TColorValue.Text.Split(","c)
                Me.PickedColor = Drawing.Color.FromArgb(255, CInt(TempArray(0)), CInt(TempArray(1)), CInt(TempArray(2)))
            End If
            If Me.ColorMode = EColorMode.HexABGR Then
                Dim TempColor As Drawing.Color = MyLibs.Graphics.GetColorFromHexABGR(Me.TColorValue.Text)
                ' An empty result is skipped, so the picked color keeps its last value.
                If TempColor <> Nothing Then
                    Me.PickedColor = TempColor
                End If
            End If
            Me.TColorValue.SelectionStart = TMPLen
        Catch ex As Exception

        Finally
            Me.PausePickedColorUpdate = False
        End Try
    End Sub
    Private Sub TColorValue_MouseClick(sender As Object, e As MouseEventArgs) Handles TColorValue.MouseClick
        If e.Button = MouseButtons.Right Then
            ' Goes from 0 to 1 and wraps 2 back to HexABGR. Each assignment raises
            ' ColorModeChanged, so a wrap fires it twice.
            MyControlColorPicker.ColorMode = CType(MyControlColorPicker.ColorMode + 1, EColorMode)
            If MyControlColorPicker.ColorMode > 1 Then
                MyControlColorPicker.ColorMode = EColorMode.HexABGR
            End If
            ' Saved by name, which EColorModeValueFromString parses back on the next Load.
            MyData.Config.SetData("MyControlColorPicker.ColorMode", MyControlColorPicker.ColorMode.ToString)
            Me.ShowColor()
        End If
    End Sub
End Class
