''' <summary>
''' Shows video from the player form's cBassMod in a borderless, skinned window whose edges, corners
''' and buttons are separate controls placed by hand. frmVideo_Resize is the central layout routine:
''' Load, ResetSkin, the corner drag, the fullscreen toggle and ResizeTimer all end by calling it.
''' It keeps the window height tied to the native video aspect ratio and then passes the video
''' area's size to cBassMod.ResizeVideo. bIsResizing holds that layout back while a drag or mode
''' switch is in progress, and mFull chooses between the skinned window and a maximized, topmost
''' fullscreen. In fullscreen, tmrReHide and tmrMouse take turns hiding the bottom bar and cursor,
''' and bringing them back when the pointer moves or nears the bottom.
''' </summary>
Public Class frmVideo

#Region "fields"
    ''' <summary>
    ''' Path of the file this window shows; on closing, playback stops only if this path matches the
    ''' player's current file, compared without regard to case.
    ''' </summary>
    Public FileName As String

    ''' <summary>
    ''' Native video size, read from cBassMod at load; the layout scales from its width and height,
    ''' so the window's aspect ratio follows it.
    ''' </summary>
    Public iOrigSize As Size

#End Region

    ''' <summary>
    ''' While True, frmVideo_Resize returns at once, so corner drags and the fullscreen switch do
    ''' not lay out at every intermediate size; BottomRightCorner_MouseUp and ResizeTimer_Tick clear
    ''' it and lay out once.
    ''' </summary>
    Private bIsResizing As Boolean
    ''' <summary>
    ''' Drag anchor: the mouse position inside the grabbed title piece at the moment of the press,
    ''' in that control's coordinates.
    ''' </summary>
    Private mOPos As Point
    ''' <summary>
    ''' True in fullscreen; only pFull_MouseUp flips it, and the layout, the drag handlers and both
    ''' hide timers read it.
    ''' </summary>
    Private mFull As Boolean
    ''' <summary>
    ''' Last windowed client size the layout computed, restored when leaving fullscreen.
    ''' </summary>
    Private dSkinSize As Size

    ''' <summary>
    ''' Handles shortcuts only for the two key-message codes tested below. Every key, handled or
    ''' not, still goes to the base class, except Alt+F4, which ends the application.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        On Error Resume Next
        If msg.Msg = 256 Or msg.Msg = 260 Then
            Select Case keyData
                Case Keys.F1
                    HelpMenuHelper.ShowHelpTopic(Me, 0)
                ' Keys values combine by Or, so F1 with Shift is a separate case from plain F1.
                Case Keys.F1 Or Keys.Shift
                    HelpMenuHelper.ShowHelpTopic(Me, 1)
                Case Keys.O Or Keys.Control
                    ' The options form is shown owned by the player form, and only when it is not
                    ' already visible, so a repeated Ctrl+O does not call Show again.
                    If Not My.Forms.frmOptions.Visible Then
                        My.Forms.frmOptions.Show(My.Forms.frmPlayer)
                    End If
                Case Keys.F4 Or Keys.Alt
                    Application.Exit()
                    ' Exit Function returns the default False without calling the base class.
                    Exit Function
                Case Keys.F4 Or Keys.Control
                    Me.Close()
            End Select
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    ''' <summary>
    ''' Two WParam values of message 274 are dropped by returning before the base handler, so
    ''' Windows never acts on them; every other message passes through.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Select Case m.Msg
            Case 274
                Select Case m.WParam.ToInt32 ' Trapping the WM_SYSCOMMAND message
                    Case 61808
                        Exit Sub
                    Case 61760
                        Exit Sub
                End Select
        End Select
        MyBase.WndProc(m)
    End Sub

