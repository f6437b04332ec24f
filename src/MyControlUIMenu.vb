''' <summary>
''' Menu panel whose buttons each start one UI tool under MyCode.Main.Mods.UI, or open a modal
''' editor on two base definition files of the current game.
''' </summary>
Public Class MyControlUIMenu
    Public Sub New()
        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
    End Sub

    Private Sub BRouteAdvisor_Click(sender As Object, e As EventArgs) Handles BRouteAdvisor.Click
        MyCode.Main.Mods.UI.RouteAdviser.Start()
    End Sub

    Private Sub BAdviserMap_Click(sender As Object, e As EventArgs) Handles BAdviserMap.Click
        MyCode.Main.Mods.UI.RouteAdviserMap.Start()
    End Sub

    Private Sub BPackMod_Click(sender As Object, e As EventArgs) Handles BPackMod.Click
        MyCode.Main.Mods.UI.Pack.Start()
    End Sub

    Private Sub BEditSourceFiles_Click(sender As Object, e As EventArgs) Handles BEditSourceFiles.Click
        ' Each name is the current game's name plus a fixed suffix, so every game gets its own
        ' pair of source files.
        Dim TempSourceFiles As New List(Of ClassSourceFile) From {
            MyLibs.SourceFiles.GetSourceFileByName(MyData.SCS.CurrentGame.ToString & "_Base_def_map_data_sii"),
            MyLibs.SourceFiles.GetSourceFileByName(MyData.SCS.CurrentGame.ToString & "_Base_ui_adviser_sii")
        }
        ' Creer et afficher la fenetre de l'editeur de fichiers
        Using TempEditor As New FSourceFileEditor(TempSourceFiles)
        ' Using disposes the editor once the modal dialog closes; this control is passed as its
        ' owner.
        TempEditor.ShowDialog(Me)
        End Using
    End Sub
End Class
