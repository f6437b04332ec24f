' Builds supporter controls from the Supporters resource, each parsed line giving a star level
' then a name, optionally keeping one star level; each control shows the matching star image and
' the name.
Imports LordeTra.MyLibs
Public Class MyControlSupporter
    Public Shared Function GetSupporterControls(Optional TempStar As String = "") As List(Of MyControlSupporter)
        Dim SupportersList As New List(Of MyControlSupporter)

        Dim All = SourceFiles.GetLinesData(My.Resources.Supporters)

        ' An empty TempStar keeps every line; otherwise only lines whose first field equals it
        ' exactly, such as "Gold".
        If TempStar = "" Then
            For Each Supporter In All
                Dim SupporterControl As New MyControlSupporter(Supporter(0), Supporter(1))
                SupportersList.Add(SupporterControl)
            Next
        Else
            For Each Supporter In All
                If Supporter(0) = TempStar Then
                    Dim SupporterControl As New MyControlSupporter(Supporter(0), Supporter(1))
                    SupportersList.Add(SupporterControl)
                End If
            Next
        End If

        Return SupportersList
    End Function

    Public Sub New(ByVal TempStar As String, ByVal TempName As String)
        InitializeComponent()

        ' Star text other than Gold, Silver or Bronze leaves PicStar's image unchanged.
        Select Case TempStar
            Case "Gold"
                PicStar.Image = My.Resources.StarGold
            Case "Silver"
                PicStar.Image = My.Resources.StarSilver
            Case "Bronze"
                PicStar.Image = My.Resources.StarBronze
        End Select

        lName.Text = TempName
    End Sub
End Class
