''' <summary>
''' A user control that shows one mod's name, author, version, description and picture, and writes
''' each text edit straight back into the shared ModInfo object. Pictures come from the clipboard or
''' a file dialog, both fitted to 276 by 96, and pass through a photo editor dialog held in
''' MyEditor. When that dialog returns OK, its output becomes both the shown picture and
''' ModInfo.ModImage. The collapsed or expanded state is saved in config as the expand button's text
''' and restored by the constructor, and each resize raises ModInfoSizeChanged so the host can lay
''' itself out again.
''' </summary>
Public Class MyControlModInformation

    Public ModInfo As ClassModInfo = Nothing
    Public ModInfoPath As String = ""

    Private MyEditor As FPhotoEditor = Nothing
    Private _ShowModNameInput As Boolean = True
    ''' <summary>
    ''' Setting this shows or hides the name text box and its label together; the getter only
    ''' returns the stored flag.
    ''' </summary>
    Public Property ShowModNameInput() As Boolean
        Get
            Return _ShowModNameInput
        End Get
        Set(ByVal Value As Boolean)
            _ShowModNameInput = Value
            TName.Visible = Value
            LName.Visible = Value
        End Set
    End Property
    Public Event ModInfoSizeChanged()
    ''' <summary>
    ''' Edit and Remove are usable only while ModInfo holds an image, so neither handler meets a
    ''' missing ModImage.
    ''' </summary>
    Private Sub VerifyButtons()
        If ModInfo.ModImage IsNot Nothing Then
            BEditImage.Enabled = True
            BRemoveImage.Enabled = True
        Else
            BEditImage.Enabled = False
            BRemoveImage.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' An existing MyEditor is reused and its arguments are then ignored, which is why Paste and
    ''' Load dispose it first. On OK the output is cloned twice, so the picture box and ModInfo each
    ''' hold their own image.
    ''' </summary>
    Private Sub StartEditor(ByRef TempImage As Image, ByVal TempImageType As FPhotoEditor.EImageType, ByRef TempOriginalImage As ClassOriginalImage)
        If MyEditor Is Nothing Then
            MyEditor = New FPhotoEditor(TempImage, TempImageType, TempOriginalImage, Nothing)
        End If
        MyEditor.ShowDialog(Me)
        If MyEditor.DialogResult = DialogResult.OK Then
            PicMod.Image = MyEditor.OutputImage.Clone
            ModInfo.ModImage = MyEditor.OutputImage.Clone
            BEditImage.Enabled = True
            VerifyButtons()
        End If
    End Sub
    ''' <summary>
    ''' The button text is the state: "+" means collapsed to 41 pixels high, any other text means
    ''' expanded to 174. Width stays as it is.
    ''' </summary>
    Private Sub SetSize()
        If BExpand.Text = "+" Then
            Size = New Size(Width, 41)
        Else
            Size = New Size(Width, 174)
        End If
        RaiseEvent ModInfoSizeChanged()
    End Sub
    Public Sub New(ByRef TempModInfo As ClassModInfo, ByVal TempModInfoPath As String)
        ' This call is required by the designer.
        InitializeComponent()
        ' This is read before SetSize, so the first size already matches the saved state; with no
        ' saved value the default "+" starts the control collapsed.
        BExpand.Text = MyData.Config.GetData("MyControlModInformation.BExpandText", "+")
        SetSize()
        ' Add any initialization after the InitializeComponent() call.
        ModInfo = TempModInfo
        ModInfoPath = TempModInfoPath
        PicMod.Image = ModInfo.ModImage
        TName.Text = ModInfo.Name
        TAuthor.Text = ModInfo.Author
        TVersion.Text = ModInfo.Version
        TDescription.Text = ModInfo.Description
        GroupModInfo.Text = "Mod Information - " + MyData.SCS.CurrentGame.ToString
        VerifyButtons()
    End Sub
    Private Sub TName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TName.KeyPress
        ' Marking the key as handled drops characters that the library says a filename can't hold.
        If Not MyLibs.Files.IsCharAllowsForFilename(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub TName_TextChanged(sender As Object, e As EventArgs) Handles TName.TextChanged
        ModInfo.Name = TName.Text
        ' Names over 11 characters, say 12, turn orange as a warning, but the text is still stored
        ' in ModInfo.
        If TName.Text.Length > 11 Then
            TName.BackColor = Color.Orange
        Else
            TName.BackColor = SystemColors.Control
        End If
    End Sub
    Private Sub TAuthor_TextChanged(sender As Object, e As EventArgs) Handles TAuthor.TextChanged
        ModInfo.Author = TAuthor.Text
    End Sub

    Private Sub TVersion_TextChanged(sender As Object, e As EventArgs) Handles TVersion.TextChanged
        ModInfo.Version = TVersion.Text
    End Sub
    Private Sub TDescription_TextChanged(sender As Object, e As EventArgs) Handles TDescription.TextChanged
        ModInfo.Description = TDescription.Text
    End Sub
    Private Sub BPastePhoto_Click(sender As Object, e As EventArgs) Handles BPastePhoto.Click
        Dim TempImage As Image = MyLibs.Graphics.GetImageFromClipboard(New Size(276, 96))
        If TempImage IsNot Nothing Then
            ' Dropping the old editor makes StartEditor build a new one around the newly pasted
            ' image.
            If MyEditor IsNot Nothing Then MyEditor.Dispose()
            MyEditor = Nothing
            If ModInfo.OriginalImage Is Nothing Then
                ModInfo.OriginalImage = New ClassOriginalImage(ModInfo.Path, "ModImageOriginal.jpg", ClassOriginalImage.EImageType.Jpg)
            End If
            ' The current original is kept so that a cancel can put it back after SetImage has
            ' replaced it.
            Dim PreviousOriginalImage As Image = ModInfo.OriginalImage.MyImage
            ModInfo.OriginalImage.SetImage(TempImage)
            StartEditor(TempImage, FPhotoEditor.EImageType.ModImage, ModInfo.OriginalImage)
            ' Cancelled: the previous original stays, and the next Edit starts a new editor.
            If MyEditor.Canceled Then
                ModInfo.OriginalImage.SetImage(PreviousOriginalImage)
                MyEditor.Dispose()
                MyEditor = Nothing
            End If
        End If
    End Sub

    Private Sub BLoadPhoto_Click(sender As Object, e As EventArgs) Handles BLoadPhoto.Click
        Dim tempimage As Image = MyLibs.Graphics.GetImageFromFileOpenDialog(New Size(276, 96), False)
        If tempimage IsNot Nothing Then
            If MyEditor IsNot Nothing Then MyEditor.Dispose()
            MyEditor = Nothing
            If ModInfo.OriginalImage Is Nothing Then
                ModInfo.OriginalImage = New ClassOriginalImage(ModInfo.Path, "ModImageOriginal.jpg", ClassOriginalImage.EImageType.Jpg)
            End If
            Dim PreviousOriginalImage As Image = ModInfo.OriginalImage.MyImage
            ModInfo.OriginalImage.SetImage(tempimage)
            StartEditor(tempimage, FPhotoEditor.EImageType.ModImage, ModInfo.OriginalImage)
            ' Cancelled: the previous original stays, and the next Edit starts a new editor.
            If MyEditor.Canceled Then
                ModInfo.OriginalImage.SetImage(PreviousOriginalImage)
                MyEditor.Dispose()
                MyEditor = Nothing
            End If
        End If
    End Sub

    Private Sub BEditImage_Click(sender As Object, e As EventArgs) Handles BEditImage.Click
        ' The button stays disabled while the dialog is open and is enabled again afterwards,
        ' whatever the dialog's result.
        BEditImage.Enabled = False
        ' An original already saved under the mod's path is loaded, so the editor receives it;
        ' otherwise ModInfo keeps whatever OriginalImage it already had.
        If ClassOriginalImage.DoesOriginalExist(ModInfoPath, "ModImageOriginal") Then
            ModInfo.OriginalImage = New ClassOriginalImage(ModInfoPath, "ModImageOriginal", ClassOriginalImage.EImageType.Jpg)
        End If
        ' The editor is handed a clone, so ModInfo.ModImage changes only if the dialog returns OK.
        Dim TempImage As Image = ModInfo.ModImage.Clone
        StartEditor(TempImage, FPhotoEditor.EImageType.ModImage, ModInfo.OriginalImage)
        BEditImage.Enabled = True
    End Sub
    Private Sub BRemoveImage_Click(sender As Object, e As EventArgs) Handles BRemoveImage.Click
        If MsgBox("Remove the image?", MsgBoxStyle.YesNo) = vbYes Then
            ' The image and the original's picture are cleared, but the OriginalImage object
            ' itself stays on ModInfo for later loads.
            ModInfo.ModImage = Nothing
            If ModInfo.OriginalImage IsNot Nothing Then
                ModInfo.OriginalImage.SetImage(Nothing)
            End If
            PicMod.Image = Nothing
            BEditImage.Enabled = False
        End If
    End Sub
    Private Sub BExpand_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BExpand.Click
        If BExpand.Text = "+" Then
            BExpand.Text = "-"
        Else
            BExpand.Text = "+"
        End If
        SetSize()
        ' Saving the new state here lets the next control that is built open at the same size.
        MyData.Config.SetData("MyControlModInformation.BExpandText", BExpand.Text)
    End Sub


End Class
