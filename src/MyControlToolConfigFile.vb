''' <summary>
''' Shows three game settings from config.cfg in a form and writes them back. On load a new
''' ClassSCSConfig is filled by Load, and only if that succeeds does ShowData copy each key's
''' NewValue into its control; otherwise a message appears and ReturnToModsMenu leaves the form. A
''' key that is absent disables its control. BSave_Click copies the controls back into NewValue
''' strings and calls Save on the object loaded at startup.
''' </summary>
Public Class MyControlToolConfigFile
    Private ConfigData As ClassSCSConfig

    Private Sub ShowData()
        If ConfigData.Data.ContainsKey("g_save_indicator") Then
            ' The stored text is read as a number, so any nonzero value such as "2" or "0.5" ticks
            ' the box, and only zero clears it.
            Dim Num = CDbl(ConfigData.Data("g_save_indicator").NewValue)
            Ch_g_save_indicator.Checked = Not Num = 0
        Else
            MsgBox("Key g_save_indicator not found in config.cfg file.")
            Ch_g_save_indicator.Enabled = False
        End If

        If ConfigData.Data.ContainsKey("g_pedestrian") Then
            Dim Num = CDbl(ConfigData.Data("g_pedestrian").NewValue)
            Ch_g_pedestrian.Checked = Not Num = 0
        Else
            MsgBox("Key g_pedestrian not found in config.cfg file.")
            Ch_g_pedestrian.Enabled = False
        End If

        If ConfigData.Data.ContainsKey("g_traffic") Then
            ' The control accepts only 1 to 9, so a stored value outside that range shows as the
            ' nearest end.
            Num_g_traffic.Value = System.Math.Min(System.Math.Max(CDec(CInt(ConfigData.Data("g_traffic").NewValue)), Num_g_traffic.Minimum), Num_g_traffic.Maximum)
        Else
            MsgBox("Key g_traffic not found in config.cfg file.")
            Num_g_traffic.Enabled = False
        End If
    End Sub

    Private Sub MyControlToolConfigFile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ConfigData = New ClassSCSConfig
        If ConfigData.Load() Then
            ShowData()
        Else
            MsgBox("Could not load config.cfg file.")
            MyLibs.UI.ReturnToModsMenu()
        End If
    End Sub

    Private Sub BSave_Click(sender As Object, e As EventArgs) Handles BSave.Click
        ' In Visual Basic CInt(True) is -1, so Abs turns a ticked box into "1" and an empty one
        ' into "0".
        ConfigData.Data("g_save_indicator").NewValue = System.Math.Abs(CInt(Ch_g_save_indicator.Checked)).ToString
        ConfigData.Data("g_pedestrian").NewValue = System.Math.Abs(CInt(Ch_g_pedestrian.Checked)).ToString
        ConfigData.Data("g_traffic").NewValue = Num_g_traffic.Value.ToString
        ConfigData.Save()
        MsgBox("Saved.")
    End Sub
End Class
