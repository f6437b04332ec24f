' On load, fills FlowButtons with the controls returned by MyCode.Main.GetMainMenuButtons,
' wrapping the fill in a working panel. The panel's scrolling is reset whenever its size changes.
Option Explicit On
Option Strict On

Imports LordeTra.ClassDataMods

Public Class MyControlModTypeChooser
    Public Event ModTypeChosen(TempModType As EModType)

    Private Sub MyControlModTypeChooser_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ModTypes As List(Of Control) = MyCode.Main.GetMainMenuButtons()
        MyLibs.UI.StartWorkingPanel(1, False, Nothing, True)
        ' Layout is suspended so adding each button does not trigger a relayout; ResumeLayout
        ' performs one pass at the end.
        FlowButtons.SuspendLayout()
        For Each Current As Control In ModTypes
            FlowButtons.Controls.Add(Current)
        Next
        FlowButtons.ResumeLayout()
        MyLibs.UI.EndWorkingPanel()
    End Sub

    Private Sub FlowButtons_SizeChanged(sender As Object, e As EventArgs) Handles FlowButtons.SizeChanged
        'Workaround for weird flowlayout bug
        FlowButtons.AutoScroll = False
        ' Turning AutoScroll off and back on makes the panel recompute its scroll region for the
        ' new size.
        FlowButtons.AutoScroll = True
    End Sub
End Class
