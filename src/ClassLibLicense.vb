' Decides at startup whether a Free edition is still inside a 15-day trial. If it is, it raises
' the configured license to PRO for the session and exposes IsTrial and TrialDaysLeft.
' VerifyForTrial in effect takes the earliest of three start times: the executable's creation
' time, the data folder's creation time and a timestamp kept in the current user's registry. That
' timestamp is written by the first run that finds none. The other members only show
' edition-related messages.
Imports System.IO
Public Class ClassLibLicense
    Private Const TrialDays As Integer = 15
    Private Const RegistryAddress As String = "HKEY_CURRENT_USER\Software\Dradetix's Easy Modding"

    ''' <summary>
    ''' Set only by VerifyForTrial while the trial window is still open.
    ''' </summary>
    Private _IsTrial As Boolean = False
    Public ReadOnly Property IsTrial As Boolean
        Get
            Return _IsTrial
        End Get
    End Property

    Private _TrialDaysLeft As Double = 0
    Public ReadOnly Property TrialDaysLeft As Double
        Get
            Return _TrialDaysLeft
        End Get
    End Property

    ''' <summary>
    ''' Shows one modal dialog listing the given lines under a singular or plural heading that names
    ''' the current edition; an empty list shows nothing.
    ''' </summary>
    Sub ShowModifications(ByVal TempLines As List(Of String))
        Dim TempString As String = ""
        If TempLines.Count > 0 Then
            If TempLines.Count = 1 Then
                TempString = "This modification has been made because of the limitations" & vbNewLine & "of your software edition (" & MyData.Config.SoftwareLicense.ToString & "):" & vbNewLine & vbNewLine
            Else
                TempString = "These modifications have been made because of the limitations" & vbNewLine & "of your software edition (" & MyData.Config.SoftwareLicense.ToString & "):" & vbNewLine & vbNewLine
            End If
            For Each TempLine As String In TempLines
                TempString &= TempLine & vbNewLine
            Next
            Dim ChLModif As New DModificationsByEdition(TempString)
            ChLModif.ShowDialog()
            ChLModif.Dispose()
        End If
    End Sub

    Sub ShowOnlyAvailableInPro()
        MsgBox("This option is only available in the PRO edition.")
    End Sub

    Sub VerifyForTrial()
        Try
            If MyData.Config.SoftwareLicense = ClassConfig.ESoftwareLicense.Free Then
                Dim TempStartTime As Date = Nothing
                Dim TempElapsedTime As Double = 0
                Dim TempExe As New IO.FileInfo(Application.ExecutablePath)
                ' Whole minutes since the executable was created; the data folder replaces this
                ' below only when it is older.
                Dim tempminsfromexecreation As Double = CInt((Now - TempExe.CreationTime).TotalMinutes)
                TempStartTime = TempExe.CreationTime
                TempElapsedTime = CInt((Now - TempExe.CreationTime).TotalMinutes)
                If System.IO.Directory.Exists(MyData.Path) Then
                    Dim TempDirectory As New IO.DirectoryInfo(MyData.Path)
                    If (Now - TempDirectory.CreationTime).TotalMinutes > tempminsfromexecreation Then
                        TempStartTime = TempDirectory.CreationTime
                        TempElapsedTime = (Now - TempDirectory.CreationTime).TotalMinutes
                    End If
                End If
                ' A creation time in the future would give negative elapsed time, so the start is
                ' reset to now.
                If TempElapsedTime < 0 Then
                    TempElapsedTime = 0
                    TempStartTime = Now
                End If
                ' A missing value reads as -1, so the first run stores the chosen start as a
                ' 64-bit DateTime binary value.
                If CLng(My.Computer.Registry.GetValue(RegistryAddress, "Trial", -1)) < 1 Then
                    My.Computer.Registry.CurrentUser.CreateSubKey("Software\Dradetix's Easy Modding")
                    My.Computer.Registry.SetValue(RegistryAddress, "Trial", TempStartTime.ToBinary(), Microsoft.Win32.RegistryValueKind.QWord)
                End If
                Dim TempTrial As DateTime = DateTime.FromBinary(CLng(My.Computer.Registry.GetValue(RegistryAddress, "Trial", Now)))
                ' Falls back to the file-based start when it is older than the stored one, so the
                ' earliest known start is the one that counts.
                If (Now - TempTrial).TotalMinutes < TempElapsedTime Then
                    TempTrial = TempStartTime
                End If
                Dim TempDaysFromStart As Double = 0
                ' Days are rounded to two decimals: 3.456 days becomes 346 hundredths and then
                ' 3.46, which leaves 11.54 trial days.
                TempDaysFromStart = CInt(Now.Subtract(TempTrial).TotalDays * 100) / 100
                If TempDaysFromStart <= TrialDays Then
                    MyData.Config.SoftwareLicense = ClassConfig.ESoftwareLicense.PRO
                    _TrialDaysLeft = TrialDays - TempDaysFromStart
                    _IsTrial = True
                End If
            End If
        Catch ex As Exception
            MyLibs.UI.ShowError("ClassLibLicense: VerifyForTrial: Error: " & ex.Message)
        End Try
    End Sub

End Class
