' Runs the skinned playlist window that shows and edits the player form's cPlayList. The form has
' no standard frame: SkinManager bitmaps and layout offsets place its edge pieces, list box,
' scroll slider and buttons on resize, and the top pieces and the bottom-right grip move and size
' the window by hand. Menu commands change My.Forms.frmPlayer.cPlayList and then enable
' tmrPlaylistUpdate, whose one-shot tick reloads lstPlayList from that list. Closing and
' list-ended events copy the list box data back the other way. The slider and the list's top index
' are kept in step through one shared conversion, and removals run on background workers that pass
' each index to the UI thread.
Imports DATools.Tools
Imports System.IO

Public Class frmPlaylist
    ''' <summary>
    ''' Set once FormClosing has switched the player and copied the list back, so later closing
    ''' events skip both steps. It is Public, so other forms can see it.
    ''' </summary>
    Public bCloseOnce As Boolean
    ''' <summary>
    ''' True while the bottom-right grip is being dragged. While it is True, frmPlaylist_Resize does
    ''' no layout and pBottomRight_MouseMove sizes the form instead of updating the cursor.
    ''' </summary>
    Dim bResizing As Boolean
    ''' <summary>
    ''' Press point, in the coordinates of whichever top piece last got a left MouseDown. All five
    ''' top-piece drag handlers share it, and each MouseDown overwrites it.
    ''' </summary>
    Dim lMouseDown As Point
    Public iSongWindow As Integer
    ''' <summary>
    ''' A new FileScanner is created for each Add Folder command. WithEvents lets its ScanCompleted
    ''' event reach AddItems.
    ''' </summary>
    Private WithEvents cFolders As FileScanner
    ''' <summary>
    ''' Nothing while no removal is running. RunWorkerCompleted sets it back to Nothing, so
    ''' RemoveOnClick uses it as a busy flag, and BGWRemoveDead works the same way.
    ''' </summary>
    Private WithEvents BGWRemoveSel As System.ComponentModel.BackgroundWorker
    Private WithEvents BGWRemoveDead As System.ComponentModel.BackgroundWorker

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        On Error Resume Next
        ' 256 and 260 are the Win32 WM_KEYDOWN and WM_SYSKEYDOWN codes. The second one is sent for
        ' keys held with Alt, so Alt+F4 reaches the Select. Keys joined with Or match the key plus
        ' those exact modifiers, so F1 and Shift+F1 are separate cases.
        If msg.Msg = 256 Or msg.Msg = 260 Then
            Select Case keyData
                Case Keys.F1
                    HelpMenuHelper.ShowHelpTopic(Me, 0)
                Case Keys.F1 Or Keys.Shift
                    HelpMenuHelper.ShowHelpTopic(Me, 1)
                Case Keys.O Or Keys.Control
                    ' The options form is opened with the player as its owner, and only when it is
                    ' not already showing.
                    If Not My.Forms.frmOptions.Visible Then
                        My.Forms.frmOptions.Show(My.Forms.frmPlayer)
                    End If
                ' Alt+F4 ends the whole application and returns False without calling the base
                ' class. Ctrl+F4 closes only this window and still falls through.
                Case Keys.F4 Or Keys.Alt
                    Application.Exit()
                    Exit Function
                Case Keys.F4 Or Keys.Control
                    Close()
            End Select
        End If
        ' Unhandled keys, and every handled key except Alt+F4, also reach the base handler, so
        ' these shortcuts do not stop normal key processing.
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    'Event Handlers
    Private Sub frmPlaylist_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Active look: the title row takes PlaylistBitmaps 0 to 3, and both filler pieces share
        ' index 1. The close and minimize images are cleared so the skin background shows through.
        ' tmrFocus moves keyboard focus to the list on its next tick instead of during activation.
        On Error Resume Next
        tmrFocus.Enabled = True
        lstPlayList.SetFocusOnHover(True)
        pTopLeft.BackgroundImage = SkinManager.PlaylistBitmaps(0)
        pTopPart1.BackgroundImage = SkinManager.PlaylistBitmaps(1)
        pTitle.BackgroundImage = SkinManager.PlaylistBitmaps(2)
        pTopPart2.BackgroundImage = SkinManager.PlaylistBitmaps(1)
        pTopRight.BackgroundImage = SkinManager.PlaylistBitmaps(3)
        pClose.Image = Nothing
        pMinimize.Image = Nothing

    End Sub
    Private Sub frmPlaylist_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        On Error Resume Next
        ' Mirror of the Activated handler. The list stops taking focus on hover, the inactive set
        ' 4 to 7 is shown (both fillers share index 5), and player bitmaps 19 and 20 cover the
        ' minimize and close buttons.
        lstPlayList.SetFocusOnHover(False)
        pTopLeft.BackgroundImage = SkinManager.PlaylistBitmaps(4)
        pTopPart1.BackgroundImage = SkinManager.PlaylistBitmaps(5)
        pTitle.BackgroundImage = SkinManager.PlaylistBitmaps(6)
        pTopPart2.BackgroundImage = SkinManager.PlaylistBitmaps(5)
        pTopRight.BackgroundImage = SkinManager.PlaylistBitmaps(7)
        pClose.Image = SkinManager.PlayerBitmaps(20)
        pMinimize.Image = SkinManager.PlayerBitmaps(19)

    End Sub


    Private Sub frmPlaylist_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        ' Application exit and owner closing are skipped, so the player is not switched back while
        ' everything shuts down. Any other close (user, Ctrl+F4, pClose) runs the block once,
        ' guarded by bCloseOnce. The close itself is never cancelled.
        If e.CloseReason <> Windows.Forms.CloseReason.ApplicationExitCall And e.CloseReason <> Windows.Forms.CloseReason.FormOwnerClosing Then
            If bCloseOnce = False Then
                My.Forms.frmPlayer.PLSwitch(True)
                bCloseOnce = True
                ' Copies the list box contents into a new cListBoxData on the player, so edits
                ' made in this window, such as reordering, outlive the window.
                My.Forms.frmPlayer.cPlayList = New cListBoxData(lstPlayList.GetData())
            End If

        End If
    End Sub

    Private Sub frmPlaylist_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next
        ' Cleared first because frmPlaylist_Resize lays out nothing while this flag is True.
        bResizing = False
        SkinManager.ApplyFormLayout(Me)
        ' Each popup menu is filled through AddMenuItem. AddOnClick, RemoveOnClick, SortOnClick
        ' and ListOnClick then branch on the clicked item's Tag.
        HelpMenuHelper.AddMenuItem(mnuAdd, Nothing, AddressOf AddOnClick, StringResources.GetString(-1397164020), StringResources.GetString(-1397163508), ResourceAccessor.GetAddFilesImage(), False, False, Shortcut.None)
        HelpMenuHelper.AddMenuItem(mnuAdd, Nothing, AddressOf AddOnClick, StringResources.GetString(-1397162490), StringResources.GetString(-1397165705), ResourceAccessor.GetAddFolderImage(), True, False, Shortcut.None)
        HelpMenuHelper.AddMenuItem(mnuRemove, Nothing, AddressOf RemoveOnClick, StringResources.GetString(-1397163857), StringResources.GetString(-1397163508), ResourceAccessor.GetRemoveSelectedImage(), False, False, Shortcut.None)
        HelpMenuHelper.AddMenuItem(mnuRemove, Nothing, AddressOf RemoveOnClick, StringResources.GetString(-1397162390), StringResources.GetString(-1397165705), ResourceAccessor.GetRemoveDeadImage(), True, False, Shortcut.None)
        HelpMenuHelper.AddMenuItem(mnuRemove, Nothing, AddressOf RemoveOnClick, StringResources.GetString(-1397163896), StringResources.GetString(-1397163407), ResourceAccessor.GetRemoveAllImage(), True, False, Shortcut.None)
        HelpMenuHelper.AddMenuItem(mnuSort, Nothing, AddressOf SortOnClick, StringResources.GetString(-1397162393), StringResources.GetString(-1397163508), ResourceAccessor.GetSortByTitleImage(), False, False, Shortcut.None)
        HelpMenuHelper.AddMenuItem(mnuSort, Nothing, AddressOf SortOnClick, StringResources.GetString(-1397162416), StringResources.GetString(-1397165705), ResourceAccessor.GetSortByTimeImage(), True, False, Shortcut.None)
        HelpMenuHelper.AddMenuItem(mnuSort, Nothing, AddressOf SortOnClick, StringResources.GetString(-1397162135), StringResources.GetString(-1397163407), ResourceAccessor.GetRandomImage(), True, False, Shortcut.None)
        HelpMenuHelper.AddMenuItem(mnuList, Nothing, AddressOf ListOnClick, StringResources.GetString(-1397163808), StringResources.GetString(-1397163508), ResourceAccessor.GetNewListImage(), False, False, Shortcut.None)
        HelpMenuHelper.AddMenuItem(mnuList, Nothing, AddressOf ListOnClick, StringResources.GetString(-1397169838), StringResources.GetString(-1397165705), Nothing, True, False, Shortcut.None)
        HelpMenuHelper.AddMenuItem(mnuList, Nothing, AddressOf ListOnClick, StringResources.GetString(-1397166389), StringResources.GetString(-1397163407), ResourceAccessor.GetLoadListImage(), True, False, Shortcut.None)
        HelpMenuHelper.AddMenuItem(mnuList, Nothing, AddressOf ListOnClick, StringResources.GetString(-1397162205), StringResources.GetString(-1397163760), ResourceAccessor.GetSaveListImage(), True, False, Shortcut.None)

        ' Called directly so the skin pieces are placed with the layout just applied. It sits
        ' between ApplyFormLayout and ApplySkinToForm, in the same order ResetSkin uses.
        frmPlaylist_Resize(Me, New System.EventArgs)

        SkinManager.ApplySkinToForm(Me)
        'Load ListBox
        With lstPlayList
            ' The list box reports item activation, reaching its end, wheel turns and top-index
            ' changes through these callbacks. They are wired before SetData fills the list from
            ' the player's cPlayList.
            .AddItemActivated(AddressOf PlayItem)
            .AddListEnded(AddressOf lstPlayList_ListEnded)
            .AddWheelScrolled(AddressOf lstPlayList_WheelScrolled)
            .AddTopIndexChanged(AddressOf lstPlayList_TopIndexChanged)
            .SetData(My.Forms.frmPlayer.cPlayList)
            ' With auto-highlight on, the stored PLCurrent index is selected when the window
            ' opens.
            If My.Settings.GAutoHighlight = True Then
                .SelectSingleItem(My.Settings.PLCurrent)
            End If
        End With
    End Sub
    Private Sub frmPlaylist_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error Resume Next
        ' Layout happens only when the form is visible and no grip drag is running.
        ' pBottomRight_MouseUp calls this handler again once the drag ends.
        If bResizing = False Then
            If Me.Visible = True Then
                ' Centres the title. For example, with a form 400 wide and a title 100 wide, Left
                ' = 200 - 50 = 150.
                pTitle.SetBounds((Me.Width \ 2) - (pTitle.Width \ 2), 0, pTitle.Width, pTitle.Height)
                ' The left filler keeps its own Left and stretches to the title. Its width is
                ' pTitle.Left minus pTopLeft.Width, which matches only while the filler starts
                ' right after pTopLeft.
                pTopPart1.SetBounds(pTopPart1.Left, 0, pTitle.Left - pTopLeft.Width, pTopPart1.Height)
                pTopRight.SetBounds(Me.Width - pTopRight.Width, 0, pTopRight.Width, pTopRight.Height)
                ' The right filler covers the gap from the title's right edge to the top-right
                ' corner. This depends on both being placed above.
                pTopPart2.SetBounds(pTitle.Right, 0, pTopRight.Left - pTitle.Right, pTopPart2.Height)

                ' The bottom corners are pinned to the form's bottom-left and bottom-right, and
                ' the bottom strip fills the width between them.
                pBottomLeft.SetBounds(0, Me.Height - pBottomLeft.Height, pBottomLeft.Width, pBottomLeft.Height)
                pBottomRight.SetBounds(Me.Width - pBottomRight.Width, Me.Height - pBottomRight.Height, _
                                      pBottomRight.Width, pBottomRight.Height)

                pBottomPart.SetBounds(pBottomLeft.Width, Me.Height - pBottomPart.Height, _
                                      pBottomRight.Left - pBottomLeft.Width, pBottomPart.Height)

                ' The side edges run from under the top corners down to the bottom corners. They
                ' therefore use the corner positions set just above.
                pLeftEdge.SetBounds(0, pTopLeft.Height, pLeftEdge.Width, pBottomLeft.Top - pTopLeft.Height)
                pRightEdge.SetBounds(Me.Width - pRightEdge.Width, pTopRight.Height, pRightEdge.Width, pBottomRight.Top - pTopRight.Height)
                ' The slider sits PlaylistLayout(40) in from the right edge, is PlaylistLayout(42)
                ' wide, and spans the height between the top-right and bottom-right corners.
                tbSlider.SetBounds(Me.Width - CInt(SkinManager.PlaylistLayout(40)), pTopRight.Height, CInt(SkinManager.PlaylistLayout(42)), Me.Height - pTopRight.Height - pBottomRight.Height)
                ' The list takes what is left. For example, a form 300 wide with a left edge of
                ' 10, a slider of 15 and a right edge of 10 gives a list 265 wide. Its height is
                ' the form height minus the top-left and bottom-left heights.
                lstPlayList.SetBounds(pLeftEdge.Width, pTopLeft.Height, Me.Width - (pLeftEdge.Width + tbSlider.Width + pRightEdge.Width), Me.Height - (pTopLeft.Height + pBottomLeft.Height))

                ' The minimize and close buttons are measured from the right edge and the top.
                ' Their offsets and sizes come from layout entries 46 to 53.
                pMinimize.SetBounds(Me.Width - CInt(SkinManager.PlaylistLayout(46)), CInt(SkinManager.PlaylistLayout(47)), CInt(SkinManager.PlaylistLayout(48)), CInt(SkinManager.PlaylistLayout(49)))
                pClose.SetBounds(Me.Width - CInt(SkinManager.PlaylistLayout(50)), CInt(SkinManager.PlaylistLayout(51)), CInt(SkinManager.PlaylistLayout(52)), CInt(SkinManager.PlaylistLayout(53)))

                ' The four bottom buttons keep their own sizes. pAdd, pRemove and pMisc are placed
                ' from the left, pList from the right, and all four from the bottom.
                pAdd.SetBounds(CInt(SkinManager.PlaylistLayout(54)), Me.Height - CInt(SkinManager.PlaylistLayout(55)), pAdd.Width, pAdd.Height)
                pRemove.SetBounds(CInt(SkinManager.PlaylistLayout(58)), Me.Height - CInt(SkinManager.PlaylistLayout(59)), pRemove.Width, pRemove.Height)
                pMisc.SetBounds(CInt(SkinManager.PlaylistLayout(62)), Me.Height - CInt(SkinManager.PlaylistLayout(63)), pMisc.Width, pMisc.Height)
                pList.SetBounds(Me.Width - CInt(SkinManager.PlaylistLayout(66)), Me.Height - CInt(SkinManager.PlaylistLayout(67)), pList.Width, pList.Height)


                ' The title and time text areas take both position and size from layout entries 70
                ' to 77, measured from the bottom-right corner.
                pTitleText.SetBounds(Me.Width - CInt(SkinManager.PlaylistLayout(70)), Me.Height - CInt(SkinManager.PlaylistLayout(71)), CInt(SkinManager.PlaylistLayout(72)), CInt(SkinManager.PlaylistLayout(73)))
                pTime.SetBounds(Me.Width - CInt(SkinManager.PlaylistLayout(74)), Me.Height - CInt(SkinManager.PlaylistLayout(75)), CInt(SkinManager.PlaylistLayout(76)), CInt(SkinManager.PlaylistLayout(77)))

                ' Size and position are stored only in Normal state, so a minimized or maximized
                ' window does not replace the stored geometry.
                If (Me.WindowState = Windows.Forms.FormWindowState.Normal) Then
                    My.Settings.PLSize = Me.Size
                    My.Settings.PLLocation = Me.Location
                    My.Settings.Save()
                End If
            End If
        End If
    End Sub
    Private Sub pTopLeft_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTopLeft.MouseDown
        On Error Resume Next
        ' Left button only. This records the grab point that the matching MouseMove measures
        ' against.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            lMouseDown = e.Location
        End If
    End Sub

    Private Sub pTopLeft_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTopLeft.MouseMove
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' The piece moves with the form, so e.Location stays relative to the piece, and its
            ' offset from the press point is the distance to move. For example, a press at (20,5)
            ' followed by a move to (26,3) shifts the form by (6,-2). The position is saved on
            ' every move event.
            Me.Location = Me.Location + (e.Location - lMouseDown)
            My.Settings.PLLocation = Me.Location
            My.Settings.Save()
        End If
    End Sub

    Private Sub pTopPart1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTopPart1.MouseDown
        On Error Resume Next
        ' Same grab step as pTopLeft, so the left filler can also drag the window.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            lMouseDown = e.Location
        End If
    End Sub

    Private Sub pTopPart1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTopPart1.MouseMove
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Same drag arithmetic as pTopLeft_MouseMove. It relies on lMouseDown having been set
            ' by this piece's own MouseDown.
            Me.Location = Me.Location + (e.Location - lMouseDown)
            My.Settings.PLLocation = Me.Location
            My.Settings.Save()
        End If
    End Sub

    Private Sub pTitle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTitle.MouseDown
        On Error Resume Next
        ' The title bar piece records its grab point into the shared lMouseDown.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            lMouseDown = e.Location
        End If
    End Sub

    Private Sub pTitle_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTitle.MouseMove
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' The window is dragged by the title, and the location is saved on each move.
            Me.Location = Me.Location + (e.Location - lMouseDown)
            My.Settings.PLLocation = Me.Location
            My.Settings.Save()
        End If
    End Sub

    Private Sub pTopPart2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTopPart2.MouseDown
        On Error Resume Next
        ' Same grab step for the right filler.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            lMouseDown = e.Location

        End If
    End Sub

    Private Sub pTopPart2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTopPart2.MouseMove
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Same drag arithmetic as the other top pieces.
            Me.Location = Me.Location + (e.Location - lMouseDown)
            My.Settings.PLLocation = Me.Location
            My.Settings.Save()
        End If
    End Sub

    Private Sub pTopRight_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTopRight.MouseDown
        On Error Resume Next
        ' The top-right corner piece is a drag handle too.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            lMouseDown = e.Location
        End If
    End Sub

    Private Sub pTopRight_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTopRight.MouseMove
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Same drag arithmetic. Saving on each event keeps PLLocation current even without a
            ' later Resize.
            Me.Location = Me.Location + (e.Location - lMouseDown)
            My.Settings.PLLocation = Me.Location
            My.Settings.Save()
        End If
    End Sub

    Private Sub pMinimize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pMinimize.Click
        On Error Resume Next
        ' Minimizing here only changes WindowState. The Resize handler that follows does not save
        ' geometry because the state is no longer Normal.
        Me.WindowState = Windows.Forms.FormWindowState.Minimized
    End Sub

    Private Sub pMinimize_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pMinimize.MouseDown
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' PlayerBitmaps(14) shows the pressed state until MouseUp clears the image again.
            pMinimize.Image = SkinManager.PlayerBitmaps(14)
        End If
    End Sub

    Private Sub pMinimize_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pMinimize.MouseEnter
        On Error Resume Next
        ' The grip handlers can leave the form cursor at SizeNWSE, so entering this button puts it
        ' back to Default.
        If Me.Cursor <> Cursors.Default Then
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub pMinimize_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pMinimize.MouseUp
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Clearing the image lets the skin background show again after the press.
            pMinimize.Image = Nothing
        End If
    End Sub

    Private Sub pClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pClose.Click
        On Error Resume Next
        ' Closing goes through frmPlaylist_FormClosing, which switches the player and copies the
        ' list back on the first close.
        Me.Close()
    End Sub

    Private Sub pClose_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pClose.MouseDown
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' PlayerBitmaps(15) is the pressed image for close.
            pClose.Image = SkinManager.PlayerBitmaps(15)
        End If
    End Sub

    Private Sub pClose_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pClose.MouseEnter
        On Error Resume Next
        ' Resets any cursor the grip left behind.
        If Me.Cursor <> Cursors.Default Then
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub pClose_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pClose.MouseUp
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Drops the pressed image once the button is released.
            pClose.Image = Nothing
        End If
    End Sub

    'Moving & Resizing
    Private Sub pBottomRight_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pBottomRight.MouseDown
        On Error Resume Next
        ' Only the left button starts or cancels a resize drag. Presses outside the grip end any
        ' drag state.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' The grip is a fixed rectangle in pBottomRight's own coordinates, exclusive at both
            ' ends (x 135..146, y 23..33), and does not follow the skin layout. The same test is
            ' repeated in pBottomRight_MouseMove.
            If (e.X > 134 And e.X < 147 And e.Y > 22 And e.Y < 34) Then
                Me.Cursor = Cursors.SizeNWSE
                bResizing = True
            Else
                Me.Cursor = Cursors.Default
                bResizing = False
            End If
        End If
    End Sub

    Private Sub pBottomRight_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pBottomRight.MouseMove
        On Error Resume Next
        ' While bResizing is True the Resize handler skips all layout, so the skin pieces stay put
        ' during the drag. They are laid out once in pBottomRight_MouseUp, which also stores the
        ' final size.
        If bResizing = False Then
            If (e.X > 134 And e.X < 147 And e.Y > 22 And e.Y < 34) Then
                Me.Cursor = Cursors.SizeNWSE
            Else
                Me.Cursor = Cursors.Default
            End If
        Else
            ' The new size is the distance from the form's top-left to the cursor on screen, plus
            ' 5. For example, with Left 100 and the cursor at X 500, Width = 500 - 95 = 405.
            Me.Width = Cursor.Position.X - (Me.Left - 5)
            Me.Height = Cursor.Position.Y - (Me.Top - 5)
        End If
    End Sub

    Private Sub pBottomRight_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pBottomRight.MouseUp
        On Error Resume Next
        ' A left release either ends a resize drag, or is hit-tested against the two scroll arrows
        ' drawn on this corner piece.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim bChanged As Boolean
            If bResizing = True Then
                bResizing = False
                ' This runs the single layout pass that the drag postponed, and it also stores the
                ' final size and location.
                frmPlaylist_Resize(Me, New System.EventArgs)
            Else
                ' The hit rectangles come from layout entries 78 to 81 (down) and 82 to 85 (up),
                ' inclusive at every edge. Each click moves the slider one step, clamped to its
                ' range.
                If e.X >= CInt(SkinManager.PlaylistLayout(78)) And e.X <= CInt(SkinManager.PlaylistLayout(80)) And _
                   e.Y >= CInt(SkinManager.PlaylistLayout(79)) And e.Y <= CInt(SkinManager.PlaylistLayout(81)) Then
                    'Slider Down
                    bChanged = True
                    Dim iNew As Integer = tbSlider.GetValue() + 1
                    If iNew > tbSlider.GetMaximum() Then iNew = tbSlider.GetMaximum()
                    tbSlider.SetValue(iNew)
                End If
                If e.X >= CInt(SkinManager.PlaylistLayout(82)) And e.X <= CInt(SkinManager.PlaylistLayout(84)) And _
                   e.Y >= CInt(SkinManager.PlaylistLayout(83)) And e.Y <= CInt(SkinManager.PlaylistLayout(85)) Then
                    'Slider UP
                    bChanged = True
                    Dim iNew As Integer = tbSlider.GetValue() - 1
                    If iNew < tbSlider.GetMinimum() Then iNew = tbSlider.GetMinimum()
                    tbSlider.SetValue(iNew)
                End If
                ' The list is scrolled only if one of the arrow areas was hit, so clicks elsewhere
                ' on the corner do nothing.
                If bChanged = True Then
                    If tbSlider.GetMaximum() > 0 Then
                        ' The slider value is turned into a top index through its text with a
                        ' resource character removed. The same conversion is used in
                        ' lstPlayList_WheelScrolled and tbSlider_ValueChanged, and
                        ' lstPlayList_TopIndexChanged maps the other way, so all four must change
                        ' together. The Maximum > 0 guard skips it when there is no range.
                        lstPlayList.SetTopIndex((tbSlider.GetValue() - tbSlider.GetMaximum()).ToString.Replace(StringResources.GetString(-1397169838), Nothing), False)
                    End If
                End If
            End If
        End If
    End Sub

    'Subs + Functions
    Public Sub ResetSkin()
        ' Re-applies a changed skin in the same order Load uses: layout values first, then
        ' positions, then bitmaps. It does not rebuild the menus or reload the list.
        On Error Resume Next
        SkinManager.ApplyFormLayout(Me)
        frmPlaylist_Resize(Me, New System.EventArgs)
        SkinManager.ApplySkinToForm(Me)
    End Sub
    Private Sub pAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pAdd.Click
        On Error Resume Next
        ' Show(Me, point) takes a point relative to the form, so the screen cursor position is
        ' converted first. That makes the menu open where the click happened.
        mnuAdd.Show(Me, Me.PointToClient(Cursor.Position))

    End Sub
    Private Sub pRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pRemove.Click
        On Error Resume Next
        ' Opens the remove menu at the cursor.
        mnuRemove.Show(Me, Me.PointToClient(Cursor.Position))
    End Sub
    Private Sub pMisc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pMisc.Click
        On Error Resume Next
        ' pMisc opens the sort menu.
        mnuSort.Show(Me, Me.PointToClient(Cursor.Position))
    End Sub

    Private Sub pList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pList.Click
        On Error Resume Next
        ' pList opens the playlist file menu.
        mnuList.Show(Me, Me.PointToClient(Cursor.Position))
    End Sub

    'Actions
    Private Sub pBottomPart_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pBottomPart.MouseEnter
        On Error Resume Next
        ' Only the grip handlers set SizeNWSE on the form, and nothing resets it when the pointer
        ' leaves the grip. So every other piece, this one included, puts the cursor back to
        ' Default when the pointer enters it.
        If Me.Cursor <> Cursors.Default Then
            Me.Cursor = Cursors.Default
        End If

    End Sub
    Private Sub pBottomLeft_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pBottomLeft.MouseEnter
        On Error Resume Next
        If Me.Cursor <> Cursors.Default Then
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub pTopLeft_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pTopLeft.MouseEnter
        On Error Resume Next
        If Me.Cursor <> Cursors.Default Then
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub pTopPart1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pTopPart1.MouseEnter
        On Error Resume Next
        If Me.Cursor <> Cursors.Default Then
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub pTitle_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pTitle.MouseEnter
        On Error Resume Next
        If Me.Cursor <> Cursors.Default Then
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub pTopPart2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pTopPart2.MouseEnter
        On Error Resume Next
        If Me.Cursor <> Cursors.Default Then
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub pTopRight_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pTopRight.MouseEnter
        On Error Resume Next
        ' MyBase.Cursor is the same form property that the other handlers reach as Me.Cursor.
        If MyBase.Cursor <> Cursors.Default Then
            MyBase.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub pAdd_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pAdd.MouseEnter
        On Error Resume Next
        If Me.Cursor <> Cursors.Default Then
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub pRemove_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pRemove.MouseEnter
        On Error Resume Next
        If Me.Cursor <> Cursors.Default Then
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub pMisc_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pMisc.MouseEnter
        On Error Resume Next
        If Me.Cursor <> Cursors.Default Then
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub pList_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pList.MouseEnter
        On Error Resume Next
        If Me.Cursor <> Cursors.Default Then
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub pRightEdge_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pRightEdge.MouseEnter
        On Error Resume Next
        If Me.Cursor <> Cursors.Default Then
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub pLeftEdge_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pLeftEdge.MouseEnter
        On Error Resume Next
        If Me.Cursor <> Cursors.Default Then
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub lstPlaylist_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstPlayList.MouseEnter
        On Error Resume Next
        ' Entering the list also restores the normal cursor after a grip drag.
        If Me.Cursor <> Cursors.Default Then
            Me.Cursor = Cursors.Default
        End If
    End Sub

    'Add Menu
    Public Sub AddOnClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        ' The sender is checked as a ToolStripItem and then used as a ToolStripMenuItem. Its Tag,
        ' read as an integer, picks the command.
        If TypeOf (sender) Is ToolStripItem Then
            Dim m As ToolStripMenuItem = sender
            Select Case CInt(m.Tag)
                Case 0
                    With cdOpen
                        Dim aTracks() As String = Nothing
                        Dim sTrack As String = Nothing
                        .Title = StringResources.GetString(-1397162432)
                        .Multiselect = True
                        .Filter = StringResources.GetString(-1397162346)
                        .InitialDirectory = My.Settings.PLMediaFolder

                        ' Cancelling the dialog changes nothing, including the stored media
                        ' folder.
                        If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                            aTracks = .FileNames
                            If aTracks IsNot Nothing Then
                                With My.Forms.frmPlayer
                                    For i As Integer = 0 To aTracks.Count - 1
                                        sTrack = aTracks(i)
                                        ' Each chosen file is split into its name and its folder
                                        ' and appended to the player's list, with the duration
                                        ' from GetDuration(0).
                                        .cPlayList.AddData(NoPath(sTrack, True), NoFile(sTrack, True), GetDuration(0))
                                    Next
                                    ' If no file came back, sTrack is still Nothing and Len gives
                                    ' 0. The last file's folder becomes the next starting folder.
                                    If Len(sTrack) > 0 Then
                                        My.Settings.PLMediaFolder = NoFile(sTrack, True)
                                        My.Settings.Save()
                                    End If
                                    ' The refresh waits for the timer tick, so the list box is
                                    ' reloaded once after the whole batch.
                                    tmrPlaylistUpdate.Enabled = True
                                End With
                            End If
                        End If
                    End With
                Case 1
                    With cdFolders
                        Dim AddExt As String = Nothing
                        .Description = StringResources.GetString(-1397162502)
                        .SelectedPath = My.Settings.PLMediaFolder
                        If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                            ' The extension list is the audio setting, then the separator string
                            ' and the video setting when that is set. If the audio setting is
                            ' empty, the list starts with the separator.
                            If My.Settings.MAudioExt IsNot Nothing Then
                                If My.Settings.MAudioExt.Length > 0 Then
                                    AddExt = My.Settings.MAudioExt
                                End If
                            End If
                            If My.Settings.MVideoExt IsNot Nothing Then
                                If My.Settings.MVideoExt.Length > 0 Then
                                    AddExt &= StringResources.GetString(-1397162539) & My.Settings.MVideoExt
                                End If
                            End If
                            If AddExt IsNot Nothing Then
                                If AddExt.Length > 2 Then
                                    ' When the list is longer than 2 characters, one leading and
                                    ' one trailing separator are stripped, so the scanner does not
                                    ' get an empty first or last entry.
                                    If AddExt.Substring(0, 1) = StringResources.GetString(-1397162539) Then
                                        AddExt = AddExt.Substring(1)
                                    End If
                                    If AddExt.Substring(AddExt.Length - 1, 1) = StringResources.GetString(-1397162539) Then
                                        AddExt = AddExt.Substring(0, AddExt.Length - 1)
                                    End If
                                End If
                                If AddExt IsNot Nothing Then
                                    If AddExt.Length > 0 Then
                                        ' Scanning ends in ScanCompleted, which AddItems handles.
                                        ' Nothing is added here, and the scan is skipped when no
                                        ' extensions are set.
                                        cFolders = New FileScanner()
                                        cFolders.ScanFolder(New DirectoryInfo(.SelectedPath), AddExt, StringResources.GetString(-1397169781), My.Settings.MRecursive)
                                    End If
                                End If
                            End If
                            ' The chosen folder is stored whether or not a scan was started.
                            My.Settings.PLMediaFolder = .SelectedPath
                            My.Settings.Save()
                        End If
                    End With
            End Select
        End If
    End Sub
    'Remove Menu

    Public Sub RemoveOnClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        If TypeOf (sender) Is ToolStripItem Then
            Dim m As ToolStripMenuItem = sender
            Select Case CInt(m.Tag)
                Case 0
                    With My.Forms.frmPlayer
                        ' A second click while a removal is still running is ignored, because the
                        ' field stays set until RunWorkerCompleted clears it.
                        If BGWRemoveSel Is Nothing Then
                            BGWRemoveSel = New System.ComponentModel.BackgroundWorker()
                            BGWRemoveSel.RunWorkerAsync()
                        End If
                    End With
                Case 1
                    If BGWRemoveDead Is Nothing Then
                        BGWRemoveDead = New System.ComponentModel.BackgroundWorker()
                        BGWRemoveDead.RunWorkerAsync()
                    End If
                Case 2
                    With My.Forms.frmPlayer
                        ' Remove-all replaces the player's list with an empty one, resets the
                        ' current index, queues a list refresh and stops playback.
                        .cPlayList = New cListBoxData()
                        My.Settings.PLCurrent = 0
                        My.Settings.Save()
                        tmrPlaylistUpdate.Enabled = True
                        .ExternalStop()
                    End With
            End Select
        End If
    End Sub
    Private Sub BGWRemoveSel_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BGWRemoveSel.DoWork
        On Error Resume Next
        Dim i As Integer
        ' Walks from the last index down, so removing item i leaves the lower indices still to be
        ' visited unchanged. For example, with items 1 and 3 checked out of 5, item 3 goes first
        ' and index 1 still names the same entry.
        For i = lstPlayList.GetItemCount() - 1 To 0 Step -1
            If lstPlayList.IsItemChecked(i) = True Then
                RemoveItem(i)
            End If
        Next
    End Sub
    Private Sub BGWRemoveSel_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BGWRemoveSel.RunWorkerCompleted
        On Error Resume Next
        ' Clearing the field lets the next Remove Selected start a new worker, and the timer then
        ' reloads the list box from the player's list.
        Me.BGWRemoveSel = Nothing
        tmrPlaylistUpdate.Enabled = True
    End Sub

    Private Sub BGWRemoveDead_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BGWRemoveDead.DoWork
        On Error Resume Next
        ' Reads the list box's items but removes from the player's cPlayList by index, so both
        ' must hold their entries in the same order. FFolder and FText together rebuild the full
        ' path, the same way PlayItem builds the path it plays.
        Dim cLC As cListBoxData = lstPlayList._items
        Dim i As Integer
        ' Walks backward for the same reason as BGWRemoveSel_DoWork. The For bounds are read once,
        ' so cLC.Count is taken before any removal.
        For i = cLC.Count - 1 To 0 Step -1
            If FileOrDirExists(cLC.GetData(i).FFolder & StringResources.GetString(-1397169669) & cLC.GetData(i).FText) = False Then
                RemoveItem(i)
            End If
        Next
        cLC = Nothing
    End Sub
    Private Sub BGWRemoveDead_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BGWRemoveDead.RunWorkerCompleted
        On Error Resume Next
        ' Same completion steps as the selected-item worker: release the busy flag, then refresh.
        Me.BGWRemoveDead = Nothing
        tmrPlaylistUpdate.Enabled = True
    End Sub

    Public Sub SortOnClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        If TypeOf (sender) Is ToolStripItem Then
            Dim m As ToolStripMenuItem = sender
            Select Case CInt(m.Tag)
                Case 0
                    With My.Forms.frmPlayer
                        ' Title and time sorts call Sort with False and no second list. Each sort
                        ' then queues a list box reload.
                        .cPlayList.Sort(False, Nothing, ListItem.SortMethod.Title)
                        tmrPlaylistUpdate.Enabled = True
                    End With
                Case 1
                    With My.Forms.frmPlayer
                        .cPlayList.Sort(False, Nothing, ListItem.SortMethod.Times)
                        tmrPlaylistUpdate.Enabled = True
                    End With
                Case 2
                    With My.Forms.frmPlayer
                        ' The third sort item calls Sort with True, passes the list itself as the
                        ' second argument, and still uses the title method.
                        .cPlayList.Sort(True, .cPlayList, ListItem.SortMethod.Title)
                        tmrPlaylistUpdate.Enabled = True
                    End With
            End Select
        End If
    End Sub

    Public Sub ListOnClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        If TypeOf (sender) Is ToolStripItem Then
            Dim m As ToolStripMenuItem = sender
            Select Case CInt(m.Tag)
                Case 0
                    ' Clearing PLFile leaves the Save dialog below without a default name.
                    My.Settings.PLFile = Nothing
                    With My.Forms.frmPlayer
                        .cPlayList = New cListBoxData()
                        My.Settings.PLCurrent = 0
                        tmrPlaylistUpdate.Enabled = True
                        .ExternalStop()
                    End With
                    My.Settings.Save()
                Case 2
                    With cdOpen
                        .Title = StringResources.GetString(-1397162547)
                        .Filter = StringResources.GetString(-1397162956)
                        ' A playlist is loaded from a single file, and the dialog starts in the
                        ' last playlist folder with no name filled in.
                        .Multiselect = False
                        .InitialDirectory = My.Settings.PLFolder
                        .FileName = Nothing
                        If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                            If .FileName IsNot Nothing Then
                                ' Folder and file name are stored before loading, so a later Save
                                ' suggests the same file. Playback position goes back to index 0.
                                My.Settings.PLFolder = NoFile(.FileName, True)
                                My.Settings.PLFile = NoPath(.FileName, True)
                                My.Forms.frmPlayer.cPlayList.Load(.FileName)
                                My.Settings.PLCurrent = 0
                                tmrPlaylistUpdate.Enabled = True
                                My.Settings.Save()
                            End If
                        End If
                    End With
                Case 3
                    With cdSave
                        .Title = StringResources.GetString(-1397162987)
                        .Filter = StringResources.GetString(-1397162956)
                        .InitialDirectory = My.Settings.PLFolder
                        ' The last loaded or saved name is suggested when there is one.
                        If Len(My.Settings.PLFile) > 0 Then
                            .FileName = My.Settings.PLFile
                        Else
                            .FileName = Nothing
                        End If
                        If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                            If .FileName IsNot Nothing Then
                                ' The folder and name are stored in settings only once the
                                ' playlist file is written; a failed write is shown instead.
                                Err.Clear()
                                My.Forms.frmPlayer.cPlayList.Save(.FileName)
                                If Err.Number <> 0 Then
                                    MsgBox(Err.Description, MsgBoxStyle.Exclamation)
                                Else
                                    My.Settings.PLFolder = NoFile(.FileName, True)
                                    My.Settings.PLFile = NoPath(.FileName, True)
                                    My.Settings.Save()
                                End If
                            End If
                        End If
                    End With
            End Select
        End If
    End Sub

    'playing & removing
    Private Sub PlayItem(ByVal lsit As Integer)
        On Error Resume Next
        With My.Forms.frmPlayer
            ' The activated index is stored and saved before playback starts, so it is kept even
            ' if StartPlay fails.
            My.Settings.PLCurrent = lsit
            My.Settings.Save()
            ' The full path is rebuilt from the entry's folder, a separator string and its name.
            ' BGWRemoveDead_DoWork builds the path it tests in the same way.
            .cBassMod.StartPlay(.cPlayList.GetData(lsit).FFolder & StringResources.GetString(-1397169669) & .cPlayList.GetData(lsit).FText)
        End With
    End Sub
    Private Sub lstPlayList_ListEnded()
        On Error Resume Next
        ' GetMaxTopIndex is the largest top index the list can scroll to. Zero or less means every
        ' item fits, and there is nothing to scroll.
        Dim iNewR As Integer = lstPlayList.GetMaxTopIndex()
        If iNewR > 0 Then
            ' A slider sitting at its old maximum stays pinned at the new maximum. Otherwise only
            ' the range changes and the value stays where it was.
            If tbSlider.GetValue() = tbSlider.GetMaximum() Then
                tbSlider.SetMaximum(iNewR)
                tbSlider.SetValue(iNewR)
            Else
                tbSlider.SetMaximum(iNewR)
            End If
            tbSlider.Enabled = True
        Else
            ' With nothing to scroll, the slider gets the fixed range 0 to 1 at value 1 and is
            ' disabled.
            tbSlider.SetMinimum(0)
            tbSlider.SetMaximum(1)
            tbSlider.SetValue(1)
            ' The list is sent back to the top only when the slider goes from enabled to disabled,
            ' so repeated calls in this state do not reset it again.
            If tbSlider.Enabled = True Then
                tbSlider.Enabled = False
                lstPlayList.SetTopIndex(0, False)
            End If
        End If
        ' The list box data is copied back to the player, so the player's list follows changes
        ' made through the list box.
        My.Forms.frmPlayer.cPlayList = New cListBoxData(lstPlayList.GetData())
    End Sub
    Private Sub lstPlayList_WheelScrolled(ByVal iDelta As Integer)
        On Error Resume Next
        Dim sLine As String = iDelta.ToString
        ' The direction comes from comparing the first character of the delta's text with a
        ' resource string. On a match the slider moves 3 steps toward its minimum, otherwise 3
        ' toward its maximum, clamped at either end.
        If (sLine.Substring(0, 1) = StringResources.GetString(-1397169838)) Then
            'UpScroll
            Dim iNew As Integer = tbSlider.GetValue() - 3
            If iNew < tbSlider.GetMinimum() Then iNew = tbSlider.GetMinimum()
            tbSlider.SetValue(iNew)
        Else
            'Downscroll
            Dim iNew As Integer = tbSlider.GetValue() + 3
            If iNew > tbSlider.GetMaximum() Then iNew = tbSlider.GetMaximum()
            tbSlider.SetValue(iNew)
        End If
        ' The same slider-to-top-index conversion as in pBottomRight_MouseUp, here passing True
        ' instead of False.
        If tbSlider.GetMaximum() > 0 Then
            lstPlayList.SetTopIndex((tbSlider.GetValue() - tbSlider.GetMaximum()).ToString.Replace(StringResources.GetString(-1397169838), Nothing), True)
        End If
    End Sub

    Private Sub lstPlayList_TopIndexChanged(ByVal value As Integer)
        On Error Resume Next
        ' Top indices beyond the slider's maximum are ignored. Others are mapped back through the
        ' text of value minus maximum, with the resource string removed.
        If value <= tbSlider.GetMaximum() Then
            tbSlider.SetValue((value - tbSlider.GetMaximum()).ToString.Replace(StringResources.GetString(-1397169838), Nothing))
        End If
    End Sub

    Private Sub tbSlider_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbSlider.MouseEnter
        On Error Resume Next
        If Me.Cursor <> Cursors.Default Then
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub tbSlider_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbSlider.ValueChanged
        On Error Resume Next
        ' The slider's ValueChanged runs the same conversion, so dragging the slider scrolls the
        ' list. The Maximum > 0 guard skips it when there is no range.
        If tbSlider.GetMaximum() > 0 Then
            lstPlayList.SetTopIndex((tbSlider.GetValue() - tbSlider.GetMaximum()).ToString.Replace(StringResources.GetString(-1397169838), Nothing), True)
        End If
    End Sub

    Private Sub tmrFocus_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrFocus.Tick
        ' One-shot: the timer turns itself off, so Activated gives exactly one deferred focus
        ' call.
        tmrFocus.Enabled = False
        lstPlayList.Focus()
    End Sub

    Private Sub tmrPlaylistUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPlaylistUpdate.Tick
        On Error Resume Next
        ' Callers only set Enabled to True. Several requests before the tick therefore produce one
        ' reload, and turning the timer off first makes each tick a single pass.
        tmrPlaylistUpdate.Enabled = False
        With Me
            If .Visible = True Then
                ' PLCurrent is reset to 0 before the reload, so auto-highlight selects the first
                ' item, not the one stored before.
                My.Settings.PLCurrent = 0
                My.Settings.Save()
                .lstPlayList.SetData(My.Forms.frmPlayer.cPlayList)
                If My.Settings.GAutoHighlight = True Then
                    .lstPlayList.SelectSingleItem(My.Settings.PLCurrent)
                End If
            End If
        End With
    End Sub

    Private Sub AddItems() Handles cFolders.ScanCompleted
        On Error Resume Next
        With My.Forms.frmPlayer
            ' Every file the scanner found is split into name and folder and appended, in the
            ' order GetFiles returns them.
            For Each FN As IO.FileInfo In cFolders.GetFiles()
                .cPlayList.AddData(NoPath(FN.FullName, True), NoFile(FN.FullName, True), GetDuration(0))
            Next
            ' One refresh covers the whole scan result.
            tmrPlaylistUpdate.Enabled = True
        End With
    End Sub

    Private Sub RemoveItem(ByVal lsit As Integer)
        On Error Resume Next
        ' The workers call this from their own thread. Invoke runs the same method on the UI
        ' thread and waits, so each removal finishes before the loop moves on to the next index.
        If Me.InvokeRequired Then
            Dim d As New RemoveItemCallback(AddressOf RemoveItem)
            Me.Invoke(d, New Object() {lsit})
        Else
            ' Only the player's list is changed here. The list box shows the change after the
            ' worker's completion enables tmrPlaylistUpdate.
            My.Forms.frmPlayer.cPlayList.Remove(lsit)
        End If
    End Sub

    ''' <summary>
    ''' Matches RemoveItem's signature so that Invoke can call it back with the index.
    ''' </summary>
    Private Delegate Sub RemoveItemCallback(ByVal index As Integer)
End Class
