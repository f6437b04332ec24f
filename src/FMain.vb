Public Class FMain

    Private Loading As Boolean = False

    Private ReadOnly MainMenuButton As New MyControlMenuButton("&Main Menu", Color.FromArgb(255, 192, 255, 192)) With {.Dock = DockStyle.Right}

    Private ReadOnly WorkingPanel As New MyControlWorkingPanel With {.Dock = DockStyle.Fill}
    Private WorkingForm As Form = Nothing
    ''' <summary>
    ''' Raised when cancel button is clicked during a work
    ''' </summary>
    Public Event WorkCanceled()

    Private WithEvents MyTimer As New Timers.Timer With {.Enabled = False, .Interval = 1000}
    Public Event MyTimerElapsed()
    Public Delegate Sub FilesTimerElapsed_EventHandlerDelegate()

    ''' <summary>
    ''' Called when a side menu button is clicked
    ''' </summary>
    ''' <param name="TempMenuButton">Menu button that was clicked</param>
    Private Sub MenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        Dim ButtonsToDelete As New List(Of MyControlMenuButton)
        Dim Found As Boolean = False
        ' Walks from the highest index down, so the oldest button comes first. Once the clicked
        ' button is found, it and every newer button after it are collected.
        For B = PanelMenuButtons.Controls.Count - 1 To 0 Step -1
            If CBool(PanelMenuButtons.Controls(B) Is TempMenuButton) Or Found Then
                ButtonsToDelete.Add(PanelMenuButtons.Controls(B))
                Found = True
            End If
        Next
        ' Each handler is removed so it is not attached twice when a button is added again. The
        ' main menu button is re-added just below.
        For Each MenuButton As MyControlMenuButton In ButtonsToDelete
            RemoveHandler MenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler
            PanelMenuButtons.Controls.Remove(MenuButton)
        Next
        If TempMenuButton Is MainMenuButton Then
            MyLibs.UI.ReturnToMainMenu()
            AddMenuButton(MainMenuButton)
        End If
    End Sub

    ''' <summary>
    ''' Work has been canceled
    ''' </summary>
    Private Sub WorkCanceled_EventHandler()
        RaiseEvent WorkCanceled()
    End Sub

    ''' <summary>
    ''' Called when the game files timer interval has elapsed
    ''' </summary>
    Private Sub FilesTimerElapsed_EventHandler() Handles MyTimer.Elapsed
        ' Timers.Timer raises Elapsed on a pool thread, so the call is marshalled to the UI
        ' thread. Subscribers to MyTimerElapsed always run there, and the timer thread waits until
        ' they finish.
        If InvokeRequired Then
            Dim d As New FilesTimerElapsed_EventHandlerDelegate(AddressOf FilesTimerElapsed_EventHandler)
            Invoke(d)
        Else
            RaiseEvent MyTimerElapsed()
        End If
    End Sub

    ''' <summary>
    ''' Start showing the Working Panel
    ''' </summary>
    ''' <param name="TempForm">Form to show Working Panel on</param>
    ''' <param name="TempShowCancel">True if we want to show the cancel button</param>
    Public Sub StartWorkingPanel(Optional ByRef TempForm As Form = Nothing, Optional TempShowCancel As Boolean = True)
        If TempForm Is Nothing Then
            TempForm = Me
        End If
        WorkingForm = TempForm
        WorkingPanel.Initialise(TempShowCancel)
        ' The panel is added only once, even after repeated calls. BringToFront keeps it above the
        ' form's other controls.
        If Not WorkingForm.Controls.Contains(WorkingPanel) Then
            WorkingForm.Controls.Add(WorkingPanel)
            WorkingPanel.BringToFront()
        End If
        ' Paints the panel before the caller's long work ties up the UI thread.
        WorkingForm.Refresh()
        Application.DoEvents()
        MyLibs.UI.WorkingPanelVisible = True
    End Sub

    ''' <summary>
    ''' Set the text on the working panel
    ''' </summary>
    ''' <param name="TempText">Text to display</param>
    Public Sub SetWorkingPanelText(TempText As String)
        WorkingPanel.SetWorkingPanelText(TempText)
    End Sub

    Public Delegate Sub SetWorkProgress_Delegate(TempPercent As Integer)

    ''' <summary>
    ''' Set the percentage of the progress bar
    ''' </summary>
    ''' <param name="TempPercent">Percent (0-100) to display</param>
    Public Sub SetWorkProgress(TempPercent As Integer)
        If InvokeRequired Then
            Dim d As New SetWorkProgress_Delegate(AddressOf SetWorkProgress)
            Invoke(d, New Object() {TempPercent})
        Else
            WorkingPanel.SetWorkProgress(TempPercent)
            ' Lets the cancel button's click be handled while work runs on the UI thread.
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' End showing the Working Panel
    ''' </summary>
    Public Sub EndWorkingPanel()
        ' Any failure is ignored, including a call before StartWorkingPanel while WorkingForm is
        ' still Nothing.
        Try
            WorkingPanel.SetWorkProgress(100)
            WorkingForm.Refresh()
            Application.DoEvents()
            WorkingForm.Controls.Remove(WorkingPanel)
            MyLibs.UI.WorkingPanelVisible = False
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Cancel the current work
    ''' </summary>
    Public Sub CancelWork()
        WorkingPanel.CancelWork()
    End Sub

    ''' <summary>
    ''' Add a new menu button
    ''' </summary>
    ''' <param name="TempMenuButton">Menu button to add</param>
    Public Sub AddMenuButton(ByRef TempMenuButton As MyControlMenuButton)
        ' A button already on the panel keeps its place (Mono's Controls.Add does not move it back as .NET does).
        If PanelMenuButtons.Controls.Contains(TempMenuButton) Then Exit Sub
        AddHandler TempMenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler
        Dim TempOldControls As New List(Of Object)
        ' Takes a snapshot, clears the panel, then puts the new button at index 0. Older buttons
        ' keep the higher indexes, which the click handler relies on to find newer ones.
        For Each TempControl In PanelMenuButtons.Controls
            TempOldControls.Add(TempControl)
        Next
        PanelMenuButtons.Controls.Clear()
        PanelMenuButtons.Controls.Add(TempMenuButton)
        For Each TempControl In TempOldControls
            PanelMenuButtons.Controls.Add(TempControl)
        Next
    End Sub

    ''' <summary>
    ''' Show a control in the main window panel 
    ''' </summary>
    ''' <param name="TempControl">Control to show</param>
    ''' <param name="TempMenuButton">Optional menu button text</param>
    Public Sub ShowThisControl(ByRef TempControl As Control, Optional ByRef TempMenuButton As MyControlMenuButton = Nothing)
        If TempMenuButton IsNot Nothing Then
            AddMenuButton(TempMenuButton)
        End If
        ' Compares only the short type name, e.g. "LordeTra.MyControlGameChooser" becomes
        ' "MyControlGameChooser". Renaming that class changes this check.
        If TempControl.GetType.ToString.Substring(TempControl.GetType.ToString.LastIndexOf(".") + 1) = "MyControlGameChooser" Then
            MainMenuButton.Visible = False
        Else
            MainMenuButton.Visible = True
        End If
        MinimumSize = TempControl.MinimumSize
        ShowControl(TempControl)
    End Sub

    ''' <summary>
    ''' Restore settings from config
    ''' </summary>
    Private Sub RestoreSettings()
        Dim FMainLocation As String = MyData.Config.GetData("FMain.Location", "")
        If FMainLocation <> "" Then
            ' The setting is stored as "X,Y". Val stops at the comma, so "120,45" gives 120 and
            ' then 45. Without a comma, both parts come from the whole string.
            StartPosition = FormStartPosition.Manual
            Location = New Point(Val(FMainLocation), Val(FMainLocation.Substring(FMainLocation.IndexOf(",") + 1)))
        End If
        Dim FMainSize As String = MyData.Config.GetData("FMain.Size", "")
        If FMainSize <> "" Then
            Size = New Point(Val(FMainSize), Val(FMainSize.Substring(FMainSize.IndexOf(",") + 1)))
        End If
        Dim FMainWindowState As String = MyData.Config.GetData("FMain.WindowState", "")
        If FMainWindowState <> "" Then
            WindowState = Val(FMainWindowState)
        End If

    End Sub

    ''' <summary>
    ''' Hide all controls in the main panel
    ''' </summary>
    Private Sub HideControls()
        ' Removed controls are not disposed here, so the same instance can be shown again.
        While PanelMain.Controls.Count > 0
            PanelMain.Controls.RemoveAt(0)
        End While
    End Sub

    ''' <summary>
    ''' Show a control on the main window
    ''' </summary>
    ''' <param name="TempControl">Control to show</param>
    Private Sub ShowControl(ByRef TempControl As Control)
        HideControls()
        TempControl.Dock = DockStyle.Fill
        PanelMain.Controls.Add(TempControl)
        MyLibs.UI.ResizeMyParentMinimumSize(Me, TempControl.MinimumSize.Width + 50, TempControl.MinimumSize.Height + 50)
    End Sub

    ''' <summary>
    ''' Allow the form to load
    ''' </summary>
    Private Sub FMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        MyLibs.General.SetCulture() ' In case the user's Windows culture settings aren't US

        ' Title startup window with version number
        Text = Application.ProductName & " v" & Application.ProductVersion

        ' While Loading is True, the resize and move handlers save nothing. This stops
        ' RestoreSettings from writing back values it is still applying.
        Loading = True

        AddHandler WorkingPanel.Canceled, AddressOf WorkCanceled_EventHandler

        AddMenuButton(MainMenuButton)
        PanelMain.Dock = DockStyle.Fill
        MyCode.Start()

        RestoreSettings()

        MyData.Config.SoftwareLicense = ClassConfig.ESoftwareLicense.PRO

        Loading = False

        ' Shown once, since the flag is saved as "true" after the message closes.
        If Not CBool(MyData.Config.GetData("FMain.ScsToZipFileWarning", "false")) Then
            MsgBox("WARNING: Mod files created by BEM will now use the .zip file extension instead of the .scs file extension." & vbNewLine & vbNewLine & _
                   "Old BEM mods with the .scs file extension will be deleted when you create the same new mods.")
            MyData.Config.SetData("FMain.ScsToZipFileWarning", "true")
        End If

        ' Ticks start only after setup and the warning are done.
        MyTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' If closing form then clean up
    ''' </summary>
    Private Sub FMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Call MyLibs.General.SetWaitCursor()
        MyCode.Main.Cleanup()
        Call MyLibs.General.SetDefaultCursor()
    End Sub

    ''' <summary>
    ''' If window size changes save new window state
    ''' </summary>
    Private Sub FMain_ClientSizeChanged(sender As Object, e As EventArgs) Handles MyBase.ClientSizeChanged
        ' Minimized is never stored, so the window is never restored minimized.
        If MyData.Config IsNot Nothing And WindowState <> FormWindowState.Minimized And Not Loading Then
            MyData.Config.SetData("FMain.WindowState", CInt(WindowState).ToString)
        End If
    End Sub

    ''' <summary>
    ''' If window size change has finished save new size
    ''' </summary>
    Private Sub FMain_ResizeEnd(sender As Object, e As EventArgs) Handles MyBase.ResizeEnd
        ' The size is saved only in Normal state, so a maximized size does not replace the restore
        ' size.
        If WindowState = FormWindowState.Normal And MyData.Config IsNot Nothing And Not Loading Then
            MyData.Config.SetData("FMain.Size", Size.Width.ToString & "," & Size.Height.ToString)
        End If
    End Sub

    ''' <summary>
    ''' If window location has changed save new location
    ''' </summary>
    Private Sub FMain_LocationChanged(sender As Object, e As EventArgs) Handles MyBase.LocationChanged
        If WindowState = FormWindowState.Normal And MyData.Config IsNot Nothing And Not Loading Then
            MyData.Config.SetData("FMain.Location", Location.X.ToString & "," & Location.Y.ToString)
        End If
    End Sub
End Class
