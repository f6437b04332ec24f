''' <summary>
''' Shows one driver as a card with its name, sex, UID and photo, tinting the background blue for
''' male and pink otherwise, and offers edit and remove buttons. GetControlsFromDrivers builds one
''' card per driver, in list order. MyDriver must be set before the control loads, because Load
''' calls ShowMyDriver, which reads it directly. The first edit creates one editor dialog bound to
''' the driver; later edits reuse that dialog, and it is disposed together with the control. After
''' the modal editor closes, the card is redrawn from the shared driver object.
''' </summary>
Public Class MyControlDriverInLibrary
    Public MyDriver As ClassDataModsDriversDriver = Nothing
    Private MyEditor As DDriverEditor = Nothing


    ''' <summary>
    ''' An empty input list gives an empty result; each driver gets its own new control.
    ''' </summary>
    Public Shared Function GetControlsFromDrivers(ByRef TempDrivers As List(Of ClassDataModsDriversDriver)) As List(Of MyControlDriverInLibrary)
        Dim Result As New List(Of MyControlDriverInLibrary)

        For Each Driver In TempDrivers
            Dim NewControl As New MyControlDriverInLibrary With {
                .MyDriver = Driver
            }
            Result.Add(NewControl)
        Next

        Return Result

    End Function

    Private Sub ShowMyDriver()
        ' Name
        LName.Text = MyDriver.Name

        ' Sex
        If MyDriver.Sex = ClassDataModsDriversDriver.ESex.Male Then
            LSex.Text = "Male"
            Me.BackColor = Color.LightBlue
        Else
            LSex.Text = "Female"
            Me.BackColor = Color.LightPink
        End If

        ' UID
        LUID.Text = MyDriver.UID.ToString

        ' Photo
        PicPhoto.Image = MyDriver.Photo

    End Sub

    Private Sub StartEditor(ByRef TempImage As Image, TempImageType As FPhotoEditor.EImageType)
        ' Init
        If MyEditor Is Nothing Then
            ' Created only once, so later edits reuse this dialog with the driver it was given
            ' here.
            MyEditor = New DDriverEditor With {
                .MyDriver = MyDriver
            }
        End If

        ' Start editor
        MyEditor.ShowDialog(Me)

        ' Wait and show
        ShowMyDriver()
        ' ShowDialog above blocks until the editor closes, so the refresh just before this line
        ' picks up changes the editor made to the shared driver.
        Dim NewDialogResult As DialogResult = MyEditor.DialogResult

    End Sub

    Private Sub MyControlDriverInLibrary_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Show my driver data
        Me.AllowDrop = True
        ShowMyDriver()

    End Sub

    Private Sub MyControlDriverInLibrary_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        ' The cached editor is a separate form, so it is released here together with the control.
        If MyEditor IsNot Nothing Then MyEditor.Dispose()
        MyEditor = Nothing

    End Sub

    Private Sub BEdit_Click(sender As Object, e As EventArgs) Handles BEdit.Click
        ' Set original image
        If MyDriver.OriginalImage Is Nothing Then
            ' On the first edit, the driver gets an original-image record in the drivers path's
            ' "Original Images" folder, named by its UID, as a Jpg.
            MyDriver.OriginalImage = New ClassOriginalImage(MyData.Mods.Drivers.Path & "Original Images\", MyDriver.UID.ToString, ClassOriginalImage.EImageType.Jpg)
        End If

        ' Edit photo
        Dim TempImage As Image = CType(PicPhoto.Image.Clone, Image)
        ' A clone of the displayed photo is passed in and disposed once the modal editor returns,
        ' so the PictureBox image itself is untouched.
        StartEditor(TempImage, FPhotoEditor.EImageType.Driver)
        TempImage.Dispose()

    End Sub

    Private Sub BRemove_Click(sender As Object, e As EventArgs) Handles BRemove.Click
        ' Remove driver from library?
        If MsgBox("Remove this driver?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Remove from library, keep all data, can add back
            MyDriver.Library = Nothing
        End If

    End Sub

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
