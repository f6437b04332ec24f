''' <summary>
''' Opens an SCS model (.pmg or .pim) and shows it in two 3D scenes. The large scene shows every
''' piece of the selected variants; the small one shows a clone of a single chosen piece with its UV
''' layout, and images or a generated UV picture can be applied as textures. Opening a file sets off
''' a chain of selection handlers: selecting a variant fills NormalScene and the piece list, and
''' selecting a piece fills SmallScene, the UV list and CurrentNormalModel. The Loading flag keeps
''' handlers quiet while saved settings are restored. TextureNames must stay aligned item for item
''' with ComboTextures.
''' </summary>
Public Class FModelViewer

    ''' <summary>
    ''' Starts True so that the control values set in RestoreFormSettings neither reach the scenes,
    ''' which do not exist yet, nor get written back to Config. FModelViewer_Load clears it before
    ''' the first open.
    ''' </summary>
    Dim Loading As Boolean = True

    Dim NormalScene As ClassSCS3DScene = Nothing
    Dim SmallScene As ClassSCS3DScene = Nothing
    ''' <summary>
    ''' Set and cleared by each scene's MouseEntered and MouseLeft events, so the form's key
    ''' handlers forward keys only to the scene under the pointer.
    ''' </summary>
    Dim InNormalWPFControl As Boolean = False
    Dim InSmallWPFControl As Boolean = False

    Dim CurrentModelFile As ClassSCSModelFile = Nothing
    ''' <summary>
    ''' Clone of CurrentNormalModel made in ComboPieces_SelectedIndexChanged, so colour changes are
    ''' copied to it by hand wherever the main piece changes.
    ''' </summary>
    Dim CurrentSmallModel As ClassSCS3DModel = Nothing
    Dim CurrentNormalModel As ClassSCS3DModel = Nothing

    ''' <summary>
    ''' Added to PanelBaseColor in FModelViewer_Load; its ColorChanged event is routed to
    ''' ColorChanged_EventHandler.
    ''' </summary>
    Dim BaseColorControl As New MyControlColorPicker("Base Color", Nothing, Nothing)

    ''' <summary>
    ''' Sets the picked colour on both the selected piece and its small-scene clone, because they
    ''' are separate model objects. SetTexture follows each change, as it does after every material
    ''' change in this form, and then both scenes are redrawn.
    ''' </summary>
    Private Sub ColorChanged_EventHandler(ByVal TempColor As Color)
        CurrentNormalModel.BaseColor = MyLibs.Graphics.GetMediaColorFromDrawingColor(TempColor)
        CurrentNormalModel.SetTexture()

        CurrentSmallModel.BaseColor = MyLibs.Graphics.GetMediaColorFromDrawingColor(TempColor)
        CurrentSmallModel.SetTexture()

        ShowNormalScene()
        ShowSmallScene()
    End Sub

    Private Sub NormalWPFControlEntered_EventHandler()
        InNormalWPFControl = True
    End Sub

    Private Sub NormalWPFControlLeft_EventHandler()
        InNormalWPFControl = False
    End Sub

    Private Sub SmallWPFControlEntered_EventHandler()
        InSmallWPFControl = True
    End Sub

    Private Sub SmallWPFControlLeft_EventHandler()
        InSmallWPFControl = False
    End Sub

    ''' <summary>
    ''' Full paths of the added images, in the same order as ComboTextures, which shows only file
    ''' names. An index in the combo gives the path, and that path is also the key in
    ''' NormalScene.Textures.
    ''' </summary>
    Dim TextureNames As New List(Of String)

    ''' <summary>
    ''' Replaces both scenes with fresh ones, loads the chosen model, and starts the variant, piece
    ''' and UV selection chain. Cancelling leaves the current model in place.
    ''' </summary>
    Private Sub GetFileToOpen()
        Dim FileD As OpenFileDialog = New OpenFileDialog()
        FileD.AddExtension = True
        FileD.CheckFileExists = True
        FileD.CheckPathExists = True
        FileD.Filter = "SCS Model Files|*.pmg;*.pim"
        FileD.Multiselect = False
        FileD.Title = "Open Model File"
        ' The last folder is remembered separately for each game, under a key prefixed with the
        ' current game name.
        FileD.InitialDirectory = Config.GetData(MyData.SCS.CurrentGame.ToString & ".FModelViewer.FileOpenModelPath", "")

        If FileD.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim SCSModelPath As String = FileD.FileName
            ' Strips the extension, so "C:\m\truck.pmg" and "C:\m\truck.pim" both give
            ' "C:\m\truck". That base path is passed to ClassSCSModelFile and used as the key in
            ' SCSModelFiles.
            Dim TempFile As String = SCSModelPath.Substring(0, SCSModelPath.LastIndexOf("."))

            ' Stores the folder part of the path, e.g. "C:\m" for "C:\m\truck.pmg".
            Config.SetData(MyData.SCS.CurrentGame.ToString & ".FModelViewer.FileOpenModelPath", SCSModelPath.Substring(0, SCSModelPath.LastIndexOf("\")))
            Text = "Model Viewer - " & SCSModelPath

            ' Handlers are detached before Dispose so the old scene can no longer change the
            ' mouse-tracking flags.
            If Not NormalScene Is Nothing Then
                RemoveHandler NormalScene.MouseEntered, AddressOf NormalWPFControlEntered_EventHandler
                RemoveHandler NormalScene.MouseLeft, AddressOf NormalWPFControlLeft_EventHandler
                NormalScene.Dispose()
            End If
            ' New scenes are created before the file is read, so after a failed load the form
            ' holds empty scenes rather than Nothing.
            NormalScene = New ClassSCS3DScene

            If Not SmallScene Is Nothing Then
                RemoveHandler SmallScene.MouseEntered, AddressOf SmallWPFControlEntered_EventHandler
                RemoveHandler SmallScene.MouseLeft, AddressOf SmallWPFControlLeft_EventHandler
                SmallScene.Dispose()
            End If
            SmallScene = New ClassSCS3DScene

            ' The working panel is ended on both the failure exit and the success path below.
            MyLibs.UI.StartWorkingPanel(0, False, Me, True)

            NormalScene.Initialise()
            SmallScene.Initialise()

            Dim TempModelFile As ClassSCSModelFile = Nothing
            Try
                TempModelFile = New ClassSCSModelFile(TempFile)
            Catch ex As FormatException
                ' The decoder has already shown the error.
            End Try
            ' A file that can't be read is rejected; the old scenes are already disposed, so none
            ' is shown.
            If TempModelFile Is Nothing OrElse TempModelFile.PitFileData Is Nothing OrElse TempModelFile.PimFileData Is Nothing Then
                ' Failure path: clears both view panels, forgets the model and disables the
                ' controls, so no handler acts on a half-loaded model.
                PanelWPF.Controls.Clear()
                PanelSmallWPF.Controls.Clear()
                CurrentModelFile = Nothing
                PanelMain.Enabled = False
                Me.Text = "Model Viewer"
                MyLibs.UI.EndWorkingPanel()
                Exit Sub
            End If
            ' The same model-file object is registered in both scenes under the extension-less
            ' path.
            NormalScene.SCSModelFiles.Add(TempFile, TempModelFile)
            SmallScene.SCSModelFiles.Add(TempFile, TempModelFile)
            CurrentModelFile = TempModelFile

            PanelWPF.Controls.Clear()
            PanelSmallWPF.Controls.Clear()
            NormalScene.MyControl.Dock = DockStyle.Fill
            SmallScene.MyControl.Dock = DockStyle.Fill
            NormalScene.MyControl.BackColor = Color.FromArgb(255, 100, 100, 100)
            SmallScene.MyControl.BackColor = Color.FromArgb(255, 100, 100, 100)
            PanelWPF.Controls.Add(NormalScene.MyControl)
            PanelSmallWPF.Controls.Add(SmallScene.MyControl)
            ' Attached exactly once for each new scene, matching the removal done before the old
            ' scene was disposed.
            AddHandler NormalScene.MouseEntered, AddressOf NormalWPFControlEntered_EventHandler
            AddHandler NormalScene.MouseLeft, AddressOf NormalWPFControlLeft_EventHandler
            AddHandler SmallScene.MouseEntered, AddressOf SmallWPFControlEntered_EventHandler
            AddHandler SmallScene.MouseLeft, AddressOf SmallWPFControlLeft_EventHandler

            ' Texture list and combo are reset because the new NormalScene starts with no
            ' textures.
            TextureNames.Clear()
            ComboTextures.Items.Clear()

            ' Selecting the first variant fires ListVariants_SelectedIndexChanged, which loads its
            ' pieces into NormalScene and then fills the piece list.
            ShowVariants(CurrentModelFile)
            ' Only the first material of the first look is checked; an empty effect name shows the
            ' warning panel.
            If CurrentModelFile.PitFileData.Looks(0).Materials(0).Effect = "" Then
                LMessage.Text = "This model file may not contain all the information it should. When loading model files it is recommended to convert all the SCS model files and load the models from there."
                PanelMessages.Visible = True
            Else
                PanelMessages.Visible = False
            End If
            ' The handlers are called directly to apply the stored ambient and specular settings
            ' to the fresh scenes. They act because Loading is already False here.
            NumAmbient_ValueChanged(Nothing, Nothing)
            ChSpecularLight_CheckedChanged(Nothing, Nothing)

            MyLibs.UI.EndWorkingPanel()
            PanelMain.Enabled = True
        Else
            ' On cancel the controls stay enabled only if an earlier model is still loaded.
            If CurrentModelFile Is Nothing Then
                PanelMain.Enabled = False
            End If
            Me.Text = "Model Viewer"
        End If

    End Sub

    Private Sub ShowNormalScene()
        ' The main view is centred only when ChAutoCenter is ticked; the small view below always
        ' is.
        NormalScene.ShowScene(ChAutoCenter.Checked)
    End Sub

    Private Sub ShowSmallScene()
        SmallScene.ShowScene(True)
    End Sub

    Private Sub ShowVariants(ByRef TempModelFile As ClassSCSModelFile)
        ListVariants.Items.Clear()
        ' Fills the list with the variant names read from the PIT data. Selecting index 0 then
        ' fires the variant handler.
        For Each Item In TempModelFile.PitFileData.GetVariantNames
            ListVariants.Items.Add(Item)
        Next
        If ListVariants.Items.Count > 0 Then ListVariants.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Lists the keys of NormalScene.SCSModels, which have the form "variant.pieceIndex". Selecting
    ''' the first key fires ComboPieces_SelectedIndexChanged.
    ''' </summary>
    Private Sub ShowPieces()
        ComboPieces.Items.Clear()
        For Each ListItem As KeyValuePair(Of String, ClassSCS3DModel) In NormalScene.SCSModels
            ComboPieces.Items.Add(ListItem.Key)
        Next
        If ComboPieces.Items.Count > 0 Then
            ComboPieces.SelectedIndex = 0
        End If
    End Sub

    Private Sub RestoreFormSettings()
        Me.StartPosition = FormStartPosition.Manual

        Dim TempStr As String = Config.GetData("FModelViewer.Location", "")
        ' Stored as "x,y". Val reads the leading number, so "120,45" gives 120, and the text after
        ' the comma gives 45.
        If TempStr <> "" Then Me.Location = New Point(Val(TempStr), Val(TempStr.Substring(TempStr.IndexOf(",") + 1)))

        TempStr = Config.GetData("FModelViewer.Size", "")
        If TempStr <> "" Then Me.Size = New Point(Val(TempStr), Val(TempStr.Substring(TempStr.IndexOf(",") + 1)))

        TempStr = Config.GetData("FModelViewer.WindowState", "")
        ' The window state is stored as its integer value.
        If TempStr <> "" Then Me.WindowState = Val(TempStr)

        ' The defaults are "50" and "-1". "-1" is what CInt(True).ToString writes in the handlers,
        ' and VB converts it back to True.
        Me.NumAmbient.Value = Config.GetData("FModelViewer.AmbientLight", "50")
        Me.ChAutoCenter.Checked = Config.GetData("FModelViewer.AutoCenter", "-1")
        Me.ChSpecularLight.Checked = Config.GetData("FModelViewer.SpecularLight", "-1")
    End Sub

    ''' <summary>
    ''' The order matters. The picker is wired up and settings are restored while Loading is True,
    ''' then Loading is cleared before the first open so that its direct handler calls take effect.
    ''' The panel is shown only after the dialog returns.
    ''' </summary>
    Private Sub FModelViewer_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        PanelMain.Visible = False
        PanelMain.Enabled = False
        PanelBaseColor.Controls.Add(BaseColorControl)
        AddHandler BaseColorControl.ColorChanged, AddressOf ColorChanged_EventHandler

        RestoreFormSettings()

        Loading = False
        GetFileToOpen()

        PanelMain.Visible = True

    End Sub

    Private Sub FModelViewer_ClientSizeChanged(sender As Object, e As EventArgs) Handles Me.ClientSizeChanged
        ' The state is not saved while minimised or during load, so a minimised window is never
        ' restored as minimised.
        If Not Config Is Nothing And (Me.WindowState <> FormWindowState.Minimized) And Loading = False Then
            Config.SetData("FModelViewer.WindowState", CInt(Me.WindowState).ToString)
        End If
    End Sub

    Private Sub FModelViewer_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        ' The size is saved only in the Normal state and at the end of a user resize, so a
        ' maximised size never overwrites the restored one.
        If Me.WindowState = FormWindowState.Normal And Not Config Is Nothing And Loading = False Then
            Config.SetData("FModelViewer.Size", Me.Size.Width.ToString & "," & Me.Size.Height.ToString)
        End If
    End Sub

    Private Sub FModelViewer_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        ' Like the size, the location is stored only in the Normal state.
        If Me.WindowState = FormWindowState.Normal And Not Config Is Nothing And Loading = False Then
            Config.SetData("FModelViewer.Location", Me.Location.X.ToString & "," & Me.Location.Y.ToString)
        End If
    End Sub

    Private Sub MenuFileOpen_Click(sender As Object, e As EventArgs) Handles MenuFileOpen.Click
        GetFileToOpen()
    End Sub

    Private Sub FModelViewer_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Keys go only to a scene whose pointer flag is set, and both flags stay False until a
        ' scene raises MouseEntered.
        If InNormalWPFControl Then NormalScene.ProcessKeyDown(sender, e)
        If InSmallWPFControl Then SmallScene.ProcessKeyDown(sender, e)
    End Sub

    Private Sub FModelViewer_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If InNormalWPFControl Then NormalScene.ProcessKeyUp(sender, e)
        If InSmallWPFControl Then SmallScene.ProcessKeyUp(sender, e)
        ' Roll is re-applied after each key release. The Nothing checks cover the case where the
        ' first open dialog was cancelled and no scene was ever created.
        If Not NormalScene Is Nothing Then NormalScene.RollEnabled = ChRoll.Checked
        If Not SmallScene Is Nothing Then SmallScene.RollEnabled = ChRoll.Checked
    End Sub

    Private Sub ListVariants_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListVariants.SelectedIndexChanged

        'Get the models for the variants selected
        Dim TempDict As New Dictionary(Of String, ClassSCS3DModel)
        ' Each selected variant adds its pieces under "variant.pieceIndex", e.g. variant "default"
        ' piece 3 becomes "default.3". The whole set is then passed to AddNewRemoveOldModels, so
        ' pieces of variants that are no longer selected are dropped.
        For Each Item As Object In ListVariants.SelectedItems

            For Each SCSModel As ClassSCS3DModel In CurrentModelFile.GetVariantModels(Item.ToString, True)
                TempDict.Add(Item + "." + SCSModel.Piece.Index.ToString, SCSModel)
            Next
        Next

        'Remove all but the ones selected
        NormalScene.AddNewRemoveOldModels(TempDict)

        ' The scene is redrawn before the piece list is rebuilt, and rebuilding the list reselects
        ' the first piece.
        ShowNormalScene()

        ShowPieces()

    End Sub

    Private Sub ComboPieces_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboPieces.SelectedIndexChanged
        If ComboPieces.SelectedIndex > -1 Then
            'The piece in NormalScene
            SmallScene.SCSModels.Clear()
            ' The small scene holds only a clone of the chosen piece, with specular light off,
            ' under the same key.
            CurrentSmallModel = NormalScene.SCSModels(ComboPieces.SelectedItem.ToString).Clone
            CurrentSmallModel.SpecularEnabled = False
            SmallScene.SCSModels.Add(ComboPieces.SelectedItem.ToString, CurrentSmallModel)
            ShowSmallScene()

            'Get the UVs of the piece
            ComboUVs.Items.Clear()
            ' UV stream names come from the main-scene piece. Selecting index 0 fires
            ' ComboUVs_SelectedIndexChanged, which relies on CurrentSmallModel being assigned
            ' above.
            For Each UVName As String In NormalScene.SCSModels(ComboPieces.SelectedItem.ToString).Piece.GetUVStreamNames
                ComboUVs.Items.Add(UVName)
            Next
            If ComboUVs.Items.Count > 0 Then ComboUVs.SelectedIndex = 0

            ' CurrentNormalModel is set only after the UV list is filled, so the UV handler sees
            ' only the new clone.
            CurrentNormalModel = NormalScene.SCSModels(ComboPieces.SelectedItem.ToString)
            If Not CurrentNormalModel Is Nothing Then
                BaseColorControl.PickedColor = MyLibs.Graphics.GetDrawingColorFromMediaColor(CurrentNormalModel.BaseColor)
            End If
        End If

        ' Changing Checked fires ChVisible_CheckedChanged, which writes the same value back to the
        ' piece and redraws.
        ChVisible.Checked = CurrentNormalModel.Visible

    End Sub

    ''' <summary>
    ''' Adds an image file to the texture list and to NormalScene.Textures, keyed by its full path.
    ''' It is applied to a piece only when it is picked in ComboTextures. A path that is already
    ''' listed is refused.
    ''' </summary>
    Private Sub BAddImage_Click(sender As Object, e As EventArgs) Handles BAddImage.Click

        Dim FileD As OpenFileDialog = New OpenFileDialog()
        FileD.AddExtension = True
        FileD.CheckFileExists = True
        FileD.CheckPathExists = True
        FileD.Filter = "Image Files|*.dds;*.jpg;*.png;*.tga;*.psd"
        FileD.Multiselect = False
        FileD.Title = "Open Image File"
        FileD.InitialDirectory = Config.GetData(MyData.SCS.CurrentGame.ToString & ".FModelViewer.FileOpenImagePath", "")

        If FileD.ShowDialog = Windows.Forms.DialogResult.OK Then

            Config.SetData(MyData.SCS.CurrentGame.ToString & ".FModelViewer.FileOpenImagePath", FileD.FileName.Substring(0, FileD.FileName.LastIndexOf("\")))

            Dim TempFile As String = FileD.FileName

            If Not TextureNames.Contains(TempFile) Then
                Dim PSD As Boolean = False
                If TempFile.ToLower.EndsWith(".psd") Then PSD = True

                MyLibs.UI.StartWorkingPanel(0, False, Me, True)
                ' The combo shows only the file name; the full path goes into TextureNames at the
                ' same index.
                ComboTextures.Items.Add(TempFile.Substring(TempFile.LastIndexOf("\") + 1))
                TextureNames.Add(TempFile)

                Dim TempTexture As New Class3DTexture
                TempTexture.ImageFilename = TempFile
                TempTexture.MonitorFileChanges = True
                TempTexture.LoadImage()

                MyLibs.UI.EndWorkingPanel()

                ' The texture is registered in the scene only after loading has finished and the
                ' working panel is closed.
                NormalScene.Textures.Add(TempFile, TempTexture)

            Else
                MsgBox("This image is already in the list.")

            End If

        End If
    End Sub

    Private Sub BRemoveImage_Click(sender As Object, e As EventArgs) Handles BRemoveImage.Click

        Dim SelectedIndex As Integer = ComboTextures.SelectedIndex
        If ComboTextures.SelectedIndex > -1 Then
            ' The scene entry is removed first, while TextureNames still holds the path at this
            ' index. The list and the combo are then trimmed at the same index to keep them
            ' aligned.
            NormalScene.RemoveTexture(TextureNames(SelectedIndex))
            TextureNames.RemoveAt(SelectedIndex)
            ComboTextures.Items.RemoveAt(SelectedIndex)
        End If

    End Sub

    Private Sub ComboTextures_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboTextures.SelectedIndexChanged
        ' Needs both an image and a UV stream. With an image but no UV, only the message box is
        ' shown.
        If ComboTextures.SelectedIndex > -1 And ComboUVs.SelectedIndex > -1 Then

            ' Same ID as BSetUVAsImage_Click builds, e.g. "SetUVImageAsTexture" + "default.3" +
            ' "uv0". A generated UV texture for this piece and UV is dropped when a file image
            ' replaces it.
            Dim TempID = "SetUVImageAsTexture" + ComboPieces.SelectedItem.ToString + ComboUVs.SelectedItem.ToString
            If NormalScene.Textures.ContainsKey(TempID) Then
                NormalScene.RemoveTexture(TempID)
            End If

            'Assigns the image to the UV in the part            
            CurrentNormalModel.Texture = NormalScene.Textures(TextureNames.Item(ComboTextures.SelectedIndex))
            ' The chosen UV stream decides how the image is mapped, and SetTexture then applies
            ' the new texture.
            CurrentNormalModel.SelectedUV = ComboUVs.SelectedItem.ToString
            CurrentNormalModel.SetTexture()
        ElseIf ComboTextures.SelectedIndex > -1 Then
            MsgBox("No UVs found on this part.")
        End If
    End Sub

    Private Sub NumAmbient_ValueChanged(sender As Object, e As EventArgs) Handles NumAmbient.ValueChanged
        If Loading = False Then
            ' Applied to both scenes and saved in Config; skipped while Loading is True.
            NormalScene.AmbientLightStrength = CInt(NumAmbient.Value)
            SmallScene.AmbientLightStrength = CInt(NumAmbient.Value)
            Config.SetData("FModelViewer.AmbientLight", NumAmbient.Value.ToString)
        End If
    End Sub

    Private Sub ChRoll_CheckedChanged(sender As Object, e As EventArgs) Handles ChRoll.CheckedChanged
        NormalScene.RollEnabled = ChRoll.Checked
        SmallScene.RollEnabled = ChRoll.Checked
    End Sub

    Private Sub BRecolor_Click(sender As Object, e As EventArgs) Handles BRecolor.Click
        ' Gives the main scene random base colours, then copies the current piece's new colour to
        ' its clone and to the picker.
        NormalScene.RandomizeBaseColor()
        CurrentSmallModel.BaseColor = CurrentNormalModel.BaseColor
        CurrentSmallModel.SetTexture()
        BaseColorControl.PickedColor = MyLibs.Graphics.GetDrawingColorFromMediaColor(CurrentNormalModel.BaseColor)
        ShowNormalScene()
        ShowSmallScene()
    End Sub

    Private Sub BSetColorToAll_Click(sender As Object, e As EventArgs) Handles BSetColorToAll.Click
        For Each SCSModel As KeyValuePair(Of String, ClassSCS3DModel) In NormalScene.SCSModels
            ' Every main-scene piece gets the picker colour. The clone then copies it from
            ' CurrentNormalModel, which is one of those pieces.
            SCSModel.Value.BaseColor = BaseColorControl.PickedColorAsMediaColor
        Next
        CurrentSmallModel.BaseColor = CurrentNormalModel.BaseColor
        CurrentSmallModel.SetTexture()
        ShowNormalScene()
        ShowSmallScene()
    End Sub

    Private Sub BResetView_Click(sender As Object, e As EventArgs) Handles BResetView.Click
        NormalScene.ResetView()
        ShowNormalScene()
    End Sub

    Private Sub ChAutoCenter_CheckedChanged(sender As Object, e As EventArgs) Handles ChAutoCenter.CheckedChanged
        If Not Loading Then
            If Not NormalScene Is Nothing Then
                ShowNormalScene()
            End If
            ' Saved as "-1" or "0", which RestoreFormSettings reads back.
            Config.SetData("FModelViewer.AutoCenter", CInt(ChAutoCenter.Checked).ToString)
        End If
    End Sub

    Private Sub ChVisible_CheckedChanged(sender As Object, e As EventArgs) Handles ChVisible.CheckedChanged
        CurrentNormalModel.Visible = ChVisible.Checked
        ShowNormalScene()
    End Sub

    ''' <summary>
    ''' Only main-scene pieces change, so the small clone keeps specular light off. The setting is
    ''' saved only after Loading is False.
    ''' </summary>
    Private Sub ChSpecularLight_CheckedChanged(sender As Object, e As EventArgs) Handles ChSpecularLight.CheckedChanged
        If Not Loading Then
            For Each SCSModel As KeyValuePair(Of String, ClassSCS3DModel) In NormalScene.SCSModels
                SCSModel.Value.SpecularEnabled = ChSpecularLight.Checked
                SCSModel.Value.SetTexture()
                ShowNormalScene()
            Next

            Config.SetData("FModelViewer.SpecularLight", CInt(ChSpecularLight.Checked).ToString)
        End If
    End Sub

    Private Sub ComboUVs_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboUVs.SelectedIndexChanged
        If ComboUVs.SelectedIndex > -1 Then
            ' The UV preview is drawn at 200x200 from the small clone with the newly selected UV
            ' stream.
            CurrentSmallModel.SelectedUV = ComboUVs.SelectedItem.ToString
            PicUV.Image = MyLibs.Model3D.GetUVImage(New List(Of ClassSCS3DModel) From {CurrentSmallModel}, New Size(200, 200), 2, -1)
        End If
    End Sub

    ''' <summary>
    ''' Renders the current piece's UV layout at 1024x1024 and applies it as that piece's texture.
    ''' The new texture replaces any earlier one made for the same piece and UV.
    ''' </summary>
    Private Sub BSetUVAsImage_Click(sender As Object, e As EventArgs) Handles BSetUVAsImage.Click
        If ComboUVs.SelectedIndex < 0 Then
            MsgBox("No UVs found on this part.")
            Exit Sub
        End If
        Dim TempID = "SetUVImageAsTexture" + ComboPieces.SelectedItem.ToString + ComboUVs.SelectedItem.ToString
        If NormalScene.Textures.ContainsKey(TempID) Then
            NormalScene.RemoveTexture(TempID)
        End If

        MyLibs.UI.StartWorkingPanel(0, False, Me, True)

        ' TextureNames follows ComboTextures item for item, so the generated texture, which the
        ' combo does not list, is kept in the scene only.
        Dim TempTexture As New Class3DTexture
        ' ImageFilename holds the ID rather than a path, and file monitoring is off because no
        ' file backs this image.
        TempTexture.ImageFilename = TempID
        TempTexture.MonitorFileChanges = False
        TempTexture.SetImage(MyLibs.Model3D.GetUVImage(New List(Of ClassSCS3DModel) From {CurrentSmallModel}, New Size(1024, 1024), 2, -1))
        NormalScene.Textures.Add(TempID, TempTexture)
        CurrentNormalModel.Texture = NormalScene.Textures(TempID)

        ' The texture is mapped through the same UV stream that was drawn into it.
        CurrentNormalModel.SelectedUV = ComboUVs.SelectedItem.ToString
        CurrentNormalModel.SetTexture()

        MyLibs.UI.EndWorkingPanel()

    End Sub

End Class
