Public NotInheritable Class TrackList

    Private Items As List(Of TrackItem)

    Public Sub New()
        Items = New List(Of TrackItem)()
    End Sub

End Class

Public NotInheritable Class TrackItem
    Implements IComparable(Of TrackItem)

    Public SortKey As String

    Public Position As Integer

    Public Source As String

    Public Sub New()
    End Sub

    Public Function CompareTo(ByVal other As TrackItem) As Integer Implements IComparable(Of TrackItem).CompareTo
        On Error Resume Next
        ' A Nothing SortKey sorts before any text. A Nothing other throws, and On Error Resume
        ' Next then leaves the result at 0.
        CompareTo = String.Compare(SortKey, other.SortKey)
    End Function

End Class

''' <summary>
''' Holds a track item as custom data.
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class TrackHolder

    Public Item As TrackItem

    Public Sub New(ByVal track As TrackItem)
        On Error Resume Next
        Item = track
    End Sub
End Class
