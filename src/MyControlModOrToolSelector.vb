Public Class MyControlModOrToolSelector
    Public Event BSelectorClicked(ByVal TempModType As ClassDataMods.EModType) 'Automatically add empty delegate and invoker

    Public MyModType As ClassDataMods.EModType = ClassDataMods.EModType.None

    Public Sub New(ByVal TempButtonText As String, ByVal TempInfoText As String, ByVal TempModType As ClassDataMods.EModType, Optional ByVal TempIcon As Image = Nothing)
        InitializeComponent() 'Visual Studio initialization

        Me.BSelector.Text = TempButtonText
        Me.TSelector.Text = TempInfoText
        Me.MyModType = TempModType
        ' Always assigned, so leaving out TempIcon removes the designer's default icon rather than
        ' keeping it.
        Me.BSelector.Image = TempIcon
    End Sub

    Private Sub MyControlModOrToolSelector_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.TSelector.BackColor = Me.BackColor 'My color or Windows Forms Color because it doesn't work with Setting like the others
    End Sub

    Private Sub BSelector_Click(sender As Object, e As EventArgs) Handles BSelector.Click
        ' Sends MyModType as it is now; the field is public, so later changes reach handlers.
        RaiseEvent BSelectorClicked(MyModType) 'Rise event
    End Sub
End Class
