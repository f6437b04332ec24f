''' <summary>
''' Edits one economy key: it shows the key's friendly name and description and hosts a value
''' control chosen by the key's value type. Number, Money, Minutes and Distance get a number
''' control, and Percent gets a percent control. The constructor stores the data and builds the
''' display at once. Value reads back from the hosted control on every access rather than from
''' Data.Value. It formats numbers to the key's decimal places and turns the percent back into a
''' fraction, so a stored 0.25 is edited as 25. An unknown type reports an error and leaves no value
''' control.
''' </summary>
Public Class MyControlSiiFileKeyItemEditor
    Public Data As ClassDataModsEconomyModKeys = Nothing

    Private MyControlValue As Control = Nothing

    ReadOnly Property Key As String
        Get
            Return Data.KeyName
        End Get
    End Property

    ReadOnly Property Value As String
        Get
            ' This is recomputed from the live control each time, so it reflects the user's edits.
            Return GetValue()
        End Get
    End Property

    Public Shared Function GetControlFromData(ByRef TempData As ClassDataModsEconomyModKeys) As MyControlSiiFileKeyItemEditor
        Return New MyControlSiiFileKeyItemEditor(TempData)
    End Function

    Private Sub ShowData()
        Try
            ' Make control with value
            Select Case Data.ValueType
                Case ClassDataModsEconomyModKeys.EValueType.Number, ClassDataModsEconomyModKeys.EValueType.Money, ClassDataModsEconomyModKeys.EValueType.Minutes, ClassDataModsEconomyModKeys.EValueType.Distance
                    ' Val reads leading numeric text with a '.' decimal point and gives 0 for
                    ' non-numeric text, e.g. "12.5abc" becomes 12.5.
                    MyControlValue = New MyControlSiiFileKeyItemNumber(Val(Data.Value), Data.DecimalPlaces)

                Case ClassDataModsEconomyModKeys.EValueType.Percent
                    Dim Temp As Double
                    ' Invariant culture makes "0.25" parse the same in any locale; if parsing
                    ' fails, Temp stays 0. The stored fraction is scaled for display, 0.25 to 25.
                    Double.TryParse(Data.Value, System.Globalization.NumberStyles.Float Or System.Globalization.NumberStyles.AllowThousands, System.Globalization.CultureInfo.InvariantCulture, Temp)
                    MyControlValue = New MyControlSiiFileKeyItemPercent(Temp * 100, Data.DecimalPlaces)

                Case Else
                    MyLibs.UI.ShowError("MyControlSiiFileKeyItemEditor: ShowData: Unknown Data.ValueType: " & Data.ValueType.ToString)

            End Select

            ' Add data
            LName.Text = Data.UserFriendlyName
            LDescription.Text = Data.Description

            ' Add value
            If MyControlValue IsNot Nothing Then
                MyControlValue.Dock = DockStyle.Fill
                PanelControlValue.Controls.Add(MyControlValue)
            Else
                ' With no value control, the description area shows the error text instead.
                LDescription.Text = "MyControlSiiFileKeyItemEditor: ShowData: Unknown Value Type: " & Data.ValueType.ToString
            End If

        Catch ex As Exception
            MyLibs.UI.ShowError("MyControlSiiFileKeyItemEditor.ShowData: Error: " & ex.Message & vbCrLf & "on key, value: " & Key & ", " & Value)

        End Try

    End Sub

    Private Function GetValue() As String
        Dim Result As String = ""

        Try
            Select Case Data.ValueType
                Case ClassDataModsEconomyModKeys.EValueType.Number, ClassDataModsEconomyModKeys.EValueType.Money, ClassDataModsEconomyModKeys.EValueType.Minutes, ClassDataModsEconomyModKeys.EValueType.Distance
                    ' Get number from control
                    If Data.DecimalPlaces > 0 Then
                        ' Pads the format with one zero per decimal place: DecimalPlaces 2 gives
                        ' "##########0.00", so 3.5 becomes "3.50".
                        Dim DecimalString As String = ""
                        For n As Integer = 1 To Data.DecimalPlaces
                            DecimalString &= "0"
                        Next
                        Result = CType(MyControlValue, MyControlSiiFileKeyItemNumber).Value.ToString("##########0." & DecimalString)
                    Else
                        Result = CType(MyControlValue, MyControlSiiFileKeyItemNumber).Value.ToString
                    End If

                Case ClassDataModsEconomyModKeys.EValueType.Percent
                    ' Reverses the scaling done in ShowData: 25 becomes 0.25.
                    Result = (CType(MyControlValue, MyControlSiiFileKeyItemPercent).Value / 100).ToString

                Case Else
                    MyLibs.UI.ShowError("MyControlSiiFileKeyItemEditor: GetValue: Unknown Data.ValueType: " & Data.ValueType.ToString)

            End Select

        Catch ex As Exception
            ' After an error the function still returns, giving an empty string.
            MyLibs.UI.ShowError("MyControlSiiFileKeyItemEditor.GetValue: Error: " & ex.Message & vbCrLf & "on value: " & Data.Value)

        End Try

        ' Return result
        Return Result

    End Function

    ''' <summary>
    ''' Data must be assigned before ShowData, because every step of the display reads it.
    ''' </summary>
    Public Sub New(ByRef TempData As ClassDataModsEconomyModKeys)
        ' Init
        InitializeComponent()
        Data = TempData

        ' Show data
        ShowData()

    End Sub

End Class
