''' <summary>
''' Asks for one item of a list under the given title; the caller reads SelectedItem after an OK
''' result. The first item is selected at the start.
''' </summary>
Public Class DGetItemFromComboBox
    Public SelectedItem As String = ""

    ''' <param name="TempOnlyListItems">True limits the choice to the listed items; False also lets
    ''' any text be typed.</param>
    Public Sub New(ByVal TempTitle As String, ByVal TempItems As List(Of String), ByVal TempOnlyListItems As Boolean)
        InitializeComponent()
        Me.Text = TempTitle
        If TempOnlyListItems Then ComboItems.DropDownStyle = ComboBoxStyle.DropDownList
        ComboItems.Items.AddRange(TempItems.ToArray)
        If ComboItems.Items.Count > 0 Then ComboItems.SelectedIndex = 0
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        SelectedItem = ComboItems.Text

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
