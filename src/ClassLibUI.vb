''' <summary>
''' Wraps the main form's working panel, the navigation between menus and the error form behind one
''' object. A caller runs StartWorkingPanel, reports progress with SetWorkProgressValue or
''' IncreaseWorkProgressValue, and must finish with EndWorkingPanel. EndWorkingPanel stops the timer
''' and detaches the cancel handler that StartWorkingPanel attached; without it, the next start
''' subscribes a second handler. With the timer on, IncreaseWorkProgressValue redraws at most once
''' per 100 ms tick, so tight loops do not flood the form. A cancel raised by FMain sets
''' WorkCanceled for callers to read. The navigation methods only forward to menus held elsewhere,
''' and ShowError recreates the error form when it is Nothing.
''' </summary>
Public Class ClassLibUI
    '=====================================
    'Called When User Clicks Cancel Button
    '=====================================

    Public WorkCanceled As Boolean = False

    ''' <summary>
    ''' Runs when FMain raises WorkCanceled while the panel is open. It also stops the timer, so no
    ''' further ticks arrive after a cancel.
    ''' </summary>
    Private Sub WorkCanceled_EventHandler()
        WorkCanceled = True
        MyTimer.Enabled = False
    End Sub

    '==============
    'Timer Elapsed
    '==============

    Private WithEvents MyTimer As New Timers.Timer With {.Interval = MyTimerDefaultValue100ms, .Enabled = False}
    ''' <summary>
    ''' Typed Object but only ever given Booleans. The timer's Elapsed handler sets it, which runs
    ''' on a thread-pool thread because no SynchronizingObject is set. IncreaseWorkProgressValue
    ''' clears it when it redraws.
    ''' </summary>
    Dim MyTimerElapsed As Object = False
    ''' <summary>
    ''' The interval is in milliseconds, so the throttled path redraws progress at most about ten
    ''' times per second.
    ''' </summary>
    Private Const MyTimerDefaultValue100ms = 100

    ''' <summary>
    ''' Only raises a flag and never touches the UI itself. The timer keeps firing, because
    ''' AutoReset is left at its default of True, until StartWorkingPanel's counterpart or a cancel
    ''' disables it.
    ''' </summary>
    Private Sub MyTimer_EventHandler() Handles MyTimer.Elapsed
        MyTimerElapsed = True
    End Sub

    '=======
    'Events
    '=======

    Public Event GameChosen(TempGame As ClassSCS.EGame)

    '======================
    'Working Panel Methods
    '======================

    Private WorkProgressTotal As Integer = 0
    ''' <summary>
    ''' Both setters clamp this to WorkProgressTotal, so the computed percentage never exceeds 100.
    ''' </summary>
    Private WorkProgressValue As Integer = 0
    ''' <summary>
    ''' Chosen per run by StartWorkingPanel. It decides whether progress updates wait for a timer
    ''' tick.
    ''' </summary>
    Private UseTimer As Boolean = False
    Public WorkingPanelVisible As Boolean = False

    ''' <summary>
    ''' Resets progress and the cancel flag before showing the panel. A total of 0 is allowed: no
    ''' percentage is sent until SetWorkingPanelTotal or AddToWorkProgressTotal raises it.
    ''' </summary>
    Public Sub StartWorkingPanel(Optional TempWorkProgressTotal As Integer = 0, Optional TempShowCancel As Boolean = True, Optional ByRef TempForm As Form = Nothing, Optional TempUseTimer As Boolean = True)
        WorkProgressTotal = TempWorkProgressTotal
        WorkProgressValue = 0
        WorkCanceled = False
        ' Paired with the RemoveHandler in EndWorkingPanel. Each start adds one subscription.
        AddHandler FMain.WorkCanceled, AddressOf WorkCanceled_EventHandler
        FMain.StartWorkingPanel(TempForm, TempShowCancel)

        If TempUseTimer = True Then
            MyTimer.Enabled = True
            UseTimer = True
        Else
            UseTimer = False
        End If
    End Sub

    Public Sub SetWorkingPanelText(TempText As String)
        FMain.SetWorkingPanelText(TempText)
    End Sub

    Public Sub SetWorkingPanelTotal(TempTotal As Integer)
        WorkProgressTotal = TempTotal
    End Sub

    Public Sub CancelWork()
        FMain.CancelWork()
    End Sub

    Public Sub AddToWorkProgressTotal(TempValueToAdd As Integer)
        WorkProgressTotal += TempValueToAdd
    End Sub

    Public Sub SetWorkProgressValue(TempValue As Integer)
        WorkProgressValue = TempValue
        If WorkProgressValue > WorkProgressTotal Then
            WorkProgressValue = WorkProgressTotal
        End If

        ' In timer mode this stores the value but never redraws. Only IncreaseWorkProgressValue
        ' checks the timer flag.
        If UseTimer = False Then
            If WorkProgressTotal > 0 Then
                ' Example: a value of 37 out of 200 gives 18.5, which CInt rounds half to even,
                ' producing 18.
                FMain.SetWorkProgress(CInt(WorkProgressValue / WorkProgressTotal * 100))
            End If
            ' DoEvents lets the form repaint and handle the Cancel click while the caller's loop
            ' keeps the UI thread busy.
            Application.DoEvents()
        End If
    End Sub

    Public Sub IncreaseWorkProgressValue(TempValueToAdd As Integer)
        WorkProgressValue += TempValueToAdd
        If WorkProgressValue > WorkProgressTotal Then
            WorkProgressValue = WorkProgressTotal
        End If

        ' Redraws when the timer is off, or when a tick has arrived since the last redraw.
        If Not UseTimer Or MyTimerElapsed Then
            ' Cleared before drawing, so the next redraw waits for the next tick.
            MyTimerElapsed = False

            If WorkProgressTotal > 0 Then
                FMain.SetWorkProgress(CInt(WorkProgressValue / WorkProgressTotal * 100))
            End If
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Stops the timer first so no tick lands after the panel closes. Every StartWorkingPanel needs
    ''' one call here.
    ''' </summary>
    Public Sub EndWorkingPanel()
        MyTimer.Enabled = False
        RemoveHandler FMain.WorkCanceled, AddressOf WorkCanceled_EventHandler
        FMain.EndWorkingPanel()
    End Sub

    '======================
    'Main Menu Methods
    '======================

    Public Sub ReturnToMainMenu()
        MyCode.Main.ShowMainMenu()
    End Sub

    '======================
    'Mods to SCS
    '======================

    Public Sub ReturnToDriversModMenu()
        MyCode.Main.Mods.Drivers.ShowDriversModMenu()
    End Sub

    Public Sub ReturnToUIModMenu()
        MyCode.Main.Mods.UI.ReturnToUIModMenu()
    End Sub

    '========================
    'Tools for modders
    '========================

    Public Sub ReturnToTextureManagerMenu()
        MyCode.Main.ToolsForModders.TextureManager.ShowMenu()
    End Sub

    Public Sub ReturnToMapEditorHelperMenu()
        MyCode.Main.ToolsForModders.MapEditorHelper.ShowMenu()
    End Sub

    Public Sub ReturnToSCSFilesManagerMenu()
        MyCode.Main.ToolsForModders.SCSFileManager.ShowMenu()
    End Sub

    '======================
    'Tools Menu
    '======================

    Public Sub ReturnToModsMenu()
        MyLibs.UI.ShowModsMenu()
    End Sub

    ''' <summary>
    ''' Only ever grows the parent's minimum size, adding a 25 px width margin and a 50 px height
    ''' margin. Example: a current minimum of 400x300 with content of 500x200 becomes 525x300.
    ''' </summary>
    Public Sub ResizeMyParentMinimumSize(ByRef TempParent As Form, TempMinWidth As Integer, TempMinHeight As Integer)
        Dim NewMyParentWidth As Integer = TempParent.MinimumSize.Width
        Dim NewMyParentHeight As Integer = TempParent.MinimumSize.Height

        If TempParent.MinimumSize.Width < TempMinWidth + 25 Then NewMyParentWidth = TempMinWidth + 25
        If TempParent.MinimumSize.Height < TempMinHeight + 50 Then NewMyParentHeight = TempMinHeight + 50

        TempParent.MinimumSize = New Size(NewMyParentWidth, NewMyParentHeight)
    End Sub

    Public Sub ShowControl(ByRef TempControl As Control, Optional ByRef TempMenuButton As MyControlMenuButton = Nothing)
        FMain.ShowThisControl(TempControl, TempMenuButton)
    End Sub

    Public Sub ShowModsMenu()
        MyCode.Main.ShowModsMenu()
    End Sub

    '==============
    'FErrors Form
    '==============

    Private ErrorForm As New FErrors

    ''' <summary>
    ''' Hides rather than closes, so ShowError keeps reusing the same instance.
    ''' </summary>
    Public Sub HideErrors()
        If ErrorForm IsNot Nothing Then
            ErrorForm.Hide()
        End If
    End Sub

    Public Sub ShowError(TempErrorMessage As String)
        ' Recreates the form when needed; showing the message is left to AddError.
        If ErrorForm Is Nothing Then
            ErrorForm = New FErrors
        End If

        ErrorForm.AddError(TempErrorMessage)
    End Sub


End Class
