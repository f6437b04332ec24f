''' <summary>
''' A dialog for editing one driver's name, sex, photo and library. On Load it fills the library
''' list and copies MyDriver into the controls. VerifyButtons enables OK only when there is a name
''' and a photo. Paste and Load accept a bitmap of at least 96x96, store it as the driver's original
''' image and open a photo editor, whose output becomes the picture; a cancelled edit restores the
''' previous original. OK copies the controls back into MyDriver and closes with DialogResult.OK.
''' </summary>
Public Class DDriverEditor
    ''' <summary>
    ''' Its values are copied into the controls on Load, so they must be set before the form is
    ''' shown; OK overwrites them from the controls.
    ''' </summary>
    Public MyDriver As New ClassDataModsDriversDriver
    ''' <summary>
    ''' Kept between edits so that a later Edit reopens the same editor with its settings; it is
    ''' disposed and cleared whenever a new photo is pasted or loaded, or an edit is cancelled.
    ''' </summary>
    Dim MyEditor As FPhotoEditor = Nothing


#Region "INIT"
    Private Sub VerifyButtons()
        ' Both a name of at least one character and a photo are required; for example, the name
        ' "A" with no image keeps OK disabled.
        If TNewDriverName.Text.Length >= 1 And PicDriver.Image IsNot Nothing Then
            OK_Button.Enabled = True
        Else
            OK_Button.Enabled = False
        End If

        If PicDriver.Image IsNot Nothing Then
            BEditImage.Enabled = True
        Else
            BEditImage.Enabled = False
        End If
    End Sub

    Private Sub ShowDriver()
        TNewDriverName.Text = MyDriver.Name

        ' A Sex of 0 checks Male, and every other value checks Female.
        If MyDriver.Sex = 0 Then
            RadioMale.Checked = True
        Else
            RadioFemale.Checked = True
        End If

        If MyDriver.Photo IsNot Nothing Then
            ' The clone keeps the picture box image separate from the stored photo.
            PicDriver.Image = CType(MyDriver.Photo.Clone, Image)
        End If

        If MyDriver.Library IsNot Nothing Then
            ComboLibraries.SelectedItem = MyDriver.Library.Name
        End If

        VerifyButtons()
    End Sub

    Private Sub StartEditor(ByRef TempImage As Image, ByVal TempImageType As FPhotoEditor.EImageType, ByRef TempOriginalImage As ClassOriginalImage)
        ' An editor is built only when none exists, so once MyEditor is set the arguments are
        ' ignored and the earlier editor is shown again.
        If MyEditor Is Nothing Then MyEditor = New FPhotoEditor(TempImage, TempImageType, TempOriginalImage, Nothing)
        MyEditor.ShowDialog(Me)

        ' Only an OK result replaces the picture; any other result leaves it unchanged.
        If MyEditor.DialogResult = Windows.Forms.DialogResult.OK Then
            PicDriver.Image = MyEditor.OutputImage
            BEditImage.Enabled = True
            VerifyButtons()
        End If
    End Sub
#End Region

#Region "FORM"

    Private Sub DAddDriver_Load(sender As Object, e As EventArgs) Handles Me.Load
        BEditImage.Enabled = False

        PicDriver.Image = Nothing

        For Each Item In MyData.Mods.Drivers.AllLibraries.Libraries
            ComboLibraries.Items.Add(Item.Folder)
        Next

        ' Selecting the first entry raises SelectedIndexChanged, which sets the shared
        ' CurrentLibrary.
        If ComboLibraries.Items.Count > 0 Then ComboLibraries.SelectedIndex = 0

        ' Runs after the list is filled, so the driver's own library can replace the default
        ' selection.
        ShowDriver()
        VerifyButtons()
    End Sub

    Private Sub TNewDriverName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TNewDriverName.KeyPress
        ' Applies the library-name character rule; marking a key Handled drops it from the text
        ' box.
        If Not MyData.Mods.Drivers.AllLibraries.IsCharacterAllowedForLibraryName(e) Then e.Handled = True
    End Sub

    Private Sub TNewDriverName_TextChanged(sender As Object, e As EventArgs) Handles TNewDriverName.TextChanged
        VerifyButtons()
    End Sub

#End Region

#Region "BUTTONS"
    Private Sub BPastePhoto_Click(sender As Object, e As EventArgs) Handles BPastePhoto.Click
        Try
            ' Disables the form while the clipboard is read and the editor is open; it is
            ' re-enabled both in Catch and after the Try.
            Me.Enabled = False

            If Clipboard.GetDataObject() IsNot Nothing Then
                ' This local MyData hides the global MyData within this block.
                Dim MyData As IDataObject = Clipboard.GetDataObject()
                If MyData.GetDataPresent(DataFormats.Bitmap) Then
                    ' With autoConvert set to True, data in other compatible formats can also come
                    ' back as a bitmap.
                    Dim NewPhoto As Image = CType(MyData.GetData(DataFormats.Bitmap, True), Image)    'since I added System.Drawing.
                    If NewPhoto IsNot Nothing Then
                        ' For example, a 120x80 image is rejected because its height is below 96.
                        If NewPhoto.Width >= 96 And NewPhoto.Height >= 96 Then
                            ' Saved so a cancelled edit can put the previous original back.
                            Dim PreviousOriginalImage As Image = MyDriver.OriginalImage.MyImage
                            MyDriver.OriginalImage.SetImage(NewPhoto)
                            If MyEditor IsNot Nothing Then MyEditor.Dispose()
                            ' Clearing the field makes StartEditor build a fresh editor for the
                            ' new photo.
                            MyEditor = Nothing      'start with new editor settings
                            StartEditor(NewPhoto, FPhotoEditor.EImageType.Driver, MyDriver.OriginalImage)
                            ' Cancelled: the previous original stays, and the next Edit starts a new editor.
                            If MyEditor.Canceled Then
                                MyDriver.OriginalImage.SetImage(PreviousOriginalImage)
                                MyEditor.Dispose()
                                MyEditor = Nothing
                            End If
                        Else
                            MsgBox("The image must be at least 96x96 pixels.")
                        End If
                    Else
                        MsgBox("The clipboard doesn't contain compatible data. You may need to paste the image in Paint, copy it again from there and paste here again.")
                    End If
                Else
                    MsgBox("The clipboard doesn't contain compatible data. You may need to paste the image in Paint, copy it again from there and paste here again.")
                End If
            Else
                MsgBox("The clipboard doesn't contain an image.")
            End If
        Catch Ex As Exception
            MsgBox("MyControlAddFirstDrivers.BPastePhoto_Click: Paste error: " & Ex.Message)
            Me.Enabled = True
        End Try
        Me.Enabled = True
    End Sub

    Private Sub BLoadPhoto_Click(sender As Object, e As EventArgs) Handles BLoadPhoto.Click

        Dim Dialog As OpenFileDialog = New OpenFileDialog() With {
            .DefaultExt = ".jpg",
            .CheckFileExists = True,
            .CheckPathExists = True,
            .Filter = "Jpeg (.jpg)|*.jpg|PNG (.png)|*.png|GIF (.gif)|*.gif|Windows Bitmap (.bmp)|*.bmp"
        }

        If Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                ' Copying into a second Bitmap and disposing the one read from disk releases the
                ' file while keeping the pixels.
                Dim MyBitmap As New Bitmap(Dialog.FileName)
                Dim NewPhoto As Image = New Bitmap(MyBitmap)
                MyBitmap.Dispose()

                If NewPhoto.Width >= 96 And NewPhoto.Height >= 96 Then
                    If MyEditor IsNot Nothing Then MyEditor.Dispose()
                    MyEditor = Nothing      'start with new editor settings
                    Dim PreviousOriginalImage As Image = MyDriver.OriginalImage.MyImage
                    MyDriver.OriginalImage.SetImage(NewPhoto)
                    StartEditor(NewPhoto, FPhotoEditor.EImageType.Driver, MyDriver.OriginalImage)
                    ' Cancelled: the previous original stays, and the next Edit starts a new editor.
                    If MyEditor.Canceled Then
                        MyDriver.OriginalImage.SetImage(PreviousOriginalImage)
                        MyEditor.Dispose()
                        MyEditor = Nothing
                    End If
                Else
                    MsgBox("The image must be at least 96x96 pixels.")
                End If

            Catch Ex As Exception
                MsgBox("DDriverEditor:BLoadPhoto_Click Error: " & Ex.Message)
            End Try
        End If
    End Sub

    Private Sub BEditImage_Click(sender As Object, e As EventArgs) Handles BEditImage.Click
        BEditImage.Enabled = False

        ' Looks for a stored original named by the driver's UID; if there is none, the in-memory
        ' original is passed to the editor.
        If ClassOriginalImage.DoesOriginalExist(MyData.Mods.Drivers.Path & "Original Images\", MyDriver.UID.ToString) Then
            'the Original Image is cached in Memory, after that, set from file
            MyDriver.OriginalImage = New ClassOriginalImage(MyData.Mods.Drivers.Path & "Original Images\",
                                                            MyDriver.UID.ToString,
                                                            ClassOriginalImage.EImageType.Jpg)
        End If

        ' Edit is enabled only when a photo is shown, so Image is set here; the editor gets a
        ' clone rather than the displayed image.
        Dim TempImage As Image = CType(PicDriver.Image.Clone, Image)
        StartEditor(TempImage, FPhotoEditor.EImageType.Driver, MyDriver.OriginalImage)

        BEditImage.Enabled = True
    End Sub

    Private Sub ComboLibraries_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboLibraries.SelectedIndexChanged
        ' Updates the shared CurrentLibrary as soon as the selection changes, even if the dialog
        ' is later cancelled.
        MyData.Mods.Drivers.AllLibraries.CurrentLibrary = MyData.Mods.Drivers.AllLibraries.FindLibraryByName(ComboLibraries.SelectedItem.ToString)
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        OK_Button.Enabled = False

        'save new values for the existing Obj
        MyDriver.Modified = True
        MyDriver.Name = TNewDriverName.Text

        If RadioMale.Checked Then
            MyDriver.Sex = ClassDataModsDriversDriver.ESex.Male
        Else
            MyDriver.Sex = ClassDataModsDriversDriver.ESex.Female
        End If

        MyDriver.Photo = CType(PicDriver.Image.Clone, Image)
        ' The library is looked up again by the selected text rather than taken from the value set
        ' at 176.
        MyDriver.Library = MyData.Mods.Drivers.AllLibraries.FindLibraryByName(ComboLibraries.SelectedItem.ToString)

        OK_Button.Enabled = True
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        ' No control values are written to MyDriver, but an original image set during a Paste or
        ' Load that was not cancelled remains on it.
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
#End Region


End Class
