Imports System.Reflection
Imports System.Threading
Imports System.Threading.Tasks

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
<Assembly: TestCollectionOrderer("LordeTra.Tests.TestClassesByName", "LordeTra.Tests")>

''' <summary>
''' The test classes share one running program, so they run in one fixed order (by name).
''' </summary>
Public Class TestClassesByName
    Implements ITestCollectionOrderer

    Public Function OrderTestCollections(TempCollections As IEnumerable(Of Abstractions.ITestCollection)) As IEnumerable(Of Abstractions.ITestCollection) Implements ITestCollectionOrderer.OrderTestCollections
        Return TempCollections.OrderBy(Function(TempCollection) TempCollection.DisplayName)
    End Function
End Class

''' <summary>
''' Starts the program once per test run, as a user starts it: the stand-in game is prepared under HOME (set by
''' tests/run.sh to a fresh folder), then FMain is shown on its own UI thread. Tests run program code on that thread.
''' </summary>
Public Module TestProgram
    Private UIThread As Thread = Nothing
    Private MainForm As FMain = Nothing
    Public StartScreen As Control = Nothing
    Public UpdateServer As Process = Nothing
    Private LastAction As Task = Nothing

    Public ReadOnly Property Home As String
        Get
            Return Environment.GetEnvironmentVariable("HOME")
        End Get
    End Property

    Public ReadOnly Property Main As FMain
        Get
            EnsureStarted()
            Return MainForm
        End Get
    End Property

    Public Sub EnsureStarted()
        If UIThread IsNot Nothing Then Exit Sub
        GameStandIn.Prepare(Home)
        StartUpdateServer()
        Dim TempReady As New ManualResetEvent(False)
        UIThread = New Thread(Sub()
                                  MainForm = LordeTra.My.MyProject.Forms.FMain
                                  MainForm.Show()
                                  StartScreen = MainForm.PanelMain.Controls(0)
                                  TempReady.Set()
                                  Application.Run()
                              End Sub) With {.IsBackground = True}
        UIThread.SetApartmentState(ApartmentState.STA)
        UIThread.Start()
        TempReady.WaitOne()
    End Sub

    ''' <summary>
    ''' The update server stand-in, as the start command runs it (waited for until it answers); it is stopped when the
    ''' test run ends.
    ''' </summary>
    Public Sub StartUpdateServer()
        UpdateServer = Process.Start(New ProcessStartInfo("mono", "UpdateServer.exe") With {.UseShellExecute = False, .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory})
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() If Not UpdateServer.HasExited Then UpdateServer.Kill()
        For TempTry As Integer = 1 To 50
            Try
                Call New Net.WebClient().DownloadString("http://localhost/bem/remote.php?Command=GetSoftwareInfo")
                Exit For
            Catch ex As Net.WebException
                Thread.Sleep(200)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Runs the action on the UI thread and waits for it; an action that stays blocked (a box left open) fails the test
    ''' with the open forms named, instead of stopping the run.
    ''' </summary>
    Public Sub OnUI(TempAction As Action)
        EnsureStarted()
        If Not MainForm.InvokeRequired Then
            TempAction()
            Exit Sub
        End If
        Dim TempError As Runtime.ExceptionServices.ExceptionDispatchInfo = Nothing
        Dim TempCall As IAsyncResult = MainForm.BeginInvoke(New Action(Sub()
                                                                           Try
                                                                               TempAction()
                                                                           Catch TempException As Exception
                                                                               TempError = Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(TempException)
                                                                           End Try
                                                                       End Sub))
        If Not TempCall.AsyncWaitHandle.WaitOne(120000) Then Throw New TimeoutException("Blocked with open: " & String.Join(", ", Application.OpenForms.Cast(Of Form).Select(Function(TempForm) TempForm.GetType.Name & " """ & TempForm.Text & """")))
        If TempError IsNot Nothing Then TempError.Throw()
    End Sub

    Public Function OnUI(Of T)(TempFunction As Func(Of T)) As T
        Dim TempResult As T = Nothing
        OnUI(Sub() TempResult = TempFunction())
        Return TempResult
    End Function

    ''' <summary>
    ''' Starts an action on the UI thread without waiting (it may open a modal box); the task ends with it.
    ''' </summary>
    Public Function Later(TempAction As Action) As Task
        Dim TempTask As New TaskCompletionSource(Of Boolean)
        Main.BeginInvoke(Sub()
                             Try
                                 TempAction()
                                 TempTask.SetResult(True)
                             Catch TempException As Exception
                                 TempTask.SetException(TempException)
                             End Try
                         End Sub)
        Return TempTask.Task
    End Function

    Public Sub WaitUntil(TempCondition As Func(Of Boolean))
        For TempTry As Integer = 1 To 200
            If OnUI(TempCondition) Then Exit Sub
            Thread.Sleep(50)
        Next
        Throw New TimeoutException()
    End Sub

    ''' <summary>
    ''' Clicks the button as a user does, once it can be clicked (a screen is disabled while its dialog closes);
    ''' TempAnswer answers the boxes the click opens, then the test waits until the click's handler has ended.
    ''' Returns what TempAnswer returns.
    ''' </summary>
    Public Function Click(Of T)(TempButton As Button, TempAnswer As Func(Of T)) As T
        WaitUntil(Function() TempButton.CanSelect)
        Dim TempClick As Task = Later(Sub() TempButton.PerformClick())
        Dim TempResult As T = TempAnswer()
        If Not TempClick.Wait(60000) Then Throw New TimeoutException(TempButton.Name & "'s click did not end.")
        Return TempResult
    End Function

    Public Sub Click(TempButton As Button, TempAnswer As Action)
        Click(TempButton, Function()
                              TempAnswer()
                              Return True
                          End Function)
    End Sub

    ''' <summary>
    ''' Closes the message box that shows with the answer; returns its text.
    ''' </summary>
    Public Function AnswerBox(TempAnswer As DialogResult) As String
        Dim TempBox As Form = WaitForForm(Function(TempForm) TempForm.GetType.Name = "MessageBoxForm")
        Return OnUI(Function()
                        Dim TempText As String = TempBox.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(TempBox)
                        TempBox.DialogResult = TempAnswer
                        Return TempText
                    End Function)
    End Function

    ''' <summary>
    ''' Runs an action that opens a modal dialog, and returns the first open form of type T once it shows.
    ''' </summary>
    Public Function OpenDialog(Of T As Form)(TempAction As Action) As T
        EnsureStarted()
        LastAction = Later(TempAction)
        For TempTry As Integer = 1 To 200
            Dim TempForm As T = OnUI(Function() Application.OpenForms.OfType(Of T).FirstOrDefault(Function(TempOpen) TempOpen.Visible))
            If TempForm IsNot Nothing Then Return TempForm
            Thread.Sleep(50)
        Next
        Throw New TimeoutException(GetType(T).Name & " did not open.")
    End Function

    ''' <summary>
    ''' The control on FMain's main panel.
    ''' </summary>
    ''' <summary>
    ''' Waits for an open form that fits (a message box, a dialog opened by OpenDialog's action...).
    ''' </summary>
    Public Function WaitForForm(TempFits As Func(Of Form, Boolean)) As Form
        For TempTry As Integer = 1 To 200
            Dim TempForm As Form = OnUI(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(TempOpen) TempOpen.Visible AndAlso TempFits(TempOpen)))
            If TempForm IsNot Nothing Then Return TempForm
            Thread.Sleep(50)
        Next
        Throw New TimeoutException("The form did not open.")
    End Function

    ''' <summary>
    ''' Clicks a button that closes a dialog OpenDialog opened, and waits until the action that opened it has finished.
    ''' </summary>
    Public Sub CloseDialog(TempButton As Button)
        OnUI(Sub() TempButton.PerformClick())
        If Not LastAction.Wait(60000) Then Throw New TimeoutException("The dialog's caller did not finish.")
    End Sub

    Public Function Screen() As Control
        Return OnUI(Function() Main.PanelMain.Controls(0))
    End Function

    ''' <summary>
    ''' Returns to the game chooser and clicks the game's button, as a user does; the main menu then shows.
    ''' </summary>
    Public Sub ChooseGame(TempGame As ClassSCS.EGame)
        ReturnToChooser()
        OnUI(Sub()
                 Dim TempChooser As MyControlGameChooser = Main.PanelMain.Controls(0)
                 If TempGame = ClassSCS.EGame.ATS Then TempChooser.BSelectGameATS.PerformClick() Else TempChooser.BSelectGameETS2.PerformClick()
             End Sub)
    End Sub

    ''' <summary>
    ''' Clicks the "&amp;Main Menu" button, as a user returns to the game chooser (it closes the screens' menu buttons).
    ''' </summary>
    Public Function ReturnToChooser() As MyControlGameChooser
        OnUI(Sub()
                 Dim TempButton = Main.PanelMenuButtons.Controls.OfType(Of MyControlMenuButton).First(Function(TempMenu) TempMenu.BMenuButton.Text = "&Main Menu")
                 If TempButton.Visible Then TempButton.BMenuButton.PerformClick() Else MyCode.Main.ShowMainMenu()
             End Sub)
        Return Screen()
    End Function

    ''' <summary>
    ''' Chooses the game, then clicks the main menu's button of the job; returns the screen it opens.
    ''' </summary>
    Public Function OpenJob(TempGame As ClassSCS.EGame, TempModType As ClassDataMods.EModType) As Control
        ChooseGame(TempGame)
        OnUI(Sub() MenuButtons().First(Function(TempButton) TempButton.MyModType = TempModType).BSelector.PerformClick())
        Return Screen()
    End Function

    Public Function MenuButtons() As List(Of MyControlModOrToolSelector)
        Return OnUI(Function() CType(Screen(), MyControlModTypeChooser).FlowButtons.Controls.OfType(Of MyControlModOrToolSelector).ToList)
    End Function

    ''' <summary>
    ''' The errors MyLibs.UI.ShowError has listed since the last call; the list is emptied.
    ''' </summary>
    Public Function TakeErrors() As List(Of String)
        Return OnUI(Function()
                        Dim TempErrors As New List(Of String)
                        For Each TempForm In Application.OpenForms.OfType(Of FErrors).ToList
                            TempErrors.AddRange(TempForm.ListErrors.Items.Cast(Of String))
                            TempForm.ListErrors.Items.Clear()
                        Next
                        Return TempErrors
                    End Function)
    End Function

    ''' <summary>
    ''' Runs TempAction on the UI thread and answers each modal box it opens, in turn, as a user would: an input box, a
    ''' file or folder dialog and a Yes/No box take the next answer (a file dialog's files split on "|"); other boxes
    ''' are closed with OK. Returns what each box showed: a message box's text, another dialog's text boxes.
    ''' </summary>
    Public Function Answer(TempAction As Action, ParamArray TempAnswers As String()) As List(Of String)
        Dim TempShown As New List(Of String), TempSeen As New HashSet(Of Form), TempNext As Integer = 0
        Dim TempTask As Task = Later(TempAction)
        Dim TempFlags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        For TempTry As Integer = 1 To 1200
            If TempTask.IsCompleted Then Exit For
            OnUI(Sub()
                     Dim TempBox As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(F) F.Modal AndAlso F.Visible AndAlso Not TempSeen.Contains(F))
                     If TempBox Is Nothing Then Exit Sub
                     TempSeen.Add(TempBox)
                     Dim TempType As Type = TempBox.GetType
                     Dim TempDialogForm As Type = GetType(CommonDialog).GetNestedType("DialogForm", BindingFlags.NonPublic)
                     If TempType.Name = "MessageBoxForm" Then
                         TempShown.Add(TempType.GetField("msgbox_text", TempFlags).GetValue(TempBox))
                         If TempType.GetField("msgbox_buttons", TempFlags).GetValue(TempBox) = MessageBoxButtons.YesNo Then
                             TempBox.DialogResult = [Enum].Parse(GetType(DialogResult), TempAnswers(TempNext))
                             TempNext += 1
                             Exit Sub
                         End If
                     ElseIf TempType Is GetType(Form) Then
                         TempBox.Controls.OfType(Of TextBox).First.Text = TempAnswers(TempNext)
                         TempNext += 1
                     ElseIf TempDialogForm.IsInstanceOfType(TempBox) Then
                         Dim TempDialog As Object = TempDialogForm.GetField("owner", TempFlags).GetValue(TempBox)
                         Dim TempAnswer As String = TempAnswers(TempNext)
                         TempNext += 1
                         If TypeOf TempDialog Is FolderBrowserDialog Then
                             TempDialog.SelectedPath = TempAnswer
                         Else
                             ' A file dialog takes the files as typed in its name box, and closes through its Open button.
                             Dim TempFiles As String() = TempAnswer.Split("|"c)
                             CType(GetType(FileDialog).GetField("fileNameComboBox", TempFlags).GetValue(TempDialog), ComboBox).Text = If(TempFiles.Length = 1, TempAnswer, """" & String.Join(""" """, TempFiles) & """")
                             CType(GetType(FileDialog).GetField("openSaveButton", TempFlags).GetValue(TempDialog), Button).PerformClick()
                             Exit Sub
                         End If
                     Else
                         TempShown.Add(String.Join(vbLf, TempBox.Controls.Find("TText", True).Select(Function(C) C.Text)))
                     End If
                     TempBox.DialogResult = DialogResult.OK
                 End Sub)
            Thread.Sleep(50)
        Next
        If TempTask.IsFaulted Then Throw New Exception("The action failed.", TempTask.Exception.InnerException)
        Assert.True(TempTask.IsCompleted, "The action did not end; boxes seen: " & String.Join(" / ", TempShown))
        Return TempShown
    End Function
End Module
