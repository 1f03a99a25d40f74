''' <summary>
''' Named tables of string entries. Table names and entry keys are lowercased, so they match
''' regardless of case.
''' </summary>
Module HashtableRegistry
    ''' <summary>
    ''' A case-sensitive Dictionary of Hashtables, which is why every method lowercases the table
    ''' name and the entry key before each lookup.
    ''' </summary>
    Private htbKeys As New Dictionary(Of String, Hashtable)

    Public Sub CreateTable(ByVal Key As String)
        On Error Resume Next

        ' Creating an existing table empties it in place. Only this method creates tables, so
        ' SetValue on a name that was never created does nothing.
        If htbKeys.ContainsKey(Key.ToLower) Then
            htbKeys(Key.ToLower).Clear()
        Else
            htbKeys.Add(Key.ToLower, New Hashtable)
        End If
    End Sub

    Public Sub SetValue(ByVal Key As String, ByVal subKey As String, ByVal subItem As String)
        On Error Resume Next
        If htbKeys.ContainsKey(Key.ToLower) Then

            Dim htb As Hashtable = htbKeys.Item(Key.ToLower)

            ' Hashtable.Add throws on a duplicate key, so an existing entry is removed first,
            ' making SetValue overwrite it.
            If htb.ContainsKey(subKey.ToLower) Then htb.Remove(subKey.ToLower)

            htb.Add(subKey.ToLower, subItem)
            htb = Nothing

        End If
    End Sub

    Public Sub RemoveValue(ByVal Key As String, ByVal subKey As String)
        On Error Resume Next

        If htbKeys.ContainsKey(Key.ToLower) Then

            Dim htb As Hashtable = htbKeys.Item(Key.ToLower)

            If htb.ContainsKey(subKey.ToLower) Then htb.Remove(subKey.ToLower)

            htb = Nothing

        End If

    End Sub

    Public Function GetValue(ByVal Key As String, ByVal subKey As String) As String
        On Error Resume Next

        ' A missing table and a missing entry both give Nothing.
        If htbKeys.ContainsKey(Key.ToLower) Then

            Dim htb As Hashtable = htbKeys.Item(Key.ToLower)
            If htb.ContainsKey(subKey.ToLower) Then
                Return CStr(htb.Item(subKey.ToLower))
            Else
                Return Nothing
            End If
        End If
        Return Nothing
    End Function

    Public Sub DropTable(ByVal Key As String)
        On Error Resume Next
        If htbKeys.ContainsKey(Key.ToLower) Then htbKeys.Remove(Key.ToLower)
    End Sub

    Public Function GetValuesText(ByVal Key As String) As String
        On Error Resume Next

        Dim Value As String = Nothing
        Dim Val As DictionaryEntry
        Dim Data As String = Nothing

        If htbKeys.ContainsKey(Key.ToLower) Then
            ' Joins the entry keys, not their values, separated by single spaces, in the
            ' Hashtable's own unspecified order. Data starts as Nothing, so the first pass yields
            ' a leading space that Trim removes. A missing or empty table returns Nothing.
            For Each Val In htbKeys.Item(Key.ToLower)
                Data = Data & " " & Val.Key
            Next Val


            If Not Data Is Nothing Then
                Value = Data.Trim()
                Return Value
            Else
                Value = Nothing
            End If
        End If

        Return Value
    End Function

End Module
