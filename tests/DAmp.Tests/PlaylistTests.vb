Imports System.Drawing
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
        Assert.Equal(1, cList.ListEntryIndex("/tmp/music/", "b.wav"))
        Assert.Equal(1, cList.ListEntryIndex("/tmp/music", "b.wav"))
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
        cList.Sort(False, Nothing, ListItem.SortMethod.Times)
        Assert.Equal("b.wav", cList.GetData(0).FText)
    End Sub

    <Fact>
    Public Sub SliderFollowsADragAndRaisesValueChanged()
        Dim tb As New SliderControl
        tb.Size = New Size(193, 32)
        tb.SetMaximum(100)
        tb.SetThumbSize(New Size(10, 10))
        Dim iChanged As Integer
        tb.AddValueChanged(Sub(s, e) iChanged += 1)

        Dim mouseDown As MethodInfo = GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim mouseMove As MethodInfo = GetType(Control).GetMethod("OnMouseMove", BindingFlags.Instance Or BindingFlags.NonPublic)
        mouseDown.Invoke(tb, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 6, 16, 0)})
        mouseMove.Invoke(tb, New Object() {New MouseEventArgs(MouseButtons.Left, 0, 150, 16, 0)})
        mouseMove.Invoke(tb, New Object() {New MouseEventArgs(MouseButtons.Left, 0, 150, 16, 0)})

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
        Dim iActivated As Integer = -1
        lst.AddItemActivated(Sub(i) iActivated = i)

        Dim keyDown As MethodInfo = GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic)
        keyDown.Invoke(lst, New Object() {New KeyEventArgs(Keys.Enter)})

        Assert.Equal(1, iActivated)
    End Sub
End Class
