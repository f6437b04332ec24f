''' <summary>
''' Wraps a numeric up-down whose precision and starting value come from the constructor, copying
''' each new value into Value.
''' </summary>
Public Class MyControlSiiFileKeyItemPercent
    Public Value As Double = 0
    Public Sub New(TempValue As Double, Optional TempDecimalPlaces As Integer = 0)
        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        NumPercent.DecimalPlaces = TempDecimalPlaces
        NumPercent.Value = CDec(TempValue)
    End Sub
    Private Sub NumPercent_ValueChanged(sender As Object, e As EventArgs) Handles NumPercent.ValueChanged
        Value = NumPercent.Value
    End Sub
End Class
