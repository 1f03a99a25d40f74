' Loads a skin, made of image files beside a skin text file and sections of key=value lines inside
' that file, into module-wide arrays, then applies those arrays to the player, playlist, equalizer
' and video windows. LoadSkinBitmaps fills the bitmap arrays. It then passes two sections through
' ReadSection and ReadSectionToTable into HashtableRegistry tables, and splits comma-separated
' table values into ColorValues and the four layout arrays. ApplySkinToForm and ApplyFormLayout
' only read those arrays, so they show the new skin only after LoadSkinBitmaps has run.
' StartSkinScan starts a FileScanner whose ScanCompleted handler reads a section of each file
' found and appends a SkinEntry to SkinEntries. Every routine uses On Error Resume Next, so a
' failing statement is skipped silently and earlier values stay in place.
Imports DAGraphix
Imports DATools

Module SkinManager

#Region "Colors"
    ''' <summary>
    ''' Each layout array holds the strings of one comma-separated table value. Entries are
    ''' converted with CType only when ApplyFormLayout uses them, so a non-numeric entry fails at
    ''' that use, not at load. Most controls take four entries, in the order x, y, width, height.
    ''' </summary>
    Public PlayerLayout As String()       'frmPlayer
    Public PlaylistLayout As String()     'frmPlaylist
    Public EqLayout As String()           'frmEQ
    Public VideoLayout As String()        'frmVideo
    ''' <summary>
    ''' These are upper bounds, so the arrays hold 23, 15, 5 and 13 bitmaps. LoadSkinBitmaps assigns
    ''' every slot. A slot whose file fails to load keeps its previous bitmap, or Nothing before the
    ''' first load.
    ''' </summary>
    Public PlayerBitmaps(22) As Bitmap
    Public PlaylistBitmaps(14) As Bitmap
    Public EqBitmaps(4) As Bitmap
    Public VideoBitmaps(12) As Bitmap
#End Region

