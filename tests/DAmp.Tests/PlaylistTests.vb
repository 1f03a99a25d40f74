Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports DAmp
Imports Xunit

Public Class PlaylistTests

    <Fact>
    Public Sub ListEntryIndexMatchesFolderWithOrWithoutTrailingSeparator()
        Dim cList As New cListBoxData
        cList.AddData("a.wav", "/tmp/music", "00:00:01")
        cList.AddData("b.wav", "/tmp/music", "00:00:02")
        ' Both folder spellings match the stored "/tmp/music": a trailing separator must not
        ' change the match.
        Assert.Equal(1, cList.ListEntryIndex("/tmp/music/", "b.wav"))
        Assert.Equal(1, cList.ListEntryIndex("/tmp/music", "b.wav"))
        ' A different folder or a name not in the list gives -1.
        Assert.Equal(-1, cList.ListEntryIndex("/tmp/other/", "b.wav"))
        Assert.Equal(-1, cList.ListEntryIndex("/tmp/music/", "c.wav"))
    End Sub

    <Fact>
    Public Sub SortOrdersByTitleOrByTime()
        Dim cList As New cListBoxData
        cList.AddData("b.wav", "/m", "00:00:01")
        cList.AddData("a.wav", "/m", "00:00:05")
        cList.Sort(False, Nothing, ListItem.SortMethod.Title)
        Assert.Equal("a.wav", cList.GetData(0).FText)
        ' By time, b.wav (1 second) comes before a.wav (5 seconds), which reverses the title
        ' order.
        cList.Sort(False, Nothing, ListItem.SortMethod.Times)
        Assert.Equal("b.wav", cList.GetData(0).FText)
    End Sub

    <Fact>
    Public Sub SliderFollowsADragAndRaisesValueChanged()
        Dim tb As New SliderControl
        tb.Size = New Size(193, 32)
        ' With a 193-pixel track, a maximum of 100 and a 10-pixel thumb, x=150 is about 78% along,
        ' or about 79 if half the thumb is taken off each end; the range 70–90 tolerates either
        ' mapping.
        tb.SetMaximum(100)
        tb.SetThumbSize(New Size(10, 10))
        Dim iChanged As Integer
        tb.AddValueChanged(Sub(s, e) iChanged += 1)

        Dim mouseDown As MethodInfo = GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim mouseMove As MethodInfo = GetType(Control).GetMethod("OnMouseMove", BindingFlags.Instance Or BindingFlags.NonPublic)
        ' The press at x=6 sits near the left end, and the drag then moves to x=150 twice.
        mouseDown.Invoke(tb, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 6, 16, 0)})
        mouseMove.Invoke(tb, New Object() {New MouseEventArgs(MouseButtons.Left, 0, 150, 16, 0)})
        mouseMove.Invoke(tb, New Object() {New MouseEventArgs(MouseButtons.Left, 0, 150, 16, 0)})

        ' Three mouse events are sent, but only two ValueChanged calls are expected.
        Assert.Equal(2, iChanged)
        Assert.InRange(tb.GetValue(), 70, 90)
    End Sub

    <Fact>
    Public Sub ListBoxActivatesTheSelectedEntryOnEnter()
        Dim cList As New cListBoxData
        cList.AddData("a.wav", "/m", "00:00:01")
        cList.AddData("b.wav", "/m", "00:00:02")
        Dim lst As New DataListBox
        lst.Size = New Size(200, 100)
        lst.SetData(cList)
        lst.SelectSingleItem(1)
        ' The start value is -1, so the check fails if Enter activates nothing.
        Dim iActivated As Integer = -1
        lst.AddItemActivated(Sub(i) iActivated = i)

        Dim keyDown As MethodInfo = GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic)
        ' OnKeyDown is protected and is invoked through reflection, so no focus or window message
        ' is needed.
        keyDown.Invoke(lst, New Object() {New KeyEventArgs(Keys.Enter)})

        Assert.Equal(1, iActivated)
    End Sub

    <Fact>
    Public Sub ShiftClickInAScrolledListMarksFromTheItemUnderTheMouse()
        Dim cList As New cListBoxData
        For i As Integer = 0 To 19
            cList.AddData(i & ".wav", "/m", "00:00:01")
        Next
        Dim lst As New DataListBox
        ' The control is created first so it has a real font height; each row is taken as one font
        ' height, which makes five rows visible.
        lst.CreateControl()
        Dim iRow As Integer = lst.Font.Height
        lst.Size = New Size(200, iRow * 5)
        lst.SetData(cList)
        ' With the top index at 5, y=iRow+1 falls on item 6 and y=iRow*3+1 falls on item 8.
        lst.SetTopIndex(5, True)
        ' Multi-select is switched on so that Shift-click can mark a range.
        Global.DAmp.My.MySettings.Default.GMultiSelect = True

        Dim mouseMove As MethodInfo = GetType(Control).GetMethod("OnMouseMove", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim mouseDown As MethodInfo = GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim keyDown As MethodInfo = GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic)
        mouseMove.Invoke(lst, New Object() {New MouseEventArgs(MouseButtons.None, 0, 10, iRow + 1, 0)})
        ' The mouse is already over item 6 when Shift goes down; the expected {6, 7, 8} shows that
        ' the range starts at the item under the mouse, not at the top item or at index 0.
        keyDown.Invoke(lst, New Object() {New KeyEventArgs(Keys.ShiftKey Or Keys.Shift)})
        mouseMove.Invoke(lst, New Object() {New MouseEventArgs(MouseButtons.None, 0, 10, iRow * 3 + 1, 0)})
        mouseDown.Invoke(lst, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 10, iRow * 3 + 1, 0)})

        Dim lstMarked As New List(Of Integer)
        For i As Integer = 0 To 19
            If lst.IsItemChecked(i) Then lstMarked.Add(i)
        Next
        Assert.Equal({6, 7, 8}, lstMarked)
    End Sub

    <Fact>
    Public Sub SavingWhereNoFileCanBeWrittenRaises()
        ' A folder stands where the list file would go.
        Dim sFile As String = Path.Combine(Path.GetTempPath(), "DAmpList" & Guid.NewGuid.ToString("N"))
        ' A directory at the target path makes it impossible to open that path as a file for
        ' writing.
        Directory.CreateDirectory(sFile)
        Dim cList As New cListBoxData
        cList.AddData("b.wav", "/m", "00:00:02")
        Try
            ' ThrowsAny accepts any exception type, so the test does not depend on which exception
            ' the save raises.
            Assert.ThrowsAny(Of Exception)(Sub() cList.Save(sFile))
        Finally
            Directory.Delete(sFile)
        End Try
    End Sub

    <Fact>
    Public Sub FolderScanListsEachSubfolderOnceAndRecursesWithoutADirectoryPattern()
        Dim sRoot As String = Path.Combine(Path.GetTempPath(), "DAmpScan" & Guid.NewGuid.ToString("N"))
        ' This builds a tree with a and c under the root and b under a, holding four .wav files
        ' across four levels.
        For Each sFile As String In {"top.wav", "a/x.wav", "a/b/y.wav", "c/z.wav"}
            Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(sRoot, sFile)))
            File.WriteAllText(Path.Combine(sRoot, sFile), "")
        Next
        Try
            Dim cScanner As New FileScanner
            Dim bDone As Boolean
            AddHandler cScanner.ScanCompleted, Sub() bDone = True
            Dim scan = Sub(sDirPattern As String)
                           bDone = False
                           cScanner.ScanFolder(sRoot, "*.wav", sDirPattern, True)
                           Dim sw As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew
                           ' The scan completes through the ScanCompleted event, so the loop pumps
                           ' messages until it fires, or for at most 5 seconds.
                           Do While Not bDone And sw.ElapsedMilliseconds < 5000
                               Application.DoEvents()
                               Threading.Thread.Sleep(10)
                           Loop
                       End Sub
            scan("a*;c*")
            ' Only a and c match "a*;c*" (b matches neither), so two directories are expected,
            ' with no duplicates.
            Assert.Equal(2, cScanner.GetDirectories().Count)
            scan(Nothing)
            ' With no directory pattern the scan recurses into every folder, so y.wav under a/b is
            ' counted too, making four files.
            Assert.Equal(4, cScanner.GetFiles().Count)
        Finally
            Directory.Delete(sRoot, True)
        End Try
    End Sub
End Class