#Region "Form Events"

    ''' <summary>
    ''' Deactivate switches the title-row pieces to a second set of bitmaps (video indices 3 to 5,
    ''' playlist index 5) and gives the menu and close buttons images. Activated reverses this with
    ''' indices 0 to 2 and 1, and clears the button images.
    ''' </summary>
    Private Sub frmVideo_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        On Error Resume Next
        Me.TopLeftCorner.BackgroundImage = SkinManager.VideoBitmaps(3)
        Me.pTopSize1.BackgroundImage = SkinManager.PlaylistBitmaps(5)
        Me.TitleBar.BackgroundImage = SkinManager.VideoBitmaps(4)
        Me.TopEdgeGrip2.BackgroundImage = SkinManager.PlaylistBitmaps(5)
        Me.TopRightCorner.BackgroundImage = SkinManager.VideoBitmaps(5)
        Me.SystemMenuButton.Image = SkinManager.PlayerBitmaps(18)
        Me.CloseButton.Image = SkinManager.PlayerBitmaps(20)
    End Sub

    Private Sub frmVideo_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        On Error Resume Next
        Me.TopLeftCorner.BackgroundImage = SkinManager.VideoBitmaps(0)
        Me.pTopSize1.BackgroundImage = SkinManager.PlaylistBitmaps(1)
        Me.TitleBar.BackgroundImage = SkinManager.VideoBitmaps(1)
        Me.TopEdgeGrip2.BackgroundImage = SkinManager.PlaylistBitmaps(1)
        Me.TopRightCorner.BackgroundImage = SkinManager.VideoBitmaps(2)
        Me.SystemMenuButton.Image = Nothing
        Me.CloseButton.Image = Nothing
    End Sub

    ''' <summary>
    ''' The player stops and clears its display only when cBassMod is playing this window's file, so
    ''' closing this window does not stop a different file.
    ''' </summary>
    Private Sub FrmVideo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        With My.Forms.frmPlayer
            If StrComp(FileName, .cBassMod.GetFile, vbTextCompare) = 0 Then
                .cBassMod.StopPlay()
                .ClearDisplay()
            End If
        End With
        ' Without this, the cursor hidden by tmrReHide_Tick in fullscreen would stay hidden after
        ' the window closes; the flag pairs this Show with that earlier Hide.
        If bCursorHidden Then
            bCursorHidden = False
            System.Windows.Forms.Cursor.Show()
        End If
    End Sub

    Private Sub frmVideo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next
        bIsResizing = False
        ' iOrigSize must be set before the layout call below, because frmVideo_Resize divides by
        ' its width.
        iOrigSize = My.Forms.frmPlayer.cBassMod.VideoSize
        ' The skin layout is applied before the manual layout pass and the skin images after it;
        ' ResetSkin repeats this same order.
        SkinManager.ApplyFormLayout(Me)
        ' Calling the handler directly runs one layout now that iOrigSize is known.
        Me.frmVideo_Resize(Me, New System.EventArgs)
        SkinManager.ApplySkinToForm(Me)
    End Sub

    Private Sub frmVideo_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error Resume Next
        ' This also skips ResizeVideo, so the video keeps its old size until the drag or mode
        ' switch finishes.
        If bIsResizing Then Exit Sub
        ' While the form is hidden no controls move, but ResizeVideo below still runs.
        If Me.Visible Then
            If Not mFull Then
                ' The title bar is centred first because the top fillers take their sizes from its
                ' edges; for example, Width 400 and a title 100 wide give Left 150.
                Me.TitleBar.SetBounds(Me.Width \ 2 - Me.TitleBar.Width \ 2, 0, Me.TitleBar.Width, Me.TitleBar.Height)
                Me.pTopSize1.SetBounds(Me.pTopSize1.Left, 0, Me.TitleBar.Left - Me.TopLeftCorner.Width, Me.pTopSize1.Height)

                ' The right corner is placed before TopEdgeGrip2, whose width spans from the title
                ' bar's right edge to this corner's left edge.
                Me.TopRightCorner.SetBounds(Me.Width - Me.TopRightCorner.Width, 0, Me.TopRightCorner.Width, Me.TopRightCorner.Height)
                Me.TopEdgeGrip2.SetBounds(Me.TitleBar.Right, 0, Me.TopRightCorner.Left - Me.TitleBar.Right, Me.TopEdgeGrip2.Height)

                ' The bottom corners go first, since the bottom edge and both side edges take
                ' their extents from them.
                Me.BottomLeftCorner.SetBounds(0, Me.Height - Me.BottomLeftCorner.Height, Me.BottomLeftCorner.Width, Me.BottomLeftCorner.Height)
                Me.BottomRightCorner.SetBounds(Me.Width - Me.BottomRightCorner.Width, Me.Height - Me.BottomRightCorner.Height, Me.BottomRightCorner.Width, Me.BottomRightCorner.Height)
                Me.BottomEdge.SetBounds(Me.BottomLeftCorner.Width, Me.Height - Me.BottomEdge.Height, Me.BottomRightCorner.Left - Me.BottomLeftCorner.Width, Me.BottomEdge.Height)
                Me.pLeft.SetBounds(0, Me.TopLeftCorner.Height, Me.pLeft.Width, Me.BottomLeftCorner.Top - Me.TopLeftCorner.Height)
                Me.RightEdge.SetBounds(Me.Width - Me.RightEdge.Width, Me.TopRightCorner.Height, Me.RightEdge.Width, Me.BottomRightCorner.Top - Me.TopRightCorner.Height)
                Me.VideoWindow.SetBounds(6, 21, Me.Width - 12, Me.Height - (Me.TopLeftCorner.Height + Me.BottomLeftCorner.Height) - 1)
                ' VideoLayout entries come from the skin. Where an entry is subtracted from Width
                ' or Height, it is an offset back from the right or bottom edge, so that control
                ' follows that edge.
                Me.SystemMenuButton.SetBounds(SkinManager.VideoLayout(50), SkinManager.VideoLayout(51), SkinManager.VideoLayout(52), SkinManager.VideoLayout(53))
                Me.CloseButton.SetBounds(Me.Width - CInt(SkinManager.VideoLayout(54)), SkinManager.VideoLayout(55), SkinManager.VideoLayout(56), SkinManager.VideoLayout(57))
                Me.TitleLabel.SetBounds(SkinManager.VideoLayout(48), Me.Height - CInt(SkinManager.VideoLayout(49)), Me.Width - (CInt(SkinManager.VideoLayout(48)) + CInt(SkinManager.VideoLayout(58))), Me.TitleLabel.Font.Height)
                Me.pFull.SetBounds(SkinManager.VideoLayout(40), Me.Height - CInt(SkinManager.VideoLayout(41)), SkinManager.VideoLayout(42), SkinManager.VideoLayout(43))
                Me.ScreenButton.SetBounds(SkinManager.VideoLayout(44), Me.Height - CInt(SkinManager.VideoLayout(45)), SkinManager.VideoLayout(46), SkinManager.VideoLayout(47))

                ' The window height is derived from the width so the video keeps its native aspect
                ' ratio. For example, client width 652 with side edges of 6 and 6 and a native
                ' size of 320x240 gives iMult = 1 + (640 - 320) / 320 = 2, so the height is 480
                ' plus both corner heights.
                Dim dNew As Size
                Dim iMult As Single
                iMult = 1 + ((Me.ClientSize.Width - (Me.pLeft.Width + Me.RightEdge.Width) - Me.iOrigSize.Width) / Me.iOrigSize.Width)
                dNew.Width = Me.ClientSize.Width
                dNew.Height = CInt(iMult * Me.iOrigSize.Height + Me.TopLeftCorner.Height + Me.BottomLeftCorner.Height)
                ' Changing the height here raises Resize again. That pass lays out for the new
                ' height and computes the same size, so the re-entry ends there.
                Me.ClientSize = dNew
                ' Kept for pFull_MouseUp, which restores it when leaving fullscreen.
                dSkinSize = dNew

                ' The position is saved on every windowed layout pass as well as during title
                ' drags.
                My.Settings.VLocation = Me.Location
                My.Settings.Save()
            Else
                ' Fullscreen: the video spans the full width, keeps the aspect-derived height, and
                ' is centred vertically. The skin edges are hidden, so neither they nor the corners
                ' count. Example: width 1280 and native 320x240 give 4 * 240 = 960 high, and form
                ' height 1024 gives Top = 512 - 480 = 32.
                Me.VideoWindow.SetBounds(0, 0, Me.Width, Me.Height)
                Dim dNew As Size
                Dim iMult As Single
                iMult = 1 + ((Me.ClientSize.Width - Me.iOrigSize.Width) / Me.iOrigSize.Width)
                dNew.Width = Me.ClientSize.Width
                dNew.Height = CInt(iMult * Me.iOrigSize.Height)
                Me.VideoWindow.ClientSize = dNew
                Me.VideoWindow.Top = (Me.Height \ 2) - (Me.VideoWindow.ClientSize.Height \ 2)
            End If
        End If
        ' cBassMod gets the video area's client size on every pass that gets past the bIsResizing
        ' check: windowed, fullscreen or hidden.
        My.Forms.frmPlayer.cBassMod.ResizeVideo(VideoWindow.ClientSize)
    End Sub

    ''' <summary>
    ''' A press starts a resize only inside this corner's grip area, X 109 to 120 and Y 23 to 33,
    ''' since the bounds are exclusive; (115, 30) qualifies and (108, 30) does not.
    ''' </summary>
    Private Sub BottomRightCorner_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BottomRightCorner.MouseDown
        On Error Resume Next
        If Me.mFull Then Exit Sub
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If (e.X > 108) And (e.X < 121) And (e.Y > 22) And (e.Y < 34) Then
                Me.Cursor = System.Windows.Forms.Cursors.SizeNWSE
                bIsResizing = True
            Else
                Me.Cursor = System.Windows.Forms.Cursors.Default
                bIsResizing = False
            End If
        End If
    End Sub

    Private Sub BottomRightCorner_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BottomRightCorner.MouseEnter
        On Error Resume Next
        ' In fullscreen, pointing at the bottom bar stops tmrReHide so the bar stays shown, and
        ' leaving restarts it; BottomLeftCorner, BottomEdge and TitleLabel repeat this pair.
        If Me.mFull Then
            Me.tmrReHide.Enabled = False
        End If
    End Sub

    Private Sub BottomRightCorner_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BottomRightCorner.MouseLeave
        On Error Resume Next
        If Me.mFull Then
            Me.tmrReHide.Enabled = True
        End If
    End Sub

    Private Sub BottomRightCorner_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BottomRightCorner.MouseMove
        On Error Resume Next
        If Me.mFull Then Exit Sub
        ' With no drag in progress, only the cursor shape follows the grip area; during a drag,
        ' the form is sized from the cursor's screen position.
        If Not Me.bIsResizing Then
            If (e.X > 108) And (e.X < 121) And (e.Y > 22) And (e.Y < 34) Then
                Me.Cursor = System.Windows.Forms.Cursors.SizeNWSE
            Else
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End If
        Else
            ' Width is the cursor's screen X minus the form's Left, plus 5; for example, Left 100
            ' and cursor X 600 give 505. Layout is skipped meanwhile because bIsResizing is set.
            Me.Width = Cursor.Position.X - (Me.Left - 5)
            Me.Height = Cursor.Position.Y - (Me.Top - 5)
        End If
    End Sub

    Private Sub BottomRightCorner_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BottomRightCorner.MouseUp
        On Error Resume Next
        If Me.mFull Then Exit Sub
        ' The drag flag is cleared before the layout call, which would otherwise return at once;
        ' that pass also snaps the height to the aspect ratio.
        bIsResizing = False

        Me.frmVideo_Resize(Me, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' pTopSize1, TitleBar and TopEdgeGrip2 share this drag pattern: the press point is the anchor,
    ''' and each left-button move shifts the form by the pointer's distance from it. For example, a
    ''' press at (10, 5) and a move to (14, 7) move the form by (4, 2); the control moves with the
    ''' form, so the anchor stays valid.
    ''' </summary>
    Private Sub pTopSize1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTopSize1.MouseDown
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.mOPos = e.Location
        End If
    End Sub

    Private Sub pTopSize1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTopSize1.MouseMove
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Location = Me.Location + (e.Location - Me.mOPos)
            ' The location is saved to settings on every move event, not only on release.
            My.Settings.VLocation = Me.Location
            My.Settings.Save()
        End If
    End Sub

    Private Sub TitleBar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TitleBar.MouseDown
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.mOPos = e.Location
        End If
    End Sub

    Private Sub TitleBar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TitleBar.MouseMove
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Location = Me.Location + (e.Location - Me.mOPos)
            My.Settings.VLocation = Me.Location
            My.Settings.Save()
        End If
    End Sub

    Private Sub TopEdgeGrip2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TopEdgeGrip2.MouseDown
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.mOPos = e.Location
        End If
    End Sub

    Private Sub TopEdgeGrip2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TopEdgeGrip2.MouseMove
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Location = Me.Location + (e.Location - Me.mOPos)
            My.Settings.VLocation = Me.Location
            My.Settings.Save()
        End If
    End Sub
#End Region

#Region "ProcessClick Reset Skin"
    ''' <summary>
    ''' Public entry for reapplying the current skin: skin layout, then the manual positioning, then
    ''' the images, in the same order as Load.
    ''' </summary>
    Public Sub ResetSkin()
        On Error Resume Next
        SkinManager.ApplyFormLayout(Me)
        Me.frmVideo_Resize(Me, New System.EventArgs)
        SkinManager.ApplySkinToForm(Me)
    End Sub
#End Region

#Region "sysmenu"
    Private Sub SystemMenuButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SystemMenuButton.Click
    End Sub
    Private Sub SystemMenuButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SystemMenuButton.MouseDown
        ' The pressed image shows only while the left button is down, and MouseUp clears it;
        ' pFull, ScreenButton and CloseButton do the same with their own bitmaps.
        If e.Button = MouseButtons.Left Then
            Me.SystemMenuButton.Image = SkinManager.PlayerBitmaps(13)
        End If
    End Sub
    Private Sub SystemMenuButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles SystemMenuButton.MouseEnter
        On Error Resume Next
        ' Resetting to Default on MouseEnter clears a resize cursor left by the bottom-right grip
        ' when the pointer moves onto another piece; the other edge pieces do the same.
        If Me.Cursor <> System.Windows.Forms.Cursors.Default Then Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    Private Sub SystemMenuButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SystemMenuButton.MouseUp
        If e.Button = MouseButtons.Left Then
            Me.SystemMenuButton.Image = Nothing
        End If
    End Sub

#End Region

#Region "Full"
    Private Sub pFull_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pFull.MouseDown
        On Error Resume Next
        If e.Button = MouseButtons.Left Then
            Me.pFull.Image = SkinManager.VideoBitmaps(11)
        End If
    End Sub
    ''' <summary>
    ''' Toggles fullscreen when the left button is released.
    ''' </summary>
    Private Sub pFull_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pFull.MouseUp
        On Error Resume Next
        If e.Button = MouseButtons.Left Then
            Me.pFull.Image = Nothing
            Me.mFull = Not Me.mFull
            If Not mFull Then
                ' bIsResizing is set first so that the size changes below do not run the layout
                ' mid-switch; ResizeTimer_Tick clears it later and lays out once.
                Me.bIsResizing = True
                ' The client size goes to the native video size first, then the window is
                ' restored, then the saved windowed size is applied.
                Me.ClientSize = Me.iOrigSize
                Me.WindowState = FormWindowState.Normal
                Me.TopMost = False
                Me.ClientSize = Me.dSkinSize
                Me.TopLeftCorner.Visible = True
                Me.pTopSize1.Visible = True
                Me.TitleBar.Visible = True
                Me.TopEdgeGrip2.Visible = True
                Me.TopRightCorner.Visible = True
                Me.pLeft.Visible = True
                Me.RightEdge.Visible = True
                Me.SystemMenuButton.Visible = True
                Me.CloseButton.Visible = True
                Me.BottomLeftCorner.Visible = True
                Me.BottomEdge.Visible = True
                Me.BottomRightCorner.Visible = True
                Me.TitleLabel.Visible = True
                Me.pFull.Visible = True
                Me.ScreenButton.Visible = True
            Else
                ' Entering fullscreen does not set bIsResizing, so maximizing runs the layout at
                ' once, and it takes the fullscreen branch because mFull is already True.
                Me.WindowState = FormWindowState.Maximized
                Me.TopMost = True
                Me.TopLeftCorner.Visible = False
                Me.pTopSize1.Visible = False
                Me.TitleBar.Visible = False
                Me.TopEdgeGrip2.Visible = False
                Me.TopRightCorner.Visible = False
                Me.pLeft.Visible = False
                Me.RightEdge.Visible = False
                Me.SystemMenuButton.Visible = False
                Me.CloseButton.Visible = False
                ' Only the bottom bar stays shown, placed against the bottom of the maximized form
                ' at fixed offsets in place of the skin's VideoLayout values.
                Me.BottomLeftCorner.SetBounds(0, Me.Height - Me.BottomLeftCorner.Height, Me.BottomLeftCorner.Width, Me.BottomLeftCorner.Height)
                Me.BottomRightCorner.SetBounds(Me.Width - Me.BottomRightCorner.Width, Me.Height - Me.BottomRightCorner.Height, Me.BottomRightCorner.Width, Me.BottomRightCorner.Height)
                Me.BottomEdge.SetBounds(Me.BottomLeftCorner.Width, Me.Height - Me.BottomEdge.Height, Me.BottomRightCorner.Left - Me.BottomLeftCorner.Width, Me.BottomEdge.Height)
                Me.TitleLabel.SetBounds(65, Me.Height - 28, Me.Width - 88, Me.TitleLabel.Font.Height)
                Me.pFull.SetBounds(12, Me.Height - 26, 11, 11)
                Me.ScreenButton.SetBounds(28, Me.Height - 26, 11, 11)
                ' Starts the auto-hide cycle: when tmrReHide fires, it hides this bar and the
                ' cursor.
                Me.tmrReHide.Enabled = True
            End If
            ' In both directions, ResizeTimer runs one more layout after the switch has taken
            ' effect.
            Me.ResizeTimer.Enabled = True
        End If
    End Sub

#End Region

#Region "scr"
    Private Sub ScreenButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ScreenButton.MouseDown
        On Error Resume Next
        If e.Button = MouseButtons.Left Then
            Me.ScreenButton.Image = SkinManager.VideoBitmaps(12)
        End If
    End Sub
    Private Sub ScreenButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ScreenButton.MouseUp
        On Error Resume Next
        If e.Button = MouseButtons.Left Then
            Me.ScreenButton.Image = Nothing
            ' Saves a snapshot of the current frame as video.bmp in the folder given by
            ' DATools.Tools.MainDIR; every press uses the same file name.
            My.Forms.frmPlayer.cBassMod.TakeSnapshot(DATools.Tools.MainDIR("video.bmp"))
        End If
    End Sub
#End Region

#Region "Close"
    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        On Error Resume Next
        Me.Close()
    End Sub
    Private Sub CloseButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CloseButton.MouseDown
        On Error Resume Next
        If e.Button = MouseButtons.Left Then
            Me.CloseButton.Image = SkinManager.PlayerBitmaps(15)
        End If
    End Sub
    Private Sub CloseButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.MouseEnter
        On Error Resume Next
        If Me.Cursor <> System.Windows.Forms.Cursors.Default Then Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub CloseButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CloseButton.MouseUp
        On Error Resume Next
        If e.Button = MouseButtons.Left Then
            Me.CloseButton.Image = Nothing
        End If
    End Sub

#End Region

#Region "mouse leave/enter"
    Private Sub BottomLeftCorner_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BottomLeftCorner.MouseEnter
        On Error Resume Next
        If Me.Cursor <> System.Windows.Forms.Cursors.Default Then Me.Cursor = System.Windows.Forms.Cursors.Default
        If Me.mFull Then
            Me.tmrReHide.Enabled = False
        End If
    End Sub

    Private Sub BottomLeftCorner_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BottomLeftCorner.MouseLeave
        On Error Resume Next
        If Me.Cursor <> System.Windows.Forms.Cursors.Default Then Me.Cursor = System.Windows.Forms.Cursors.Default
        If Me.mFull Then
            Me.tmrReHide.Enabled = True
        End If
    End Sub

    Private Sub BottomEdge_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BottomEdge.MouseEnter
        On Error Resume Next
        If Me.Cursor <> System.Windows.Forms.Cursors.Default Then Me.Cursor = System.Windows.Forms.Cursors.Default
        If Me.mFull Then
            Me.tmrReHide.Enabled = False
        End If
    End Sub

    Private Sub BottomEdge_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BottomEdge.MouseLeave
        On Error Resume Next
        If Me.Cursor <> System.Windows.Forms.Cursors.Default Then Me.Cursor = System.Windows.Forms.Cursors.Default
        If Me.mFull Then
            Me.tmrReHide.Enabled = True
        End If
    End Sub

    Private Sub TitleLabel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TitleLabel.MouseEnter
        On Error Resume Next
        If Me.mFull Then
            Me.tmrReHide.Enabled = False
        End If
    End Sub
    Private Sub TitleLabel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TitleLabel.MouseLeave
        On Error Resume Next
        If Me.mFull Then
            Me.tmrReHide.Enabled = True
        End If
    End Sub

    Private Sub TopLeftCorner_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TopLeftCorner.MouseEnter
        On Error Resume Next
        If Me.Cursor <> System.Windows.Forms.Cursors.Default Then Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub pTopSize1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pTopSize1.MouseEnter
        On Error Resume Next
        If Me.Cursor <> System.Windows.Forms.Cursors.Default Then Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub TitleBar_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TitleBar.MouseEnter
        On Error Resume Next
        If Me.Cursor <> System.Windows.Forms.Cursors.Default Then Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub TopEdgeGrip2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TopEdgeGrip2.MouseEnter
        On Error Resume Next
        If Me.Cursor <> System.Windows.Forms.Cursors.Default Then Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub TopRightCorner_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TopRightCorner.MouseEnter
        On Error Resume Next
        If Me.Cursor <> System.Windows.Forms.Cursors.Default Then Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub RightEdge_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles RightEdge.MouseEnter
        On Error Resume Next
        If Me.Cursor <> System.Windows.Forms.Cursors.Default Then Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub pLeft_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pLeft.MouseEnter
        On Error Resume Next
        If Me.Cursor <> System.Windows.Forms.Cursors.Default Then Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

#End Region

#Region "mouse enter/down"
    ''' <summary>
    ''' Runs once per mode switch: it turns itself off, clears bIsResizing and runs the layout for
    ''' the new window state.
    ''' </summary>
    Private Sub ResizeTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResizeTimer.Tick
        On Error Resume Next
        ResizeTimer.Enabled = False
        bIsResizing = False
        Me.frmVideo_Resize(Me, New System.EventArgs)
    End Sub
    ''' <summary>
    ''' Last cursor position seen by the hide timers, in screen coordinates; a change from it means
    ''' the pointer has moved.
    ''' </summary>
    Private iXPos As Integer
    Private iYPos As Integer
    ''' <summary>
    ''' True while this form has hidden the cursor; it keeps Hide and Show one-to-one here and in
    ''' FormClosing.
    ''' </summary>
    Dim bCursorHidden As Boolean
    ''' <summary>
    ''' Polls the cursor while the bar is hidden in fullscreen. Any move in X or Y shows the cursor
    ''' and restarts tmrReHide, so everything hides again when that timer next fires.
    ''' </summary>
    Private Sub tmrMouse_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrMouse.Tick
        On Error Resume Next
        If Not Me.mFull Then Exit Sub
        Dim nPos As Point
        nPos = Cursor.Position
        If iXPos <> nPos.X Then
            iXPos = nPos.X
            If bCursorHidden Then
                Me.tmrReHide.Enabled = True
                bCursorHidden = False
                System.Windows.Forms.Cursor.Show()
            End If
        End If
        If iYPos <> nPos.Y Then
            iYPos = nPos.Y
            If bCursorHidden Then
                Me.tmrReHide.Enabled = True
                bCursorHidden = False
                System.Windows.Forms.Cursor.Show()
            End If
        End If
        ' Near the bottom, the bar comes back and polling stops. tmrReHide is stopped too, so the
        ' bar stays until the pointer leaves a bar piece and restarts it. The test compares the
        ' screen Y with the form height; for example, Height 1024 and a corner height of 30 show
        ' the bar for Y above 994.
        If Me.Height - nPos.Y < Me.BottomLeftCorner.Height Then
            Me.tmrReHide.Enabled = False
            Me.BottomLeftCorner.Visible = True
            Me.BottomEdge.Visible = True
            Me.BottomRightCorner.Visible = True
            Me.TitleLabel.Visible = True
            Me.pFull.Visible = True
            Me.ScreenButton.Visible = True
            Me.tmrMouse.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Runs once per start: it stops itself, records the cursor position as the baseline for
    ''' tmrMouse, hides the cursor if it is not already hidden, hides the bottom bar, and hands over
    ''' to tmrMouse polling.
    ''' </summary>
    Private Sub tmrReHide_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrReHide.Tick
        On Error Resume Next
        If Not Me.mFull Then Exit Sub
        Me.tmrReHide.Enabled = False
        Dim nPos As Point
        nPos = Cursor.Position
        If iXPos <> nPos.X Then
            iXPos = nPos.X
        End If
        If iYPos <> nPos.Y Then
            iYPos = nPos.Y
        End If
        If Not bCursorHidden Then
            bCursorHidden = True
            System.Windows.Forms.Cursor.Hide()
        End If
        Me.BottomLeftCorner.Visible = False
        Me.BottomEdge.Visible = False
        Me.BottomRightCorner.Visible = False
        Me.TitleLabel.Visible = False
        Me.pFull.Visible = False
        Me.ScreenButton.Visible = False
        Me.tmrMouse.Enabled = True
    End Sub
#End Region
End Class