#Region "Components"
    ''' <summary>
    ''' Color components as strings, read in groups of three as red, green and blue by
    ''' ApplySkinToForm. Entries 0-2 and 6-8 color the playlist, 9-14 the video title label, and
    ''' 15-17 the equalizer graph. Entries 3-5 are not read in this module.
    ''' </summary>
    Public ColorValues As String()       'Component Colors
    ''' <summary>
    ''' One entry per skin file found by a scan. It is only ever appended to here, and nothing in
    ''' this module clears it, so each completed scan adds its files again.
    ''' </summary>
    Public SkinEntries As New List(Of SkinEntry)
    ''' <summary>
    ''' Declared WithEvents, so FindSkins_ScanCompleted is attached to whichever scanner this field
    ''' currently holds. Assigning a new scanner moves the handler to that instance.
    ''' </summary>
    Private WithEvents FindSkins As FileScanner
#End Region

#Region "Subroutines"


    ''' <summary>
    ''' Starts a search for skin files under a folder resolved through Tools.MainDIR. Nothing is
    ''' added to SkinEntries here; the list is filled in FindSkins_ScanCompleted when the scanner
    ''' raises ScanCompleted. When the folder does not exist, no scanner is created and the handler
    ''' never runs for this call.
    ''' </summary>
    Public Sub StartSkinScan()
        On Error Resume Next

        Dim DirName As String = DATools.Tools.MainDIR(StringResources.GetString(-1397177423))

        If Tools.FileOrDirExists(DirName) Then
            ' A fresh scanner is created on every call and stored in the WithEvents field before
            ' ScanFolder runs, so this scan's completion event reaches the handler.
            FindSkins = New FileScanner
            FindSkins.ScanFolder(New System.IO.DirectoryInfo(DirName), StringResources.GetString(-1397177428), StringResources.GetString(-1397169781), True)
        End If
    End Sub

    ''' <summary>
    ''' Switches the program to the skin file sSkinfile. It reloads the shared arrays, asks the
    ''' windows to reset, and saves the choice. A path that does not exist changes nothing, not even
    ''' the saved setting.
    ''' </summary>
    Public Sub ApplySkin(sSkinfile As String)
        On Error Resume Next

        If Tools.FileOrDirExists(sSkinfile) = True Then
            LoadSkinBitmaps(sSkinfile)  ' Update the global arrays
            ' The arrays are refilled before any ResetSkin call, so a reset that reads them sees
            ' the new skin. The player window is always reset; the other three are reset only
            ' while visible, so a hidden window is not refreshed by this call.
            My.Forms.frmPlayer.ResetSkin()
            If My.Forms.frmPlaylist.Visible = True Then
                My.Forms.frmPlaylist.ResetSkin()
            End If
            If My.Forms.frmEQ.Visible = True Then
                My.Forms.frmEQ.ResetSkin()
            End If
            If My.Forms.frmVideo.Visible = True Then
                My.Forms.frmVideo.ResetSkin()
            End If
            ' The stored value is whatever Tools.MainDIR returns for the path, not necessarily the
            ' path as passed in. Save writes it so the choice outlives the session.
            My.Settings.SkinFile = Tools.MainDIR(sSkinfile)                ' Update the user settings to reflect the new skin.
            My.Settings.Save()
        End If
    End Sub

    ''' <summary>
    ''' Fills every bitmap array from image files beside sFile, each named by a string resource
    ''' appended to the folder path. It then reads two sections of sFile and splits their values
    ''' into ColorValues and the layout arrays. Because errors are resumed, a missing or unreadable
    ''' image leaves only that one slot unchanged and loading continues with the next. An incomplete
    ''' skin can therefore mix bitmaps from two skins.
    ''' </summary>
    Public Sub LoadSkinBitmaps(sFile As String)
        On Error Resume Next

        ' Tools.NoFile gives the part of sFile that each resource file name is joined to by plain
        ' concatenation. No separator is added here.
        Dim path As String = Tools.NoFile(sFile)

        ' Image.FromFile keeps the source file open for as long as the loaded image exists, so the
        ' skin's image files stay in use while these bitmaps are held.
        PlayerBitmaps(0) = Image.FromFile(path & StringResources.GetString(-1397177448))
        PlayerBitmaps(1) = Image.FromFile(path & StringResources.GetString(-1397177464))
        PlayerBitmaps(2) = Image.FromFile(path & StringResources.GetString(-1397177345))
        PlayerBitmaps(3) = Image.FromFile(path & StringResources.GetString(-1397177362))
        PlayerBitmaps(4) = Image.FromFile(path & StringResources.GetString(-1397177379))
        PlayerBitmaps(5) = Image.FromFile(path & StringResources.GetString(-1397177405))
        PlayerBitmaps(6) = Image.FromFile(path & StringResources.GetString(-1397177806))
        PlayerBitmaps(7) = Image.FromFile(path & StringResources.GetString(-1397177823))
        PlayerBitmaps(8) = Image.FromFile(path & StringResources.GetString(-1397177833))
        PlayerBitmaps(9) = Image.FromFile(path & StringResources.GetString(-1397177856))
        PlayerBitmaps(10) = Image.FromFile(path & StringResources.GetString(-1397177743))
        PlayerBitmaps(11) = Image.FromFile(path & StringResources.GetString(-1397177755))
        PlayerBitmaps(12) = Image.FromFile(path & StringResources.GetString(-1397177772))
        PlayerBitmaps(13) = Image.FromFile(path & StringResources.GetString(-1397177669))
        PlayerBitmaps(14) = Image.FromFile(path & StringResources.GetString(-1397177688))
        PlayerBitmaps(15) = Image.FromFile(path & StringResources.GetString(-1397177699))
        PlayerBitmaps(16) = Image.FromFile(path & StringResources.GetString(-1397177728))
        PlayerBitmaps(17) = Image.FromFile(path & StringResources.GetString(-1397177616))
        PlayerBitmaps(18) = Image.FromFile(path & StringResources.GetString(-1397177632))
        PlayerBitmaps(19) = Image.FromFile(path & StringResources.GetString(-1397177656))
        PlayerBitmaps(20) = Image.FromFile(path & StringResources.GetString(-1397178064))
        PlayerBitmaps(21) = Image.FromFile(path & StringResources.GetString(-1397178082))
        PlayerBitmaps(22) = Image.FromFile(path & StringResources.GetString(-1397178099))

        ' Slot numbers matter because ApplySkinToForm picks bitmaps by index. For example,
        ' PlaylistBitmaps(1) backs two playlist top pieces and two video frame pieces, and slots 4
        ' to 7 are not read there.
        PlaylistBitmaps(0) = Image.FromFile(path & StringResources.GetString(-1397177998))
        PlaylistBitmaps(1) = Image.FromFile(path & StringResources.GetString(-1397178016))
        PlaylistBitmaps(2) = Image.FromFile(path & StringResources.GetString(-1397178026))
        PlaylistBitmaps(3) = Image.FromFile(path & StringResources.GetString(-1397177925))
        PlaylistBitmaps(4) = Image.FromFile(path & StringResources.GetString(-1397177943))
        PlaylistBitmaps(5) = Image.FromFile(path & StringResources.GetString(-1397177961))
        PlaylistBitmaps(6) = Image.FromFile(path & StringResources.GetString(-1397177859))
        PlaylistBitmaps(7) = Image.FromFile(path & StringResources.GetString(-1397177894))
        PlaylistBitmaps(8) = Image.FromFile(path & StringResources.GetString(-1397177920))
        PlaylistBitmaps(9) = Image.FromFile(path & StringResources.GetString(-1397178315))
        PlaylistBitmaps(10) = Image.FromFile(path & StringResources.GetString(-1397178342))
        PlaylistBitmaps(11) = Image.FromFile(path & StringResources.GetString(-1397178355))
        PlaylistBitmaps(12) = Image.FromFile(path & StringResources.GetString(-1397178256))
        PlaylistBitmaps(13) = Image.FromFile(path & StringResources.GetString(-1397178277))
        PlaylistBitmaps(14) = Image.FromFile(path & StringResources.GetString(-1397178289))

        'EQ
        EqBitmaps(0) = Image.FromFile(path & StringResources.GetString(-1397178179))
        ' Of the five equalizer slots, ApplySkinToForm reads slot 0 for the enable button, slot 2
        ' for all eleven sliders and slot 4 for the window background. Slots 1 and 3 are loaded
        ' but not read there.
        EqBitmaps(1) = Image.FromFile(path & StringResources.GetString(-1397178195))
        EqBitmaps(2) = Image.FromFile(path & StringResources.GetString(-1397178224))       'Slider
        EqBitmaps(3) = Image.FromFile(path & StringResources.GetString(-1397178236))
        EqBitmaps(4) = Image.FromFile(path & StringResources.GetString(-1397178135))       'Window

        'Video
        VideoBitmaps(0) = Image.FromFile(path & StringResources.GetString(-1397178145))
        ' For the video window, ApplySkinToForm reads slots 0, 1, 2 and 6 to 10. The remaining
        ' slots are loaded but not read in this module.
        VideoBitmaps(1) = Image.FromFile(path & StringResources.GetString(-1397178162))
        VideoBitmaps(2) = Image.FromFile(path & StringResources.GetString(-1397176516))
        VideoBitmaps(3) = Image.FromFile(path & StringResources.GetString(-1397176541))
        VideoBitmaps(4) = Image.FromFile(path & StringResources.GetString(-1397176566))
        VideoBitmaps(5) = Image.FromFile(path & StringResources.GetString(-1397176464))
        VideoBitmaps(6) = Image.FromFile(path & StringResources.GetString(-1397176481))
        VideoBitmaps(7) = Image.FromFile(path & StringResources.GetString(-1397176499))
        VideoBitmaps(8) = Image.FromFile(path & StringResources.GetString(-1397176397))
        VideoBitmaps(9) = Image.FromFile(path & StringResources.GetString(-1397176409))
        VideoBitmaps(10) = Image.FromFile(path & StringResources.GetString(-1397176437))
        VideoBitmaps(11) = Image.FromFile(path & StringResources.GetString(-1397176321))
        VideoBitmaps(12) = Image.FromFile(path & StringResources.GetString(-1397176338))

        ' Each section is read into a table named by the same string as the section, replacing
        ' whatever an earlier skin left there, so the GetValue calls below see only this file's
        ' keys. If a value cannot be fetched or split, the error is resumed, that one assignment
        ' is skipped, and the array keeps its previous contents.
        ReadSectionToTable(sFile, StringResources.GetString(-1397176365), StringResources.GetString(-1397176365)) 'Read colors section (file, lookup, save to table)
        ReadSectionToTable(sFile, StringResources.GetString(-1397176376), StringResources.GetString(-1397176376)) 'Read coordinates section

        'Save coordinates
        ColorValues = HashtableRegistry.GetValue(StringResources.GetString(-1397176365), StringResources.GetString(-1397176774)).Split(","c)
        ' Each value is split on commas only. For example, a player value beginning "275,116,"
        ' makes PlayerLayout(0) "275" and PlayerLayout(1) "116", which ApplyFormLayout uses as the
        ' window width and height.
        PlayerLayout = HashtableRegistry.GetValue(StringResources.GetString(-1397176376), StringResources.GetString(-1397176779)).Split(","c)
        PlaylistLayout = HashtableRegistry.GetValue(StringResources.GetString(-1397176376), StringResources.GetString(-1397176800)).Split(","c)
        EqLayout = HashtableRegistry.GetValue(StringResources.GetString(-1397176376), StringResources.GetString(-1397176815)).Split(","c)
        VideoLayout = HashtableRegistry.GetValue(StringResources.GetString(-1397176376), StringResources.GetString(-1397176824)).Split(","c)
    End Sub

    ''' <summary>
    ''' Paints the current bitmaps and colors onto one window, choosing a branch by comparing the
    ''' form's Name with resource strings. A form that matches no branch only receives focus. Each
    ''' branch casts to its own form class, so a form whose name matches but whose type differs
    ''' raises an error on each line, resumed one statement at a time. Positions and sizes are not
    ''' touched here; ApplyFormLayout sets them.
    ''' </summary>
    Public Sub ApplySkinToForm(wndActive As Form)
        On Error Resume Next
        Dim wnd As Form = wndActive
        ' Focus is given before any painting, even for a form that no branch handles.
        wnd.Focus()

        Select Case wnd.Name
            Case StringResources.GetString(-1397163072)

                ' The window background is set first because the four SetPBBackgroundImage calls
                ' below pass wnd.BackgroundImage. Setting it later would hand them the previous
                ' skin's image.
                wnd.BackgroundImage = PlayerBitmaps(12)

                'Backframe
                Graphix.SetPBBackgroundImage(DirectCast(wndActive, frmPlayer).PBSpec, wnd.BackgroundImage)
                Graphix.SetPBBackgroundImage(DirectCast(wndActive, frmPlayer).TitleDisplay, wnd.BackgroundImage)
                Graphix.SetPBBackgroundImage(DirectCast(wndActive, frmPlayer).BitRateDisplay, wnd.BackgroundImage)
                Graphix.SetPBBackgroundImage(DirectCast(wndActive, frmPlayer).pSample, wnd.BackgroundImage)

                ' Volume and balance share slot 16 as their backing image, and the seek bar uses
                ' slot 17.
                DirectCast(wndActive, frmPlayer).VolumeBar.SetBackImage(PlayerBitmaps(16))
                DirectCast(wndActive, frmPlayer).BalanceBar.SetBackImage(PlayerBitmaps(16))
                DirectCast(wndActive, frmPlayer).SeekBar.SetBackImage(PlayerBitmaps(17))

                ' Each button gets its "on" image only when the matching setting or pause flag is
                ' true. When it is false, nothing is assigned, so the button keeps whatever image
                ' it already had.
                If My.Settings.EQWindow = True Then DirectCast(wndActive, frmPlayer).EqualizerButton.Image = PlayerBitmaps(8)
                If My.Settings.PLWindow = True Then DirectCast(wndActive, frmPlayer).PlaylistButton.Image = PlayerBitmaps(9)
                If My.Settings.MShuffle = True Then DirectCast(wndActive, frmPlayer).ShuffleButton.Image = PlayerBitmaps(10)
                If My.Settings.MLoop = True Then DirectCast(wndActive, frmPlayer).LoopButton.Image = PlayerBitmaps(11)
                If DirectCast(wndActive, frmPlayer).bPauseResume = True Then DirectCast(wndActive, frmPlayer).PauseButton.Image = PlayerBitmaps(4)

            Case StringResources.GetString(-1397162480)
                ' The list's back color comes from entries 6-8 and its text color from 0-2. For
                ' example, entries 6-8 of "0","0","0" give black. A component outside 0 to 255
                ' makes Color.FromArgb throw, and the resumed error leaves that color unchanged.
                DirectCast(wndActive, frmPlaylist).lstPlayList.BackColor = Color.FromArgb(CType(ColorValues(6), Integer), CType(ColorValues(7), Integer), CType(ColorValues(8), Integer))
                DirectCast(wndActive, frmPlaylist).lstPlayList.ForeColor = Color.FromArgb(CType(ColorValues(0), Integer), CType(ColorValues(1), Integer), CType(ColorValues(2), Integer))

                ' The frame panels get their images before the SetPBBackgroundImage calls further
                ' down, because those calls read the panels' BackgroundImage back. Reordering
                ' would pass the previous skin's images.
                DirectCast(wndActive, frmPlaylist).pTopLeft.BackgroundImage = PlaylistBitmaps(0)
                DirectCast(wndActive, frmPlaylist).pTopPart1.BackgroundImage = PlaylistBitmaps(1)
                DirectCast(wndActive, frmPlaylist).pTitle.BackgroundImage = PlaylistBitmaps(2)
                DirectCast(wndActive, frmPlaylist).pTopPart2.BackgroundImage = PlaylistBitmaps(1)
                DirectCast(wndActive, frmPlaylist).pTopRight.BackgroundImage = PlaylistBitmaps(3)
                DirectCast(wndActive, frmPlaylist).pLeftEdge.BackgroundImage = PlaylistBitmaps(8)
                DirectCast(wndActive, frmPlaylist).pRightEdge.BackgroundImage = PlaylistBitmaps(9)
                DirectCast(wndActive, frmPlaylist).pBottomLeft.BackgroundImage = PlaylistBitmaps(10)
                DirectCast(wndActive, frmPlaylist).pBottomPart.BackgroundImage = PlaylistBitmaps(11)
                DirectCast(wndActive, frmPlaylist).pBottomRight.BackgroundImage = PlaylistBitmaps(12)
                ' The slider takes two images: slot 13 through SetBackImage and slot 14 as its
                ' BackgroundImage.
                DirectCast(wndActive, frmPlaylist).tbSlider.SetBackImage(PlaylistBitmaps(13))
                DirectCast(wndActive, frmPlaylist).tbSlider.BackgroundImage = PlaylistBitmaps(14)

                ' Each call passes a small control, the image of the frame piece it sits over, and
                ' that piece itself. Minimize and close sit over the top-right piece; title text,
                ' time and list over the bottom-right piece; and add, remove and misc over the
                ' bottom-left piece.
                Graphix.SetPBBackgroundImage(DirectCast(wndActive, frmPlaylist).pMinimize, DirectCast(wndActive, frmPlaylist).pTopRight.BackgroundImage, DirectCast(wndActive, frmPlaylist).pTopRight)
                Graphix.SetPBBackgroundImage(DirectCast(wndActive, frmPlaylist).pClose, DirectCast(wndActive, frmPlaylist).pTopRight.BackgroundImage, DirectCast(wndActive, frmPlaylist).pTopRight)

                Graphix.SetPBBackgroundImage(DirectCast(wndActive, frmPlaylist).pTitleText, DirectCast(wndActive, frmPlaylist).pBottomRight.BackgroundImage, DirectCast(wndActive, frmPlaylist).pBottomRight)
                Graphix.SetPBBackgroundImage(DirectCast(wndActive, frmPlaylist).pTime, DirectCast(wndActive, frmPlaylist).pBottomRight.BackgroundImage, DirectCast(wndActive, frmPlaylist).pBottomRight)

                Graphix.SetPBBackgroundImage(DirectCast(wndActive, frmPlaylist).pAdd, DirectCast(wndActive, frmPlaylist).pBottomLeft.BackgroundImage, DirectCast(wndActive, frmPlaylist).pBottomLeft)
                Graphix.SetPBBackgroundImage(DirectCast(wndActive, frmPlaylist).pRemove, DirectCast(wndActive, frmPlaylist).pBottomLeft.BackgroundImage, DirectCast(wndActive, frmPlaylist).pBottomLeft)
                Graphix.SetPBBackgroundImage(DirectCast(wndActive, frmPlaylist).pMisc, DirectCast(wndActive, frmPlaylist).pBottomLeft.BackgroundImage, DirectCast(wndActive, frmPlaylist).pBottomLeft)

                Graphix.SetPBBackgroundImage(DirectCast(wndActive, frmPlaylist).pList, DirectCast(wndActive, frmPlaylist).pBottomRight.BackgroundImage, DirectCast(wndActive, frmPlaylist).pBottomRight)

            Case StringResources.GetString(-1397167350)

                ' As in the player branch, the window background is set before anything else; the
                ' equalizer uses slot 4.
                wnd.BackgroundImage = EqBitmaps(4)

                ' All eleven sliders share one backing image, slot 2. Their positions and thumb
                ' sizes come from EqLayout in ApplyFormLayout.
                DirectCast(wndActive, frmEQ).TbReverb.SetBackImage(EqBitmaps(2))
                DirectCast(wndActive, frmEQ).Tb80.SetBackImage(EqBitmaps(2))
                DirectCast(wndActive, frmEQ).Tb170.SetBackImage(EqBitmaps(2))
                DirectCast(wndActive, frmEQ).Tb310.SetBackImage(EqBitmaps(2))
                DirectCast(wndActive, frmEQ).Tb600.SetBackImage(EqBitmaps(2))
                DirectCast(wndActive, frmEQ).Tb1K.SetBackImage(EqBitmaps(2))
                DirectCast(wndActive, frmEQ).Tb3K.SetBackImage(EqBitmaps(2))
                DirectCast(wndActive, frmEQ).Tb6K.SetBackImage(EqBitmaps(2))
                DirectCast(wndActive, frmEQ).Tb12K.SetBackImage(EqBitmaps(2))
                DirectCast(wndActive, frmEQ).Tb14K.SetBackImage(EqBitmaps(2))
                DirectCast(wndActive, frmEQ).Tb16K.SetBackImage(EqBitmaps(2))

                ' As with the player toggles, nothing is assigned when the equalizer is disabled,
                ' so the button keeps its current image.
                If My.Settings.EQEnable = True Then DirectCast(wndActive, frmEQ).PEQEnable.Image = EqBitmaps(0)

                ' The graph draws the band values read from the player window's cBassMod object,
                ' in the color from entries 15-17. Reaching through My.Forms.frmPlayer creates the
                ' default player form if none exists yet.
                Graphix.DrawEQGraph(DirectCast(wndActive, frmEQ).PBGraph, My.Forms.frmPlayer.cBassMod.GetEQBands(), Color.FromArgb(CType(ColorValues(15), Integer), CType(ColorValues(16), Integer), CType(ColorValues(17), Integer)))

            Case StringResources.GetString(-1397177536)
                ' The title label's back color comes from entries 9-11 and its text color from
                ' 12-14.
                DirectCast(wndActive, frmVideo).TitleLabel.BackColor = Color.FromArgb(CType(ColorValues(9), Integer), CType(ColorValues(10), Integer), CType(ColorValues(11), Integer))
                DirectCast(wndActive, frmVideo).TitleLabel.ForeColor = Color.FromArgb(CType(ColorValues(12), Integer), CType(ColorValues(13), Integer), CType(ColorValues(14), Integer))

                DirectCast(wndActive, frmVideo).TopLeftCorner.BackgroundImage = VideoBitmaps(0)
                ' Two pieces of the video frame use PlaylistBitmaps(1), so the video window's look
                ' also depends on the playlist bitmaps.
                DirectCast(wndActive, frmVideo).pTopSize1.BackgroundImage = PlaylistBitmaps(1)

                DirectCast(wndActive, frmVideo).TitleBar.BackgroundImage = VideoBitmaps(1)
                DirectCast(wndActive, frmVideo).TopEdgeGrip2.BackgroundImage = PlaylistBitmaps(1)

                DirectCast(wndActive, frmVideo).TopRightCorner.BackgroundImage = VideoBitmaps(2)
                DirectCast(wndActive, frmVideo).pLeft.BackgroundImage = VideoBitmaps(6)
                DirectCast(wndActive, frmVideo).RightEdge.BackgroundImage = VideoBitmaps(7)
                DirectCast(wndActive, frmVideo).BottomLeftCorner.BackgroundImage = VideoBitmaps(8)
                DirectCast(wndActive, frmVideo).BottomEdge.BackgroundImage = VideoBitmaps(9)
                DirectCast(wndActive, frmVideo).BottomRightCorner.BackgroundImage = VideoBitmaps(10)

                ' As in the playlist branch, these calls read back the corner images set just
                ' above. The system menu button sits over the top-left corner, close over the
                ' top-right, and the two bottom buttons over the bottom-left corner.
                Graphix.SetPBBackgroundImage(DirectCast(wndActive, frmVideo).SystemMenuButton, DirectCast(wndActive, frmVideo).TopLeftCorner.BackgroundImage, DirectCast(wndActive, frmVideo).TopLeftCorner)
                Graphix.SetPBBackgroundImage(DirectCast(wndActive, frmVideo).CloseButton, DirectCast(wndActive, frmVideo).TopRightCorner.BackgroundImage, DirectCast(wndActive, frmVideo).TopRightCorner)
                Graphix.SetPBBackgroundImage(DirectCast(wndActive, frmVideo).pFull, DirectCast(wndActive, frmVideo).BottomLeftCorner.BackgroundImage, DirectCast(wndActive, frmVideo).BottomLeftCorner)
                Graphix.SetPBBackgroundImage(DirectCast(wndActive, frmVideo).ScreenButton, DirectCast(wndActive, frmVideo).BottomLeftCorner.BackgroundImage, DirectCast(wndActive, frmVideo).BottomLeftCorner)
        End Select

        wnd = Nothing
    End Sub

    ''' <summary>
    ''' Positions and sizes one window's controls from the layout array that matches its Name, using
    ''' the same resource names as ApplySkinToForm. Values are read strictly by index, so a skin
    ''' must supply every index its window uses. A short array makes each out-of-range read fail;
    ''' since errors are resumed, only those assignments are skipped and the later ones still run.
    ''' </summary>
    Public Sub ApplyFormLayout(wndActive As Form)
        On Error Resume Next

        Dim wnd As Form = wndActive

        Select Case wndActive.Name
            Case StringResources.GetString(-1397163072)
                ' Player entries 0-1 give the window size. After that, each control takes four
                ' entries (x, y, width, height), starting at entry 2. For example, TimeDisplay
                ' uses 2-5: "12","26","63","13" puts it at (12,26), 63 wide and 13 high.
                wnd.Size = New System.Drawing.Size(CType(PlayerLayout(0), Integer), CType(PlayerLayout(1), Integer))

                DirectCast(wndActive, frmPlayer).TimeDisplay.Location = New Point(CType(PlayerLayout(2), Integer), CType(PlayerLayout(3), Integer))
                DirectCast(wndActive, frmPlayer).TimeDisplay.Size = New System.Drawing.Size(CType(PlayerLayout(4), Integer), CType(PlayerLayout(5), Integer))
                DirectCast(wndActive, frmPlayer).TitleDisplay.Location = New Point(CType(PlayerLayout(6), Integer), CType(PlayerLayout(7), Integer))
                DirectCast(wndActive, frmPlayer).TitleDisplay.Size = New System.Drawing.Size(CType(PlayerLayout(8), Integer), CType(PlayerLayout(9), Integer))
                DirectCast(wndActive, frmPlayer).BitRateDisplay.Location = New Point(CType(PlayerLayout(10), Integer), CType(PlayerLayout(11), Integer))
                DirectCast(wndActive, frmPlayer).BitRateDisplay.Size = New System.Drawing.Size(CType(PlayerLayout(12), Integer), CType(PlayerLayout(13), Integer))
                DirectCast(wndActive, frmPlayer).pSample.Location = New Point(CType(PlayerLayout(14), Integer), CType(PlayerLayout(15), Integer))
                DirectCast(wndActive, frmPlayer).pSample.Size = New System.Drawing.Size(CType(PlayerLayout(16), Integer), CType(PlayerLayout(17), Integer))
                DirectCast(wndActive, frmPlayer).PBSpec.Location = New Point(CType(PlayerLayout(18), Integer), CType(PlayerLayout(19), Integer))
                DirectCast(wndActive, frmPlayer).PBSpec.Size = New System.Drawing.Size(CType(PlayerLayout(20), Integer), CType(PlayerLayout(21), Integer))
                ' Sliders take six entries: the usual four plus thumb width and height. So
                ' VolumeBar uses 22-27 and BalanceBar starts at 28. Inserting a control would
                ' shift every later index. The player array needs 104 entries, 0 to 103.
                DirectCast(wndActive, frmPlayer).VolumeBar.Location = New Point(CType(PlayerLayout(22), Integer), CType(PlayerLayout(23), Integer))
                DirectCast(wndActive, frmPlayer).VolumeBar.Size = New System.Drawing.Size(CType(PlayerLayout(24), Integer), CType(PlayerLayout(25), Integer))
                DirectCast(wndActive, frmPlayer).VolumeBar.SetThumbSize(New System.Drawing.Size(CType(PlayerLayout(26), Integer), CType(PlayerLayout(27), Integer)))
                DirectCast(wndActive, frmPlayer).BalanceBar.Location = New Point(CType(PlayerLayout(28), Integer), CType(PlayerLayout(29), Integer))
                DirectCast(wndActive, frmPlayer).BalanceBar.Size = New System.Drawing.Size(CType(PlayerLayout(30), Integer), CType(PlayerLayout(31), Integer))
                DirectCast(wndActive, frmPlayer).BalanceBar.SetThumbSize(New System.Drawing.Size(CType(PlayerLayout(32), Integer), CType(PlayerLayout(33), Integer)))
                DirectCast(wndActive, frmPlayer).SeekBar.Location = New Point(CType(PlayerLayout(34), Integer), CType(PlayerLayout(35), Integer))
                DirectCast(wndActive, frmPlayer).SeekBar.Size = New System.Drawing.Size(CType(PlayerLayout(36), Integer), CType(PlayerLayout(37), Integer))
                DirectCast(wndActive, frmPlayer).SeekBar.SetThumbSize(New System.Drawing.Size(CType(PlayerLayout(38), Integer), CType(PlayerLayout(39), Integer)))
                DirectCast(wndActive, frmPlayer).EqualizerButton.Location = New Point(CType(PlayerLayout(40), Integer), CType(PlayerLayout(41), Integer))
                DirectCast(wndActive, frmPlayer).EqualizerButton.Size = New System.Drawing.Size(CType(PlayerLayout(42), Integer), CType(PlayerLayout(43), Integer))
                DirectCast(wndActive, frmPlayer).PlaylistButton.Location = New Point(CType(PlayerLayout(44), Integer), CType(PlayerLayout(45), Integer))
                DirectCast(wndActive, frmPlayer).PlaylistButton.Size = New System.Drawing.Size(CType(PlayerLayout(46), Integer), CType(PlayerLayout(47), Integer))
                DirectCast(wndActive, frmPlayer).pPrev.Location = New Point(CType(PlayerLayout(48), Integer), CType(PlayerLayout(49), Integer))
                DirectCast(wndActive, frmPlayer).pPrev.Size = New System.Drawing.Size(CType(PlayerLayout(50), Integer), CType(PlayerLayout(51), Integer))
                DirectCast(wndActive, frmPlayer).pPlay.Location = New Point(CType(PlayerLayout(52), Integer), CType(PlayerLayout(53), Integer))
                DirectCast(wndActive, frmPlayer).pPlay.Size = New System.Drawing.Size(CType(PlayerLayout(54), Integer), CType(PlayerLayout(55), Integer))
                DirectCast(wndActive, frmPlayer).PauseButton.Location = New Point(CType(PlayerLayout(56), Integer), CType(PlayerLayout(57), Integer))
                DirectCast(wndActive, frmPlayer).PauseButton.Size = New System.Drawing.Size(CType(PlayerLayout(58), Integer), CType(PlayerLayout(59), Integer))
                DirectCast(wndActive, frmPlayer).StopButton.Location = New Point(CType(PlayerLayout(60), Integer), CType(PlayerLayout(61), Integer))
                DirectCast(wndActive, frmPlayer).StopButton.Size = New System.Drawing.Size(CType(PlayerLayout(62), Integer), CType(PlayerLayout(63), Integer))
                DirectCast(wndActive, frmPlayer).pNext.Location = New Point(CType(PlayerLayout(64), Integer), CType(PlayerLayout(65), Integer))
                DirectCast(wndActive, frmPlayer).pNext.Size = New System.Drawing.Size(CType(PlayerLayout(66), Integer), CType(PlayerLayout(67), Integer))
                DirectCast(wndActive, frmPlayer).EjectButton.Location = New Point(CType(PlayerLayout(68), Integer), CType(PlayerLayout(69), Integer))
                DirectCast(wndActive, frmPlayer).EjectButton.Size = New System.Drawing.Size(CType(PlayerLayout(70), Integer), CType(PlayerLayout(71), Integer))
                DirectCast(wndActive, frmPlayer).ShuffleButton.Location = New Point(CType(PlayerLayout(72), Integer), CType(PlayerLayout(73), Integer))
                DirectCast(wndActive, frmPlayer).ShuffleButton.Size = New System.Drawing.Size(CType(PlayerLayout(74), Integer), CType(PlayerLayout(75), Integer))
                DirectCast(wndActive, frmPlayer).LoopButton.Location = New Point(CType(PlayerLayout(76), Integer), CType(PlayerLayout(77), Integer))
                DirectCast(wndActive, frmPlayer).LoopButton.Size = New System.Drawing.Size(CType(PlayerLayout(78), Integer), CType(PlayerLayout(79), Integer))
                DirectCast(wndActive, frmPlayer).SystemButton.Location = New Point(CType(PlayerLayout(80), Integer), CType(PlayerLayout(81), Integer))
                DirectCast(wndActive, frmPlayer).SystemButton.Size = New System.Drawing.Size(CType(PlayerLayout(82), Integer), CType(PlayerLayout(83), Integer))
                DirectCast(wndActive, frmPlayer).MinimizeButton.Location = New Point(CType(PlayerLayout(84), Integer), CType(PlayerLayout(85), Integer))
                DirectCast(wndActive, frmPlayer).MinimizeButton.Size = New System.Drawing.Size(CType(PlayerLayout(86), Integer), CType(PlayerLayout(87), Integer))
                DirectCast(wndActive, frmPlayer).CloseButton.Location = New Point(CType(PlayerLayout(88), Integer), CType(PlayerLayout(89), Integer))
                DirectCast(wndActive, frmPlayer).CloseButton.Size = New System.Drawing.Size(CType(PlayerLayout(90), Integer), CType(PlayerLayout(91), Integer))
                DirectCast(wndActive, frmPlayer).pMono.Location = New Point(CType(PlayerLayout(92), Integer), CType(PlayerLayout(93), Integer))
                DirectCast(wndActive, frmPlayer).pMono.Size = New System.Drawing.Size(CType(PlayerLayout(94), Integer), CType(PlayerLayout(95), Integer))
                DirectCast(wndActive, frmPlayer).TitlePanel.Location = New Point(CType(PlayerLayout(96), Integer), CType(PlayerLayout(97), Integer))
                DirectCast(wndActive, frmPlayer).TitlePanel.Size = New System.Drawing.Size(CType(PlayerLayout(98), Integer), CType(PlayerLayout(99), Integer))
                DirectCast(wndActive, frmPlayer).StereoIndicator.Location = New Point(CType(PlayerLayout(100), Integer), CType(PlayerLayout(101), Integer))
                DirectCast(wndActive, frmPlayer).StereoIndicator.Size = New System.Drawing.Size(CType(PlayerLayout(102), Integer), CType(PlayerLayout(103), Integer))

            Case StringResources.GetString(-1397162480)

                ' The playlist window's size is not set from the skin; it keeps its current size,
                ' and several controls below are placed relative to it. Entries 0-39 place the
                ' frame pieces with absolute coordinates, four per piece.
                DirectCast(wndActive, frmPlaylist).pTopLeft.Location = New Point(CType(PlaylistLayout(0), Integer), CType(PlaylistLayout(1), Integer))
                DirectCast(wndActive, frmPlaylist).pTopLeft.Size = New System.Drawing.Size(CType(PlaylistLayout(2), Integer), CType(PlaylistLayout(3), Integer))
                DirectCast(wndActive, frmPlaylist).pTopPart1.Location = New Point(CType(PlaylistLayout(4), Integer), CType(PlaylistLayout(5), Integer))
                DirectCast(wndActive, frmPlaylist).pTopPart1.Size = New System.Drawing.Size(CType(PlaylistLayout(6), Integer), CType(PlaylistLayout(7), Integer))
                DirectCast(wndActive, frmPlaylist).pTitle.Location = New Point(CType(PlaylistLayout(8), Integer), CType(PlaylistLayout(9), Integer))
                DirectCast(wndActive, frmPlaylist).pTitle.Size = New System.Drawing.Size(CType(PlaylistLayout(10), Integer), CType(PlaylistLayout(11), Integer))
                DirectCast(wndActive, frmPlaylist).pTopPart2.Location = New Point(CType(PlaylistLayout(12), Integer), CType(PlaylistLayout(13), Integer))
                DirectCast(wndActive, frmPlaylist).pTopPart2.Size = New System.Drawing.Size(CType(PlaylistLayout(14), Integer), CType(PlaylistLayout(15), Integer))
                DirectCast(wndActive, frmPlaylist).pTopRight.Location = New Point(CType(PlaylistLayout(16), Integer), CType(PlaylistLayout(17), Integer))
                DirectCast(wndActive, frmPlaylist).pTopRight.Size = New System.Drawing.Size(CType(PlaylistLayout(18), Integer), CType(PlaylistLayout(19), Integer))
                DirectCast(wndActive, frmPlaylist).pLeftEdge.Location = New Point(CType(PlaylistLayout(20), Integer), CType(PlaylistLayout(21), Integer))
                DirectCast(wndActive, frmPlaylist).pLeftEdge.Size = New System.Drawing.Size(CType(PlaylistLayout(22), Integer), CType(PlaylistLayout(23), Integer))
                DirectCast(wndActive, frmPlaylist).pRightEdge.Location = New Point(CType(PlaylistLayout(24), Integer), CType(PlaylistLayout(25), Integer))
                DirectCast(wndActive, frmPlaylist).pRightEdge.Size = New System.Drawing.Size(CType(PlaylistLayout(26), Integer), CType(PlaylistLayout(27), Integer))
                DirectCast(wndActive, frmPlaylist).pBottomLeft.Location = New Point(CType(PlaylistLayout(28), Integer), CType(PlaylistLayout(29), Integer))
                DirectCast(wndActive, frmPlaylist).pBottomLeft.Size = New System.Drawing.Size(CType(PlaylistLayout(30), Integer), CType(PlaylistLayout(31), Integer))
                DirectCast(wndActive, frmPlaylist).pBottomPart.Location = New Point(CType(PlaylistLayout(32), Integer), CType(PlaylistLayout(33), Integer))
                DirectCast(wndActive, frmPlaylist).pBottomPart.Size = New System.Drawing.Size(CType(PlaylistLayout(34), Integer), CType(PlaylistLayout(35), Integer))
                DirectCast(wndActive, frmPlaylist).pBottomRight.Location = New Point(CType(PlaylistLayout(36), Integer), CType(PlaylistLayout(37), Integer))
                DirectCast(wndActive, frmPlaylist).pBottomRight.Size = New System.Drawing.Size(CType(PlaylistLayout(38), Integer), CType(PlaylistLayout(39), Integer))
                ' From here, some coordinates count back from the right or bottom edge: x =
                ' wnd.Width - entry. For example, with the window 275 wide and entry 40 equal to
                ' 15, the slider's left edge sits at 260, so the slider follows the right edge at
                ' any width.
                DirectCast(wndActive, frmPlaylist).tbSlider.Location = New Point(wnd.Width - CType(PlaylistLayout(40), Integer), CType(PlaylistLayout(41), Integer))
                DirectCast(wndActive, frmPlaylist).tbSlider.Size = New System.Drawing.Size(CType(PlaylistLayout(42), Integer), CType(PlaylistLayout(43), Integer))
                DirectCast(wndActive, frmPlaylist).tbSlider.SetThumbSize(New System.Drawing.Size(CType(PlaylistLayout(44), Integer), CType(PlaylistLayout(45), Integer)))
                DirectCast(wndActive, frmPlaylist).pMinimize.Location = New Point(wnd.Width - CType(PlaylistLayout(46), Integer), CType(PlaylistLayout(47), Integer))
                DirectCast(wndActive, frmPlaylist).pMinimize.Size = New System.Drawing.Size(CType(PlaylistLayout(48), Integer), CType(PlaylistLayout(49), Integer))
                DirectCast(wndActive, frmPlaylist).pClose.Location = New Point(wnd.Width - CType(PlaylistLayout(50), Integer), CType(PlaylistLayout(51), Integer))
                DirectCast(wndActive, frmPlaylist).pClose.Size = New System.Drawing.Size(CType(PlaylistLayout(52), Integer), CType(PlaylistLayout(53), Integer))
                ' The bottom-left buttons keep an absolute x but count y up from the bottom. For
                ' example, with height 232 and entry 55 equal to 29, pAdd sits at y 203. This
                ' array needs 78 entries, 0 to 77.
                DirectCast(wndActive, frmPlaylist).pAdd.Location = New Point(CType(PlaylistLayout(54), Integer), wnd.Height - CType(PlaylistLayout(55), Integer))
                DirectCast(wndActive, frmPlaylist).pAdd.Size = New System.Drawing.Size(CType(PlaylistLayout(56), Integer), CType(PlaylistLayout(57), Integer))
                DirectCast(wndActive, frmPlaylist).pRemove.Location = New Point(CType(PlaylistLayout(58), Integer), wnd.Height - CType(PlaylistLayout(59), Integer))
                DirectCast(wndActive, frmPlaylist).pRemove.Size = New System.Drawing.Size(CType(PlaylistLayout(60), Integer), CType(PlaylistLayout(61), Integer))
                DirectCast(wndActive, frmPlaylist).pMisc.Location = New Point(CType(PlaylistLayout(62), Integer), wnd.Height - CType(PlaylistLayout(63), Integer))
                DirectCast(wndActive, frmPlaylist).pMisc.Size = New System.Drawing.Size(CType(PlaylistLayout(64), Integer), CType(PlaylistLayout(65), Integer))
                ' pList, pTitleText and pTime are anchored to the bottom-right corner, with both
                ' coordinates measured back from the window's width and height.
                DirectCast(wndActive, frmPlaylist).pList.Location = New Point(wnd.Width - CType(PlaylistLayout(66), Integer), wnd.Height - CType(PlaylistLayout(67), Integer))
                DirectCast(wndActive, frmPlaylist).pList.Size = New System.Drawing.Size(CType(PlaylistLayout(68), Integer), CType(PlaylistLayout(69), Integer))
                DirectCast(wndActive, frmPlaylist).pTitleText.Location = New Point(wnd.Width - CType(PlaylistLayout(70), Integer), wnd.Height - CType(PlaylistLayout(71), Integer))
                DirectCast(wndActive, frmPlaylist).pTitleText.Size = New System.Drawing.Size(CType(PlaylistLayout(72), Integer), CType(PlaylistLayout(73), Integer))
                DirectCast(wndActive, frmPlaylist).pTime.Location = New Point(wnd.Width - CType(PlaylistLayout(74), Integer), wnd.Height - CType(PlaylistLayout(75), Integer))
                DirectCast(wndActive, frmPlaylist).pTime.Size = New System.Drawing.Size(CType(PlaylistLayout(76), Integer), CType(PlaylistLayout(77), Integer))

            Case StringResources.GetString(-1397167350)

                ' The equalizer sets its own size first from entries 0-1. All later entries are
                ' absolute coordinates, so none depend on that size.
                wnd.Size = New System.Drawing.Size(CType(EqLayout(0), Integer), CType(EqLayout(1), Integer))

                DirectCast(wndActive, frmEQ).PEQEnable.Location = New Point(CType(EqLayout(2), Integer), CType(EqLayout(3), Integer))
                DirectCast(wndActive, frmEQ).PEQEnable.Size = New System.Drawing.Size(CType(EqLayout(4), Integer), CType(EqLayout(5), Integer))

                DirectCast(wndActive, frmEQ).PPresets.Location = New Point(CType(EqLayout(6), Integer), CType(EqLayout(7), Integer))
                DirectCast(wndActive, frmEQ).PPresets.Size = New System.Drawing.Size(CType(EqLayout(8), Integer), CType(EqLayout(9), Integer))

                ' Each slider uses six entries, as on the player. The eleven sliders run from
                ' entry 10 to 75, and the array needs 88 entries, 0 to 87.
                DirectCast(wndActive, frmEQ).TbReverb.Location = New Point(CType(EqLayout(10), Integer), CType(EqLayout(11), Integer))
                DirectCast(wndActive, frmEQ).TbReverb.Size = New System.Drawing.Size(CType(EqLayout(12), Integer), CType(EqLayout(13), Integer))
                DirectCast(wndActive, frmEQ).TbReverb.SetThumbSize(New System.Drawing.Size(CType(EqLayout(14), Integer), CType(EqLayout(15), Integer)))

                DirectCast(wndActive, frmEQ).Tb80.Location = New Point(CType(EqLayout(16), Integer), CType(EqLayout(17), Integer))
                DirectCast(wndActive, frmEQ).Tb80.Size = New System.Drawing.Size(CType(EqLayout(18), Integer), CType(EqLayout(19), Integer))
                DirectCast(wndActive, frmEQ).Tb80.SetThumbSize(New System.Drawing.Size(CType(EqLayout(20), Integer), CType(EqLayout(21), Integer)))

                DirectCast(wndActive, frmEQ).Tb170.Location = New Point(CType(EqLayout(22), Integer), CType(EqLayout(23), Integer))
                DirectCast(wndActive, frmEQ).Tb170.Size = New System.Drawing.Size(CType(EqLayout(24), Integer), CType(EqLayout(25), Integer))
                DirectCast(wndActive, frmEQ).Tb170.SetThumbSize(New System.Drawing.Size(CType(EqLayout(26), Integer), CType(EqLayout(27), Integer)))

                DirectCast(wndActive, frmEQ).Tb310.Location = New Point(CType(EqLayout(28), Integer), CType(EqLayout(29), Integer))
                DirectCast(wndActive, frmEQ).Tb310.Size = New System.Drawing.Size(CType(EqLayout(30), Integer), CType(EqLayout(31), Integer))
                DirectCast(wndActive, frmEQ).Tb310.SetThumbSize(New System.Drawing.Size(CType(EqLayout(32), Integer), CType(EqLayout(33), Integer)))

                DirectCast(wndActive, frmEQ).Tb600.Location = New Point(CType(EqLayout(34), Integer), CType(EqLayout(35), Integer))
                DirectCast(wndActive, frmEQ).Tb600.Size = New System.Drawing.Size(CType(EqLayout(36), Integer), CType(EqLayout(37), Integer))
                DirectCast(wndActive, frmEQ).Tb600.SetThumbSize(New System.Drawing.Size(CType(EqLayout(38), Integer), CType(EqLayout(39), Integer)))

                DirectCast(wndActive, frmEQ).Tb1K.Location = New Point(CType(EqLayout(40), Integer), CType(EqLayout(41), Integer))
                DirectCast(wndActive, frmEQ).Tb1K.Size = New System.Drawing.Size(CType(EqLayout(42), Integer), CType(EqLayout(43), Integer))
                DirectCast(wndActive, frmEQ).Tb1K.SetThumbSize(New System.Drawing.Size(CType(EqLayout(44), Integer), CType(EqLayout(45), Integer)))

                DirectCast(wndActive, frmEQ).Tb3K.Location = New Point(CType(EqLayout(46), Integer), CType(EqLayout(47), Integer))
                DirectCast(wndActive, frmEQ).Tb3K.Size = New System.Drawing.Size(CType(EqLayout(48), Integer), CType(EqLayout(49), Integer))
                DirectCast(wndActive, frmEQ).Tb3K.SetThumbSize(New System.Drawing.Size(CType(EqLayout(50), Integer), CType(EqLayout(51), Integer)))

                DirectCast(wndActive, frmEQ).Tb6K.Location = New Point(CType(EqLayout(52), Integer), CType(EqLayout(53), Integer))
                DirectCast(wndActive, frmEQ).Tb6K.Size = New System.Drawing.Size(CType(EqLayout(54), Integer), CType(EqLayout(55), Integer))
                DirectCast(wndActive, frmEQ).Tb6K.SetThumbSize(New System.Drawing.Size(CType(EqLayout(56), Integer), CType(EqLayout(57), Integer)))

                DirectCast(wndActive, frmEQ).Tb12K.Location = New Point(CType(EqLayout(58), Integer), CType(EqLayout(59), Integer))
                DirectCast(wndActive, frmEQ).Tb12K.Size = New System.Drawing.Size(CType(EqLayout(60), Integer), CType(EqLayout(61), Integer))
                DirectCast(wndActive, frmEQ).Tb12K.SetThumbSize(New System.Drawing.Size(CType(EqLayout(62), Integer), CType(EqLayout(63), Integer)))

                DirectCast(wndActive, frmEQ).Tb14K.Location = New Point(CType(EqLayout(64), Integer), CType(EqLayout(65), Integer))
                DirectCast(wndActive, frmEQ).Tb14K.Size = New System.Drawing.Size(CType(EqLayout(66), Integer), CType(EqLayout(67), Integer))
                DirectCast(wndActive, frmEQ).Tb14K.SetThumbSize(New System.Drawing.Size(CType(EqLayout(68), Integer), CType(EqLayout(69), Integer)))

                DirectCast(wndActive, frmEQ).Tb16K.Location = New Point(CType(EqLayout(70), Integer), CType(EqLayout(71), Integer))
                DirectCast(wndActive, frmEQ).Tb16K.Size = New System.Drawing.Size(CType(EqLayout(72), Integer), CType(EqLayout(73), Integer))
                DirectCast(wndActive, frmEQ).Tb16K.SetThumbSize(New System.Drawing.Size(CType(EqLayout(74), Integer), CType(EqLayout(75), Integer)))

                DirectCast(wndActive, frmEQ).PClose.Location = New Point(CType(EqLayout(76), Integer), CType(EqLayout(77), Integer))
                DirectCast(wndActive, frmEQ).PClose.Size = New System.Drawing.Size(CType(EqLayout(78), Integer), CType(EqLayout(79), Integer))

                DirectCast(wndActive, frmEQ).PnlTitle.Location = New Point(CType(EqLayout(80), Integer), CType(EqLayout(81), Integer))
                DirectCast(wndActive, frmEQ).PnlTitle.Size = New System.Drawing.Size(CType(EqLayout(82), Integer), CType(EqLayout(83), Integer))

                'Graph
                DirectCast(wndActive, frmEQ).PBGraph.Location = New Point(CType(EqLayout(84), Integer), CType(EqLayout(85), Integer))
                DirectCast(wndActive, frmEQ).PBGraph.Size = New System.Drawing.Size(CType(EqLayout(86), Integer), CType(EqLayout(87), Integer))

            Case StringResources.GetString(-1397177536)

                ' The video window's size is not set here. Entries 0-39 place the frame pieces
                ' absolutely, and the buttons and label further down count from the bottom or
                ' right using the current size.
                DirectCast(wndActive, frmVideo).TopLeftCorner.Location = New Point(CType(VideoLayout(0), Integer), CType(VideoLayout(1), Integer))
                DirectCast(wndActive, frmVideo).TopLeftCorner.Size = New System.Drawing.Size(CType(VideoLayout(2), Integer), CType(VideoLayout(3), Integer))

                DirectCast(wndActive, frmVideo).pTopSize1.Location = New Point(CType(VideoLayout(4), Integer), CType(VideoLayout(5), Integer))
                DirectCast(wndActive, frmVideo).pTopSize1.Size = New System.Drawing.Size(CType(VideoLayout(6), Integer), CType(VideoLayout(7), Integer))

                'Title
                DirectCast(wndActive, frmVideo).TitleBar.Location = New Point(CType(VideoLayout(8), Integer), CType(VideoLayout(9), Integer))
                DirectCast(wndActive, frmVideo).TitleBar.Size = New System.Drawing.Size(CType(VideoLayout(10), Integer), CType(VideoLayout(11), Integer))
                DirectCast(wndActive, frmVideo).TopEdgeGrip2.Location = New Point(CType(VideoLayout(12), Integer), CType(VideoLayout(13), Integer))
                DirectCast(wndActive, frmVideo).TopEdgeGrip2.Size = New System.Drawing.Size(CType(VideoLayout(14), Integer), CType(VideoLayout(15), Integer))

                DirectCast(wndActive, frmVideo).TopRightCorner.Location = New Point(CType(VideoLayout(16), Integer), CType(VideoLayout(17), Integer))
                DirectCast(wndActive, frmVideo).TopRightCorner.Size = New System.Drawing.Size(CType(VideoLayout(18), Integer), CType(VideoLayout(19), Integer))
                DirectCast(wndActive, frmVideo).pLeft.Location = New Point(CType(VideoLayout(20), Integer), CType(VideoLayout(21), Integer))
                DirectCast(wndActive, frmVideo).pLeft.Size = New System.Drawing.Size(CType(VideoLayout(22), Integer), CType(VideoLayout(23), Integer))
                DirectCast(wndActive, frmVideo).RightEdge.Location = New Point(CType(VideoLayout(24), Integer), CType(VideoLayout(25), Integer))
                DirectCast(wndActive, frmVideo).RightEdge.Size = New System.Drawing.Size(CType(VideoLayout(26), Integer), CType(VideoLayout(27), Integer))
                DirectCast(wndActive, frmVideo).BottomLeftCorner.Location = New Point(CType(VideoLayout(28), Integer), CType(VideoLayout(29), Integer))
                DirectCast(wndActive, frmVideo).BottomLeftCorner.Size = New System.Drawing.Size(CType(VideoLayout(30), Integer), CType(VideoLayout(31), Integer))
                DirectCast(wndActive, frmVideo).BottomEdge.Location = New Point(CType(VideoLayout(32), Integer), CType(VideoLayout(33), Integer))
                DirectCast(wndActive, frmVideo).BottomEdge.Size = New System.Drawing.Size(CType(VideoLayout(34), Integer), CType(VideoLayout(35), Integer))
                DirectCast(wndActive, frmVideo).BottomRightCorner.Location = New Point(CType(VideoLayout(36), Integer), CType(VideoLayout(37), Integer))
                DirectCast(wndActive, frmVideo).BottomRightCorner.Size = New System.Drawing.Size(CType(VideoLayout(38), Integer), CType(VideoLayout(39), Integer))

                ' pFull, ScreenButton and TitleLabel take y as wnd.Height minus their entry. For
                ' example, height 200 and entry 41 equal to 20 give y 180.
                DirectCast(wndActive, frmVideo).pFull.Location = New Point(CType(VideoLayout(40), Integer), wnd.Height - CType(VideoLayout(41), Integer))
                DirectCast(wndActive, frmVideo).pFull.Size = New System.Drawing.Size(CType(VideoLayout(42), Integer), CType(VideoLayout(43), Integer))

                DirectCast(wndActive, frmVideo).ScreenButton.Location = New Point(CType(VideoLayout(44), Integer), wnd.Height - CType(VideoLayout(45), Integer))
                DirectCast(wndActive, frmVideo).ScreenButton.Size = New System.Drawing.Size(CType(VideoLayout(46), Integer), CType(VideoLayout(47), Integer))

                DirectCast(wndActive, frmVideo).TitleLabel.Location = New Point(CType(VideoLayout(48), Integer), wnd.Height - CType(VideoLayout(49), Integer))
                ' Only the label's width is computed; its height is kept. Width = window width -
                ' entry 48 (the left offset) - entry 58 (the right margin). For example, width 300
                ' with entries 10 and 40 gives a 250-wide label. Entry 58 is read only here, so
                ' the array needs 59 entries.
                DirectCast(wndActive, frmVideo).TitleLabel.Size = New System.Drawing.Size(wnd.Width - (CType(VideoLayout(48), Integer) + CType(VideoLayout(58), Integer)), DirectCast(wndActive, frmVideo).TitleLabel.Height)

                DirectCast(wndActive, frmVideo).SystemMenuButton.Location = New Point(CType(VideoLayout(50), Integer), CType(VideoLayout(51), Integer))
                DirectCast(wndActive, frmVideo).SystemMenuButton.Size = New System.Drawing.Size(CType(VideoLayout(52), Integer), CType(VideoLayout(53), Integer))
                ' The close button's x counts back from the right edge, while its y is absolute.
                DirectCast(wndActive, frmVideo).CloseButton.Location = New Point(wnd.Width - CType(VideoLayout(54), Integer), CType(VideoLayout(55), Integer))
                DirectCast(wndActive, frmVideo).CloseButton.Size = New System.Drawing.Size(CType(VideoLayout(56), Integer), CType(VideoLayout(57), Integer))
        End Select

        wnd = Nothing
    End Sub

    ''' <summary>
    ''' Replaces table saveTo with the key=value lines of section sSection from sFile. The table is
    ''' dropped and recreated first, so keys from an earlier file never survive. When the section is
    ''' missing, the table is left empty.
    ''' </summary>
    Private Sub ReadSectionToTable(sFile As String, sSection As String, saveTo As String)
        On Error Resume Next
        'Read COORDINATES
        Call HashtableRegistry.DropTable(saveTo)
        Call HashtableRegistry.CreateTable(saveTo)

        Dim i As Integer
        Dim lsArray As String()

        'now, read sSection in sFile and load it into an array
        Dim sFileAsArray As String() = ReadSection(sFile, sSection)
        ' ReadSection gives Nothing when the file does not exist, or when the section is missing
        ' or has no lines. The freshly created table then stays empty.
        If sFileAsArray Is Nothing = True Then Exit Sub

        For i = 0 To sFileAsArray.Length - 1
            If Len(sFileAsArray(i)) > 0 Then
                ' Each line splits on every '='. The key is the text before the first '=' and the
                ' value is the text between the first and second, so anything after a second '='
                ' is dropped. A line with no '=' has no lsArray(1); the error is resumed and
                ' nothing is stored for that line. Keys and values are stored untrimmed.
                lsArray = sFileAsArray(i).Split("="c)
                Call HashtableRegistry.SetValue(saveTo, lsArray(0), lsArray(1))
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Returns the non-empty lines between a section header and the next header, or Nothing. A
    ''' header is the section name wrapped in two resource strings. The first matching header wins,
    ''' and a line whose first character equals the header's opening string ends the section. For a
    ''' missing file, missing section or empty section, sResult stays Nothing. Splitting it then
    ''' fails, the error is resumed, and the function returns Nothing.
    ''' </summary>
    Private Function ReadSection(sFile As String, sSection As String) As String()
        On Error Resume Next

        ' The same separator splits the file into lines and is appended after each kept line, so
        ' the final split gives back exactly the kept lines.
        Dim sDelimiter As String() = New String(0) {StringResources.GetString(-1397168392)}
        Dim i As Integer, [iS] As Integer
        Dim sResult As String = Nothing
        Dim fs As System.IO.FileStream
        Dim sfileread As System.IO.StreamReader

        If Not DATools.Tools.FileOrDirExists(sFile) Then Return Nothing

        ' The file is read whole, and both reader and stream are closed before any parsing, so the
        ' file is not held open while lines are scanned.
        fs = IO.File.Open(sFile, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        sfileread = New System.IO.StreamReader(fs)

        Dim sOut As String = sfileread.ReadToEnd

        'ALWAYS CLOSE IT!!!
        sfileread.Close()
        sfileread.Dispose()
        sfileread = Nothing
        'Don't leave the thing open!
        fs.Close()
        fs.Dispose()

        ' Example, with H standing for the header and H2 for another: lines H, a=1, a blank line,
        ' b=2, H2. The blank line is dropped here. The inner loop collects a=1 and b=2, then
        ' returns those two lines on reaching H2.
        Dim sbs As String() = sOut.Split(sDelimiter, StringSplitOptions.RemoveEmptyEntries)
        If sbs Is Nothing = True Then Return Nothing

        For i = 0 To sbs.Length - 1
            ' Is there any content in the current index.
            If Len(sbs(i)) > 0 Then
                ' The header must match the whole line, compared without case, so spaces around
                ' the header text stop the match. Lowering sSection changes nothing, given the Text
                ' comparison.
                If StrComp(sbs(i), StringResources.GetString(-1397176828) & sSection.ToLower & StringResources.GetString(-1397176708), Microsoft.VisualBasic.CompareMethod.Text) = 0 Then
                    ' Collection starts on the line after the header and runs to the next header
                    ' or to the end of the file. Returning at the next header means a later repeat
                    ' of the same header is never read.
                    For [iS] = i + 1 To sbs.Length - 1
                        ' The next section delimiter has been found, exit the for loop
                        ' and stop reading the file.
                        If Left(sbs([iS]), 1) = StringResources.GetString(-1397176828) Then
                            ' Before we exit for loop, we should create the return value
                            Return sResult.Split(sDelimiter, StringSplitOptions.RemoveEmptyEntries)
                        Else ' Is there any content in the current index.
                            ' Kept lines are stored exactly as written, without trimming, so
                            ' surrounding spaces end up in keys and values.
                            If Len(sbs([iS])) <> 0 Then
                                sResult &= sbs([iS]) & StringResources.GetString(-1397168392)
                            End If
                        End If
                    Next
                End If
            End If
        Next
        ' Reached when the section runs to the end of the file, or when no header matched and
        ' sResult is still Nothing.
        Return sResult.Split(sDelimiter, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ''' <summary>
    ''' Builds SkinEntries once the scanner finishes. Each file's section is read into a scratch
    ''' table, three keys from it fill a new SkinEntry, and the entry is appended. A file lacking
    ''' the section still produces an entry, with whatever the registry returns for the missing
    ''' keys.
    ''' </summary>
    Private Sub FindSkins_ScanCompleted() Handles FindSkins.ScanCompleted
        On Error Resume Next

        Dim n As FileScanner = FindSkins
        For Each sf As System.IO.FileInfo In n.GetFiles
            ' The section is the one LoadSkinBitmaps reads for ColorValues. Here it goes into a
            ' scratch table that ReadSectionToTable drops and recreates for each file, so no key
            ' carries over from the previous file.
            ReadSectionToTable(sf.FullName, StringResources.GetString(-1397176365), StringResources.GetString(-1397176716))

            Dim stemp As New SkinEntry

            stemp.Name = HashtableRegistry.GetValue(StringResources.GetString(-1397176716), StringResources.GetString(-1397176735))
            stemp.Author = HashtableRegistry.GetValue(StringResources.GetString(-1397176716), StringResources.GetString(-1397176738))
            stemp.Version = HashtableRegistry.GetValue(StringResources.GetString(-1397176716), StringResources.GetString(-1397176759))
            ' FullPath comes from the file system rather than from the skin's own text, so it is
            ' set even when the section is missing.
            stemp.FullPath = sf.FullName

            SkinEntries.Add(stemp)
        Next
        ' The scratch table is dropped after the loop, so it holds nothing once the list is built.
        ' With no files found, it was never created, but the drop still runs.
        Call HashtableRegistry.DropTable(StringResources.GetString(-1397176716))
        n = Nothing
    End Sub

#End Region

    ''' <summary>
    ''' One listed skin: three text fields read from the skin file's section, plus the full path of
    ''' the file.
    ''' </summary>
    Public Structure SkinEntry
        Dim Name As String
        Dim Author As String
        Dim Version As String
        Dim FullPath As String 'File Name
    End Structure
End Module
