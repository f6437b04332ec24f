''' <summary>
''' Splits a "key: value" line at its first colon; the value is trimmed but the key is not. A line
''' without a colon reports an error and leaves both fields Nothing.
''' </summary>
Public Class ClassSCS3DPixLineDataKeyValue
    Public Key As String
    Public Value As String


    Public Sub New(ByVal TempLine As String)
        DecodeLine(TempLine)
    End Sub


    Private Sub DecodeLine(ByVal TempLine As String)
        If TempLine.Contains(":") Then
            Key = TempLine.Substring(0, TempLine.IndexOf(":"))
            Value = TempLine.Substring(TempLine.IndexOf(":") + 1).Trim
        Else
            MyLibs.UI.ShowError("ClassSCS3DPixLineDataKeyValue: DecodeLine: Line is not a key, value pair: " & TempLine)
        End If
    End Sub

End Class
