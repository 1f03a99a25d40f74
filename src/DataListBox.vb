' A custom-painted list control that draws numbered rows, each with a name column and a duration
' column, and turns keyboard and mouse input into per-item selected flags in _items. MouseMove
' records which visible row is under the pointer. MouseDown and KeyDown add TopIndex to that row
' and combine it with the Shift/Ctrl anchor fields to mark or unmark items. Paint then draws from
' TopIndex downward until it passes the last item or the control's bottom, and raises ListEnded
' and TopIndexChanged unless SetTopIndex asked it to skip them once. The events are private, so
' callers subscribe through the Add/Remove method pairs, and data arrives through SetData.
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports DATools

Partial Public NotInheritable Class DataListBox

    ''' <summary>
    ''' Indexing _items gets or sets an item's selected flag. GetData(i).FText and .Time give the name
    ''' and duration text that Paint draws.
    ''' </summary>
    Public _items As cListBoxData

    '--------------------------------------------------'

    Private TopIndex As Integer
    ''' <summary>
    ''' Holds the row height in pixels, taken from Font.Height. Row r of the list is drawn at
    ''' ItemHeight * (r - TopIndex).
    ''' </summary>
    Private ItemHeight As Integer

    ''' <summary>
    ''' Absolute index of the keyboard cursor row. Up and Down keep it within 0..Count-1, and Paint
    ''' highlights this row until a mouse click happens.
    ''' </summary>
    Private CursorPosition As Integer

    ''' <summary>
    ''' One-shot flag set by SetTopIndex. The next paint consumes it and skips raising ListEnded and
    ''' TopIndexChanged.
    ''' </summary>
    Private mNoRefresh As Boolean

    ''' <summary>
    ''' Absolute index of the clicked or anchored item, or -1 for none. Paint resets it to -1 when
    ''' it lies past the end of the list.
    ''' </summary>
    Private SelectedItem As Integer
    ''' <summary>
    ''' Visible row under the pointer, counted from the top row as 0. Adding TopIndex turns it into
    ''' an item index.
    ''' </summary>
    Private MouseSelected As Integer

    ''' <summary>
    ''' Set by any left or right click. While it is True, Paint stops drawing the cursor highlight,
    ''' and the next SelectSingleItem clears every mark and resets it.
    ''' </summary>
    Private MouseBtn1Down As Boolean
    ''' <summary>
    ''' mBeginShifting is True while Shift is held. mEndShifting records that a Shift range has been
    ''' extended upward past its anchor, which changes how the next Shift-click trims or grows the
    ''' range.
    ''' </summary>
    Private mBeginShifting As Boolean
    Private mEndShifting As Boolean

    ''' <summary>
    ''' mFirstShift and mLastShift bound the current Shift range. Releasing either modifier key
    ''' resets both to 0.
    ''' </summary>
    Private mFirstShift As Int32
    Private mLastShift As Int32

    ''' <summary>
    ''' Keeps the anchor as set by the last modifier press or plain click. The downward branch of
    ''' MouseDown uses it to decide what to unmark.
    ''' </summary>
    Private mLastMShift As Int32

    ''' <summary>
    ''' Held keys send repeated KeyDown events, so this flag makes Ctrl or Shift set the anchors
    ''' only on the first press. KeyUp clears it.
    ''' </summary>
    Private mProcessAll As Boolean

    ''' <summary>
    ''' Set by pressing Ctrl and cleared by releasing it or by pressing Shift. While set, a left
    ''' click toggles only the clicked item.
    ''' </summary>
    Private mCtrlDown As Boolean

    ''' <summary>
    ''' When True, the control takes keyboard focus as soon as the pointer enters it.
    ''' </summary>
    Private mHasFocus As Boolean

    'Events
    Public Delegate Sub ItemActivatedHandler(ByVal Index As Int32)
    Public Delegate Sub ItemContextHandler(ByVal Index As Int32)
    Public Delegate Sub ListEndedHandler()
    Public Delegate Sub TopIndexChangedHandler(ByVal Index As Int32)
    Public Delegate Sub WheelHandler(ByVal Delta As Int32)

    ''' <summary>
    ''' These events are Private, so outside code can attach handlers only through the Add/Remove
    ''' methods below.
    ''' </summary>
    Private Event ItemActivated As ItemActivatedHandler
    Private Event ItemContextRequested As ItemContextHandler
    Private Event ListEnded As ListEndedHandler
    Private Event WheelScrolled As WheelHandler
    Private Event TopIndexChanged As TopIndexChangedHandler

    '--------------------------------------------------'

    Protected Overrides Function IsInputKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Masking with KeyCode strips the modifier bits, so arrow keys count as input keys even
        ' with Shift or Ctrl held. KeyDown then receives them instead of focus moving to another
        ' control.
        Select Case keyData And System.Windows.Forms.Keys.KeyCode
            Case System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Down
                Return True
            Case Else
                Return MyBase.IsInputKey(keyData)
        End Select
    End Function

    Public Sub AddItemActivated(ByVal Handler As ItemActivatedHandler)
        AddHandler ItemActivated, Handler
    End Sub

    Public Sub RemoveItemActivated(ByVal Handler As ItemActivatedHandler)
        RemoveHandler ItemActivated, Handler
    End Sub

    Public Sub AddItemContextRequested(ByVal Handler As ItemContextHandler)
        AddHandler ItemContextRequested, Handler
    End Sub

    Public Sub RemoveItemContextRequested(ByVal Handler As ItemContextHandler)
        RemoveHandler ItemContextRequested, Handler
    End Sub

    Public Sub AddListEnded(ByVal Handler As ListEndedHandler)
        AddHandler ListEnded, Handler
    End Sub

    Public Sub RemoveListEnded(ByVal Handler As ListEndedHandler)
        RemoveHandler ListEnded, Handler
    End Sub

    Public Sub AddWheelScrolled(ByVal Handler As WheelHandler)
        AddHandler WheelScrolled, Handler
    End Sub

    Public Sub RemoveWheelScrolled(ByVal Handler As WheelHandler)
        RemoveHandler WheelScrolled, Handler
    End Sub

    Public Sub AddTopIndexChanged(ByVal Handler As TopIndexChangedHandler)
        AddHandler TopIndexChanged, Handler
    End Sub

    Public Sub RemoveTopIndexChanged(ByVal Handler As TopIndexChangedHandler)
        RemoveHandler TopIndexChanged, Handler
    End Sub

    Public Function GetCurrentIndex() As Integer
        On Error Resume Next
        ' Returns -1 after Load and after SelectSingleItem, and otherwise the last clicked item
        ' index.
        GetCurrentIndex = SelectedItem
    End Function

    Public Function IsItemChecked(ByVal Index As Integer) As Boolean
        On Error Resume Next
        ' Any index outside 0..Count-1 returns False without indexing _items.
        If Index > -1 And Index <= _items.Count - 1 Then
            Return _items(Index)
        End If
        Return False
    End Function

    Public Function GetItemCount() As Integer
        Return _items.Count
    End Function

    Public Function GetFocusOnHover() As Boolean
        On Error Resume Next
        GetFocusOnHover = mHasFocus
    End Function

    Public Sub SetFocusOnHover(ByVal Value As Boolean)
        On Error Resume Next
        mHasFocus = Value
    End Sub

    Private Sub DataListBox_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        On Error Resume Next

        Select Case eventArgs.KeyCode
            Case System.Windows.Forms.Keys.ControlKey
                mCtrlDown = True

                ' On the first press only, all three anchors are set from the item under the mouse.
                If Not mProcessAll Then
                    mProcessAll = True
                    SelectedItem = MouseSelected + TopIndex

                    mFirstShift = SelectedItem
                    mLastShift = SelectedItem
                    mLastMShift = mLastShift

                End If

            Case System.Windows.Forms.Keys.A
                ' Ctrl+A marks every item and repaints at once. The Shift/Ctrl anchors are left
                ' unchanged.
                If eventArgs.Control Then
                    For A As Integer = 0 To _items.Count - 1
                        _items(A) = True
                    Next
                    Me.Refresh()
                End If

            Case System.Windows.Forms.Keys.ShiftKey
                ' Pressing Shift cancels Ctrl-toggle mode and starts range mode. On the first
                ' press it anchors at the pointer row, the same way Ctrl does.
                mCtrlDown = False
                mBeginShifting = True

                If Not mProcessAll Then
                    mProcessAll = True
                    SelectedItem = MouseSelected + TopIndex

                    mFirstShift = SelectedItem
                    mLastShift = SelectedItem
                    mLastMShift = mLastShift

                End If

            Case System.Windows.Forms.Keys.Up
                ' Moves up one row, beeping and clamping at item 0. The selection is replaced by
                ' the cursor item. SetTopIndex then makes the cursor the top row and repaints, and
                ' Paint pulls TopIndex back if needed; with 50 items and 10 visible rows, cursor
                ' 45 ends with TopIndex 40.
                CursorPosition -= 1

                If CursorPosition < 0 Then
                    Beep()
                    CursorPosition = 0

                End If

                DeleteAllSelectionAndMarkItem(CursorPosition, True)
                SetTopIndex(CursorPosition, False)

            Case System.Windows.Forms.Keys.Down
                ' Same as Up, but the clamp is at the last item.
                CursorPosition += 1

                If CursorPosition > (_items.Count - 1) Then
                    Beep()
                    CursorPosition = _items.Count - 1

                End If

                DeleteAllSelectionAndMarkItem(CursorPosition, True)
                SetTopIndex(CursorPosition, False)

            Case System.Windows.Forms.Keys.Enter
                ' Enter activates the cursor row, whereas a double-click activates SelectedItem.
                RaiseEvent ItemActivated(CursorPosition)
        End Select
    End Sub

    Private Sub DataListBox_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        On Error Resume Next

        Select Case eventArgs.KeyCode
            ' Releasing either modifier ends anchored mode, so the next press reads its anchors
            ' afresh from the pointer row.
            Case System.Windows.Forms.Keys.ControlKey
                mCtrlDown = False
                mProcessAll = False
                mLastShift = 0
                mFirstShift = 0
            Case System.Windows.Forms.Keys.ShiftKey
                mBeginShifting = False
                mProcessAll = False
                mLastShift = 0
                mFirstShift = 0
        End Select
    End Sub

    Private Sub DataListBox_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        ' MouseMove and GetVisibleRowCount divide by this height, so it is set here before any row
        ' maths runs.
        ItemHeight = Me.Font.Height

        SelectedItem = -1

    End Sub

    Private Sub DataListBox_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        On Error Resume Next
        ' The visible row count and the column widths both depend on the control's size, so every
        ' resize repaints.
        Me.Refresh()

    End Sub

    Private Sub DataListBox_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        On Error Resume Next

        Dim rect As Rectangle
        Dim textFlags As TextFormatFlags = Nothing
        Dim FillColor As Color

        Dim NSY As Integer
        Dim SelectAreaBrush As LinearGradientBrush


        ' Column widths come from sample text in the current font: the number column fits five
        ' digits and a dot, and the duration column fits "00:00:00".
        Dim BorderLeft As Integer = GetTextSize(eventArgs.Graphics, "99999.")
        Dim BorderRight As Integer = GetTextSize(eventArgs.Graphics, "00:00:00")
        ' The gradient spans one row. It uses ItemHeight as left by Load or the previous paint,
        ' because that value is refreshed only after the brush is built.
        Dim GradientRect As New Rectangle(0, 0, Me.Width, ItemHeight)

        SelectAreaBrush = New LinearGradientBrush(GradientRect, Color.White, Color.DarkGray, LinearGradientMode.Vertical)

        ItemHeight = Me.Font.Height
        eventArgs.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit

        ' NSY is how many items lie beyond one screenful. If TopIndex is past that, it is pulled
        ' back so the last page stays full. For example, 30 items with Height 200 and ItemHeight
        ' 16 give 12 visible rows and NSY 18, so TopIndex 25 becomes 18. When the list fits (NSY ≤
        ' 0), TopIndex is left alone.
        NSY = _items.Count - GetVisibleRowCount()
        If (NSY < TopIndex And NSY > 0) Then
            TopIndex = NSY
        End If

        ' The loop allows up to Count iterations but leaves early through the two exits below. One
        ' exit fires when Y passes the last item, the other when a row's top passes the control's
        ' bottom. Both exits raise the events, or consume mNoRefresh, exactly as the normal end
        ' does.
        For Y As Integer = TopIndex To _items.Count + TopIndex - 1

            If SelectedItem > _items.Count - 1 Then SelectedItem = -1

            If Y > _items.Count - 1 Then
                If Not mNoRefresh Then
                    RaiseEvent ListEnded()
                    RaiseEvent TopIndexChanged(TopIndex)
                Else
                    mNoRefresh = False
                End If

                SelectAreaBrush.Dispose()
                eventArgs.Dispose()
                Exit Sub
            ElseIf _items(Y) Then
                FillColor = Me.BackColor
                rect.X = 2
                rect.Y = ItemHeight * (Y - TopIndex)

                rect.Height = CInt(IIf(rect.Y > 0, rect.Y + ItemHeight, ItemHeight))
                rect.Width = Me.Width - 4

                eventArgs.Graphics.FillRectangle(SelectAreaBrush, 0, rect.Y, Me.Width, ItemHeight)
            ElseIf Not MouseBtn1Down And Y = CursorPosition Then
                FillColor = Me.BackColor
                rect.X = 2
                rect.Y = ItemHeight * (Y - TopIndex)

                rect.Height = CInt(IIf(rect.Y > 0, rect.Y + ItemHeight, ItemHeight))
                rect.Width = Me.Width - 4

                eventArgs.Graphics.FillRectangle(SelectAreaBrush, 0, rect.Y, Me.Width, ItemHeight)
            Else
                ' All other rows draw ForeColor text on the plain background.
                FillColor = Me.ForeColor
                rect.X = 2
                rect.Y = ItemHeight * (Y - TopIndex)
                rect.Height = CInt(IIf(rect.Y > 0, rect.Y * ItemHeight, ItemHeight))

            End If

            ' rect is reused for each of the three columns. It is first the number column at x =
            ' 2, BorderLeft wide, with the number right-aligned.
            rect.Width = BorderLeft


            If rect.Y > Me.Height Then

                If Not mNoRefresh Then
                    RaiseEvent ListEnded()
                    RaiseEvent TopIndexChanged(TopIndex)
                Else
                    mNoRefresh = False
                End If

                SelectAreaBrush.Dispose()
                eventArgs.Dispose()
                Exit Sub
            Else

                textFlags = TextFormatFlags.NoPrefix Or TextFormatFlags.Right Or TextFormatFlags.SingleLine Or TextFormatFlags.NoPadding

                ' Y + 1 makes the numbering start at 1. The number goes through Tools.FormatNumber
                ' and gets a trailing space.
                TextRenderer.DrawText(eventArgs.Graphics, Tools.FormatNumber(Y + 1, 100, ".") & " ", Font, rect, FillColor, textFlags)

                ' The name column starts 5 px after the number column and takes the width left
                ' after both fixed columns and 15 px of gaps. With Width 300, BorderLeft 40 and
                ' BorderRight 50, it runs from x 45 with width 195. EndEllipsis trims names that
                ' are too long.
                rect.X = BorderLeft + 5
                rect.Width = Me.Width - BorderLeft - BorderRight - 15

                textFlags = TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix Or TextFormatFlags.SingleLine Or TextFormatFlags.NoPadding

                TextRenderer.DrawText(eventArgs.Graphics, Tools.NoExt(_items.GetData(Y).FText, False), Font, rect, FillColor, textFlags)

                ' The duration column sits against the right edge with a 3 px margin.
                rect.X = Me.Width - BorderRight - 3
                rect.Width = BorderRight

                textFlags = TextFormatFlags.NoPrefix Or TextFormatFlags.SingleLine Or TextFormatFlags.NoPadding

                TextRenderer.DrawText(eventArgs.Graphics, _items.GetData(Y).Time, Font, rect, FillColor, textFlags)
            End If
        Next Y



        SelectAreaBrush.Dispose()
        eventArgs.Dispose()


        ' This is reached when the loop runs out, for example with an empty list, where it runs
        ' zero times.
        If Not mNoRefresh Then
            RaiseEvent ListEnded()
            RaiseEvent TopIndexChanged(TopIndex)
        Else
            mNoRefresh = False
        End If


    End Sub

    Private Sub DataListBox_MouseDoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDoubleClick
        On Error Resume Next
        If eventArgs.Button = Windows.Forms.MouseButtons.Left Then
            ' MouseDown has just set SelectedItem from the pointer row, so a double-click
            ' activates the row that was clicked.
            If SelectedItem > -1 Then RaiseEvent ItemActivated(SelectedItem)
        End If
    End Sub

    Private Sub DataListBox_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        On Error Resume Next
        Dim fIndex As Integer
        Dim SIndex As Integer
        Dim lIndex As Integer

        If eventArgs.Button = Windows.Forms.MouseButtons.Left Then

            ' Both the cursor and the selected index come from the row MouseMove last recorded,
            ' plus TopIndex.
            SelectedItem = (MouseSelected) + TopIndex

            CursorPosition = SelectedItem

            ' Range selection happens only while Shift is held and the GMultiSelect setting is on.
            ' Otherwise the click is handled as a plain or Ctrl click.
            If mBeginShifting AndAlso My.Settings.GMultiSelect Then

                MouseBtn1Down = True

                If SelectedItem > mFirstShift Then
                    'Going down

                    If Not mEndShifting Then
                        ' Going down with no earlier upward extension marks everything from the
                        ' anchor to the click. For example, anchor 3 and click 7 mark 3..7, and
                        ' mFirstShift becomes 7.
                        For fIndex = mFirstShift To SelectedItem
                            _items(fIndex) = True
                        Next fIndex
                    Else

                        ' After an upward extension, a click below mLastMShift unmarks
                        ' mLastShift..mLastMShift-1 and marks mLastMShift+1..click. For example,
                        ' mLastShift 2, mLastMShift 5 and click 8 unmark 2..4 and mark 6..8, item
                        ' 5 keeps its flag, and mLastShift becomes 5.
                        mEndShifting = False
                        If SelectedItem > mLastMShift Then
                            For SIndex = mLastShift To mLastMShift - 1
                                _items(SIndex) = False
                            Next SIndex
                            For lIndex = mLastMShift + 1 To SelectedItem
                                _items(lIndex) = True
                            Next lIndex

                            mLastShift = mLastMShift
                            mFirstShift = SelectedItem

                        End If

                    End If

                    mFirstShift = SelectedItem

                ElseIf SelectedItem < mFirstShift Then

                    'Going up
                    If SelectedItem < mLastShift Then

                        ' Going above mLastShift marks from the click to mLastShift. On the first
                        ' upward move it also unmarks mLastShift+1..mFirstShift and moves
                        ' mFirstShift down. For example, starting from mFirstShift = mLastShift =
                        ' 5, a click on 2 marks 2..5, the unmark loop is empty, and mLastShift
                        ' becomes 2.
                        For lIndex = SelectedItem To mLastShift
                            _items(lIndex) = True
                        Next lIndex
                        If Not mEndShifting Then
                            mEndShifting = True

                            For SIndex = mLastShift + 1 To mFirstShift
                                _items(SIndex) = False
                            Next SIndex

                            mFirstShift = mLastShift
                        End If

                        mLastShift = SelectedItem

                    Else
                        'Unmark items
                        If Not mEndShifting Then
                            For SIndex = mLastShift To SelectedItem
                                _items(SIndex) = True
                            Next SIndex

                            For SIndex = SelectedItem + 1 To mFirstShift
                                _items(SIndex) = False
                            Next SIndex

                            mFirstShift = SelectedItem
                        Else
                            For SIndex = mLastShift To SelectedItem - 1
                                _items(SIndex) = False
                            Next SIndex

                            mLastShift = SelectedItem
                        End If


                    End If

                ElseIf SelectedItem = mFirstShift Then
                    ' Clicking the anchor again toggles that item and clears the upward-extension
                    ' state.
                    mEndShifting = False
                    _items(SelectedItem) = Not _items(SelectedItem)
                End If

            Else
                ' A plain or Ctrl click re-anchors every bound at the clicked item, so a later
                ' Shift range starts from it. Ctrl toggles just this item, while a plain click
                ' replaces the whole selection.
                MouseBtn1Down = True

                mProcessAll = True
                mFirstShift = SelectedItem
                mLastShift = SelectedItem
                mLastMShift = mLastShift

                If mCtrlDown Then
                    _items(SelectedItem) = Not _items(SelectedItem)
                Else
                    DeleteAllSelectionAndMarkItem(SelectedItem, True)
                End If

            End If

        ElseIf eventArgs.Button = Windows.Forms.MouseButtons.Right Then

            ' A right click always replaces the selection with the clicked item and re-anchors
            ' there. It raises ItemContextRequested only when the index is inside the list.
            SelectedItem = (MouseSelected) + TopIndex
            MouseBtn1Down = True

            mProcessAll = True
            mFirstShift = SelectedItem
            mLastShift = SelectedItem
            mLastMShift = mLastShift

            DeleteAllSelectionAndMarkItem(SelectedItem, True)


            If SelectedItem > -1 And SelectedItem <= _items.Count - 1 Then RaiseEvent ItemContextRequested(SelectedItem)

        End If

        ' Repaints after every button, including buttons other than left and right.
        Me.Refresh()
    End Sub

    Private Sub DataListBox_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.MouseEnter
        On Error Resume Next
        ' The pointer entering the control pulls focus only when focus-on-hover is enabled.
        If mHasFocus = True Then Me.Focus()

    End Sub

    Private Sub DataListBox_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        On Error Resume Next
        ' Integer division maps pointer Y to a visible row: with ItemHeight 16, Y = 40 gives row
        ' 2.
        MouseSelected = eventArgs.Y \ (ItemHeight)
    End Sub

    Private Sub DataListBox_MouseWheel(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseWheel
        On Error Resume Next
        ' Only reports the wheel delta, and only when the list is longer than the visible rows.
        ' TopIndex is not changed here.
        If _items.Count > GetVisibleRowCount() Then RaiseEvent WheelScrolled(eventArgs.Delta)
    End Sub

    'Public Functions

    Public Sub SetData(ByVal cPlayList As cListBoxData)
        On Error Resume Next
        ' Selection, cursor and TopIndex fields are kept as they were. Paint resets SelectedItem
        ' if it now lies past the end.
        _items = New cListBoxData(cPlayList)
        Me.Refresh()
    End Sub

    Public Function GetData() As cListBoxData
        On Error Resume Next
        ' Returns the control's own _items instance rather than building a new one the way SetData
        ' does.
        GetData = _items
    End Function

    Public Sub SetTopIndex(ByVal NewIndex As Integer, ByVal NoRefresh As Boolean)
        On Error Resume Next

        ' An index past the last item leaves TopIndex and mNoRefresh unchanged but still repaints.
        ' With NoRefresh True, the paint this triggers skips ListEnded and TopIndexChanged once.
        If NewIndex <= _items.Count - 1 Then

            mNoRefresh = NoRefresh
            TopIndex = NewIndex


        End If

        Me.Refresh()
    End Sub

    Public Sub SelectSingleItem(ByVal NewIndex As Integer)
        On Error Resume Next
        ' It marks nothing itself. It moves the cursor (and, for long lists, the top row) and
        ' clears SelectedItem. It clears existing marks only if a click has happened since the
        ' last call, and resetting MouseBtn1Down brings back the cursor highlight.
        If NewIndex <= _items.Count - 1 Then

            ' Jumps the view only when the list is longer than the visible rows.
            If GetVisibleRowCount() < _items.Count Then
                TopIndex = NewIndex
            End If

            CursorPosition = NewIndex
            SelectedItem = -1

            If MouseBtn1Down Then
                For A As Integer = 0 To _items.Count - 1
                    If _items(A) Then _items(A) = False
                Next A
                MouseBtn1Down = False
            End If
            Me.Refresh()

        End If

    End Sub

    Public Function GetMaxTopIndex() As Integer
        On Error Resume Next
        ' With 30 items and 12 visible rows this gives 18, the same bound Paint pulls TopIndex
        ' back to.
        If GetVisibleRowCount() > _items.Count Then
            GetMaxTopIndex = 0
        Else
            GetMaxTopIndex = _items.Count - GetVisibleRowCount()
        End If
    End Function

    Public Function GetVisibleRowCount() As Integer
        On Error Resume Next
        ' Counts whole rows only: Height 200 with ItemHeight 16 gives 12, and the partial bottom
        ' row is not counted.
        GetVisibleRowCount = Me.Height \ ItemHeight
    End Function

    ''' <summary>
    ''' ClearAll True clears all marks before marking NewIndex, while False only adds NewIndex to the
    ''' selection. Neither case repaints.
    ''' </summary>
    Private Sub DeleteAllSelectionAndMarkItem(ByVal NewIndex As Integer, ByVal ClearAll As Boolean)
        On Error Resume Next
        If Not ClearAll Then
            _items(NewIndex) = True
        Else
            ' Clears only the flags that are set, then marks NewIndex whatever its previous state.
            For A As Int32 = 0 To _items.Count - 1
                If _items(A) Then _items(A) = False
            Next
            _items(NewIndex) = True
        End If

    End Sub

    Private Function GetTextSize(ByVal g As Graphics, ByVal tmpText As String) As Integer
        On Error Resume Next
        ' Empty text returns 0 without measuring.
        If tmpText = vbNullString Then Return 0

        Dim tSize As Size
        Dim textFlags As TextFormatFlags = Nothing
        textFlags = TextFormatFlags.NoClipping Or TextFormatFlags.NoPrefix Or TextFormatFlags.SingleLine Or TextFormatFlags.NoPadding

        ' tSize starts as an empty Size, so there is no width limit. NoPadding and NoClipping give
        ' the bare text width that Paint uses as a column width.
        tSize = TextRenderer.MeasureText(g, tmpText, Font, tSize, textFlags)

        GetTextSize = tSize.Width
    End Function
End Class
