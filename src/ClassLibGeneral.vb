''' <summary>
''' Collects helpers for hex and Base64 text conversion, byte-array joining and slicing,
''' nearest-value and sorted-list lookups, and reflection over enums and structures. It also keeps
''' one piece of state: a counter shared by SetWaitCursor and SetDefaultCursor, so nested busy
''' sections keep the wait cursor until the outermost one ends. The obscured Base64 pair mirror each
''' other. The encoder runs Base64, reversal, character swaps and then ObscureBase64, and the
''' decoder undoes these in the opposite order. That works because ObscureBase64 is its own inverse.
''' </summary>
Public Class ClassLibGeneral

    ''' <summary>
    ''' Depth of nested wait-cursor requests; SetWaitCursor raises it, SetDefaultCursor lowers it,
    ''' and the default cursor comes back only when it reaches zero again.
    ''' </summary>
    Private WaitCursorCount As Integer = 0

    Sub SetCulture()
        ' Sets US English formatting for the current thread only, so number and date text on this
        ' thread uses that culture whatever the system settings are.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
    End Sub

    ''' <summary>
    ''' Reads the input as consecutive two-digit hex pairs and turns each byte into one character
    ''' with Chr, so "4142" gives "AB". A non-hex pair or an odd length makes the whole result
    ''' Nothing instead of a partial string.
    ''' </summary>
    Function GetStringFromHexString(TempHexString As String, Optional ThisFunctionReturnsNothingOnError As Short = 0) As String
        Dim TheString As String = ""
        Try
            ' Integer division sizes the buffer at one byte per character pair.
            Dim tempBytes(TempHexString.Length \ 2 - 1) As Byte
            For i = 0 To TempHexString.Length - 1 Step 2
                tempBytes(i \ 2) = Convert.ToByte(TempHexString.Substring(i, 2), 16)
            Next
            For i = 0 To tempBytes.Count - 1
                TheString = TheString & Chr(tempBytes(i))
            Next
        Catch ex As Exception
            TheString = Nothing
        End Try
        Return TheString
    End Function

    ''' <summary>
    ''' Counterpart of GetStringFromHexString: each character's Asc code is written as uppercase
    ''' hex, left-padded to two digits, so "A" becomes "41" and a tab becomes "09".
    ''' </summary>
    Function StringToHex(ByRef TempString As String) As String
        Dim Result As String = ""
        For i As Integer = 1 To TempString.Length
            Result += Hex(Asc(Mid(TempString, i, 1))).PadLeft(2, "0")
        Next
        Return Result
    End Function

    Sub SetWaitCursor()
        ' Each call must later be matched by one SetDefaultCursor call.
        WaitCursorCount += 1
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
    End Sub

    Sub SetDefaultCursor()
        WaitCursorCount -= 1
        ' Clamps surplus restores so an extra call cannot leave the count negative and delay the
        ' next restore.
        If WaitCursorCount < 0 Then WaitCursorCount = 0
        If WaitCursorCount = 0 Then
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Concatenates into a new array, first array's bytes first, so {1,2} and {3} give {1,2,3};
    ''' neither input is changed.
    ''' </summary>
    Function AddBytesToByteArray(ByVal TempArray As Byte(), ByVal TempArrayToAdd As Byte()) As Byte()
        ' The one-byte starting size is discarded, because Array.Resize sets the final length
        ' before both copies.
        Dim tempHashBytes As Byte() = New Byte(0) {}
        Array.Resize(tempHashBytes, TempArray.Count + TempArrayToAdd.Count)
        Array.Copy(TempArray, tempHashBytes, TempArray.Count)
        Array.Copy(TempArrayToAdd, 0, tempHashBytes, TempArray.Count, TempArrayToAdd.Count)
        Return tempHashBytes
    End Function

    ''' <summary>
    ''' Overwrites the destination in place from TempStartIdx on; Array.Copy throws if the source
    ''' does not fit from that index.
    ''' </summary>
    Sub SetBytesInByteArray(ByRef TempDestinationArray As Byte(), ByVal TempArrayToSet As Byte(), ByVal TempStartIdx As Integer)
        Array.Copy(TempArrayToSet, 0, TempDestinationArray, TempStartIdx, TempArrayToSet.Length)
    End Sub

    ''' <summary>
    ''' Returns a new array of TempLength bytes starting at TempStartIndex, so index 2 and length 3
    ''' over {9,8,7,6,5} give {7,6,5}.
    ''' </summary>
    Function GetBytesFromByteArray(ByVal TempArray As Byte(), ByVal TempStartIndex As Integer, TempLength As Integer) As Byte()
        Dim tempHashBytes As Byte() = New Byte(0) {}
        Try
            Array.Resize(tempHashBytes, TempLength)
            Array.Copy(TempArray, TempStartIndex, tempHashBytes, 0, TempLength)
        Catch ex As Exception
            ' After the error is shown, whatever buffer exists is returned: zero-filled at the
            ' requested length if the resize succeeded, otherwise the one-byte starting array.
            MyLibs.UI.ShowError("ClassLibGeneral.GetBytesFromByteArray: Error: " & ex.Message)
        End Try
        Return tempHashBytes
    End Function

    ''' <summary>
    ''' Returns the key whose value lies nearest by absolute difference. With {a:1, b:4} and 3, a is
    ''' 2 away and b is 1 away, so "b". The strict comparison keeps the earlier key on ties, and an
    ''' empty dictionary gives an empty string.
    ''' </summary>
    Function GetClosestValueKey(ByVal TempValues As Dictionary(Of String, Double), ByVal TempValueToFind As Double) As String
        Dim TheKey As String = ""
        Dim IsFirst As Boolean = True
        Dim TempDistance As Double = 0
        For Each KVP As KeyValuePair(Of String, Double) In TempValues
            ' The first entry seeds the best distance and key so later entries have something to
            ' beat.
            If IsFirst Then
                TempDistance = System.Math.Abs(TempValueToFind - KVP.Value)
                TheKey = KVP.Key
                IsFirst = False
            End If
            If System.Math.Abs(TempValueToFind - KVP.Value) < TempDistance Then
                TempDistance = System.Math.Abs(TempValueToFind - KVP.Value)
                TheKey = KVP.Key
            End If
        Next
        Return TheKey
    End Function

    ''' <summary>
    ''' Copies the names from Enum.GetNames into a list, in the order that call returns them.
    ''' </summary>
    Function GetEnumNames(ByRef TempEnumType As Type) As List(Of String)
        Dim TheList As New List(Of String)
        Dim names As Array
        names = [Enum].GetNames(TempEnumType)
        Dim TempString As String
        For Each TempString In names
            TheList.Add(TempString)
        Next
        Return TheList
    End Function

    ''' <summary>
    ''' Maps each public field name to its current value, read by reflection from the given object;
    ''' properties are not included.
    ''' </summary>
    Function GetStructureNamesValues(ByRef TempStructureData As Object) As Dictionary(Of String, Object)
        Dim TheList As New Dictionary(Of String, Object)
        Dim Fields As System.Reflection.FieldInfo() = TempStructureData.GetType().GetFields
        For Each Field In Fields
            TheList.Add(Field.Name, Field.GetValue(TempStructureData))
        Next
        Return TheList
    End Function

    ''' <summary>
    ''' UTF-8 decoding, the counterpart of StringToByteArray below.
    ''' </summary>
    Function ByteArrayToString(ByVal TempBytes() As Byte) As String
        Return System.Text.Encoding.UTF8.GetString(TempBytes)
    End Function

    Function StringToByteArray(ByVal TempString As String) As Byte()
        Return System.Text.Encoding.UTF8.GetBytes(TempString)
    End Function

    ''' <summary>
    ''' Output is the Base64 of the UTF-8 bytes, reversed, with "=" turned into "5" and any original
    ''' "5" into "|", then passed through ObscureBase64. "A" goes "QQ==", "==QQ", "55QQ" and finally
    ''' "66qq".
    ''' </summary>
    Function EncodeStringToBase64Obscured(ByVal TempString As String) As String
        '---Base64 encoding---
        Dim BytesToEncode As Byte() = System.Text.Encoding.UTF8.GetBytes(TempString)
        ' The function name holds the working string through every stage. "!" never appears in
        ' Base64, so it serves as a temporary marker and lets "=" and "5" trade places without
        ' clashing.
        EncodeStringToBase64Obscured = Convert.ToBase64String(BytesToEncode)
        '---Obscuring---
        'Inverting
        EncodeStringToBase64Obscured = String.Join("", EncodeStringToBase64Obscured.Reverse())
        'Switching equal sign with exclamation sign
        EncodeStringToBase64Obscured = EncodeStringToBase64Obscured.Replace("=", "!")
        'Switching "5" with "|"
        EncodeStringToBase64Obscured = EncodeStringToBase64Obscured.Replace("5", "|")
        'Switching "!" with "5"
        EncodeStringToBase64Obscured = EncodeStringToBase64Obscured.Replace("!", "5")
        '---Obscuring continued { ObscureBase64 }---
        Return ObscureBase64(EncodeStringToBase64Obscured)
    End Function

    ''' <summary>
    ''' Undoes EncodeStringToBase64Obscured step by step in reverse order, so "66qq" returns "A".
    ''' Malformed input shows a message box and returns an empty string.
    ''' </summary>
    Function DecodeStringFromBase64Obscured(ByVal TempString As String) As String
        DecodeStringFromBase64Obscured = ""
        Try
            '---Obscuring continued { ObscureBase64 }---
            TempString = ObscureBase64(TempString)
            'Switching "5" with "!"
            TempString = TempString.Replace("5", "!")
            'Switching "|" with "5"
            TempString = TempString.Replace("|", "5")
            'Switching "!" with "="
            TempString = TempString.Replace("!", "=")
            'Inverting
            TempString = String.Join("", TempString.Reverse())
            '---Base64 decoding---
            Dim TempBytes() As Byte = Convert.FromBase64String(TempString)
            DecodeStringFromBase64Obscured = ByteArrayToString(TempBytes)
        Catch ex As Exception
            MsgBox("ClassLibGeneral.DSFBO: Error: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Plain Base64 to bytes with no obscuring; invalid input throws to the caller.
    ''' </summary>
    Function DecodeStringFromBase64(ByVal TempString As String) As Byte()
        DecodeStringFromBase64 = Convert.FromBase64String(TempString)
    End Function

    ''' <summary>
    ''' Replaces each character found in the first table with the one at the same position in the
    ''' second, and leaves others such as "+", "/" and "|" unchanged. Every pairing is mutual,
    ''' letters with letters of the other case and digits with digits, so running it twice restores
    ''' the input; the encoder and decoder both depend on this.
    ''' </summary>
    Function ObscureBase64(ByVal TempString As String) As String
        Dim NewString As String = ""
        Dim OriginalCharacters As String = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLNMOPQRSTUVWXYZ1234567890"
        Dim NewCharacters As String = "ABCDEFGHIJKLNMOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0987654321"
        For Each tempchar As Char In TempString
            If OriginalCharacters.Contains(tempchar) Then
                'Inverting
                NewString &= NewCharacters(OriginalCharacters.IndexOf(tempchar))
            Else
                NewString &= tempchar
            End If
        Next
        Return NewString
    End Function

    ''' <summary>
    ''' True only if every byte of the UTF-8 search text equals the array byte at the same position
    ''' shifted by TempStartSearchOffset; an empty search text matches. All bytes are compared, even
    ''' after a mismatch.
    ''' </summary>
    Public Function DoesByteArrayStartWith(ByVal TempSearchText As String, ByRef TempByteArray As Byte(), Optional ByVal TempStartSearchOffset As ULong = 0) As Boolean
        DoesByteArrayStartWith = False
        Dim TempSearchBytes As Byte() = MyLibs.General.StringToByteArray(TempSearchText)
        'Checking header
        If TempByteArray.Length >= TempSearchBytes.Length Then
            Dim TempHashMatches As Boolean = True
            'Checking
            For TempIdx As Integer = 0 To TempSearchBytes.Length - 1
                If TempByteArray(TempIdx + TempStartSearchOffset) <> TempSearchBytes(TempIdx) Then TempHashMatches = False
            Next
            'Result
            If TempHashMatches Then DoesByteArrayStartWith = True
        End If
    End Function

    ''' <summary>
    ''' Returns the distinct strings ordered by SortedDictionary's default string comparer, so
    ''' {"b","a","b"} gives {"a","b"}; the source list is not modified.
    ''' </summary>
    Function GetSortedListOfString(ByRef TempSourceList As List(Of String)) As List(Of String)
        Dim TheList As New List(Of String)
        Dim TempDic As New SortedDictionary(Of String, String)
        For Each tempdat As String In TempSourceList
            If Not TempDic.ContainsKey(tempdat) Then
                TempDic.Add(tempdat, tempdat)
            End If
        Next
        For Each tempkvp As KeyValuePair(Of String, String) In TempDic
            TheList.Add(tempkvp.Key)
        Next
        Return TheList
    End Function

    ''' <summary>
    ''' Appends the separator after every item, then cuts the final one off, so {"a","b"} with ", "
    ''' gives "a, b"; an empty list gives an empty string.
    ''' </summary>
    Function GetStringFromListItems(TempList As List(Of String), ByVal TempSeparator As String) As String
        GetStringFromListItems = ""
        If TempList.Count > 0 Then
            For Each tempstr As String In TempList
                GetStringFromListItems &= tempstr & TempSeparator
            Next
            GetStringFromListItems = GetStringFromListItems.Substring(0, GetStringFromListItems.Length - TempSeparator.Length)
        End If
    End Function

End Class
