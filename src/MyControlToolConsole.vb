''' <summary>
''' Lets the user switch the console and mini console settings in config.cfg while keeping
''' g_developer in step with them. The form loads a ClassSCSConfig on start and shows the values
''' only when Load succeeds; otherwise it returns to the mods menu. Saving writes both switches and
''' a derived g_developer, then calls Save.
''' </summary>
Public Class MyControlToolConsole
    Private ConfigData As ClassSCSConfig

    Private Sub ShowData()
        If ConfigData.Data.ContainsKey("g_console") Then
            Dim Num = CDbl(ConfigData.Data("g_console").NewValue)
            ChActivateConsole.Checked = Not Num = 0
            ' g_minicon is read only when g_console exists, so without g_console the mini console
            ' box keeps its default state and stays enabled.
            If ConfigData.Data.ContainsKey("g_minicon") Then
                Num = CDbl(ConfigData.Data("g_minicon").NewValue)
                ChActivateMiniConsole.Checked = Not Num = 0
                ' g_developer is only checked for presence here; its value is never shown and is
                ' set on save.
                If Not ConfigData.Data.ContainsKey("g_developer") Then
                    MsgBox("Key g_developer not found in config.cfg file.")
                End If
            Else
                MsgBox("Key g_minicon not found in config.cfg file.")
                ChActivateMiniConsole.Enabled = False
            End If
        Else
            MsgBox("Key g_console not found in config.cfg file.")
            ChActivateConsole.Enabled = False
        End If
    End Sub

    Private Sub MyControlConsole_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ConfigData = New ClassSCSConfig
        If ConfigData.Load() Then
            ShowData()
        Else
            MsgBox("Could not load config.cfg file.")
            MyLibs.UI.ReturnToModsMenu()
        End If
    End Sub

    Private Sub BSave_Click(sender As Object, e As EventArgs) Handles BSave.Click
        'If one of these is set to true, g_developer will also be set to true.
        ConfigData.Data("g_console").NewValue = System.Math.Abs((CInt(ChActivateConsole.Checked))).ToString
        ConfigData.Data("g_minicon").NewValue = System.Math.Abs(CInt(ChActivateMiniConsole.Checked)).ToString
        ' For example, console off and mini console on gives g_developer "1", and only both off
        ' gives "0".
        If ChActivateConsole.Checked = True Or ChActivateMiniConsole.Checked = True Then
            ConfigData.Data("g_developer").NewValue = "1"
        Else
            ConfigData.Data("g_developer").NewValue = "0"
        End If
        ConfigData.Save()
        MsgBox("Saved.")
    End Sub
End Class
