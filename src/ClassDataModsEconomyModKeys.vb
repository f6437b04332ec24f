''' <summary>
''' Holds one economy setting key with its display name, description, value type and decimal places,
''' keeping the value itself as text.
''' </summary>
Public Class ClassDataModsEconomyModKeys
    Public KeyName As String = ""
    Public UserFriendlyName As String = ""
    ''' <summary>
    ''' Stays Unknown until assigned, for example from the result of EValueTypeValueFromString.
    ''' </summary>
    Public ValueType As EValueType = EValueType.Unknown
    Public DecimalPlaces As Integer = 0
    Public Description As String = ""

    ''' <summary>
    ''' Stored as a string whatever ValueType holds; nothing here converts it.
    ''' </summary>
    Public Value As String = ""

    Public Enum EValueType
        Unknown
        Number
        Money
        Percent
        Minutes
        Distance
    End Enum

    Public Shared Function EValueTypeValueFromString(ByVal TempString As String) As EValueType
        ' Enum.Parse is case-sensitive and throws on unknown names. "Money" gives Money.
        Return CType([Enum].Parse(GetType(EValueType), TempString), EValueType)
    End Function

End Class
