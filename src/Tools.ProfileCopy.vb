''' <summary>
''' Lets the user copy one profile onto another. On load, profiles are fetched into a dictionary
''' keyed by name, and both combo boxes are filled with the same names in the same order, so each
''' selected item maps back to a profile through the dictionary. The copy button is enabled only
''' when both lists have items and their selected indices differ, and every selection change
''' rechecks this. A click looks up both profiles by their selected names and calls CopyProfileTo
''' from source to destination.
''' </summary>
Public Class MyControlToolProfileCopy
    Dim Profiles As New Dictionary(Of String, ClassSCSProfile)

    Private Sub VerifyButtons()
        If ComboSourceProfile.Items.Count > 0 And ComboDestProfile.Items.Count > 0 Then
            ' Comparing indices works only because both lists are filled identically from the same
            ' dictionary.
            If ComboSourceProfile.SelectedIndex <> ComboDestProfile.SelectedIndex Then
                BCopy.Enabled = True
            Else
                BCopy.Enabled = False
            End If
        Else
            BCopy.Enabled = False
        End If
    End Sub
    Private Sub FillComboProfiles()
        GetProfiles()
        ComboSourceProfile.Items.Clear()
        ComboDestProfile.Items.Clear()
        'Fill combobox
        For Each KVP As KeyValuePair(Of String, ClassSCSProfile) In Profiles
            ComboSourceProfile.Items.Add(KVP.Key)
            ComboDestProfile.Items.Add(KVP.Key)
        Next KVP

        'Select first item
        If ComboSourceProfile.Items.Count > 0 Then
            ComboSourceProfile.SelectedIndex = 0
            ' Both start on the same index, so copying stays disabled until a different
            ' destination is picked.
            ComboDestProfile.SelectedIndex = 0
        End If
        VerifyButtons()
    End Sub

    Private Sub GetProfiles()
        ' A new dictionary on each call keeps reloads from re-adding existing keys; Add throws if
        ' two profiles share a name.
        Profiles = New Dictionary(Of String, ClassSCSProfile)
        'Fill List
        Dim listProfiles As List(Of ClassSCSProfile) = MyData.SCS.GetProfileNames(ClassSCS.EGame.NotSet)

        For Each profile As ClassSCSProfile In listProfiles
            Profiles.Add(profile.Name, profile)
        Next profile
    End Sub

    Private Sub MyControlToolProfileCopy_Load(sender As Object, e As EventArgs) Handles Me.Load
        FillComboProfiles()
    End Sub

    Private Sub ComboSourceProfile_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboSourceProfile.SelectedIndexChanged
        VerifyButtons()
    End Sub

    Private Sub ComboDestProfile_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboDestProfile.SelectedIndexChanged
        VerifyButtons()
    End Sub

    Private Sub BCopy_Click(sender As Object, e As EventArgs) Handles BCopy.Click
        ' Disabling the button during the copy blocks repeat clicks until it finishes.
        BCopy.Enabled = False

        Profiles(ComboSourceProfile.SelectedItem.ToString).CopyProfileTo(Profiles(ComboDestProfile.SelectedItem.ToString))

        BCopy.Enabled = True
        MsgBox("Profile copied.")
    End Sub
End Class
