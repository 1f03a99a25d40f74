''' <summary>
''' One playlist entry of cListBoxData: FText is the file name, FFolder its folder (no trailing
''' separator), Time the duration text.
''' </summary>
Public NotInheritable Class ListItem
    Public FText As String
    Public FFolder As String
    Public Time As String
    Public Selected As Boolean

    Public Enum SortMethod
        Title
        Times
    End Enum

    ''' <summary>
    ''' Sorts by file name, without regard to case.
    ''' </summary>
    Public NotInheritable Class ItemComparer
        Implements IComparer(Of ListItem)

        Public Function Compare(ByVal x As ListItem, ByVal y As ListItem) As Integer Implements IComparer(Of ListItem).Compare
            Return StrComp(x.FText, y.FText, CompareMethod.Text)
        End Function
    End Class

    ''' <summary>
    ''' Sorts by duration text. "00:00:00" texts of one width sort as their times do.
    ''' </summary>
    Public NotInheritable Class AlternateItemComparer
        Implements IComparer(Of ListItem)

        Public Function Compare(ByVal x As ListItem, ByVal y As ListItem) As Integer Implements IComparer(Of ListItem).Compare
            Return StrComp(x.Time, y.Time, CompareMethod.Text)
        End Function
    End Class
End Class

''' <summary>
''' Finds the entry with the search's folder and file name. The folder may be given with a trailing
''' separator, as frmPlayer.RemoveFromList does; the playlist stores it without.
''' </summary>
Public NotInheritable Class ItemMatcher
    Private mSearch As ListItem

    Public Sub New(ByVal Search As ListItem)
        mSearch = Search
    End Sub

    Public Function IsMatch(ByVal Item As ListItem) As Boolean
        On Error Resume Next
        Return StrComp(Item.FText, mSearch.FText, CompareMethod.Text) = 0 AndAlso _
            StrComp(Item.FFolder.TrimEnd("\"c, "/"c), mSearch.FFolder.TrimEnd("\"c, "/"c), CompareMethod.Text) = 0
    End Function
End Class
