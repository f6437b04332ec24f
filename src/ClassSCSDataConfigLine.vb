''' <summary>
''' Holds one config line with its raw text, key and value. Setting OriginalValue also overwrites
''' NewValue and sets ContainsData, so set it first when loading: setting it after an edit discards
''' the edit. Modified is true only for data lines whose NewValue differs from OriginalValue.
''' </summary>
Public Class ClassSCSDataConfigLine

    Public OriginalLine As String = ""
    Public ContainsData As Boolean = False
    Public Key As String = ""

    Private _OriginalValue As String = ""
    Public Property OriginalValue() As String
        Get
            Return _OriginalValue
        End Get
        Set(ByVal Value As String)
            _OriginalValue = Value ' First version on file load should be the original value
            _NewValue = Value
            ContainsData = True
        End Set
    End Property

    Private _NewValue As String = ""
    Public Property NewValue() As String
        Get
            Return _NewValue
        End Get
        Set(ByVal value As String)
            _NewValue = value
        End Set
    End Property

    Public ReadOnly Property Modified() As Boolean
        Get
            Modified = False
            If ContainsData AndAlso _OriginalValue <> _NewValue Then
                Modified = True
            End If
        End Get
    End Property

End Class
