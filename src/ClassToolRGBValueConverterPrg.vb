''' <summary>
'''  The classes that declaring instances of this objecte are under the namespace "LordeTra"
''' </summary>
''' <remarks></remarks>
''' <summary>
''' Controller for the colour value converter panel. Its back button returns to the main mods
''' menu.
''' </summary>
Public Class ClassToolRGBValueConverterPrg

    ''' <summary>
    ''' Menu Button to access the parent control to this one.
    ''' </summary>
    ''' <remarks></remarks>
    Private MenuButton As MyControlMenuButton

    Public Sub New()
        MenuButton = New MyControlMenuButton("Mods &Menu")
        MenuButton.Dock = DockStyle.Right
    End Sub

    ''' <summary>
    ''' The event handler to handle discontinueing the button when clicked
    ''' </summary>
    ''' <param name="TempMenuButton">The button that was clicked</param>
    ''' <remarks></remarks>
    Private Sub MenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        ' Detached on return so the next Start leaves exactly one handler attached.
        RemoveHandler MenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler
        MyLibs.UI.ReturnToModsMenu()
    End Sub

    Public Function GetMenuButton() As MyControlModOrToolSelector
        Return New MyControlModOrToolSelector("RGB Value Converter", "Convert the game's RGB values and vice-versa.", ClassDataMods.EModType.RGBValueConverter, CType(MyLibs.SourceFiles.GetResource("RGBValueConverterIcon"), Image))
    End Function

    Public Sub Start()
        AddHandler MenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler
        Dim TempControl As New MyControlToolRGBValueConverter
        MyLibs.UI.ShowControl(TempControl, MenuButton)
    End Sub

    ''' <summary>
    ''' Same as Start. It exists only as a second entry point, like the map editor helper's
    ''' ShowMenu.
    ''' </summary>
    Public Sub ShowMenu()
        Start()
    End Sub


End Class
