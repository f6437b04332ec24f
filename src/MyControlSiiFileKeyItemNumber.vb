''' <summary>
''' Wraps a text box that shows a number at a chosen count of decimal places and keeps Value as the
''' last text that parsed as a Double.
''' </summary>
Public Class MyControlSiiFileKeyItemNumber
    Public Value As Double = 0
    Public Sub New(TempValue As Double, Optional TempDecimalPlaces As Integer = 0)
        InitializeComponent()
        Dim ZeroString As String = ""
        For i = 1 To TempDecimalPlaces
            ZeroString &= "0"
        Next
        If TempDecimalPlaces > 0 Then
            ' With 2 places the format becomes "##########0.00", so 3.14159 shows as "3.14".
            TNumber.Text = TempValue.ToString("##########0." & ZeroString)
        Else
            TNumber.Text = TempValue.ToString("##########0")
        End If
    End Sub
    Private Sub TNumber_TextChanged(sender As Object, e As EventArgs) Handles TNumber.TextChanged
        Try
            ' Text that fails to parse leaves Value at its previous number.
            Value = CDbl(TNumber.Text)
        Catch ex As Exception

        End Try
    End Sub
End Class
