Imports System.Reflection
Imports System.Threading.Tasks

''' <summary>
''' The UV Viewer and the Model Viewer (Tools for Modders) on the stand-in model box.pmg/.pmd and on box.obj.
''' </summary>
Public Class ModelTests
    Private ReadOnly StandInModel As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Game", "Common", "base", "model", "standin", "box")
    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>
    ''' Runs a click on the UI thread and answers the boxes it opens, as a user does: each file dialog gets the next
    ''' of TempFiles, the UV map options get 64 x 32, a message box is closed. Returns the message boxes' texts.
    ''' </summary>
    Private Function Answer(TempClick As Action, ParamArray TempFiles As String()) As List(Of String)
        Dim TempTexts As New List(Of String)
        Dim TempNextFile As Integer = 0
        Dim TempDone As Task = Later(TempClick)
        Do
            OnUI(Sub()
                     For Each TempForm As Form In Application.OpenForms.Cast(Of Form).ToList
                         Select Case TempForm.GetType.Name
                             Case "DialogForm"
                                 Dim TempDialog As Object = TempForm.GetType.GetField("owner", Hidden).GetValue(TempForm)
                                 CType(GetType(FileDialog).GetField("fileNameComboBox", Hidden).GetValue(TempDialog), ComboBox).Text = TempFiles(TempNextFile)
                                 TempNextFile += 1
                                 ' Clicked later, so a box the dialog opens (a file not found...) doesn't hold this call.
                                 Main.BeginInvoke(New Action(AddressOf CType(GetType(FileDialog).GetField("openSaveButton", Hidden).GetValue(TempDialog), Button).PerformClick))
                             Case "MessageBoxForm"
                                 TempTexts.Add(TempForm.GetType.GetField("msgbox_text", Hidden).GetValue(TempForm))
                                 TempForm.DialogResult = DialogResult.OK
                             Case "DSaveUVMapOptions"
                                 Dim TempOptions As DSaveUVMapOptions = TempForm
                                 TempOptions.ComboWidth.SelectedItem = "64"
                                 TempOptions.ComboHeight.SelectedItem = "32"
                                 TempOptions.OK_Button.PerformClick()
                         End Select
                     Next
                 End Sub)
        Loop Until TempDone.Wait(50)
        Return TempTexts
    End Function

    Private Function OpenUVViewer(TempFile As String) As FUVViewer
        ChooseGame(ClassSCS.EGame.ETS2)
        Answer(Sub() MenuButtons().First(Function(TempButton) TempButton.MyModType = ClassDataMods.EModType.UVViewer).BSelector.PerformClick(), TempFile)
        Return OnUI(Function() Application.OpenForms.OfType(Of FUVViewer).Single)
    End Function

    Private Function Texts(TempItems As IEnumerable) As String()
        Return OnUI(Function() TempItems.Cast(Of Object).Select(Function(TempItem) TempItem.ToString).ToArray)
    End Function

    <Fact>
    Public Sub UVViewerSavesTheChosenPiecesUVLayoutAsPng()
        File.Copy(StandInModel & ".pmg", Path.Combine(Home, "box.pim"), True)
        Dim TempViewer As FUVViewer = OpenUVViewer(Path.Combine(Home, "box.pim"))
        ' Piece 1 has no UV, so piece 2 is second in the model's list.
        Assert.Equal({"UV0", "UV1"}, Texts(TempViewer.ComboUVs.Items))
        Assert.Equal({"000", "002"}, Texts(TempViewer.ListPieces.Items))
        OnUI(Sub() TempViewer.ComboUVs.SelectedItem = "UV1")
        Assert.Equal({"002"}, Texts(TempViewer.ListPieces.Items))
        OnUI(Sub()
                 TempViewer.ComboUVs.SelectedItem = "UV0"
                 ' The lines picker's default swatch (white), then the widest lines.
                 Dim TempLinesPicker As MyControlColorPickerSmall = TempViewer.PanelLinesColor.Controls(0)
                 GetType(Control).GetMethod("OnClick", Hidden).Invoke(TempLinesPicker.PicDefaultColor, {EventArgs.Empty})
                 TempViewer.NumLineWidth.Value = 5
                 TempViewer.ListPieces.SelectedItem = "002"
             End Sub)
        Dim TempPng As String = Path.Combine(Home, "uv.png")
        Assert.Equal({"Saved."}, Answer(Sub() TempViewer.MSaveImageAsPng.PerformClick(), TempPng))
        OnUI(Sub() TempViewer.ComboUVs.SelectedItem = "UV1")
        ' Thumbnails cancelled after the first: choosing a piece still works.
        OnUI(Sub()
                 Main.BeginInvoke(New Action(AddressOf Main.CancelWork))
                 TempViewer.ComboUVs.SelectedItem = "UV0"
                 TempViewer.ListPieces.SelectedItem = "002"
             End Sub)
        Assert.Equal({"002"}, Texts(TempViewer.ListPieces.SelectedItems))
        OnUI(Sub() TempViewer.Close())
        Using TempImage As New Bitmap(TempPng)
            Assert.Equal(New Size(64, 32), TempImage.Size)
            ' Piece 2's UV0 fills the right half (u 0.5 to 1) with a white line at u = 0.5; piece 0 (left) is not chosen.
            Assert.Equal(0, TempImage.GetPixel(16, 8).A)
            Assert.Equal(Color.White.ToArgb, TempImage.GetPixel(32, 16).ToArgb)
            Assert.InRange(TempImage.GetPixel(56, 24).A, 1, 254)
        End Using
        Assert.Empty(TakeErrors())
    End Sub

    <Fact>
    Public Sub UVViewerOpensPmgThroughConverterPixAndObjAndRefusesOtherFiles()
        Dim TempViewer As FUVViewer = OpenUVViewer(StandInModel & ".pmg")
        Assert.Equal({"UV0", "UV1"}, Texts(TempViewer.ComboUVs.Items))
        Assert.Equal({"000", "002"}, Texts(TempViewer.ListPieces.Items))
        Assert.False(OnUI(Function() TempViewer.LMessage.Visible))
        Answer(Sub() TempViewer.MFileOpen.PerformClick(), Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "box.obj")))
        Assert.True(OnUI(Function() TempViewer.LMessage.Visible))
        Assert.Equal({"UV0"}, Texts(TempViewer.ComboUVs.Items))
        Assert.Equal({"000", "001"}, Texts(TempViewer.ListPieces.Items))
        Assert.Empty(TakeErrors())
        File.WriteAllText(Path.Combine(Home, "box.txt"), "not a model")
        Assert.Equal({"Could Not load Model."}, Answer(Sub() TempViewer.MFileOpen.PerformClick(), Path.Combine(Home, "box.txt")))
        Assert.Contains(TakeErrors(), Function(TempError) TempError.Contains("Unknown file extension"))
        OnUI(Sub() TempViewer.Close())
    End Sub

    ''' <summary>
    ''' The Model Viewer's scene, its models and the .pim pieces, streams, triangles and locators hold WPF types, which
    ''' Mono lacks; the .pit data and the .pim sections without them are read here from converter_pix's output.
    ''' </summary>
    <Fact>
    Public Sub ModelViewerReadsTheStandInModelsLooksVariantsAndParts()
        Dim TempLines = OnUI(Function() MyLibs.Files.ConverterPix.GetFileLinesPimPit(StandInModel & ".pmg"))
        Dim TempPit As New ClassSCSPitFileData
        TempPit.DecodeLines(TempLines("PIT"))
        Assert.Equal("default", TempPit.Looks.Single.Name)
        Assert.Equal("eut2.dif", TempPit.Looks(0).Materials.Single.Effect)
        Assert.Equal({"default"}, TempPit.GetVariantNames)
        Assert.Equal({"front", "top"}, TempPit.GetVariantByName("default").GetVisibleParts.Select(Function(TempPart) TempPart.Name))
        Dim TempParts As New List(Of ClassSCSPimFileDataPart)
        For TempIdx As Integer = 0 To TempLines("PIM").Count - 1
            If TempLines("PIM")(TempIdx).StartsWith("Part {") Then
                TempParts.Add(New ClassSCSPimFileDataPart)
                TempParts.Last.DecodeLines(TempLines("PIM"), TempIdx)
            End If
        Next
        Assert.Equal({"front:0", "top:2"}, TempParts.Select(Function(TempPart) TempPart.Name & ":" & String.Join(" ", TempPart.Pieces)))
        Assert.Empty(TakeErrors())
    End Sub
End Class
