Imports System.IO
Imports System.ComponentModel
Imports System.Collections.Specialized

''' <summary>
''' Find Files and Folder Recursively
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class FileScanner
#Region "Private Variables"
    Private WithEvents BackWork As BackgroundWorker
    Private Dir As DirectoryInfo
    Private SearchPattern As StringCollection
    Private ExclSearch As StringCollection
    Private FoundDirs As New ArrayList
    Private FoundFiles As New ArrayList
    Private SearchSubDirectories As Boolean
#End Region

#Region "Events"
    ''' <summary>
    ''' Raised when the scan is completely done
    ''' </summary>
    ''' <remarks></remarks>
    Public Event ScanCompleted As ScanCompletedHandler

    Public Delegate Sub ScanCompletedHandler()
#End Region

#Region "Constructors"
    Public Sub New()
    End Sub

    Public Sub New(ByVal folder As String)
        Me.New(New DirectoryInfo(folder))
    End Sub

    Public Sub New(ByVal root As DirectoryInfo)
        On Error Resume Next
        Dir = root
    End Sub
#End Region

#Region "Properties"

    ''' <summary>
    ''' Gets root directory info to seach for files.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetRootDirectory() As DirectoryInfo
        On Error Resume Next
        Return Dir
    End Function

    ''' <summary>
    ''' Sets root directory info to seach for files.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetRootDirectory(ByVal value As DirectoryInfo)
        On Error Resume Next
        Dir = value
    End Sub

    ''' <summary>
    ''' Gets the file search patterns.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetFilePatterns() As StringCollection
        On Error Resume Next
        Return SearchPattern
    End Function

    ''' <summary>
    ''' Sets the file search patterns.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetFilePatterns(ByVal value As StringCollection)
        On Error Resume Next
        SearchPattern = value
    End Sub

    ''' <summary>
    ''' Gets the sub directory search patterns.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetDirectoryPatterns() As StringCollection
        On Error Resume Next
        Return ExclSearch
    End Function

    ''' <summary>
    ''' Sets the sub directory search patterns.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetDirectoryPatterns(ByVal value As StringCollection)
        On Error Resume Next
        ExclSearch = value
    End Sub

    ''' <summary>
    ''' Gets whether recursive searching is enabled.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetIncludeSubfolders() As Boolean
        On Error Resume Next
        Return SearchSubDirectories
    End Function

    ''' <summary>
    ''' Enable or disable recursive searching.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetIncludeSubfolders(ByVal value As Boolean)
        On Error Resume Next
        SearchSubDirectories = value
    End Sub

    ''' <summary>
    ''' Gets the found dirs.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetDirectories() As ArrayList
        On Error Resume Next
        Return FoundDirs
    End Function

    ''' <summary>
    ''' Gets the found files.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetFiles() As ArrayList
        On Error Resume Next
        Return FoundFiles
    End Function
#End Region

#Region "Methods"

