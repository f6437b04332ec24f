''' <summary>
''' Keeps settings as key/value strings in memory and writes them to Config.txt in the data folder.
''' A one-second timer writes only when something has changed.
''' </summary>
Public Class ClassConfig

    '-----------------------------------------------------------------------------------
    'Handles loading and saving of the configuration file
    '-----------------------------------------------------------------------------------


    Private _IsDonator As Boolean = False ' Set this to true if user bought a licence.
    Public UserAccountNo As String = "1234567890"
    Public SoftwareLicense As ESoftwareLicense = ESoftwareLicense.PRO

    Public RemoteCommandSite As String = "https://modding-tools.example/Remote/BEM/"

    Public WebLink As String = "https://modding-tools.example"
    Public WebLinkDonate As String = "https://modding-tools.example"
    Public WebLinkDonatePatreon As String = "https://modding-tools.example"

    Private Data As New Dictionary(Of String, String)
    Private Modified As Boolean = False 'Is the config different from the one saved in file
    Private Modifying As Boolean = False 'is the config currently being modified
    Private WithEvents TimerSave As New Timer With {.Enabled = True, .Interval = 1000} ' Used as a save delay. Prevents the hard drive being hammered with constant settings changes.

    Public Enum ESoftwareLicense As Integer
        Free = 0
        PRO = 2
    End Enum

    '-----------------------------------------------------------------------------------
    'General
    '-----------------------------------------------------------------------------------

    Public ReadOnly Property IsDonator As Boolean
        Get
            Return _IsDonator
        End Get
    End Property

    Public ReadOnly Property Filename As String
        Get
            Return MyData.Path & "Config.txt"
        End Get
    End Property

    Public ReadOnly Property RemoteCommandURL As String
        Get
            Return RemoteCommandSite & "remote.php?Command="
        End Get
    End Property

    '-----------------------------------------------------------------------------------
    'Start-up
    '-----------------------------------------------------------------------------------
    Public Sub Initialise()
        Dim InternetAgreed As Boolean

        Load()

        ' GetData returns a String that is converted to Boolean here. A stored value that is
        ' neither a Boolean word nor a number throws InvalidCastException.
        If GetData("UseLocalHost", "false") Then
            WebLink = "http://localhost/bem/"
            WebLinkDonate = "http://localhost/bem/index.php?page=donate"
            RemoteCommandSite = "http://localhost/bem/"
        End If

        'See if the user agreed to the tool using the internet.
        InternetAgreed = MyData.Config.GetData("InternetAgreed", "false")

        'See if the user is using a trail build.
        MyLibs.License.VerifyForTrial()

        _IsDonator = False
    End Sub

    '-----------------------------------------------------------------------------------
    'Data Handling
    '-----------------------------------------------------------------------------------
    Public Function DoesConfigFileExist() As Boolean
        Return IO.File.Exists(Filename)
    End Function

    Public Function GetData(TempKey As String, Optional TempDefaultValue As String = "") As String
        Dim TempValue As String = ""
        If Data.ContainsKey(TempKey) = True Then
            TempValue = Data(TempKey)
        Else
            TempValue = TempDefaultValue
        End If

        Return TempValue
    End Function

    ''' <summary>
    ''' An empty value removes the key, so an empty setting and a missing one both read back as
    ''' GetData's default. Modified is set even when the value is unchanged.
    ''' </summary>
    Public Sub SetData(TempKey As String, TempValue As String)
        ' While Modifying is true, Save skips writing. Modified stays true, so the next tick tries
        ' again.
        Modifying = True
        Modified = True
        If TempValue <> "" Then
            If Data.ContainsKey(TempKey) = True Then
                Data(TempKey) = TempValue
            Else
                Data.Add(TempKey, TempValue)
            End If
        Else
            If Data.ContainsKey(TempKey) = True Then
                Data.Remove(TempKey)
            End If
        End If
        Modifying = False
    End Sub

    Private Sub Save()
        ' The timer is stopped so no tick fires while the file is being written.
        TimerSave.Enabled = False
        If Not Modifying Then
            'Only save if not actively modifying data.
            If GetDataLines.Count > 0 Then
                'Only save the file if there is any data.
                IO.File.WriteAllLines(Filename, GetDataLines)
            Else
                ' With no data, the file is moved to the recycle bin instead of being left empty,
                ' so the next Load starts empty.
                If IO.File.Exists(Filename) Then
                    'Data file is empty. Delete it if it exists.
                    MyLibs.Files.SendFileToRecycleBin(Filename)
                End If
            End If
            Modified = False
        End If
        TimerSave.Enabled = True
    End Sub

    ''' <summary>
    ''' The file holds alternating lines: "[Key]" followed by its value. For example,
    ''' "[InternetAgreed]" then "true" loads as key InternetAgreed with value "true". Load replaces
    ''' all in-memory data and leaves Modified unchanged.
    ''' </summary>
    Public Sub Load()
        Dim DataFromFile() As String
        Dim Key, Value As String

        Data = New Dictionary(Of String, String)

        If IO.File.Exists(Filename) Then
            DataFromFile = IO.File.ReadAllLines(Filename)

            ' Lines are read in pairs. With an odd line count, the last line has no value and is
            ' ignored. A repeated key makes Add throw, and a value containing a line break shifts
            ' the pairing on reload.
            For Ctr As Integer = 0 To DataFromFile.Count - 2 Step 2
                ' The first and last characters are stripped without checking that they are
                ' brackets. A line shorter than two characters throws.
                Key = DataFromFile(Ctr).Substring(1, DataFromFile(Ctr).Length - 2)
                Value = DataFromFile(Ctr + 1)
                Data.Add(Key, Value)
            Next
        End If
    End Sub

    Private Sub SaveOnTick() Handles TimerSave.Tick
        If Modified Then Save()
    End Sub

    Private Function GetDataLines() As List(Of String)
        Dim Output As New List(Of String)

        For Each DataItem As KeyValuePair(Of String, String) In Data
            Output.Add("[" & DataItem.Key & "]")
            Output.Add(DataItem.Value)
        Next

        Return Output
    End Function

End Class
