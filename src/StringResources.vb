' Stands for the program's own strings, which the code hides from a reader and which are not
' part of these sources. None of them is decoded or written here: GetString gives back the id
' itself as text, so what rests on those strings (menu tags, separators, the skin file's names
' and format, the form names that a skin selects on) does not work.
Friend NotInheritable Class StringResources

    ''' <summary>
    ''' Returns the id as its text, for example "-1397164326".
    ''' </summary>
    Friend Shared Function GetString(ByVal iId As Integer) As String
        Return CStr(iId)
    End Function
End Class