#Region "Find"

    ''' <summary>
    ''' Initializes a new search.
    ''' </summary>
    ''' <param name="folder">The directory.</param>
    ''' <param name="filePattern">The file search pattern.</param>
    ''' <param name="directoryPattern">The sub directory search pattern.</param>
    ''' <param name="includeSubfolders">if set to <c>true</c> [search sub directories].</param>
    ''' <remarks></remarks>
    Public Sub ScanFolder(ByVal folder As String, ByVal filePattern As String, ByVal directoryPattern As String, ByVal includeSubfolders As Boolean)
        On Error Resume Next
        ScanFolder(New DirectoryInfo(folder), filePattern, directoryPattern, includeSubfolders)
    End Sub

    ''' <summary>
    ''' Initializes a new search.
    ''' </summary>
    ''' <param name="root">The directory.</param>
    ''' <param name="filePattern">The file search pattern.</param>
    ''' <param name="directoryPattern">The sub directory search pattern.</param>
    ''' <param name="includeSubfolders">if set to <c>true</c> [search sub directories].</param>
    ''' <remarks></remarks>
    Public Sub ScanFolder(ByVal root As DirectoryInfo, ByVal filePattern As String, ByVal directoryPattern As String, ByVal includeSubfolders As Boolean)
        ' Each scan starts with fresh lists. ArrayLists handed out before this call are not
        ' cleared.
        FoundFiles = New ArrayList
        FoundDirs = New ArrayList

        ' A Nothing root keeps the directory set earlier through the constructor or
        ' SetRootDirectory. With neither, the caller gets the exception and no scan starts.
        If Not IsNothing(root) Then Dir = root

        If IsNothing(Dir) Then Throw New ArgumentException("dir parameter is not valid.", "dir")
        On Error Resume Next

        If IsNothing(filePattern) OrElse filePattern.Length = 0 Then
            ' An empty or missing file pattern matches every file.
            SearchPattern = New StringCollection
            SearchPattern.Add("*.*")
        Else
            SearchPattern = GetSearchPatterns(filePattern)
        End If

        If IsNothing(directoryPattern) OrElse directoryPattern.Length = 0 Then
            ' An empty or missing directory pattern matches every subfolder.
            ExclSearch = New StringCollection()
            ExclSearch.Add("*")
        Else
            ExclSearch = GetSearchPatterns(directoryPattern)
        End If

        SearchSubDirectories = includeSubfolders

        ' A new worker is made for every scan. Assigning the WithEvents field attaches DoWork and
        ' RunWorkerCompleted to it.
        BackWork = New BackgroundWorker
        ' This returns at once. The lists fill on a pool thread and are complete only when
        ' ScanCompleted is raised.
        BackWork.RunWorkerAsync()
    End Sub

#End Region


    ''' <summary>
    ''' Takes search pattern and returns a String Collection of the patterns
    ''' </summary>
    ''' <param name="searchPattern">String seperated with ;</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function GetSearchPatterns(ByVal searchPattern As String) As StringCollection
        On Error Resume Next
        If IsNothing(searchPattern) Then Return Nothing

        ' Outer semicolons are dropped, so "*.mp3;*.wma;" gives two patterns. Inner empty entries
        ' stay, and a string of only semicolons returns Nothing.
        searchPattern = searchPattern.Trim(";"c)

        If searchPattern.Length = 0 Then Return Nothing

        Dim result As New StringCollection
        result.AddRange(searchPattern.Split(";"c))

        Return result
    End Function

#Region "Backgroundworker Event Handlers"
    Private Sub RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackWork.RunWorkerCompleted
        On Error Resume Next
        ' RunWorkerCompleted runs on the starting thread when that thread has a synchronization
        ' context. A scan started from the UI therefore raises ScanCompleted on the UI thread.
        BackWork.Dispose()
        RaiseEvent ScanCompleted()
    End Sub

    Private Sub DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackWork.DoWork
        On Error Resume Next
        ' A folder that is denied or fails to read (IOException, such as a path that is too long)
        ' is passed over, and the scan goes on with the next one.
        CollectTracks(Dir)
    End Sub
#End Region

#Region "Find Worker"

    Private Sub CollectTracks(ByVal folder As DirectoryInfo)
        Try
            ' Each pattern queries the folder separately, so a file matching two patterns, such as
            ' *.mp3 and *.*, is listed twice. Denied access or an I/O error skips the folder's
            ' remaining patterns, but its subfolders are still tried.
            For Each sp As String In SearchPattern
                FoundFiles.AddRange(folder.GetFiles(sp))
            Next
        Catch ex As UnauthorizedAccessException
        Catch ex As IOException
        End Try

        Try
            If SearchSubDirectories Then
                Dim tmpDir As ArrayList = New ArrayList
                ' Only subfolders matching a directory pattern are searched. A folder below a
                ' non-matching one is never reached.
                For Each s As String In ExclSearch
                    tmpDir.AddRange(folder.GetDirectories(s))
                Next
                FoundDirs.AddRange(tmpDir)
                ' The walk is depth first: a folder's files are added before those of its
                ' subfolders.
                For Each s As DirectoryInfo In tmpDir
                    CollectTracks(s)
                Next
            End If
        Catch ex As UnauthorizedAccessException
        Catch ex As IOException
        End Try
    End Sub
