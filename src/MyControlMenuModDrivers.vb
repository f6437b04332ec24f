''' <summary>
''' Shows a driver-mod menu whose buttons raise MenuOptionSelected with the matching EMenuOptions
''' value, leaving the response to whoever handles the event. On load, the buttons for driver mods
''' and mod packing are enabled only when MyData already holds libraries or mods.
''' </summary>
Public Class MyControlMenuModDrivers

#Region "Subs and Functions"
    ''' <summary>
    ''' Button states are set only on load, so later changes to the counts in MyData are not
    ''' reflected until this runs again.
    ''' </summary>
    Private Sub VerifyButtonsToEnable()
        If MyData.Mods.Drivers.AllLibraries.Libraries.Count = 0 Then
            BManageDriverMods.Enabled = False
        Else
            BManageDriverMods.Enabled = True
        End If
        If MyData.Mods.Drivers.AllMods.Mods.Count = 0 Then
            BPackMod.Enabled = False
        Else
            BPackMod.Enabled = True
        End If
    End Sub
#End Region

    ''' <summary>
    ''' None is never raised by any button here.
    ''' </summary>
    Public Enum EMenuOptions
        None
        ManageDriverLibraries
        ManageDriverMods
        PackMod
    End Enum

#Region "Events"
    Private Sub MyControlMenuModDrivers_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        VerifyButtonsToEnable()
    End Sub

    Private Sub BManageLibraries_Click(sender As Object, e As EventArgs) Handles BManageLibraries.Click
        RaiseEvent MenuOptionSelected(EMenuOptions.ManageDriverLibraries)
    End Sub

    Private Sub BManageDriverMods_Click(sender As Object, e As EventArgs) Handles BManageDriverMods.Click
        RaiseEvent MenuOptionSelected(EMenuOptions.ManageDriverMods)
    End Sub

    Private Sub BPackMod_Click(sender As Object, e As EventArgs) Handles BPackMod.Click
        RaiseEvent MenuOptionSelected(EMenuOptions.PackMod)
    End Sub
#End Region

#Region "Declarations and Events"
    Public Event MenuOptionSelected(ByVal TempMenuOption As EMenuOptions)
#End Region

End Class
