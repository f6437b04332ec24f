''' <summary>
''' Hosts a mod information control and keeps its own size at the parent's width and the hosted
''' control's height, recalculating whenever either one resizes while a parent is set. The
''' constructor stores both controls, which wires their SizeChanged events, and adds the hosted
''' control to this wrapper. SetPosition takes the width directly instead of from the parent.
''' </summary>
Public Class MyControlModInfoWrapper

    Private WithEvents MyParentControl As Control
    Private WithEvents MyModInfoControl As MyControlModInformation = Nothing


    Private Sub ModInfoSizeChanged_EventHandler() Handles MyModInfoControl.SizeChanged
        If MyParentControl IsNot Nothing Then
            Me.Size = New Size(MyParentControl.Width, MyModInfoControl.Height)
        End If
    End Sub

    Private Sub MyParentControlSizeChanged_EventHandler() Handles MyParentControl.SizeChanged
        If MyParentControl IsNot Nothing Then
            Me.Size = New Size(MyParentControl.Width, MyModInfoControl.Height)
        End If
    End Sub

    Public Sub SetPosition(ByVal TempWidth As Integer)
        Me.Size = New Size(TempWidth, MyModInfoControl.Height)
    End Sub

    Public Sub New(ByRef TempModInfoControl As MyControlModInformation, ByRef TempParentControl As Control)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MyParentControl = TempParentControl
        MyModInfoControl = TempModInfoControl
        Me.Controls.Add(MyModInfoControl)
    End Sub

    Private Sub MyControlModInfoWrapper_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Bringing the wrapper to the front on load makes it draw above its sibling controls.
        Me.BringToFront()
    End Sub
End Class
