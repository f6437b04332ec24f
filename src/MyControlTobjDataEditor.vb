''' <summary>
''' Shows the decoded fields of a ClassSCSTobjFile in text boxes and combo boxes, and writes edited
''' values back into the same object. The constructor stores the object in TobjData. The Load
''' handler then calls ShowData to fill the controls. Later the host calls SetData, which reads each
''' control back into TobjData.DecodedData and returns True only when every field was converted.
''' TobjData is the only state the methods share, so it must be set before the control loads. Enum
''' fields go through combo boxes whose items are enum names, matched by text in both directions.
''' </summary>
Public Class MyControlTobjDataEditor

    '<<TOBJ-FILE>>
    Public TobjData As ClassSCSTobjFile = Nothing

    '<<SHOW-DATA>>
    Private Sub ShowData()

        'show data
        TMagic.Text = TobjData.DecodedData.Magic.ToString
        ' Each numeric field is shown as its ToString text, and SetData parses the same box back,
        ' so a box must map to the same field in both methods.
        TUnk0.Text = TobjData.DecodedData.Unk0.ToString
        TUnk1.Text = TobjData.DecodedData.Unk1.ToString
        TUnk2.Text = TobjData.DecodedData.Unk2.ToString
        TUnk3.Text = TobjData.DecodedData.Unk3.ToString
        TUnk4.Text = TobjData.DecodedData.Unk4.ToString
        TBias.Text = TobjData.DecodedData.Bias.ToString
        TUnk4_0.Text = TobjData.DecodedData.Unk4_0.ToString

        'fill combo box of map types
        ComboMapType.Items.Clear()
        ' The map type list is cleared and rebuilt on each call. Selection then works by text: if
        ' a value's ToString is not among the names, nothing is selected, and SetData later fails
        ' on that combo and reports the error.
        Dim MapTypeList As List(Of String) = MyLibs.General.GetEnumNames(GetType(ClassSCSTobjFile.EMapType))
        For Each MapTypeName In MapTypeList
            ComboMapType.Items.Add(MapTypeName)

        Next

        'show selected map type
        ComboMapType.SelectedItem = TobjData.DecodedData.MapType.ToString

        'show rest
        TUnk5.Text = TobjData.DecodedData.Unk5.ToString


        'fill combo boxes for filters
        ComboMagFilter.Items.Clear()
        ComboMinFilter.Items.Clear()
        ComboMipFilter.Items.Clear()
        Dim FilterList As List(Of String) = MyLibs.General.GetEnumNames(GetType(ClassSCSTobjFile.EFilter))
        For Each FilterName In FilterList

            ' One name list fills all three filter combos, so they offer the same choices in the
            ' same order.
            ComboMagFilter.Items.Add(FilterName)
            ComboMinFilter.Items.Add(FilterName)
            ComboMipFilter.Items.Add(FilterName)

        Next

        'show selected filters
        ComboMagFilter.SelectedItem = TobjData.DecodedData.MagFilter.ToString
        ComboMinFilter.SelectedItem = TobjData.DecodedData.MinFilter.ToString
        ComboMipFilter.SelectedItem = TobjData.DecodedData.MipFilter.ToString

        'show rest
        TUnk6.Text = TobjData.DecodedData.Unk6.ToString


        'fill combo boxes of addresses
        Dim AddrList As List(Of String) = MyLibs.General.GetEnumNames(GetType(ClassSCSTobjFile.EAddr))
        ' The three address combos share one name list, as the filter combos do.
        For Each AddrName In AddrList

            ComboAddrU.Items.Add(AddrName)
            ComboAddrV.Items.Add(AddrName)
            ComboAddrW.Items.Add(AddrName)

        Next

        'show selected addrs
        ComboAddrU.SelectedItem = TobjData.DecodedData.AddrU.ToString
        ComboAddrV.SelectedItem = TobjData.DecodedData.AddrV.ToString
        ComboAddrW.SelectedItem = TobjData.DecodedData.AddrW.ToString

        'show rest
        TUI.Text = TobjData.DecodedData.UI.ToString
        TUnk7.Text = TobjData.DecodedData.Unk7.ToString
        TUnk8.Text = TobjData.DecodedData.Unk8.ToString
        TUnk9.Text = TobjData.DecodedData.Unk9.ToString
        TUnk10.Text = TobjData.DecodedData.Unk10.ToString
        TIsNormal.Text = TobjData.DecodedData.IsNormal.ToString
        TUnk11.Text = TobjData.DecodedData.Unk11.ToString
        TNameLen.Text = TobjData.DecodedData.NameLen.ToString
        TUnk12.Text = TobjData.DecodedData.Unk12.ToString


    End Sub

    '<<SET-DATA>>
    Public Function SetData() As Boolean

        'change marker
        Dim ChangesDone As Boolean = False

        'proceed with setting data
        Try
            ' Double.Parse reads the text in the current culture, as ShowData writes it, and throws
            ' on non-numeric input, which the catch below reports.
            TobjData.DecodedData.Magic = Double.Parse(TMagic.Text)
            ' Fields are assigned one at a time, so when a later box fails to parse, the fields
            ' before it already hold their new values while SetData still returns False.
            TobjData.DecodedData.Unk0 = Double.Parse(TUnk0.Text)
            TobjData.DecodedData.Unk1 = Double.Parse(TUnk1.Text)
            TobjData.DecodedData.Unk2 = Double.Parse(TUnk2.Text)
            TobjData.DecodedData.Unk3 = Double.Parse(TUnk3.Text)
            TobjData.DecodedData.Unk4 = Double.Parse(TUnk4.Text)
            TobjData.DecodedData.Bias = Double.Parse(TBias.Text)
            TobjData.DecodedData.Unk4_0 = Double.Parse(TUnk4_0.Text)
            ' Enum fields are converted from the selected name by the ValueFromString helpers.
            ' With no selection, SelectedItem is Nothing, its ToString call throws, and control
            ' goes to the catch.
            TobjData.DecodedData.MapType = ClassSCSTobjFile.EMapTypeValueFromString(ComboMapType.SelectedItem.ToString)
            TobjData.DecodedData.Unk5 = Double.Parse(TUnk5.Text)

            TobjData.DecodedData.MagFilter = ClassSCSTobjFile.EFilterValueFromString(ComboMagFilter.SelectedItem.ToString)
            TobjData.DecodedData.MinFilter = ClassSCSTobjFile.EFilterValueFromString(ComboMinFilter.SelectedItem.ToString)
            TobjData.DecodedData.MipFilter = ClassSCSTobjFile.EFilterValueFromString(ComboMipFilter.SelectedItem.ToString)
            TobjData.DecodedData.Unk6 = Double.Parse(TUnk6.Text)

            TobjData.DecodedData.AddrU = ClassSCSTobjFile.EAddrValueFromString(ComboAddrU.SelectedItem.ToString)
            TobjData.DecodedData.AddrV = ClassSCSTobjFile.EAddrValueFromString(ComboAddrV.SelectedItem.ToString)
            TobjData.DecodedData.AddrW = ClassSCSTobjFile.EAddrValueFromString(ComboAddrW.SelectedItem.ToString)

            TobjData.DecodedData.UI = Double.Parse(TUI.Text)
            TobjData.DecodedData.Unk7 = Double.Parse(TUnk7.Text)
            TobjData.DecodedData.Unk8 = Double.Parse(TUnk8.Text)
            TobjData.DecodedData.Unk9 = Double.Parse(TUnk9.Text)
            TobjData.DecodedData.Unk10 = Double.Parse(TUnk10.Text)
            TobjData.DecodedData.IsNormal = Double.Parse(TIsNormal.Text)
            TobjData.DecodedData.Unk11 = Double.Parse(TUnk11.Text)
            TobjData.DecodedData.Unk12 = Double.Parse(TUnk12.Text)


            ' This line is reached only when every assignment above succeeded.
            ChangesDone = True

        Catch ex As Exception

            ' The error is shown to the user and not rethrown, so callers learn of a failure only
            ' through the False result.
            MsgBox("There is an error in the data: " & ex.Message)

        End Try

        Return ChangesDone
    End Function

    '<<INIT>>
    Public Sub New(ByRef TempTobjData As ClassSCSTobjFile)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        TobjData = TempTobjData

    End Sub

    ''' <summary>
    ''' ShowData runs when the control loads, after the constructor has stored TobjData. If TobjData
    ''' is Nothing, the first field access throws here.
    ''' </summary>
    Private Sub MyControlTobjDataEditor_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'show tobj data
        ShowData()

    End Sub

End Class
