' Shows the UV layout of a loaded SCS or OBJ model as one large image and as a row of per-piece
' thumbnails, and lets the user pick colours, transparency, line width, image size and which
' pieces to draw. Opening a file loads the model into MySCSPimFile and fills the UV combo;
' choosing a UV fills the piece list and the thumbnails. Changing the piece selection, in the list
' or by clicking a thumbnail, recolours the thumbnails and redraws the main image through
' ShowUVsImage. The colour, alpha and width controls write into the model's drawing properties
' before each redraw. Window placement and drawing settings are kept in MyData.Config, and Loading
' stops the startup restore from being written back.
Imports System.IO
Imports System.Drawing.Imaging


Public Class FUVViewer
    ''' <summary>
    ''' Stays True until the saved settings are restored and the pickers and size combos are built,
    ''' so the resize, move and state handlers do not store the placement the form passes through
    ''' during setup.
    ''' </summary>
    Private Loading As Boolean = True
    ''' <summary>
    ''' Holds the loaded model and its current drawing colours and line width; stays Nothing until a
    ''' file loads, and ShowUVsImage and SaveSettings check for that.
    ''' </summary>
    Private MySCSPimFile As ClassSCSPimFile = Nothing
    Private ControlBackgroundColor As MyControlColorPickerSmall
    Private ControlLinesColor As MyControlColorPickerSmall
    Private ControlFillColor As MyControlColorPickerSmall
    ''' <summary>
    ''' Keys are positions in the list returned by GetPiecesIndexesWithUVName, not piece indexes.
    ''' That is the same order ListPieces is filled in, so a list index finds its thumbnail.
    ''' </summary>
    Private UVThumbnails As New Generic.Dictionary(Of Integer, MyControlUVThumbnail)
    Private Sub BackgroundColorChanged_EventHandler(ByVal TempColor As Drawing.Color)
        Drawing.Color.FromArgb(MySCSPimFile.BackgroundColor.A, TempColor)
        ' The picker supplies only the RGB part; FromArgb(alpha, color) keeps the alpha already
        ' set from the transparency spinner.
        MySCSPimFile.BackgroundColor = Drawing.Color.FromArgb(MySCSPimFile.BackgroundColor.A, TempColor)
        ShowUVsImage()
    End Sub
    Private Sub LinesColorChanged_EventHandler(ByVal TempColor As Drawing.Color)
        Drawing.Color.FromArgb(MySCSPimFile.LinesColor.A, TempColor)
        MySCSPimFile.LinesColor = Drawing.Color.FromArgb(MySCSPimFile.LinesColor.A, TempColor)
        ShowUVsImage()
    End Sub
    Private Sub FillColorChanged_EventHandler(ByVal TempColor As Drawing.Color)
        Drawing.Color.FromArgb(MySCSPimFile.FillColor.A, TempColor)
        MySCSPimFile.FillColor = Drawing.Color.FromArgb(MySCSPimFile.FillColor.A, TempColor)
        ShowUVsImage()
    End Sub
    ''' <summary>
    ''' Toggles one piece: if it is not selected it gets selected, otherwise it is deselected. The
    ''' list's SelectedIndexChanged then recolours the thumbnails and redraws.
    ''' </summary>
    Private Sub UVThumbnailClicked_EventHandler(ByVal TempUVIndex As Integer)
        ' "d3" must match the text ShowPiecesOfUV puts in the list, so piece 7 is looked up as
        ' "007".
        If ListPieces.SelectedItems.Contains(TempUVIndex.ToString("d3")) = False Then
            ListPieces.SelectedItem = TempUVIndex.ToString("d3")
        Else
            ListPieces.SetSelected(ListPieces.Items.IndexOf(TempUVIndex.ToString("d3")), False)
        End If
    End Sub
    Private Sub RestoreFormSettings()
        Me.StartPosition = FormStartPosition.Manual
        Dim Temp As String = MyData.Config.GetData("FUVViewer.Location", "")
        ' Stored as "X,Y". Val reads the leading number and stops at the comma, and the Substring
        ' gives the part after it, so "120,80" becomes (120, 80).
        If Temp <> "" Then Me.Location = New Point(Val(Temp), Val(Temp.Substring(Temp.IndexOf(",") + 1)))
        Temp = MyData.Config.GetData("FUVViewer.Size", "")
        If Temp <> "" Then Me.Size = New Point(Val(Temp), Val(Temp.Substring(Temp.IndexOf(",") + 1)))
        Temp = MyData.Config.GetData("FUVViewer.WindowState", "")
        ' The value is the integer form of FormWindowState written by the ClientSizeChanged
        ' handler.
        If Temp <> "" Then Me.WindowState = Val(Temp)
    End Sub
    Private Sub ShowColorPickers()
        Dim HexColorSetting As String
        Dim TempColor As Drawing.Color
        HexColorSetting = MyData.Config.GetData("FUVViewer.BackgroundColor", "00FFFFFF")
        ' Each spinner shows transparency in percent, the inverse of alpha: alpha 255 shows 0,
        ' alpha 0 shows 100. The alpha handlers below convert it back.
        NumBackgroundAlpha.Value = 100 - CInt((MyLibs.Graphics.GetColorFromHexABGR(HexColorSetting).A / 255) * 100)
        ' The picker starts with the stored colour including its alpha, and OpenFile later copies
        ' PickedColor into the model.
        ControlBackgroundColor = New MyControlColorPickerSmall(MyLibs.Graphics.GetColorFromHexABGR(HexColorSetting), Nothing)
        AddHandler ControlBackgroundColor.ColorChanged, AddressOf BackgroundColorChanged_EventHandler
        PanelBackgroundColor.Controls.Add(ControlBackgroundColor)
        HexColorSetting = MyData.Config.GetData("FUVViewer.LinesColor", "FF000000")
        NumLinesAlpha.Value = 100 - CInt((MyLibs.Graphics.GetColorFromHexABGR(HexColorSetting).A / 255) * 100)
        ControlLinesColor = New MyControlColorPickerSmall(MyLibs.Graphics.GetColorFromHexABGR(HexColorSetting), Nothing)
        AddHandler ControlLinesColor.ColorChanged, AddressOf LinesColorChanged_EventHandler
        PanelLinesColor.Controls.Add(ControlLinesColor)
        HexColorSetting = MyData.Config.GetData("FUVViewer.FillColor", "40FFFFFF")
        NumFillAlpha.Value = 100 - CInt((MyLibs.Graphics.GetColorFromHexABGR(HexColorSetting).A / 255) * 100)
        ControlFillColor = New MyControlColorPickerSmall(MyLibs.Graphics.GetColorFromHexABGR(HexColorSetting), Nothing)
        AddHandler ControlFillColor.ColorChanged, AddressOf FillColorChanged_EventHandler
        PanelFillColor.Controls.Add(ControlFillColor)
        ' Setting these spinner values from code does not raise the MouseUp or KeyUp handlers, so
        ' nothing touches the still-empty model here.
        NumLineWidth.Value = CInt(MyData.Config.GetData("FUVViewer.LineWidth", "2"))

    End Sub
    ''' <summary>
    ''' Runs only when a model is loaded, because the colours and width are read back from the model
    ''' and not from the controls.
    ''' </summary>
    Private Sub SaveSettings()
        If MySCSPimFile IsNot Nothing Then
            MyData.Config.SetData("FUVViewer.BackgroundColor", MyLibs.Graphics.GetHexColorFromABGR(MySCSPimFile.BackgroundColor, True))
            MyData.Config.SetData("FUVViewer.LinesColor", MyLibs.Graphics.GetHexColorFromABGR(MySCSPimFile.LinesColor, True))
            MyData.Config.SetData("FUVViewer.FillColor", MyLibs.Graphics.GetHexColorFromABGR(MySCSPimFile.FillColor, True))
            MyData.Config.SetData("FUVViewer.LineWidth", MySCSPimFile.LineWidth.ToString)
            MyData.Config.SetData("FUVViewer.PreviewImageWidth", ComboWidth.SelectedItem.ToString)
            MyData.Config.SetData("FUVViewer.PreviewImageHeight", ComboHeight.SelectedItem.ToString)
        End If
    End Sub
    Private Sub ShowWidthsHeights()
        Dim Sizes As New Generic.List(Of String)
        Sizes.Add("16")
        Sizes.Add("32")
        Sizes.Add("64")
        Sizes.Add("128")
        Sizes.Add("256")
        Sizes.Add("512")
        Sizes.Add("1024")
        Sizes.Add("2048")
        Sizes.Add("4096")
        ComboWidth.Items.Clear()
        ComboHeight.Items.Clear()
        For Each TempSize As String In Sizes
            ComboWidth.Items.Add(TempSize)
            ComboHeight.Items.Add(TempSize)
        Next
        ' Setting SelectedItem raises SelectedIndexChanged and so ShowUVsImage, which does nothing
        ' while no model is loaded. A stored value missing from the list leaves the combo without
        ' a selection.
        ComboWidth.SelectedItem = MyData.Config.GetData("FUVViewer.PreviewImageWidth", "1024")
        ComboHeight.SelectedItem = MyData.Config.GetData("FUVViewer.PreviewImageHeight", "1024")
    End Sub
    Private Function GetImageSize() As Size
        Dim TempWidth As Integer
        Dim TempHeight As Integer
        ' If either combo has no selection, the image falls back to 16 by 16.
        If (ComboWidth.SelectedIndex > -1) And (ComboHeight.SelectedIndex > -1) Then
            TempWidth = CInt(ComboWidth.SelectedItem.ToString)
            TempHeight = CInt(ComboHeight.SelectedItem.ToString)
            Return New Size(TempWidth, TempHeight)
        Else
            Return New Size(16, 16)
        End If
    End Function
    Private Sub ShowUVs()
        Dim UVs As Generic.List(Of String)
        UVs = MySCSPimFile.GetUVsNamesList
        ComboUVs.Items.Clear()
        For Each UV As String In UVs
            ComboUVs.Items.Add(UV)
        Next
        ' Selecting the first UV raises ComboUVs_SelectedIndexChanged, which fills the piece list
        ' and the thumbnails.
        If ComboUVs.Items.Count > 0 Then ComboUVs.SelectedIndex = 0
    End Sub
    Private Sub ShowPiecesOfUV(ByVal TempUVName As String)
        Dim PiecesIndexes As Generic.List(Of ClassSCSPimPiece)
        PiecesIndexes = MySCSPimFile.GetPiecesIndexesWithUVName(TempUVName)
        ' Clearing the list also drops any previous piece selection, so the next redraw starts
        ' with none selected.
        ListPieces.Items.Clear()
        For Each Piece As ClassSCSPimPiece In PiecesIndexes
            ListPieces.Items.Add(Piece.Index.ToString("d3"))
        Next
    End Sub
    ''' <summary>
    ''' CInt turns the "d3" list text back into the piece index, so "007" becomes 7, and the piece
    ''' with that index gives its position in the model's pieces, which GetUVImage takes.
    ''' </summary>
    Private Function GetSelectedPieces() As Generic.List(Of Integer)
        Dim Pieces As New Generic.List(Of Integer)
        Dim Piece As Object
        For Each Piece In ListPieces.SelectedItems
            ' FindIndex gives -1 when no piece in the model has that index.
            Pieces.Add(MySCSPimFile.Pieces.FindIndex(Function(TempPiece) TempPiece.Index = CInt(Piece)))
        Next
        Return Pieces
    End Function
    Private Sub ShowUVsImage()
        Dim Size As Size
        Dim Temp As String
        MyLibs.General.SetWaitCursor()
        Size = GetImageSize()
        If MySCSPimFile IsNot Nothing Then
            ' The spinner value is copied in on every redraw, so the image always uses the current
            ' line width.
            MySCSPimFile.LineWidth = NumLineWidth.Value
            If PicUV.Image IsNot Nothing Then
                ' The old bitmap is disposed before it is replaced, so each redraw does not keep
                ' the previous image's memory.
                PicUV.Image.Dispose()
                PicUV.Image = Nothing
            End If
            If ComboUVs.SelectedIndex > -1 Then
                ' The progress total comes from the same selected pieces that are drawn next.
                MyLibs.UI.StartWorkingPanel(MySCSPimFile.GetWorkCount(GetSelectedPieces), True, Me, True)
                ' The UV number is the text after the first two characters of the combo entry,
                ' which must parse as an integer for CInt.
                Temp = ComboUVs.SelectedItem.ToString.Substring(2)
                ' The result is cloned before display, so the PictureBox holds its own copy of the
                ' image GetUVImage returns.
                PicUV.Image = MySCSPimFile.GetUVImage(GetSelectedPieces, CInt(Temp), Size, 1, -1).Clone()
                PicUV.Refresh()
                MyLibs.UI.EndWorkingPanel()
            End If
        End If
        MyLibs.General.SetDefaultCursor()
    End Sub
    Private Sub OpenFile()
        Dim OpenFileDialog1 As New OpenFileDialog
        Dim Filename As String
        With OpenFileDialog1
            .DefaultExt = ".pmg"
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "SCS Models|*.pmg;*.pim|OBJ Models|*.obj"
            ' The last directory is stored per game, so each game reopens in its own folder.
            .InitialDirectory = MyData.Config.GetData(MyData.SCS.CurrentGame.ToString & ".ClassUVViewerModderToolMainPrg.LastOpenDirectory", My.Computer.FileSystem.SpecialDirectories.MyDocuments)
        End With
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Filename = OpenFileDialog1.FileName
            MyLibs.UI.StartWorkingPanel(0, True, Me, True)
            MyLibs.UI.AddToWorkProgressTotal(MyLibs.SCS.GetWorkCountForLoadingPMGFileData(Filename))
            ' The options stay disabled during the load. They are enabled again only after a
            ' successful load, so a cancelled or failed load leaves them off.
            PanelOptions.Enabled = False
            MyLibs.General.SetWaitCursor()
            ' A blank bitmap of the picture box size replaces the old image while the new model
            ' loads.
            PicUV.Image = New Bitmap(PicUV.Width, PicUV.Height)
            ' The directory is everything before the last backslash (or slash) of the chosen file.
            MyData.Config.SetData(MyData.SCS.CurrentGame.ToString & ".ClassUVViewerModderToolMainPrg.LastOpenDirectory", OpenFileDialog1.FileName.Substring(0, OpenFileDialog1.FileName.LastIndexOfAny({"\"c, "/"c})))
            MyLibs.General.SetWaitCursor()
            MySCSPimFile = MyLibs.SCS.GetPMGFileData(Filename)
            ' On cancel the model is neither set up nor shown, but whatever GetPMGFileData
            ' returned is still kept in MySCSPimFile.
            If Not (MyLibs.UI.WorkCanceled) Then
                MyLibs.General.SetDefaultCursor()
                If MySCSPimFile IsNot Nothing Then
                    MySCSPimFile.Filename = Filename
                    Me.Text = "UV Viewer - " & MySCSPimFile.Filename
                    If MySCSPimFile.IsOBJFile = True Then
                        LMessage.Text = "Warning: Obj file support is experimental and may not work."
                        LMessage.Visible = True
                    End If
                    ' The colours chosen in the pickers, alpha included, carry over to each newly
                    ' opened model.
                    MySCSPimFile.BackgroundColor = ControlBackgroundColor.PickedColor
                    MySCSPimFile.LinesColor = ControlLinesColor.PickedColor
                    MySCSPimFile.FillColor = ControlFillColor.PickedColor
                    ShowUVs()
                    PanelOptions.Enabled = True
                Else
                    MsgBox("Could Not load Model.")
                End If
            End If
            MyLibs.General.SetDefaultCursor()
            MyLibs.UI.EndWorkingPanel()
        End If
    End Sub
    Private Sub ShowUVThumbnails()
        Dim PieceIndexes As Generic.List(Of ClassSCSPimPiece)
        Dim TempLoopValue As Integer
        Dim TempValue As Integer
        UVThumbnails.Clear()
        MyLibs.UI.StartWorkingPanel(0, True, Me, True)
        ' Each piece's work count is added before any drawing, so the progress panel knows the
        ' full total before the first thumbnail is made.
        PieceIndexes = MySCSPimFile.GetPiecesIndexesWithUVName(ComboUVs.SelectedItem.ToString)
        For TempLoopValue = 0 To PieceIndexes.Count - 1
            MyLibs.UI.AddToWorkProgressTotal(MySCSPimFile.GetWorkCount(New Generic.List(Of Integer) From {MySCSPimFile.Pieces.IndexOf(PieceIndexes(TempLoopValue))}))
        Next
        FlowUVThumbs.Controls.Clear()
        If ComboUVs.SelectedIndex > -1 Then
            'Send Method each UV.
            TempValue = 0
            For Each Piece As ClassSCSPimPiece In PieceIndexes
                Dim Bmp As New Bitmap(100, 100)
                ' Every thumbnail is drawn at 100 by 100 from a list holding only that piece's
                ' position in the model.
                Bmp = MySCSPimFile.GetUVImage(New Generic.List(Of Integer) From {MySCSPimFile.Pieces.IndexOf(Piece)}, CInt(ComboUVs.SelectedItem.ToString.Substring(2)), New System.Drawing.Size(100, 100), 1, 1).Clone
                Dim Thumbnail As New MyControlUVThumbnail(Piece.Index, Bmp, Piece.Index.ToString("d3"))
                AddHandler Thumbnail.UVClicked, AddressOf UVThumbnailClicked_EventHandler
                ' TempValue counts thumbnails in list order, so key 0 is the first piece in
                ' ListPieces.
                UVThumbnails.Add(TempValue, Thumbnail)
                FlowUVThumbs.Controls.Add(Thumbnail)
                TempValue = TempValue + 1
                ' Cancel is checked after each thumbnail. On cancel the handlers are detached and
                ' every thumbnail is removed from the panel before leaving.
                If MyLibs.UI.WorkCanceled Then
                    Dim Temp As MyControlUVThumbnail
                    For Each Temp In FlowUVThumbs.Controls
                        RemoveHandler Temp.UVClicked, AddressOf UVThumbnailClicked_EventHandler
                    Next
                    FlowUVThumbs.Controls.Clear()
                    MyLibs.UI.EndWorkingPanel()
                    Exit Sub
                End If
            Next
        End If
        MyLibs.UI.EndWorkingPanel()

    End Sub
    Private Sub ShowSelectedThumbnails()
        Dim Index As Integer
        ' Every thumbnail is reset to black first and then the selected ones turn yellow. This way
        ' pieces that were deselected lose their highlight. A cancelled run leaves some pieces
        ' without a thumbnail.
        For Index = 0 To ListPieces.Items.Count - 1 Step 1
            If UVThumbnails.ContainsKey(Index) Then UVThumbnails(Index).BackColor = Color.Black
        Next
        ' SelectedIndices are list positions, which are the UVThumbnails keys.
        For Each Index In ListPieces.SelectedIndices
            If UVThumbnails.ContainsKey(Index) Then UVThumbnails(Index).BackColor = Color.Yellow
        Next
    End Sub

    Private Sub FUVViewer_Load(sender As Object, e As EventArgs) Handles Me.Load
        LMessage.Visible = False
        RestoreFormSettings()
        ShowColorPickers()
        ShowWidthsHeights()
        ' Placement changes made from here on are saved.
        Loading = False
        OpenFile()
        ' If the dialog was cancelled or the load failed, the options stay disabled until a model
        ' is opened from the menu.
        If MySCSPimFile Is Nothing Then PanelOptions.Enabled = False
    End Sub
    Private Sub FUVViewer_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        SaveSettings()
    End Sub
    Private Sub FUVViewer_ClientSizeChanged(sender As Object, e As EventArgs) Handles Me.ClientSizeChanged
        ' A minimized state is never stored, so the form does not reopen minimized.
        If (MyData.Config IsNot Nothing) And Not (Me.WindowState = FormWindowState.Minimized) And Not (Loading) Then MyData.Config.SetData("FUVViewer.WindowState", CInt(Me.WindowState).ToString)
    End Sub
    Private Sub FUVViewer_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        ' Size and location are stored only in the Normal state, so the maximized bounds do not
        ' overwrite the normal-window ones.
        If (Me.WindowState = FormWindowState.Normal) And (MyData.Config IsNot Nothing) And Not (Loading) Then MyData.Config.SetData("FUVViewer.Size", Me.Size.Width.ToString & "," & Me.Size.Height.ToString)
    End Sub
    Private Sub FUVViewer_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        If (Me.WindowState = FormWindowState.Normal) And (MyData.Config IsNot Nothing) And Not (Loading) Then MyData.Config.SetData("FUVViewer.Location", Me.Location.X.ToString & "," & Me.Location.Y.ToString)
    End Sub
    Private Sub MFileOpen_Click(sender As Object, e As EventArgs) Handles MFileOpen.Click
        OpenFile()
    End Sub
    Private Sub MSaveImageAsPng_Click(sender As Object, e As EventArgs) Handles MSaveImageAsPng.Click
        ' Export is offered only with the PRO license; any other license shows the notice instead.
        If MyData.Config.SoftwareLicense = ClassConfig.ESoftwareLicense.PRO Then
            If MySCSPimFile IsNot Nothing Then
                Dim DOptions As New DSaveUVMapOptions
                If DOptions.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    Dim SaveDialog1 As New System.Windows.Forms.SaveFileDialog
                    With SaveDialog1
                        .AddExtension = True
                        .CheckPathExists = True
                        .DefaultExt = "png"
                        .Filter = "Png (*.png)|*.png"
                        .OverwritePrompt = True
                        .InitialDirectory = MyData.Config.GetData("FUVViewer.LastSavedDirectory", My.Computer.FileSystem.SpecialDirectories.MyDocuments)
                    End With

                    If SaveDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        MyData.Config.SetData("FUVViewer.LastSavedDirectory", SaveDialog1.FileName.Substring(0, SaveDialog1.FileName.LastIndexOfAny({"\"c, "/"c})))
                        MyLibs.General.SetWaitCursor()
                        ' The export size comes from the options dialog, not from the preview
                        ' combos.
                        Dim Size As Drawing.Size = New Size(DOptions.SelectedWidth, DOptions.SelectedHeight)
                        MyLibs.UI.StartWorkingPanel(0, True, Me, True)
                        MyLibs.UI.AddToWorkProgressTotal(MySCSPimFile.GetWorkCount(GetSelectedPieces))
                        ' The export uses the same selected pieces and UV number as the preview,
                        ' and the cloned image is written as PNG.
                        CType(MySCSPimFile.GetUVImage(GetSelectedPieces, CInt(ComboUVs.SelectedItem.ToString.Substring(2)), Size, 2, -1).Clone, Image).Save(SaveDialog1.FileName, System.Drawing.Imaging.ImageFormat.Png)
                        MyLibs.UI.EndWorkingPanel()
                        MyLibs.General.SetDefaultCursor()
                        DOptions.Dispose()
                        DOptions = Nothing
                        MsgBox("Saved.")
                    End If
                End If
            End If
        Else
            MyLibs.License.ShowOnlyAvailableInPro()
        End If
    End Sub
    ''' <summary>
    ''' A new UV rebuilds the piece list first, because ShowUVThumbnails keys its thumbnails to that
    ''' list's order.
    ''' </summary>
    Private Sub ComboUVs_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboUVs.SelectedIndexChanged
        If ComboUVs.SelectedIndex >= 0 Then
            ShowPiecesOfUV(ComboUVs.SelectedItem.ToString)
            ShowUVThumbnails()
        End If
    End Sub
    ''' <summary>
    ''' Runs for list clicks and for thumbnail clicks, since both change this list's selection.
    ''' </summary>
    Private Sub ListPieces_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListPieces.SelectedIndexChanged
        ShowSelectedThumbnails()
        ShowUVsImage()
    End Sub
    Private Sub ComboWidth_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboWidth.SelectedIndexChanged
        ShowUVsImage()
    End Sub
    Private Sub ComboHeight_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboHeight.SelectedIndexChanged
        ShowUVsImage()
    End Sub
    Private Sub NumBackgroundAlpha_MouseUp(sender As Object, e As MouseEventArgs) Handles NumBackgroundAlpha.MouseUp
        ' Turns the transparency percent back into alpha and keeps the RGB: 50 percent gives
        ' 127.5, which Convert.ToInt32 rounds to 128, so alpha is 255 - 128 = 127. Shown again it
        ' reads 100 - CInt(127 / 255 * 100) = 50. Unlike ShowUVsImage, this handler and the ones
        ' below read MySCSPimFile without a null check.
        MySCSPimFile.BackgroundColor = Drawing.Color.FromArgb(255 - Convert.ToInt32(NumBackgroundAlpha.Value * 255 / 100), MySCSPimFile.BackgroundColor)
        ShowUVsImage()
    End Sub
    Private Sub NumBackgroundAlpha_KeyUp(sender As Object, e As KeyEventArgs) Handles NumBackgroundAlpha.KeyUp
        ' The new value is applied only when Enter is pressed, so typing digits does not redraw on
        ' every key.
        If e.KeyCode = Keys.Enter Then
            MySCSPimFile.BackgroundColor = Drawing.Color.FromArgb(255 - Convert.ToInt32(NumBackgroundAlpha.Value * 255 / 100), MySCSPimFile.BackgroundColor)
            ShowUVsImage()
        End If
    End Sub
    Private Sub NumLinesAlpha_MouseUp(sender As Object, e As MouseEventArgs) Handles NumLinesAlpha.MouseUp
        MySCSPimFile.LinesColor = Drawing.Color.FromArgb(255 - Convert.ToInt32(NumLinesAlpha.Value * 255 / 100), MySCSPimFile.LinesColor)
        ShowUVsImage()
    End Sub
    Private Sub NumLinesAlpha_KeyUp(sender As Object, e As KeyEventArgs) Handles NumLinesAlpha.KeyUp
        If e.KeyCode = Keys.Enter Then
            MySCSPimFile.LinesColor = Drawing.Color.FromArgb(255 - Convert.ToInt32(NumLinesAlpha.Value * 255 / 100), MySCSPimFile.LinesColor)
            ShowUVsImage()
        End If
    End Sub
    Private Sub NumLineWidth_MouseUp(sender As Object, e As MouseEventArgs) Handles NumLineWidth.MouseUp
        ' ShowUVsImage copies NumLineWidth into the model again, so both assignments give the same
        ' value.
        MySCSPimFile.LineWidth = CInt(NumLineWidth.Value)
        ShowUVsImage()
    End Sub
    Private Sub NumLineWidth_KeyUp(sender As Object, e As KeyEventArgs) Handles NumLineWidth.KeyUp
        If e.KeyCode = Keys.Enter Then
            MySCSPimFile.LineWidth = CInt(NumLineWidth.Value)
            ShowUVsImage()
        End If
    End Sub
    Private Sub NumFillAlpha_MouseUp(sender As Object, e As MouseEventArgs) Handles NumFillAlpha.MouseUp
        MySCSPimFile.FillColor = Drawing.Color.FromArgb(255 - Convert.ToInt32(NumFillAlpha.Value * 255 / 100), MySCSPimFile.FillColor)
        ShowUVsImage()
    End Sub
    Private Sub NumFillAlpha_KeyUp(sender As Object, e As KeyEventArgs) Handles NumFillAlpha.KeyUp
        If e.KeyCode = Keys.Enter Then
            MySCSPimFile.FillColor = Drawing.Color.FromArgb(255 - Convert.ToInt32(NumFillAlpha.Value * 255 / 100), MySCSPimFile.FillColor)
            ShowUVsImage()
        End If
    End Sub
End Class
