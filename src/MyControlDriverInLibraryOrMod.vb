''' <summary>
''' A WinForms user control that shows one driver's name, sex, UID and photo in either a library
''' list or a mod list. The shared factory builds one control per driver; the constructor fixes the
''' mode and drop setting, and Load hides the button that does not fit the mode before filling the
''' display. The add and remove buttons only raise events carrying MyDriver, so the owner does the
''' actual work. With drop allowed, a mouse press drags the control itself, and dragging it over a
''' sibling moves it to that sibling's position in the parent FlowLayoutPanel.
''' </summary>
Public Class MyControlDriverInLibraryOrMod
    Private EnabledBackColor As Color = Color.FromArgb(255, 240, 240, 240)
    Private DisabledBackColor As Color = Color.FromArgb(255, 150, 150, 150)
    Public MyDriver As ClassDataModsDriversDriver = Nothing
    Enum EControlType
        None = 0
        DriverInLibrary = 1
        DriverInMod = 2
    End Enum
    Private ControlType As EControlType = EControlType.None
    Public Event DriverAddToMod(ByRef TempDriver As ClassDataModsDriversDriver)
    Public Event DriverRemoveFromMod(ByRef TempDriver As ClassDataModsDriversDriver)
    Public Event DragAndDropped()

    ''' <summary>
    ''' MyDriver is set after construction, which works because it is first read when Load runs; an
    ''' empty list yields an empty list.
    ''' </summary>
    Public Shared Function GetControlsFromDrivers(ByRef TempDrivers As List(Of ClassDataModsDriversDriver), ByVal TempControlType As EControlType, ByVal TempAllowDrop As Boolean) As List(Of MyControlDriverInLibraryOrMod)
        Dim TempList As New List(Of MyControlDriverInLibraryOrMod)
        For Each Driver In TempDrivers
            Dim TempControl As New MyControlDriverInLibraryOrMod(TempControlType, TempAllowDrop)
            TempControl.MyDriver = Driver
            TempList.Add(TempControl)
        Next
        Return TempList
    End Function
    Private Sub ShowMyDriver()
        LName.Text = MyDriver.Name
        ' Any Sex value other than Male is shown as Female.
        If MyDriver.Sex = ClassDataModsDriversDriver.ESex.Male Then LSex.Text = "Male" Else LSex.Text = "Female"
        LUID.Text = MyDriver.UID.ToString
        PicPhoto.Image = MyDriver.Photo
    End Sub

    Public Sub New(ByVal TempControlType As EControlType, Optional ByVal TempAllowDrop As Boolean = False)
        ' Dieser Aufruf ist für den Designer erforderlich.

        InitializeComponent()
        ControlType = TempControlType
        Me.AllowDrop = TempAllowDrop
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    End Sub

    Private Sub MyControlDriverInLibraryForMod_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With None, both buttons stay visible.
        Select Case ControlType
            Case EControlType.DriverInLibrary
                BRemoveFromMod.Visible = False
            Case EControlType.DriverInMod
                BAddToMod.Visible = False
        End Select
        ShowMyDriver()
    End Sub

    Private Sub BAddToMod_Click(sender As Object, e As EventArgs) Handles BAddToMod.Click
        RaiseEvent DriverAddToMod(MyDriver)
    End Sub

    Private Sub BRemoveFromMod_Click(sender As Object, e As EventArgs) Handles BRemoveFromMod.Click
        RaiseEvent DriverRemoveFromMod(MyDriver)
    End Sub

    Private Sub MyControlDriverInLibraryForMod_MouseDown(sender As Object, e As MouseEventArgs) Handles MyBase.MouseDown
        ' AllowDrop gates both starting a drag here and receiving drag events, so controls made
        ' without it neither drag nor reorder.
        If Me.AllowDrop Then
            Me.DoDragDrop(Me, DragDropEffects.All)
        End If
    End Sub
    Private Sub MyControlDriverInLibraryForMod_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragOver

        If e.Data.GetData(GetType(MyControlDriverInLibraryOrMod)) Is Nothing Then Return

        ' The control must sit directly in a FlowLayoutPanel. Dragging the item at index 4 over
        ' the one at index 1 moves it to index 1 and shifts the others down. DragAndDropped is
        ' raised on every such DragOver, not just once per drop.
        Dim flp = DirectCast((TryCast(sender, MyControlDriverInLibraryOrMod)).Parent, FlowLayoutPanel)
        Dim index = flp.Controls.GetChildIndex(TryCast(sender, MyControlDriverInLibraryOrMod))
        Dim item = DirectCast(e.Data.GetData(GetType(MyControlDriverInLibraryOrMod)), MyControlDriverInLibraryOrMod)
        flp.Controls.SetChildIndex(item, index)
        RaiseEvent DragAndDropped()
    End Sub

    Private Sub MyControlDriverInLibraryOrMod_EnabledChanged(sender As Object, e As EventArgs) Handles Me.EnabledChanged
        ' Disabled controls turn darker grey.
        If Me.Enabled Then
            Me.BackColor = EnabledBackColor

        Else
            Me.BackColor = DisabledBackColor
        End If
    End Sub
End Class
