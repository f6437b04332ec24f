' A WinForms user control that shows and replaces the image for one named location of a trailer
' paint job. The constructor stores the trailer and location and calls ShowData, which labels the
' group box with the expected image size and shows the location's stored edited image. Paste, Load
' and Edit each pass an image into a photo editor dialog that is kept in a field between clicks.
' When the dialog is accepted, a clone of its output becomes the location's EditedImage and the
' picture box shows that output. UpdateInterface ties the Edit and Remove buttons to whether the
' picture box currently holds an image.
Imports System.ComponentModel
Imports System.IO
Imports CityHash

Public Class MyControlAITrailerPaintJobItemLocation
    Public MyTrailer As ClassDataAITrailerPaintJob = Nothing
    Public MyTrailerLocation As String = ""
    ''' <summary>
    ''' Editor kept between clicks so Edit reopens the same dialog with its state; Paste and Load
    ''' dispose it and set it to Nothing so that a new editor is built around the new image.
    ''' </summary>
    Private MyEditor As FPhotoEditor = Nothing


    ' Color of background
    ' ----------------------------------------------------------------------------
    Private _PicBackColor As Color = Color.Gray
    Public Property PicBackColor As Color
        Get
            Return _PicBackColor
        End Get
        Set(value As Color)
            _PicBackColor = value
            ' The color is pushed to the picture box as soon as it is set, not on the next redraw
            ' of the control.
            PicLocation.BackColor = _PicBackColor
        End Set
    End Property


    ' App
    ' ----------------------------------------------------------------------------
    Private Sub ShowData()

        ' Show data
        Dim TempImageSize As Size = MyData.Res.AI_Trailers_Paint_Jobs.GetTrailerImageSize(MyTrailer.TrailerType, MyTrailerLocation, ClassSCS.EGame.NotSet)
        ' For a size of 512 by 256 the caption reads "location (512 x 256 or larger)", with the
        ' location string first.
        GroupLocation.Text = MyTrailerLocation & " (" & TempImageSize.Width.ToString & " x " & TempImageSize.Height.ToString & " or larger)"

        ' Add side image
        PicLocation.Image = MyTrailer.LocationData(MyTrailerLocation).EditedImage

        ' Interface
        UpdateInterface()

    End Sub

    ''' <summary>
    ''' The image, type, original and size are only used when no editor exists yet; an existing
    ''' editor is reopened as it is and ignores these arguments.
    ''' </summary>
    Private Sub StartEditor(ByRef TempImage As Image, TempImageType As FPhotoEditor.EImageType, ByRef TempOriginalImage As ClassOriginalImage, TempSize As Size)

        ' Start editor
        If MyEditor Is Nothing Then
            MyEditor = New FPhotoEditor(TempImage, TempImageType, TempOriginalImage, TempSize)
        End If
        MyEditor.ShowDialog(Me)

        ' Accepted?
        If MyEditor.DialogResult = DialogResult.OK Then
            ' A clone is stored, so later changes made through the editor do not alter the saved
            ' EditedImage.
            MyTrailer.LocationData(MyTrailerLocation).EditedImage = CType(MyEditor.OutputImage.Clone, Image)
            BEditImage.Enabled = True
            UpdateInterface()
        End If

    End Sub

    Private Sub UpdateInterface()

        ' Enabled/disable
        If PicLocation.Image IsNot Nothing Then
            BEditImage.Enabled = True
            BRemoveImage.Enabled = True
        Else
            BEditImage.Enabled = False
            BRemoveImage.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Does nothing when the clipboard yields no image; otherwise the new image becomes the
    ''' location's original before the editor opens.
    ''' </summary>
    Private Sub ProcessPasteImage(TempSize As Size)

        ' Load image from clipboard
        Dim TempImage As Image = MyLibs.Graphics.GetImageFromClipboard(TempSize)
        If TempImage IsNot Nothing Then

            ' Reset editor
            If MyEditor IsNot Nothing Then MyEditor.Dispose()
            MyEditor = Nothing

            ' Update original image
            Dim PreviousOriginalImage As Image = MyTrailer.LocationData(MyTrailerLocation).OriginalImage.MyImage
            MyTrailer.LocationData(MyTrailerLocation).OriginalImage.SetImage(TempImage)

            ' Start editor
            StartEditor(TempImage,
                        FPhotoEditor.EImageType.Other,
                        MyTrailer.LocationData(MyTrailerLocation).OriginalImage, TempSize)

            ' Cancelled: the previous original stays, and the next Edit starts a new editor
            If MyEditor.Canceled Then
                ' Cancel restores the previous original, and the editor is dropped so that a later
                ' Edit does not reopen it with the rejected image.
                MyTrailer.LocationData(MyTrailerLocation).OriginalImage.SetImage(PreviousOriginalImage)
                MyEditor.Dispose()
                MyEditor = Nothing
            End If

            ' Interface
            UpdateInterface()

        End If

    End Sub

    ''' <summary>
    ''' Works like ProcessPasteImage, except that the image comes from a file open dialog.
    ''' </summary>
    Private Sub ProcessLoadImage(TempSize As Size)

        ' Load image
        Dim TempImage As Image = MyLibs.Graphics.GetImageFromFileOpenDialog(TempSize, False)
        If TempImage IsNot Nothing Then

            ' Reset editor
            If MyEditor IsNot Nothing Then MyEditor.Dispose()
            MyEditor = Nothing

            ' Update original image
            Dim PreviousOriginalImage As Image = MyTrailer.LocationData(MyTrailerLocation).OriginalImage.MyImage
            MyTrailer.LocationData(MyTrailerLocation).OriginalImage.SetImage(TempImage)

            ' Start editor
            StartEditor(TempImage,
                        FPhotoEditor.EImageType.Other,
                        MyTrailer.LocationData(MyTrailerLocation).OriginalImage, TempSize)

            ' Cancelled: the previous original stays, and the next Edit starts a new editor
            If MyEditor.Canceled Then
                MyTrailer.LocationData(MyTrailerLocation).OriginalImage.SetImage(PreviousOriginalImage)
                MyEditor.Dispose()
                MyEditor = Nothing
            End If

            ' Interface
            UpdateInterface()

        End If

    End Sub

    ''' <summary>
    ''' Relies on PicLocation.Image being set, which holds while UpdateInterface keeps the Edit
    ''' button enabled; the clone keeps the displayed image apart from the copy handed to the
    ''' editor.
    ''' </summary>
    Private Sub ProcessEditImage(TempSize As Size)

        ' Disable edit button
        BEditImage.Enabled = False

        ' Launch photo editor
        Dim TempImage As Image = CType(PicLocation.Image.Clone, Image)
        StartEditor(TempImage,
                    FPhotoEditor.EImageType.Other, MyTrailer.LocationData(MyTrailerLocation).OriginalImage, TempSize)

        ' Interface
        UpdateInterface()

        ' Enable edit button
        BEditImage.Enabled = True

    End Sub


    ' New
    ' ----------------------------------------------------------------------------
    Public Sub New(TempTrailer As ClassDataAITrailerPaintJob, TempTrailerLocation As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MyTrailer = TempTrailer
        MyTrailerLocation = TempTrailerLocation

        ' Show data
        ShowData()

    End Sub


    ' Handles
    ' ----------------------------------------------------------------------------
    Private Sub BPastePhoto_Click(sender As Object, e As EventArgs) Handles BPastePhoto.Click

        ' Load photo from clipboard
        ProcessPasteImage(MyTrailer.GetImageSize(MyTrailerLocation))
        ' MyEditor is Nothing until an editor has been opened, and again after a cancelled one.
        If MyEditor IsNot Nothing AndAlso MyEditor.OutputImage IsNot Nothing AndAlso Not MyEditor.Canceled Then
            ' The picture box shows the editor's output itself, while EditedImage received a clone
            ' of it in StartEditor.
            PicLocation.Image = MyEditor.OutputImage
            UpdateInterface()
        End If

    End Sub

    Private Sub BLoadPhoto_Click(sender As Object, e As EventArgs) Handles BLoadPhoto.Click

        ' Load photo from file
        ProcessLoadImage(MyTrailer.GetImageSize(MyTrailerLocation))
        ' MyEditor is Nothing here after a cancelled load, so the check must come before reading
        ' OutputImage.
        If MyEditor IsNot Nothing AndAlso MyEditor.OutputImage IsNot Nothing AndAlso Not MyEditor.Canceled Then
            PicLocation.Image = MyEditor.OutputImage
            UpdateInterface()
        End If

    End Sub

    Private Sub BEditImage_Click(sender As Object, e As EventArgs) Handles BEditImage.Click

        ' Edit photo
        ProcessEditImage(MyTrailer.GetImageSize(MyTrailerLocation))
        ' MyEditor is set here, because StartEditor creates an editor when none exists and the
        ' edit path does not reset it after a cancel.
        If MyEditor.OutputImage IsNot Nothing And Not MyEditor.Canceled Then
            PicLocation.Image = MyEditor.OutputImage
            UpdateInterface()
        End If

    End Sub

    Private Sub BRemoveImage_Click(sender As Object, e As EventArgs) Handles BRemoveImage.Click

        ' Ask user
        If MsgBox("Remove the image?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Both the edited and the original image are cleared, so the location keeps no image
            ' data once the user confirms.
            MyTrailer.LocationData(MyTrailerLocation).EditedImage = Nothing
            MyTrailer.LocationData(MyTrailerLocation).OriginalImage.SetImage(Nothing)
            PicLocation.Image = Nothing
            UpdateInterface()
        End If

    End Sub

End Class
