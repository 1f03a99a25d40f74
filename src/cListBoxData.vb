' Holds an ordered list of ListItem entries, each with text, folder and time, addressed by index
' for a list box. Load and Save keep the list in a file of tab-separated lines, passing the folder
' through MainDIR in both directions. Sort orders the entries with one of two comparers, or in
' random mode shuffles another list into a new one. Most members run under On Error Resume Next,
' so a failure yields a default value instead of an exception.
Imports DATools.Tools
Imports System.IO

Public Class cListBoxData
    Private ListData As List(Of ListItem)

    Public Sub New()
        ListData = New List(Of ListItem)
    End Sub

    ''' <summary>
    ''' The list is created before the copy so that, when the source is Nothing and the copy fails,
    ''' the new object still holds an empty list.
    ''' </summary>
    Public Sub New(ByVal ListData As cListBoxData)
        Me.ListData = New List(Of ListItem)
        On Error Resume Next
        Me.ListData = New List(Of ListItem)(ListData.ListData)
    End Sub

#Region "Subs, Funktionen .."
    Default Public Property Selected(ByVal Index As Integer) As Boolean
        Get
            On Error Resume Next
            ' An index outside 0 to Count-1 reads as False.
            If Index >= 0 And Index <= ListData.Count - 1 Then
                Return ListData.Item(Index).Selected
            End If
        End Get

        Set(ByVal value As Boolean)
            If Index >= 0 And Index <= ListData.Count - 1 Then
                ListData.Item(Index).Selected = value
            End If
        End Set
    End Property

    Public Sub SetTime(ByVal Index As Integer, ByVal Time As String)
        On Error Resume Next

        If Index >= 0 And Index <= ListData.Count - 1 Then
            ListData.Item(Index).Time = Time
        End If
    End Sub

    Public Sub AddData(ByVal Text As String, ByVal Folder As String, ByVal Time As String)
        On Error Resume Next

        ListData.Add(New ListItem)
        Dim newindex As Integer = ListData.Count - 1
        With ListData.Item(newindex)
            .FText = Text
            .FFolder = Folder
            .Time = Time
        End With
    End Sub

    Public Sub Remove(ByVal Index As Integer)
        On Error Resume Next

        If Index > -1 And Index <= ListData.Count - 1 Then
            ListData.RemoveAt(Index)
        End If
    End Sub

    Public Function GetData(ByVal Index As Integer) As ListItem
        On Error Resume Next

        ' Out-of-range indexes are clamped: with three items, 5 returns item 2 and -1 returns item
        ' 0. On an empty list the lookup fails and Nothing is returned.
        If Index >= 0 Then
            If Index <= ListData.Count - 1 Then
                Return ListData.Item(Index)
            Else
                Return ListData.Item(ListData.Count - 1)
            End If
        Else
            Return ListData.Item(0)
        End If
    End Function

    Public Sub Sort(Optional ByVal Rnd As Boolean = False, Optional ByRef List As cListBoxData = Nothing, Optional ByVal ICompareMethod As ListItem.SortMethod = ListItem.SortMethod.Title)
        On Error Resume Next

        If Rnd = False Then
            Select Case ICompareMethod
                Case ListItem.SortMethod.Title : ListData.Sort(New ListItem.ItemComparer)
                Case ListItem.SortMethod.Times : ListData.Sort(New ListItem.AlternateItemComparer)
            End Select
        Else
            ' Random mode shuffles the List argument, not this object, and hands the result back
            ' through the ByRef parameter. A Nothing argument yields an empty list.
            Dim copied As New cListBoxData(List), _
                NewList As New cListBoxData

            Dim rnd1 As New Random
            While copied.Count() > 0
                Dim rndi As Integer

                ' The upper bound of Next is exclusive, so rndi is always a valid index. Removing
                ' the picked item means each entry is copied exactly once.
                rndi = rnd1.Next(0, copied.Count)
                Dim itm As ListItem = copied.GetData(rndi)

                NewList.AddData(itm.FText, itm.FFolder, itm.Time)
                copied.Remove(rndi)
                itm = Nothing
            End While
            List = NewList
            copied = Nothing
        End If
    End Sub

    Public Function Count() As Integer
        On Error Resume Next

        Return ListData.Count
    End Function

    Public Function ListEntryIndex(ByVal Folder As String, ByVal Title As String) As Integer
        On Error Resume Next

        Dim search As New ListItem
        search.FFolder = Folder
        search.FText = Title
        Dim Match As New ItemMatcher(search)
        ' Returns -1 when no entry satisfies the matcher.
        Return ListData.FindIndex(AddressOf Match.IsMatch)
    End Function

    Public Sub Load(ByVal FileName As String)
        On Error Resume Next

        ' The list is cleared first, so a missing file leaves an empty list.
        ListData.Clear()
        If FileOrDirExists(FileName) = True Then
            Dim fs As FileStream = File.Open(FileName, FileMode.Open, FileAccess.Read)
            If fs Is Nothing = False Then
                Dim sr As New StreamReader(fs), _
                     whole As String

                While sr.EndOfStream = False
                    whole = sr.ReadLine()
                    Dim parts() As String = whole.Split(vbTab)
                    ' Lines with fewer than three tab fields are skipped, and fields after the
                    ' third are ignored.
                    If parts.Length > 2 Then
                        AddData(parts(0), MainDIR(parts(1)), parts(2))
                    End If
                End While

                sr.Close()
                fs.Close()
            End If
        End If
    End Sub

    Public Sub Save(ByVal FileName As String)
        ' Create truncates the old file only once it is open for writing, so a file that cannot
        ' be written keeps its old list, and the error goes to the caller. An empty list leaves
        ' no file at all.
        If ListData.Count = 0 And FileOrDirExists(FileName) = True Then Kill(FileName)
        If ListData.Count > 0 Then
            Dim fs As FileStream = File.Open(FileName, FileMode.Create, FileAccess.Write), _
                sw As New StreamWriter(fs)

            Dim li As ListItem
            For Each li In ListData
                ' Fields are written in the same order that Load reads them back.
                sw.WriteLine(li.FText & vbTab & MainDIR(li.FFolder) & vbTab & li.Time)
            Next

            sw.Close()
            fs.Close()
        End If
    End Sub

#End Region
End Class
