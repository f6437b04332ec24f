' Compact picker with only a picked swatch and a default swatch: clicking the first opens a
' ColorDialog seeded with the current color, and clicking the second copies the default back.
' PickedColor is a plain field, so each click handler repaints and raises ColorChanged itself,
' while assigning the field from outside does neither.
Option Explicit On
Option Infer Off
Option Strict On
Public Class MyControlColorPickerSmall

    Private MyColorPicker As New ColorDialog With {
        .AnyColor = True,
        .FullOpen = True,
        .SolidColorOnly = False
    }

    Public PickedColor As Drawing.Color = Nothing
    Public DefaultColor As Drawing.Color = Nothing

    Public Event ColorChanged(ByVal TempColor As Drawing.Color)
    Private Sub ShowColor()
        Me.PicColor.BackColor = Me.PickedColor
        Me.PicDefaultColor.BackColor = Me.DefaultColor
    End Sub

    'The constructor is using the value as parameter.
    Public Sub New(Optional ByVal TempColor As Drawing.Color = Nothing, Optional ByVal TempDefaultColor As Drawing.Color = Nothing)
        Me.InitializeComponent()
        'Set the value to the value provided as parameter.
        If TempColor <> Nothing Then
            Me.PickedColor = TempColor
        Else
            Me.PickedColor = Drawing.Color.Blue
        End If
        ' Nothing is the empty default Color, so omitted arguments give blue and white.
        If TempDefaultColor = Nothing Then
            TempDefaultColor = Drawing.Color.White
        End If
        Me.DefaultColor = TempDefaultColor
    End Sub

    Private Sub MyControlColorPickerSmall_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The constructor does not paint, so the swatches first show their colors here.
        Me.ShowColor()
    End Sub

    Private Sub PicColor_Click(sender As System.Object, e As System.EventArgs) Handles PicColor.Click
        Me.MyColorPicker.Color = Me.PickedColor
        If Me.MyColorPicker.ShowDialog = DialogResult.OK Then
            Me.PickedColor = Me.MyColorPicker.Color
            ShowColor()
            ' Raised only when the dialog returns OK; cancelling leaves the color unchanged and
            ' raises nothing.
            RaiseEvent ColorChanged(Me.PickedColor)
        End If

    End Sub
    Private Sub PicDefaultColor_Click(sender As System.Object, e As System.EventArgs) Handles PicDefaultColor.Click
        Me.PickedColor = Me.DefaultColor
        ShowColor()
        RaiseEvent ColorChanged(Me.PickedColor)
    End Sub

End Class
