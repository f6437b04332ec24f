' Keeps one texture image and a WPF ImageBrush made from it, and can reload the image when its
' file changes on disk. LoadImage reads ImageFilename and SetImage takes an image from the caller.
' Both convert a GDI bitmap copy into a WPF bitmap source and place it in a new brush, which
' models then clone. Turning MonitorFileChanges on hooks the main form's MyTimerElapsed event. On
' each tick the file's last-modified time is compared, and a change triggers a reload and the
' shared TextureChanged event. Dispose unhooks the timer and releases the graphics and image
' objects.
Imports System.Windows
Imports System.Windows.Media

Public Class Class3DTexture

    Public Delegate Sub TextureChangedEventHandler(ByRef TempTexture As Class3DTexture)
    ''' <summary>
    ''' Shared, so one subscription hears changes from every texture instance, and the changed
    ''' instance is passed as the argument.
    ''' </summary>
    Public Shared Event TextureChanged As TextureChangedEventHandler

    Public ImageFilename As String = ""
    ''' <summary>
    ''' Date.MinValue means no baseline time has been recorded yet.
    ''' </summary>
    Private ImageFileLastModified As Date = Date.MinValue
    Public MyImage As Image = Nothing
    Private MyGraphics As Graphics
    Public MyImageBrush As ImageBrush = Nothing
    Private _MonitorFileChanges As Boolean = False

    Public Property MonitorFileChanges() As Boolean
        Get
            Return _MonitorFileChanges
        End Get
        Set(ByVal value As Boolean)
            ' Acting only on a real change keeps the timer handler from being added twice for the
            ' same instance.
            If value <> _MonitorFileChanges Then
                _MonitorFileChanges = value
                SetTimerMonitorByValue()
            End If
        End Set
    End Property


    Private Sub FMainFilesTimerElapsed_EventHandler()
        If IO.File.Exists(ImageFilename) Then
            ' The first tick after monitoring starts only records the current time, so a file that
            ' has not changed is not reloaded.
            If ImageFileLastModified = Date.MinValue Then ImageFileLastModified = MyLibs.Files.GetFileLastModified(ImageFilename)
            ' Any difference counts as a change, whether the new time is older or newer.
            If MyLibs.Files.GetFileLastModified(ImageFilename) <> ImageFileLastModified Then
                ImageFileLastModified = MyLibs.Files.GetFileLastModified(ImageFilename)
                LoadImage()
                RaiseEvent TextureChanged(Me)
            End If
        End If
    End Sub

    Public Sub SetImage(ByRef TempImage As Image)
        If TempImage Is Nothing = False Then

            ' The bitmap copy is what gets converted, and it is disposed once the WPF source
            ' exists.
            Dim TempBitmap = New Bitmap(TempImage)
            MyGraphics = System.Drawing.Graphics.FromImage(TempImage)


            Dim TempHBitmap As IntPtr = TempBitmap.GetHbitmap()
            Dim TempSafeHandle As New ClassSafeHBitmapHandle(TempHBitmap, True)
            ' Converted with no palette, the full image rectangle and default size options.
            Dim TempImageSource As ImageSource = System.Windows.Interop.Imaging.CreateBitmapSourceFromHBitmap(TempSafeHandle.DangerousGetHandle, IntPtr.Zero, Int32Rect.Empty, System.Windows.Media.Imaging.BitmapSizeOptions.FromEmptyOptions())

            'We need to create a new image brush, otherwise the textures will link between different objects.
            MyImageBrush = New ImageBrush
            MyImageBrush.ImageSource = TempImageSource
            MyImageBrush.TileMode = TileMode.None

            TempBitmap.Dispose()
            TempImageSource = Nothing

        End If
    End Sub

    Public Sub LoadImage()
        ' If loading fails, MyImage becomes Nothing and MyImageBrush keeps whatever it held
        ' before.
        MyImage = MyLibs.Files.LoadImage(ImageFilename)

        If MyImage Is Nothing = False Then
            Dim TempBitmap = New Bitmap(MyImage)
            MyGraphics = System.Drawing.Graphics.FromImage(MyImage)


            Dim TempHBitmap As IntPtr = TempBitmap.GetHbitmap()
            Dim TempSafeHandle As New ClassSafeHBitmapHandle(TempHBitmap, True)
            Dim TempImageSource As ImageSource = System.Windows.Interop.Imaging.CreateBitmapSourceFromHBitmap(TempSafeHandle.DangerousGetHandle, IntPtr.Zero, Int32Rect.Empty, System.Windows.Media.Imaging.BitmapSizeOptions.FromEmptyOptions())

            'We need to create a new image brush, otherwise the textures will link between different objects.
            MyImageBrush = New ImageBrush
            MyImageBrush.ImageSource = TempImageSource
            MyImageBrush.TileMode = TileMode.None

            TempBitmap.Dispose()
            TempImageSource = Nothing
        Else
            MyLibs.UI.ShowError("Class3DTexture: LoadImage: Could not load the image file: " & ImageFilename)
        End If

    End Sub

    Public Sub Dispose()
        ' The handler is removed only while monitoring is on, which mirrors how
        ' SetTimerMonitorByValue added it.
        If MonitorFileChanges = True Then
            RemoveHandler My.Forms.FMain.MyTimerElapsed, AddressOf FMainFilesTimerElapsed_EventHandler
        End If
        If MyGraphics Is Nothing = False Then
            MyGraphics.Dispose()
            MyGraphics = Nothing
        End If
        If MyImage Is Nothing = False Then
            MyImage.Dispose()
            MyImage = Nothing
        End If
    End Sub


    Private Sub SetTimerMonitorByValue()
        If MonitorFileChanges = True Then
            AddHandler My.Forms.FMain.MyTimerElapsed, AddressOf FMainFilesTimerElapsed_EventHandler
        Else
            RemoveHandler My.Forms.FMain.MyTimerElapsed, AddressOf FMainFilesTimerElapsed_EventHandler
        End If
    End Sub

End Class
