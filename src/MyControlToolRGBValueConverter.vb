''' <summary>
''' Converts a 0–255 RGB channel value to a 0–1 game value and back, in two text boxes that update
''' each other. The game value is cut to a saved number of decimals. The Modifying flag starts True,
''' so the handlers do nothing until Load has restored that setting. Each handler also sets the flag
''' while it writes the other box, which stops the two boxes from triggering each other.
''' </summary>
Public Class MyControlToolRGBValueConverter

    Private Modifying As Boolean = True

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub MyControlRGBConverter_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            NumDecimals.Value = CInt(MyData.Config.GetData("MyControlToolRGBValueConverter.Decimals", "1"))
        Catch ex As Exception
            ' Invalid, whatever.
        End Try

        Modifying = False
    End Sub

    Private Sub TRGBValue_TextChanged(sender As Object, e As EventArgs) Handles TRGBValue.TextChanged
        If Not Modifying Then
            Modifying = True
            Try
                Dim Value As String = (CInt(TRGBValue.Text) / 255).ToString

                If Value.Contains(".") Then
                    ' The +2 keeps the leading "0.", so 128 with 2 decimals gives 0.50196… cut to
                    ' "0.50".
                    Value = Value.Substring(0, System.Math.Min(Value.Length, CInt(NumDecimals.Value + 2)))
                End If

                TGameValue.Text = Value.ToString

            Catch ex As Exception
                ' Invalid, whatever.
            End Try
            Modifying = False
        End If
    End Sub

    Private Sub TGameValue_TextChanged(sender As Object, e As EventArgs) Handles TGameValue.TextChanged
        If Not Modifying Then
            Modifying = True
            Try
                ' CInt rounds, so "0.5" gives 127.5, which becomes 128.
                TRGBValue.Text = CInt(CDbl(TGameValue.Text) * 255).ToString

            Catch ex As Exception
                ' Invalid, whatever.
            End Try
            Modifying = False
        End If
    End Sub

    Private Sub NumDecimals_ValueChanged(sender As Object, e As EventArgs) Handles NumDecimals.ValueChanged
        If Not Modifying Then
            Modifying = True
            MyData.Config.SetData("MyControlToolRGBValueConverter.Decimals", NumDecimals.Value.ToString)
            Modifying = False
            ' Recomputes the game value so the new decimal count applies at once.
            TRGBValue_TextChanged(Nothing, Nothing)
        End If
    End Sub
End Class