#End Region
#End Region

End Class

''' <summary>
''' <para>Represents a media file with important information.</para>
''' <para>Info includes: 
''' <list type="bullet">
''' <item>Title</item>
''' <item>FilePath</item>
''' <item>Artist</item>
''' <item>IsChecked</item>
''' </list>
''' </para>
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class MediaInfo

#Region "Properties"
    ''' <summary>
    ''' Gets or sets the title.
    ''' </summary>
    ''' <remarks></remarks>
    Public Title As String
    ''' <summary>
    ''' Gets or sets the path.
    ''' </summary>
    ''' <remarks></remarks>
    Public FilePath As String
    ''' <summary>
    ''' Gets or sets the artist.
    ''' </summary>
    ''' <remarks></remarks>
    Public Artist As String

    ''' <summary>
    ''' Gets or sets the checked state.
    ''' </summary>
    ''' <remarks></remarks>
    Public IsChecked As Boolean
#End Region

#Region "Nested Classes"
    ''' <summary>
    ''' Sort items by Title
    ''' </summary>
    ''' <remarks></remarks>
    Public NotInheritable Class TitleComparer
        Implements IComparer(Of MediaInfo)

        ' Methods
        ''' <summary>
        ''' Compares the specified x.
        ''' </summary>
        ''' <param name="x">The x.</param>
        ''' <param name="y">The y.</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Compare(ByVal x As MediaInfo, ByVal y As MediaInfo) As Integer Implements IComparer(Of MediaInfo).Compare
            On Error Resume Next
            ' Comparison ignores case and uses the current culture. A Nothing title sorts before
            ' any text, and a Nothing item makes the comparison return 0.
            Dim objectComparer As New CaseInsensitiveComparer
            Return objectComparer.Compare(x.Title, y.Title)
        End Function


    End Class


    ''' <summary>
    ''' Sort items by Artist then by Title
    ''' </summary>
    ''' <remarks></remarks>
    Public NotInheritable Class ArtistTitleComparer
        Implements IComparer(Of MediaInfo)

        ' Methods
        Public Function Compare(ByVal x As MediaInfo, ByVal y As MediaInfo) As Integer Implements IComparer(Of MediaInfo).Compare
            On Error Resume Next
            Dim objectComparer As New CaseInsensitiveComparer
            ' Artist decides the order first; title only breaks ties between equal artists.
            Dim CompareCheck As Integer = objectComparer.Compare(x.Artist, y.Artist)
            If CompareCheck = 0 Then
                Dim ObjComp As New CaseInsensitiveComparer
                CompareCheck = ObjComp.Compare(x.Title, y.Title)
            End If
            Return CompareCheck
        End Function


    End Class
#End Region
End Class

Public NotInheritable Class DuplicateChecker

    Public Media As MediaInfo

    Public Sub New(ByVal data As MediaInfo)
        On Error Resume Next
        Media = data
    End Sub

    Public Function IsDuplicate(ByVal item As MediaInfo) As Boolean
        On Error Resume Next
        ' Artist and title are joined as "Artist - Title" and compared ignoring case, so "Queen -
        ' X" matches "QUEEN - x". A Nothing artist and an empty artist both join as " - Title" and
        ' count as equal. A Nothing item returns False.
        Dim ItemIsSame As Boolean = (String.Compare(Media.Artist & " - " & Media.Title, item.Artist & " - " & item.Title, True) = 0)
        Return ItemIsSame
    End Function

End Class
