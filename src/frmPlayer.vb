' Runs the main window of a skinned audio player that plays through CdPlayer (cBassMod), a wrapper
' around the BASS library, and controls the equalizer, playlist, video and tray behavior from
' there. User clicks and CdPlayer events (TrackStarted, TrackEnded, FileMissing, DeviceChanged,
' DeviceRemoved) pick a cPlayList entry, store its index in My.Settings.PLCurrent and pass the
' entry's folder and file to StartPlay. ShowTime then starts PlayTimer, whose ticks draw the
' spectrum, time and title, and ClearDisplay stops it again. When a disc is detected, FileScanner
' lists its tracks, CreateCDPlaylist parks the user's playlist in cTmpPlayList and swaps in a disc
' playlist, and CDEjected or FormClosing swap it back. Most state lives in My.Settings, which is
' saved right after most changes.
Imports Un4seen.Bass

Public Class frmPlayer
    ''' <summary>
    ''' Set only by the menu exit paths, just before Application.Exit, so that FormClosing shuts
    ''' down instead of hiding to the tray.
    ''' </summary>
    Public bIsClosing As Boolean
    ''' <summary>
    ''' True while playback is paused from the pause button or while the seek bar is held down.
    ''' tmrPlay_Tick leaves the seek bar and time display alone while it is set.
    ''' </summary>
    Public bPauseResume As Boolean
    ''' <summary>
    ''' Scroll position of the main title text. It is passed to SetText on each title redraw and
    ''' reset to 0 when a track starts or the display clears.
    ''' </summary>
    Private iSongWindow As Integer
    ''' <summary>
    ''' Mouse position inside TitlePanel at the last left press, used as the anchor while dragging
    ''' the window.
    ''' </summary>
    Private ptLast As Point
    ''' <summary>
    ''' Set when shuffle has used up its pool with GLoop off. The next DoRandom call then refills
    ''' the pool instead of stopping again.
    ''' </summary>
    Private bResumeDoRandom As Boolean
    ''' <summary>
    ''' Highest playback position drawn so far. tmrPlay_Tick redraws only when the position moves
    ''' past it.
    ''' </summary>
    Private lLastTime As Integer
    ''' <summary>
    ''' Counts PlayTimer ticks so that the title, bit rate and sample rate are redrawn on every 13th
    ''' tick only.
    ''' </summary>
    Private iTimeCounter As Integer
    ''' <summary>
    ''' True while cPlayList holds the tracks of a scanned disc and cTmpPlayList holds the user's
    ''' own playlist.
    ''' </summary>
    Private bCDMode As Boolean
    ''' <summary>
    ''' Shuffle pool: a copy of cPlayList from which each entry is removed once it has been played.
    ''' </summary>
    Private pcRandomArray As cListBoxData
    ''' <summary>
    ''' GetTempPath returns a path ending in a directory separator, so cache file names are appended
    ''' directly.
    ''' </summary>
    Private sTMPDir As String = System.IO.Path.GetTempPath()
    ''' <summary>
    ''' One entry per optical drive, in the order DriveInfo.GetDrives lists them. The drive index
    ''' from DeviceChanged and the tags of the eject menu both index this array.
    ''' </summary>
    Private tCD() As CdDrive
    ''' <summary>
    ''' Set during load. The first DeviceChanged or DeviceRemoved event afterwards only clears it,
    ''' without starting a disc scan or restoring the playlist.
    ''' </summary>
    Private bSkipBeforeInit As Boolean

    ''' <summary>
    ''' The playlist being played. PLCurrent is an index into it, and every play path builds the
    ''' file path as FFolder + "\" + FText.
    ''' </summary>
    Public cPlayList As cListBoxData
    ''' <summary>
    ''' The user's playlist, kept here while a disc playlist takes its place in cPlayList.
    ''' </summary>
    Public cTmpPlayList As cListBoxData

    ''' <summary>
    ''' WithEvents lets the Handles clauses below receive its track, device and missing-file events.
    ''' </summary>
    Public WithEvents cBassMod As New CdPlayer
    ''' <summary>
    ''' Created anew for each disc detection. Its ScanCompleted event runs CreateCDPlaylist.
    ''' </summary>
    Private WithEvents cCDFindTracks As FileScanner

    Private Structure CdDrive
        Dim DrivePath As String
    End Structure

    ''' <summary>
    ''' Each required library must be in the application's base directory. If one is missing, a
    ''' message is shown and End stops the process before InitializeComponent builds the form.
    ''' </summary>
    Public Sub New()
        On Error Resume Next
        If Not System.IO.File.Exists(System.AppDomain.CurrentDomain.BaseDirectory + "bass.dll") Then
            MsgBox("Missing bass.dll", MsgBoxStyle.Critical, "Error")
            End
        End If
        If Not System.IO.File.Exists(System.AppDomain.CurrentDomain.BaseDirectory + "Bass.Net.dll") Then
            MsgBox("Missing Bass.Net.dll", MsgBoxStyle.Critical, "Error")
            End
        End If
        If Not System.IO.File.Exists(System.AppDomain.CurrentDomain.BaseDirectory + "System.Data.SQLite.dll") Then
            MsgBox("Missing System.Data.SQLite.dll", MsgBoxStyle.Critical, "Error")
            End
        End If
        If Not System.IO.File.Exists(System.AppDomain.CurrentDomain.BaseDirectory + "Interop.UPNPLib.dll") Then
            MsgBox("Missing Interop.UPNPLib.dll", MsgBoxStyle.Critical, "Error")
            End
        End If
        If Not System.IO.File.Exists(System.AppDomain.CurrentDomain.BaseDirectory + "TagLibSharp.dll") Then
            MsgBox("Missing TagLibSharp.dll", MsgBoxStyle.Critical, "Error")
            End
        End If
        If Not System.IO.File.Exists(System.AppDomain.CurrentDomain.BaseDirectory + "DATools.dll") Then
            MsgBox("Missing DATools.dll", MsgBoxStyle.Critical, "Error")
            End
        End If

        Call InitializeComponent()
    End Sub

    ''' <summary>
    ''' Catches keyboard shortcuts before the focused control gets them. &amp;H100 and &amp;H104 are
    ''' the Windows key-down and system-key-down messages; the second is needed because Alt
    ''' combinations such as Alt+F4 arrive as system keys.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        On Error Resume Next
        If (msg.Msg = &H100) Or (msg.Msg = &H104) Then
            Select Case keyData
                Case Keys.F1
                    Call HelpMenuHelper.ShowHelpTopic(Me, 0)
                Case Keys.Shift Or Keys.F1
                    Call HelpMenuHelper.ShowHelpTopic(Me, 1)
                Case Keys.O Or Keys.Control
                    If Not frmOptions.Visible Then
                        frmOptions.Show(Me)
                    End If
                ' Alt+F4 exits without setting bIsClosing, so with GMinimize on, FormClosing hides
                ' the windows to the tray instead. Exit Function returns False and skips the base
                ' handler.
                Case Keys.F4 Or Keys.Alt
                    Application.Exit()
                    Exit Function
            End Select
        End If
        ' Keys not handled above, and every message that is not a key-down, go to the base
        ' handler.
        ProcessCmdKey = MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub frmPlayer_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        On Error Resume Next
        ' While nothing is playing, StartTimer redraws the empty time display once after the
        ' window is activated; tmrStart_Tick turns the timer off again.
        If cBassMod.GetState = BASSActive.BASS_ACTIVE_STOPPED Then StartTimer.Enabled = True
    End Sub

    Private Sub frmPlayer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        ' With GMinimize on, closing hides every form except frmHidden and cancels the close. Only
        ' paths that set bIsClosing first, and a Windows log-off or shutdown, get past this.
        ' Application.Exit also raises FormClosing.
        If My.Settings.GMinimize = True Then
            If bIsClosing = False And e.CloseReason <> CloseReason.WindowsShutDown Then
                Dim x As Integer
                With TrayIcon
                    .Visible = True
                    .ShowBalloonTip(5000)
                    For x = 0 To My.Application.OpenForms.Count - 1
                        If My.Application.OpenForms.Item(x) IsNot frmHidden Then My.Application.OpenForms.Item(x).Hide()
                    Next
                    e.Cancel = True
                    Exit Sub
                End With
            End If
        End If

        ' Playback is stopped and BASS released before the playlist is saved.
        cBassMod.StopPlay()
        cBassMod.EndBass()
        ' In CD mode cPlayList holds the disc tracks, so the user's list is restored from
        ' cTmpPlayList first. This keeps the disc playlist out of the playlist file and the cache.
        If bCDMode = True Then
            cPlayList = New cListBoxData(cTmpPlayList)
            If frmPlaylist.Visible = True Then
                frmPlaylist.lstPlayList.SetData(cPlayList)
            End If
        End If

        ' A named playlist file in PLFolder comes first. Otherwise the list is written to the temp
        ' cache, and only when GCache is on. frmPlayer_Load reads from the same two places in the
        ' same order.
        If Len(My.Settings.PLFile) > 0 Then
            cPlayList.Save(My.Settings.PLFolder + "\" + My.Settings.PLFile)
        Else
            If My.Settings.GCache = True Then
                cPlayList.Save(sTMPDir + "DAmp_Playlist.dat")
            End If
        End If

        ' Clears the music info set through DAMsn.MSN when the player shuts down.
        If My.Settings.GeneralMsn Then Call DAMsn.MSN.SetMusicInfo(StringResources.GetString(-1397163482), Nothing, Nothing, Nothing, Nothing, Nothing, False)
    End Sub

    Private Sub frmPlayer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next

        ' Makes the first device event after start-up be ignored; see the two device handlers.
        bSkipBeforeInit = True
        ' The skin bitmaps are loaded first because the button images set later in this method
        ' come from SkinManager.PlayerBitmaps.
        Call SkinManager.LoadSkinBitmaps(DATools.Tools.MainDIR(My.Settings.SkinFile))
        Call SkinManager.ApplyFormLayout(Me)
        Call SkinManager.ApplySkinToForm(Me)
        Call SkinManager.StartSkinScan()
        Call ResetMenuBar()
        Dim iCount As Integer

        ' Restores the window position that the title bar drag saves.
        Dim ptLocation As Point = My.Settings.MLocation
        Me.Left = ptLocation.X
        Me.Top = ptLocation.Y

        ' Empty folder settings get defaults, Documents for playlists and Music for media. They
        ' are saved at once so later runs keep them.
        If Len(My.Settings.PLFolder) = 0 Then
            My.Settings.PLFolder = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            My.Settings.Save()
        End If

        If Len(My.Settings.PLMediaFolder) = 0 Then
            My.Settings.PLMediaFolder = Environment.GetFolderPath(Environment.SpecialFolder.MyMusic)
            My.Settings.Save()
        End If

        Call DASpec.Spectrum.ClearSpectrum(PBSpec)
        Dim d As System.IO.DriveInfo
        ' AlbumArt is given PBSpec, the same picture box the spectrum is drawn into. The volume
        ' bar starts at CdPlayer's current volume, and pan starts centered.
        With cBassMod
            .OwnerForm = Me
            .AlbumArt = PBSpec
            Call .StartBass()
            Call VolumeBar.SetValue(.GetVolume())
            Call .SetPan(0)
        End With

        ' tCD grows by one slot for each optical drive found. With no such drive it stays Nothing.
        Dim DI() As System.IO.DriveInfo = System.IO.DriveInfo.GetDrives
        For Each d In DI
            If d.DriveType = System.IO.DriveType.CDRom Then
                ReDim Preserve tCD(iCount)
                With tCD(iCount)
                    .DrivePath = d.Name
                End With
                iCount += 1
            End If
        Next

        ' Mirrors the save in FormClosing: the named playlist file first, else the cached temp
        ' copy if it exists. If neither applies, the list stays empty.
        cPlayList = New cListBoxData
        If Len(My.Settings.PLFile) > 0 Then
            cPlayList.Load(My.Settings.PLFolder + "\" + My.Settings.PLFile)
        Else
            If DATools.Tools.FileOrDirExists(sTMPDir + "DAmp_Playlist.dat") Then
                cPlayList.Load(sTMPDir + "DAmp_Playlist.dat")
            End If
        End If

        ' A button showing its bitmap means the option is on; an image of Nothing means off.
        If My.Settings.MShuffle Then ShuffleButton.Image = SkinManager.PlayerBitmaps(10)
        If My.Settings.MLoop Then LoopButton.Image = SkinManager.PlayerBitmaps(11)

        ' The equalizer and playlist windows reopen at their saved positions, the playlist also at
        ' its saved size, when their settings say they were shown.
        If My.Settings.EQWindow = True Then
            With frmEQ
                Dim p As Point
                p = My.Settings.EQLocation
                .Left = p.X
                .Top = p.Y
                .Show(Me)
            End With
            EqualizerButton.Image = SkinManager.PlayerBitmaps(8)
        End If

        If My.Settings.PLWindow = True Then
            With frmPlaylist
                .Size = My.Settings.PLSize
                Dim p As Point
                p = My.Settings.PLLocation
                .Left = p.X
                .Top = p.Y
                .Show(Me)
            End With
            PlaylistButton.Image = SkinManager.PlayerBitmaps(9)
        End If

        ' Tray menu entries. mnuTray_ItemClick acts on each clicked entry's tag.
        Call HelpMenuHelper.AddMenuItem(TrayMenu, Nothing, AddressOf mnuTray_ItemClick, StringResources.GetString(-1397163502), StringResources.GetString(-1397163508), Nothing, False, False, Shortcut.None)
        Call HelpMenuHelper.AddMenuItem(TrayMenu, Nothing, AddressOf mnuTray_ItemClick, StringResources.GetString(-1397169838), StringResources.GetString(-1397165705), Nothing, True, False, Shortcut.None)
        Call HelpMenuHelper.AddMenuItem(TrayMenu, Nothing, AddressOf mnuTray_ItemClick, StringResources.GetString(-1397163516), StringResources.GetString(-1397163407), ResourceAccessor.GetCloseImage(), True, False, Shortcut.None)
    End Sub

    ''' <summary>
    ''' A left press records the drag anchor used by pTitle_MouseMove.
    ''' </summary>
    Private Sub pTitle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TitlePanel.MouseDown
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then ptLast = e.Location
    End Sub

    Private Sub pTitle_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TitlePanel.MouseMove
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' e.Location is relative to the panel, which moves with the form, so its offset from
            ' the anchor equals the mouse movement. Example: anchor (10,5), mouse now at (15,7),
            ' so the form moves by (5,2). The new location is saved on every move.
            Location += (e.Location - ptLast)
            My.Settings.MLocation = Me.Location
            My.Settings.Save()
        End If
    End Sub

    Private Sub cBassMod_DeviceChanged(ByVal e As Integer) Handles cBassMod.DeviceChanged
        On Error Resume Next
        ' After the first event, and only with GCDDetect on and no disc playlist active, the drive
        ' at index e in tCD is scanned. Its ScanCompleted event then builds the disc playlist.
        If bSkipBeforeInit = False Then
            If My.Settings.GCDDetect Then
                If bCDMode = False Then
                    cCDFindTracks = New FileScanner
                    cCDFindTracks.ScanFolder(New System.IO.DirectoryInfo(tCD(e).DrivePath), "*.*", StringResources.GetString(-1397169781), False)
                End If
            End If
        Else
            bSkipBeforeInit = False
        End If
    End Sub

    Private Sub cBassMod_DeviceRemoved(ByVal e As Integer) Handles cBassMod.DeviceRemoved
        On Error Resume Next
        If bSkipBeforeInit = False Then
            If My.Settings.GCDDetect Then
                ' The user's playlist is restored only if a disc playlist is active.
                If bCDMode = True Then
                    CDEjected()
                End If
            End If
        Else
            bSkipBeforeInit = False
        End If
    End Sub

    ''' <summary>
    ''' Runs when CdPlayer reports a track file missing. On OK, the entry is found by folder and
    ''' file name, removed, and the playlist window refreshes through its update timer. An index of
    ''' -1 means the file is not in the list, and then nothing changes.
    ''' </summary>
    Private Sub RemoveFromList(ByVal sFile As String) Handles cBassMod.FileMissing
        On Error Resume Next
        If MsgBox("Do you want to remove ''" + DATools.Tools.NoExt(DATools.Tools.NoPath(sFile, False), False) + "'' from your playlist?", MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, "Question") = MsgBoxResult.Ok Then
            Dim iIndex As Integer
            With cPlayList
                iIndex = .ListEntryIndex(DATools.Tools.NoFile(sFile, False), DATools.Tools.NoPath(sFile, False))
                If iIndex <> -1 Then
                    .Remove(iIndex)
                    If frmPlaylist.Visible Then frmPlaylist.tmrPlaylistUpdate.Enabled = True
                End If
            End With
        End If
    End Sub

#Region "CODE FOR DISPLAY ROUTINES"

    ''' <summary>
    ''' Runs on TrackStarted with the track length, which becomes the seek bar's maximum.
    ''' </summary>
    Private Sub ShowTime(ByVal lTime As Integer) Handles cBassMod.TrackStarted
        On Error Resume Next

        Call ClearDisplay()

        ' Maps balance to pan. A value of 50 gives 0, 75 gives (25*2)/100 = 0.5, 0 gives -1.0 and
        ' 100 gives 1.0. It is applied again here so that each new track keeps the chosen balance.
        Dim fPan As Single = Math.Round(((BalanceBar.GetValue - 50) * 2) / 100, 1)
        SeekBar.SetMaximum(lTime)
        SeekBar.SetMinimum(0)
        SeekBar.SetValue(0)
        Call cBassMod.SetPan(fPan)
        Call DAGraphix.Graphix.DrawTime(TimeDisplay, SkinManager.PlayerBitmaps(0), "00:00:00")

        ' While a track plays, the play button keeps its pressed bitmap and is disabled;
        ' ClearDisplay reverses both.
        pPlay.Image = SkinManager.PlayerBitmaps(3)
        pPlay.Enabled = False

        ' More than one channel lights the stereo indicator; otherwise the mono indicator is lit.
        If cBassMod.GetChannels > 1 Then
            StereoIndicator.Image = SkinManager.PlayerBitmaps(22)
        Else
            pMono.Image = SkinManager.PlayerBitmaps(21)
        End If

        ' The counters are reset so the first ticks draw from the start. PlayTimer then drives all
        ' drawing, and the one-shot tmrHighlight updates the playlist window.
        iSongWindow = 0
        lLastTime = 0
        PlayTimer.Enabled = True
        SeekBar.Visible = True

        tmrHighlight.Enabled = True

        If PauseButton.Image Is Nothing = False Then PauseButton.Image = Nothing

        ' The track name sent to DAMsn.MSN is the file name without folder or extension.
        If My.Settings.GeneralMsn Then Call DAMsn.MSN.SetMusicInfo(StringResources.GetString(-1397163482), DATools.Tools.NoExt(DATools.Tools.NoPath(cBassMod.GetFile, True), False), Nothing, StringResources.GetString(-1397163303), Nothing, StringResources.GetString(-1397163327), True)
    End Sub

    ''' <summary>
    ''' Runs on TrackEnded. When bStop is True, nothing more plays. Otherwise a next track is chosen
    ''' only when MLoop is on: the following entry without shuffle, a random one with it. With MLoop
    ''' off, playback ends after the track.
    ''' </summary>
    Private Sub NextSong(ByVal bStop As Boolean) Handles cBassMod.TrackEnded
        On Error Resume Next

        cBassMod.StopPlay()
        Call ClearDisplay()

        ' The video window closes at the end of a track unless GVideo is set.
        If frmVideo.Visible = True Then
            If My.Settings.GVideo = False Then frmVideo.Close()
        End If

        If bStop = False Then
            If My.Settings.MLoop = True Then
                If My.Settings.MShuffle = False Then
                    Dim lNew As Integer
                    With cBassMod
                        If cPlayList.Count > 0 Then
                            lNew = My.Settings.PLCurrent + 1
                            ' Example: with 5 entries and PLCurrent 4, lNew is 5 and wraps to 0.
                            ' With GLoop off, playback ends there instead of starting over.
                            If lNew > cPlayList.Count - 1 Then
                                lNew = 0
                                If My.Settings.GLoop = False Then Exit Sub
                            End If
                            .StartPlay(cPlayList.GetData(lNew).FFolder + "\" + cPlayList.GetData(lNew).FText)
                            My.Settings.PLCurrent = lNew
                            My.Settings.Save()
                        End If
                    End With
                Else
                    Call DoRandom()
                End If
            End If
        End If
    End Sub

    Private Sub SystemMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SystemMenu.Opening
        On Error Resume Next
        Call ResetMenuBar()
    End Sub

    ''' <summary>
    ''' Handles the system menu through the clicked item's tag: 2 toggles the equalizer window, 3
    ''' the playlist window, 5 opens the options, and 7 exits with bIsClosing set so FormClosing
    ''' does not hide to the tray. After a toggle the menu is built again so its entries follow the
    ''' new settings.
    ''' </summary>
    Private Sub SystemMenuClick(ByVal sender As Object, ByVal e As System.EventArgs)

        On Error Resume Next
        If TypeOf sender Is ToolStripItem Then
            Dim tmi As ToolStripMenuItem
            tmi = DirectCast(sender, ToolStripMenuItem)

            Select Case CInt(tmi.Tag)
                Case 2
                    EQSwitch(False)
                    Call ResetMenuBar()
                Case 3
                    PLSwitch(False)
                    Call ResetMenuBar()
                Case 5
                    frmOptions.Show(Me)
                Case 7
                    bIsClosing = True
                    Application.Exit()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The help file path is resolved through MainDIR, and help is shown only if that file exists.
    ''' Tag 0 shows the contents, 1 the index and 3 the About dialog.
    ''' </summary>
    Private Sub HelpMenuClick(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error Resume Next
        If TypeOf sender Is ToolStripItem Then
            Dim tmi As ToolStripMenuItem
            tmi = DirectCast(sender, ToolStripMenuItem)

            Dim sHELP As String = DATools.Tools.MainDIR(StringResources.GetString(-1397163727))
            Select Case CInt(tmi.Tag)
                Case 0
                    If DATools.Tools.FileOrDirExists(sHELP) Then
                        Call Help.ShowHelp(Me, sHELP)
                    End If
                Case 1
                    If DATools.Tools.FileOrDirExists(sHELP) Then
                        Call Help.ShowHelpIndex(Me, sHELP)
                    End If
                Case 3
                    frmAbout.ShowDialog(Me)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The tag holds the SkinEntries index set in ResetMenuBar. The skin is applied only when its
    ''' path differs from the current skin file, ignoring case.
    ''' </summary>
    Private Sub ChangeSkinMenu(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error Resume Next
        If TypeOf sender Is ToolStripItem Then
            Dim tmi As ToolStripMenuItem
            tmi = DirectCast(sender, ToolStripMenuItem)

            Dim sTemp As SkinManager.SkinEntry
            sTemp = SkinManager.SkinEntries(CInt(tmi.Tag))
            If StrComp(sTemp.FullPath, DATools.Tools.MainDIR(My.Settings.SkinFile), CompareMethod.Text) <> 0 Then
                Call SkinManager.ApplySkin(sTemp.FullPath)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The tag is the tCD index set in pEject_MouseUp.
    ''' </summary>
    Private Sub EjectDriveMenu(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error Resume Next
        If TypeOf sender Is ToolStripItem Then
            Dim tmi As ToolStripMenuItem
            tmi = DirectCast(sender, ToolStripMenuItem)

            cBassMod.EjectDrive(CInt(tmi.Tag))
        End If
    End Sub

    ''' <summary>
    ''' Tag 0 restores the windows from the tray. Tag 2 exits with bIsClosing set, so FormClosing
    ''' lets the application close.
    ''' </summary>
    Private Sub mnuTray_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error Resume Next
        If TypeOf sender Is ToolStripItem Then
            Dim tmi As ToolStripMenuItem
            tmi = DirectCast(sender, ToolStripMenuItem)

            Select Case CInt(tmi.Tag)
                Case 0
                    RestoreFromTray()
                Case 2
                    bIsClosing = True
                    Application.Exit()
            End Select
        End If
    End Sub

    Private Sub niTray_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrayIcon.MouseDoubleClick
        On Error Resume Next
        RestoreFromTray()
    End Sub

    ''' <summary>
    ''' Reverses the hide loop in FormClosing: shows every open form except frmHidden and removes
    ''' the tray icon.
    ''' </summary>
    Private Sub RestoreFromTray()
        On Error Resume Next
        Dim x As Integer
        For x = 0 To My.Application.OpenForms.Count - 1
            If My.Application.OpenForms.Item(x) IsNot frmHidden Then My.Application.OpenForms.Item(x).Show()
        Next
        TrayIcon.Visible = False
    End Sub

    ''' <summary>
    ''' Builds the system menu: a submenu handled by HelpMenuClick, the equalizer and playlist
    ''' window entries, a skins submenu, options and exit. It runs at load and each time the menu
    ''' opens, so entries that depend on settings read them at that moment.
    ''' </summary>
    Private Sub ResetMenuBar()
        On Error Resume Next
        Dim i As Integer
        Dim tsmi As ToolStripMenuItem = HelpMenuHelper.AddMenuItem(SystemMenu, Nothing, AddressOf SystemMenuClick, StringResources.GetString(-1397163749), StringResources.GetString(-1397163508), ResourceAccessor.GetHelpImage(), False, False, Shortcut.None)
        Call HelpMenuHelper.AddMenuItem(Nothing, tsmi, AddressOf HelpMenuClick, StringResources.GetString(-1397165021), StringResources.GetString(-1397163508), ResourceAccessor.GetHelpContentsImage(), False, False, Shortcut.F1)
        Call HelpMenuHelper.AddMenuItem(Nothing, tsmi, AddressOf HelpMenuClick, StringResources.GetString(-1397164930), StringResources.GetString(-1397165705), ResourceAccessor.GetHelpIndexImage(), True, False, Shortcut.ShiftF1)
        Call HelpMenuHelper.AddMenuItem(Nothing, tsmi, AddressOf HelpMenuClick, StringResources.GetString(-1397169838), StringResources.GetString(-1397163407), Nothing, True, False, Shortcut.None)
        Call HelpMenuHelper.AddMenuItem(Nothing, tsmi, AddressOf HelpMenuClick, StringResources.GetString(-1397168250), StringResources.GetString(-1397163760), ResourceAccessor.GetAboutImage(), True, False, Shortcut.None)
        Call HelpMenuHelper.AddMenuItem(SystemMenu, Nothing, AddressOf SystemMenuClick, StringResources.GetString(-1397169838), StringResources.GetString(-1397165705), Nothing, True, False, Shortcut.None)
        ' The EQWindow and PLWindow settings are passed with these two entries, so their state
        ' follows whether each window is set to show.
        Call HelpMenuHelper.AddMenuItem(SystemMenu, Nothing, AddressOf SystemMenuClick, StringResources.GetString(-1397167354), StringResources.GetString(-1397163407), ResourceAccessor.GetEqualizerImage(), True, My.Settings.EQWindow, Shortcut.None)
        Call HelpMenuHelper.AddMenuItem(SystemMenu, Nothing, AddressOf SystemMenuClick, StringResources.GetString(-1397164757), StringResources.GetString(-1397163760), ResourceAccessor.GetPlaylistImage(), True, My.Settings.PLWindow, Shortcut.None)
        Call HelpMenuHelper.AddMenuItem(SystemMenu, Nothing, AddressOf SystemMenuClick, StringResources.GetString(-1397169838), StringResources.GetString(-1397163768), Nothing, True, False, Shortcut.None)
        tsmi = HelpMenuHelper.AddMenuItem(SystemMenu, Nothing, AddressOf SystemMenuClick, StringResources.GetString(-1397163776), StringResources.GetString(-1397163651), ResourceAccessor.GetSkinsImage(), True, False, Shortcut.None)
        ' One entry per skin, with its index as the tag. Only the entry whose FullPath matches the
        ' current SkinFile, ignoring case, gets a True flag.
        For i = 0 To SkinManager.SkinEntries.Count - 1
            Dim sTemp As SkinManager.SkinEntry = SkinManager.SkinEntries(i)
            Call HelpMenuHelper.AddMenuItem(Nothing, tsmi, AddressOf ChangeSkinMenu, sTemp.Name, i.ToString, ResourceAccessor.GetSkinImage(), IIf(i = 0, False, True), IIf(StrComp(sTemp.FullPath, DATools.Tools.MainDIR(My.Settings.SkinFile), CompareMethod.Text) = 0, True, False), Shortcut.None)
        Next
        ' With no skins found, the skins entry is disabled.
        If SkinManager.SkinEntries.Count = 0 Then tsmi.Enabled = False
        Call HelpMenuHelper.AddMenuItem(SystemMenu, Nothing, AddressOf SystemMenuClick, StringResources.GetString(-1397163659), StringResources.GetString(-1397163673), ResourceAccessor.GetOptionsImage(), True, False, Shortcut.CtrlO)
        Call HelpMenuHelper.AddMenuItem(SystemMenu, Nothing, AddressOf SystemMenuClick, StringResources.GetString(-1397169838), StringResources.GetString(-1397163681), Nothing, True, False, Shortcut.None)
        Call HelpMenuHelper.AddMenuItem(SystemMenu, Nothing, AddressOf SystemMenuClick, StringResources.GetString(-1397163516), StringResources.GetString(-1397163689), ResourceAccessor.GetCloseImage(), True, False, Shortcut.AltF4)
    End Sub

    ''' <summary>
    ''' Returns every display to idle. It clears the pause state, enables play, clears spectrum and
    ''' text, clears the playlist title and time when that window is visible, and stops PlayTimer so
    ''' nothing redraws until ShowTime starts it again.
    ''' </summary>
    Public Sub ClearDisplay()
        On Error Resume Next

        Call DAGraphix.Graphix.DrawTime(TimeDisplay, SkinManager.PlayerBitmaps(0), "00:00:00")

        bPauseResume = False
        PauseButton.Image = Nothing

        pPlay.Image = Nothing
        pPlay.Enabled = True

        Call DASpec.Spectrum.ClearSpectrum(PBSpec)

        Call DAGraphix.Graphix.ClearText(TitleDisplay)
        Call DAGraphix.Graphix.ClearText(BitRateDisplay)
        Call DAGraphix.Graphix.ClearText(pSample)

        pMono.Image = Nothing
        StereoIndicator.Image = Nothing

        With frmPlaylist
            If .Visible Then
                ' The playlist's iSongWindow is handed to SetText with its title, like this one for
                ' the main title. It is reset with it here.
                .iSongWindow = 0
                Call DAGraphix.Graphix.ClearText(.pTitleText)
                Call DAGraphix.Graphix.ClearText(.pTime)
            End If
        End With

        lLastTime = 0
        iTimeCounter = 0
        iSongWindow = 0
        SeekBar.SetValue(0)
        PlayTimer.Enabled = False
        SeekBar.Visible = False
    End Sub

    Private Sub DoRandom()
        On Error Resume Next
        'Each randomly selected item is removed from pcRandomArray
        'When no more items are left, every item has been played
        'If loop is on, the list is filled again
        'If loop is off, bResumeDoRandom holds the state and the list is only filled again on the next call

        Dim l As Integer
        ' Random is created on each call; only its Next result is used.
        Dim objRandom As New Random

        If cPlayList.Count > 0 Then
            ' The first call builds the pool from the whole playlist.
            If pcRandomArray IsNot Nothing Then
                If pcRandomArray.Count = 0 Then
                    ' Empty pool with GLoop off: the first call sets the flag and stops, so
                    ' nothing plays. The call after that sees the flag, clears it and refills.
                    ' With GLoop on, the pool is refilled at once.
                    If My.Settings.GLoop = False AndAlso bResumeDoRandom = False Then
                        bResumeDoRandom = True
                        Exit Sub
                    Else
                        If bResumeDoRandom Then bResumeDoRandom = False
                        pcRandomArray = New cListBoxData(cPlayList)
                    End If
                End If
            Else
                pcRandomArray = New cListBoxData(cPlayList)
            End If

            ' Next(0, Count) excludes the upper bound, so a pool of 3 gives 0, 1 or 2.
            l = objRandom.Next(0, pcRandomArray.Count)

            ' The pool entry is looked up in cPlayList by folder and file name, so PLCurrent gets
            ' its index in the current playlist. If it isn't found, nothing plays on this call and
            ' the entry stays in the pool.
            Dim i As Integer = cPlayList.ListEntryIndex(pcRandomArray.GetData(l).FFolder, pcRandomArray.GetData(l).FText)
            If i > -1 Then
                cBassMod.StartPlay(cPlayList.GetData(i).FFolder + "\" + cPlayList.GetData(i).FText)
                My.Settings.PLCurrent = i
                My.Settings.Save()

                pcRandomArray.Remove(l)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reapplies layout and bitmaps after a skin change, and redraws the empty time display through
    ''' StartTimer when stopped.
    ''' </summary>
    Public Sub ResetSkin()
        On Error Resume Next
        Call SkinManager.ApplyFormLayout(Me)
        Call SkinManager.ApplySkinToForm(Me)
        If cBassMod.GetState = BASSActive.BASS_ACTIVE_STOPPED Then
            StartTimer.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' With bForce, only EQWindow is flipped and the button bitmap cleared; frmEQ is left as it is.
    ''' Without it, the flip also shows frmEQ at its saved location, or closes it after setting its
    ''' bCloseOnce.
    ''' </summary>
    Public Sub EQSwitch(Optional ByVal bForce As Boolean = False)
        On Error Resume Next
        If bForce Then
            My.Settings.EQWindow = Not (My.Settings.EQWindow)
            My.Settings.Save()
            EqualizerButton.Image = Nothing
        Else
            My.Settings.EQWindow = Not (My.Settings.EQWindow)
            My.Settings.Save()
            If My.Settings.EQWindow Then
                EqualizerButton.Image = SkinManager.PlayerBitmaps(8)
                With frmEQ
                    If .Visible = False Then
                        Dim p As Point
                        p = My.Settings.EQLocation
                        .Left = p.X
                        .Top = p.Y

                        .Show(Me)
                    End If
                End With
            Else
                EqualizerButton.Image = Nothing
                With frmEQ
                    If .Visible = True Then
                        .bCloseOnce = True
                        .Close()
                    End If
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works like EQSwitch for the playlist window, which also gets back its saved size when shown.
    ''' </summary>
    Public Sub PLSwitch(Optional ByVal bForce As Boolean = False)
        On Error Resume Next
        If bForce Then
            My.Settings.PLWindow = Not (My.Settings.PLWindow)
            My.Settings.Save()
            PlaylistButton.Image = Nothing
        Else
            My.Settings.PLWindow = Not (My.Settings.PLWindow)
            My.Settings.Save()
            If My.Settings.PLWindow Then
                PlaylistButton.Image = SkinManager.PlayerBitmaps(9)

                If frmPlaylist.Visible = False Then
                    With frmPlaylist
                        .Size = My.Settings.PLSize
                        Dim p As Point
                        p = My.Settings.PLLocation
                        .Left = p.X
                        .Top = p.Y

                        .Show(Me)
                    End With
                End If
            Else
                PlaylistButton.Image = Nothing

                With frmPlaylist
                    If .Visible Then
                        .bCloseOnce = True
                        .Close()
                    End If
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stop for callers outside this form: clears pause, stops and resets the displays, without the
    ''' video and DAMsn steps that pStop_Click adds.
    ''' </summary>
    Public Sub ExternalStop()
        On Error Resume Next
        bPauseResume = False
        cBassMod.StopPlay()
        ClearDisplay()
    End Sub
#End Region

#Region "CODE FOR MOUSE ROUTINES"

    ''' <summary>
    ''' Wraps backward. PLCurrent 0 gives -1, which becomes the last index, for example 4 with 5
    ''' entries. The index is saved before the track starts.
    ''' </summary>
    Private Sub pPrev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pPrev.Click
        On Error Resume Next
        If cPlayList.Count > 0 Then
            Dim lPrev As Integer

            lPrev = My.Settings.PLCurrent - 1
            If lPrev < 0 Then lPrev = cPlayList.Count - 1
            My.Settings.PLCurrent = lPrev
            My.Settings.Save()

            Call ClearDisplay()
            cBassMod.StartPlay(cPlayList.GetData(lPrev).FFolder + "\" + cPlayList.GetData(lPrev).FText)
        End If
    End Sub

    ''' <summary>
    ''' Each button's MouseDown shows its pressed bitmap and MouseUp clears it.
    ''' </summary>
    Private Sub pPrev_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pPrev.MouseDown
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then pPrev.Image = SkinManager.PlayerBitmaps(2)
    End Sub

    Private Sub pPrev_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pPrev.MouseUp
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then pPrev.Image = Nothing
    End Sub

    ''' <summary>
    ''' With the playlist window visible and an entry selected, that entry plays; -1 means no
    ''' selection and falls back to PLCurrent. An empty playlist does nothing.
    ''' </summary>
    Private Sub pPlay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pPlay.Click
        On Error Resume Next
        Dim lCur As Integer
        If cPlayList.Count > 0 Then
            With frmPlaylist
                If .Visible Then
                    lCur = .lstPlayList.GetCurrentIndex
                    If lCur = -1 Then lCur = My.Settings.PLCurrent
                Else
                    lCur = My.Settings.PLCurrent
                End If
            End With
        Else
            Exit Sub
        End If


        cBassMod.StartPlay(cPlayList.GetData(lCur).FFolder + "\" + cPlayList.GetData(lCur).FText)

        ' The setting is saved only when the index changes.
        If My.Settings.PLCurrent <> lCur Then
            My.Settings.PLCurrent = lCur
            My.Settings.Save()
        End If
    End Sub

    Private Sub pPlay_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pPlay.MouseDown
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then pPlay.Image = SkinManager.PlayerBitmaps(3)
    End Sub

    Private Sub pPlay_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pPlay.MouseUp
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' While playing, the play bitmap stays, since ShowTime uses it as the playing
            ' indicator.
            If cBassMod.GetState <> BASSActive.BASS_ACTIVE_PLAYING Then pPlay.Image = Nothing
            If PauseButton.Image Is Nothing = False Then PauseButton.Image = Nothing
        End If
    End Sub

    Private Sub pPause_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PauseButton.Click
        On Error Resume Next
        ' Toggles only when a track is playing or paused. The spectrum is cleared on pause so no
        ' frozen frame remains.
        If (cBassMod.GetState = BASSActive.BASS_ACTIVE_PLAYING) Or (cBassMod.GetState = BASSActive.BASS_ACTIVE_PAUSED) Then
            bPauseResume = Not (bPauseResume)
            If bPauseResume Then
                PauseButton.Image = SkinManager.PlayerBitmaps(4)
                Call cBassMod.Pause()
                Call DASpec.Spectrum.ClearSpectrum(PBSpec)
            Else
                PauseButton.Image = Nothing
                Call cBassMod.ResumePlay()
            End If
        End If
    End Sub

    Private Sub pPause_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PauseButton.MouseDown
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then PauseButton.Image = SkinManager.PlayerBitmaps(4)
    End Sub

    Private Sub pPause_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PauseButton.MouseUp
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' The pause bitmap stays while paused.
            If Not bPauseResume Then PauseButton.Image = Nothing
        End If
    End Sub

    Private Sub pStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StopButton.Click
        On Error Resume Next
        ' Acts only when a track is playing or paused. It also closes the video window and clears
        ' the DAMsn.MSN info.
        If cBassMod.GetState = BASSActive.BASS_ACTIVE_PLAYING Or cBassMod.GetState = BASSActive.BASS_ACTIVE_PAUSED Then
            Call cBassMod.StopPlay()

            Call ClearDisplay()
            SeekBar.SetValue(0)
            If frmVideo.Visible = True Then
                frmVideo.Close()
            End If
            If PauseButton.Image Is Nothing = False Then PauseButton.Image = Nothing
            If My.Settings.GeneralMsn Then Call DAMsn.MSN.SetMusicInfo(StringResources.GetString(-1397163482), Nothing, Nothing, Nothing, Nothing, Nothing, False)
        End If
    End Sub

    Private Sub pStop_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles StopButton.MouseDown
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then StopButton.Image = SkinManager.PlayerBitmaps(5)
    End Sub

    Private Sub pStop_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles StopButton.MouseUp
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then StopButton.Image = Nothing
    End Sub

    ''' <summary>
    ''' Wraps forward: with 5 entries and PLCurrent 4, next is 0. Unlike NextSong, it ignores MLoop
    ''' and GLoop.
    ''' </summary>
    Private Sub pNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pNext.Click
        On Error Resume Next
        If cPlayList.Count > 0 Then
            Dim lNext As Integer

            lNext = My.Settings.PLCurrent + 1
            If lNext > cPlayList.Count - 1 Then lNext = 0
            My.Settings.PLCurrent = lNext
            My.Settings.Save()

            Call ClearDisplay()
            cBassMod.StartPlay(cPlayList.GetData(lNext).FFolder + "\" + cPlayList.GetData(lNext).FText)
        End If
    End Sub

    Private Sub pNext_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pNext.MouseDown
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then pNext.Image = SkinManager.PlayerBitmaps(6)
    End Sub

    Private Sub pNext_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pNext.MouseUp
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then pNext.Image = Nothing
    End Sub

    Private Sub pEject_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles EjectButton.MouseDown
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then EjectButton.Image = SkinManager.PlayerBitmaps(7)
    End Sub

    ''' <summary>
    ''' Releasing the left button ejects by passing -1 to EjectDrive. Releasing the right button
    ''' opens a menu with one eject entry per drive.
    ''' </summary>
    Private Sub pEject_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles EjectButton.MouseUp
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            EjectButton.Image = Nothing
            cBassMod.EjectDrive(-1)
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Dim x As Integer
            Dim sText As String
            ' A drive root such as "D:\" loses its backslash, giving "Eject D: Drive", plus a
            ' suffix chosen by IsLoadedDevice(x).
            For x = 0 To tCD.Count - 1
                ' Each eject entry carries its tCD index as the tag. EjectDriveMenu passes
                ' that tag to EjectDrive, just as the left click passes -1.
                sText = "Eject " + tCD(x).DrivePath.Replace("\", Nothing) + " Drive" & IIf(cBassMod.IsLoadedDevice(x), StringResources.GetString(-1397163596), StringResources.GetString(-1397163618))
                Call HelpMenuHelper.AddMenuItem(EjectMenu, Nothing, AddressOf EjectDriveMenu, sText, CStr(x), ResourceAccessor.GetEjectImage(), IIf(x = 0, False, True), False, Shortcut.None)
            Next
            ' The menu opens at the cursor, converted to form coordinates.
            EjectMenu.Show(Me, Me.PointToClient(Cursor.Position))
        End If
    End Sub

    Private Sub pRand_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ShuffleButton.MouseDown
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Only presses inside the inner area toggle shuffle: X from 2 to 19, Y from 2 to 13. A
            ' press at (1,5) is ignored.
            If e.X > 1 And e.X < 20 And e.Y > 1 And e.Y < 14 Then
                My.Settings.MShuffle = Not (My.Settings.MShuffle)
                My.Settings.Save()
                If My.Settings.MShuffle Then
                    ShuffleButton.Image = SkinManager.PlayerBitmaps(10)
                Else
                    ShuffleButton.Image = Nothing
                End If
            End If
        End If
    End Sub

    Private Sub pLoop_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LoopButton.MouseDown
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' The hit area is X from 2 to 15 and Y from 2 to 13.
            If e.X > 1 And e.X < 16 And e.Y > 1 And e.Y < 14 Then
                My.Settings.MLoop = Not (My.Settings.MLoop)
                My.Settings.Save()
                If My.Settings.MLoop Then
                    LoopButton.Image = SkinManager.PlayerBitmaps(11)
                Else
                    LoopButton.Image = Nothing
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same hit area as the loop button. The equalizer window is toggled through EQSwitch.
    ''' </summary>
    Private Sub PBShGrphEQ_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles EqualizerButton.MouseDown
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If e.X > 1 And e.X < 16 And e.Y > 1 And e.Y < 14 Then
                Call EQSwitch(False)
            End If
        End If
    End Sub

    Private Sub pPL_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PlaylistButton.MouseDown
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If e.X > 1 And e.X < 16 And e.Y > 1 And e.Y < 14 Then
                Call PLSwitch(False)
            End If
        End If
    End Sub

    Private Sub pMinimize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MinimizeButton.Click
        On Error Resume Next
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub pMinimize_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MinimizeButton.MouseDown
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then MinimizeButton.Image = SkinManager.PlayerBitmaps(14)
    End Sub

    Private Sub pMinimize_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MinimizeButton.MouseUp
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then MinimizeButton.Image = Nothing
    End Sub

    ''' <summary>
    ''' SystemMenu_Opening builds the menu again before it shows at the cursor.
    ''' </summary>
    Private Sub pSystem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SystemButton.Click
        On Error Resume Next
        SystemMenu.Show(Me, Me.PointToClient(Cursor.Position))
    End Sub

    Private Sub pSystem_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SystemButton.MouseDown
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then SystemButton.Image = SkinManager.PlayerBitmaps(13)
    End Sub

    Private Sub pSystem_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SystemButton.MouseUp
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then SystemButton.Image = Nothing
    End Sub

    ''' <summary>
    ''' Exits without setting bIsClosing, so with GMinimize on, FormClosing hides to the tray
    ''' instead.
    ''' </summary>
    Private Sub PBClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        On Error Resume Next
        Application.Exit()
    End Sub

    Private Sub PBClose_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CloseButton.MouseDown
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then CloseButton.Image = SkinManager.PlayerBitmaps(15)
    End Sub

    Private Sub PBClose_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CloseButton.MouseUp
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then CloseButton.Image = Nothing
    End Sub

    ''' <summary>
    ''' The bar value goes to SetVolume unchanged.
    ''' </summary>
    Private Sub tbVol_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VolumeBar.ValueChanged
        On Error Resume Next
        cBassMod.SetVolume(VolumeBar.GetValue)
    End Sub

    ''' <summary>
    ''' A double-click centers the balance: 50 maps to pan 0.
    ''' </summary>
    Private Sub tbBal_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BalanceBar.MouseDoubleClick
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            BalanceBar.SetValue(50)
            cBassMod.SetPan(0)
        End If
    End Sub

    Private Sub tbBal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BalanceBar.ValueChanged
        On Error Resume Next
        Dim fPan As Single = Math.Round(((BalanceBar.GetValue - 50) * 2) / 100, 1)
        cBassMod.SetPan(fPan)
    End Sub

    ''' <summary>
    ''' Pausing and setting bPauseResume keeps tmrPlay_Tick from moving the seek bar while it is
    ''' held.
    ''' </summary>
    Private Sub tbPos_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SeekBar.MouseDown
        On Error Resume Next
        cBassMod.Pause()
        bPauseResume = True
    End Sub

    ''' <summary>
    ''' After seeking, playback resumes and lLastTime is reset so the next tick redraws even when
    ''' the new position is earlier. Example: at 120 s, a seek to 30 s without the reset fails 30
    ''' &gt; 120, and the display would not move until 120 s.
    ''' </summary>
    Private Sub tbPos_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SeekBar.MouseUp
        On Error Resume Next
        cBassMod.SetPosition(SeekBar.GetValue)
        cBassMod.ResumePlay()
        bPauseResume = False
        lLastTime = 0
        If PauseButton.Image Is Nothing = False Then PauseButton.Image = Nothing
    End Sub

    ''' <summary>
    ''' One-shot: turns itself off after drawing the empty time.
    ''' </summary>
    Private Sub tmrStart_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartTimer.Tick
        On Error Resume Next
        StartTimer.Enabled = False
        Call DAGraphix.Graphix.DrawTime(TimeDisplay, SkinManager.PlayerBitmaps(0), "00:00:00")
    End Sub

    Private Sub tmrPlay_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PlayTimer.Tick
        On Error Resume Next

        ' The spectrum uses two skin colors: ColorValues 0 to 2 and 3 to 5 are red, green and blue
        ' for each.
        Call DASpec.Spectrum.DrawSpectrum(PBSpec, cBassMod.GetData, My.Settings.SSpecStyle, Color.FromArgb(SkinManager.ColorValues(0), SkinManager.ColorValues(1), SkinManager.ColorValues(2)), Color.FromArgb(SkinManager.ColorValues(3), SkinManager.ColorValues(4), SkinManager.ColorValues(5)))
        Dim lTime As Double = cBassMod.GetPosition()

        'Draw the SongName and Time and Bitrate
        iTimeCounter += 1

        ' The counter runs 1 to 13 and is reset on the 13th tick, so this text is drawn once every
        ' 13 ticks.
        If iTimeCounter > 12 Then
            'Only update the song name, bitrate and sample rate every so often
            iTimeCounter = 0

            ' The displayed number is PLCurrent + 1, so the first entry shows as 1. The main title
            ' passes 31 and the playlist title 17, each with its own scroll position.
            Call DAGraphix.Graphix.DrawString(TitleDisplay, SkinManager.PlayerBitmaps(1), DAGraphix.Graphix.SetText(DATools.Tools.FormatNumber(My.Settings.PLCurrent + 1, 100, "0in") + ". " + DATools.Tools.NoExt(DATools.Tools.NoPath(cBassMod.GetFile, True), False), 31, iSongWindow, My.Settings.GAutoScroll))

            With frmPlaylist
                If .Visible Then
                    Call DAGraphix.Graphix.DrawString(.pTitleText, SkinManager.PlayerBitmaps(1), DAGraphix.Graphix.SetText(DATools.Tools.FormatNumber(My.Settings.PLCurrent + 1, 100, "0in") + ". " + DATools.Tools.NoExt(DATools.Tools.NoPath(cBassMod.GetFile, True), False), 17, .iSongWindow, My.Settings.GAutoScroll))
                End If
            End With
            Call DAGraphix.Graphix.DrawString(BitRateDisplay, SkinManager.PlayerBitmaps(1), Math.Round(cBassMod.GetBitRate).ToString)
            ' The sample rate is shown divided by 1000, for example 44100 as 44.1.
            Call DAGraphix.Graphix.DrawString(pSample, SkinManager.PlayerBitmaps(1), (cBassMod.GetSampleRate / 1000).ToString)
        End If

        ' Only forward movement is drawn; a seek resets lLastTime so that a backward jump is drawn
        ' too.
        If lTime > lLastTime Then
            lLastTime = lTime
            If lLastTime > -1 Then
                If Not bPauseResume Then
                    SeekBar.SetValue(lLastTime)
                    Dim sTime As String = DATools.Tools.GetDuration(lLastTime)

                    Call DAGraphix.Graphix.DrawTime(TimeDisplay, SkinManager.PlayerBitmaps(0), sTime)

                    'Update Time if it is visible
                    With frmPlaylist
                        If .Visible Then
                            Call DAGraphix.Graphix.DrawString(.pTime, SkinManager.PlayerBitmaps(1), sTime)
                        End If
                    End With
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' One-shot after each track start. It writes the track's length into the current entry,
    ''' optionally selects it, and sends the list to the playlist window.
    ''' </summary>
    Private Sub tmrHighlight_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrHighlight.Tick
        On Error Resume Next
        tmrHighlight.Enabled = False

        With frmPlaylist
            If .Visible Then
                Call DAGraphix.Graphix.DrawString(.pTime, SkinManager.PlayerBitmaps(0), "00:00:00")
                cPlayList.SetTime(My.Settings.PLCurrent, DATools.Tools.GetDuration(cBassMod.GetLength))

                If My.Settings.GAutoHighlight Then
                    .lstPlayList.SelectSingleItem(My.Settings.PLCurrent)
                End If

                .lstPlayList.SetData(cPlayList)
            End If
        End With
    End Sub

#End Region

#Region "CODE FOR HELPER ROUTINES"

    Private Sub CDEjected()
        On Error Resume Next
        ' When called off the UI thread, it invokes itself again on it, so the playlist and
        ' controls are changed only there.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf CDEjected))
        Else
            ' Restores the user's playlist, refreshes the window through its update timer and
            ' leaves CD mode.
            cPlayList = New cListBoxData(cTmpPlayList)
            With frmPlaylist
                If .Visible Then
                    .tmrPlaylistUpdate.Enabled = True
                End If
            End With
            bCDMode = False
        End If
    End Sub

    Private Sub CDLoaded()
        On Error Resume Next
        ' Same marshalling as CDEjected. The else branch runs only on the UI thread.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf CDLoaded))
        Else
            ' PLCurrent is reset to the first CD track, whether or not the playlist window is
            ' visible.
            My.Settings.PLCurrent = 0
            My.Settings.Save()
            With frmPlaylist
                If .Visible Then
                    .lstPlayList.SetData(cPlayList)
                    If My.Settings.GAutoHighlight Then .lstPlayList.SelectSingleItem(My.Settings.PLCurrent)
                End If
            End With
            bCDMode = True
            ' With GCDPlay on, the first disc track starts at once.
            If My.Settings.GCDPlay Then
                With cPlayList
                    cBassMod.StartPlay(.GetData(0).FFolder + "\" + .GetData(0).FText)
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on ScanCompleted and does nothing if a disc playlist is already active.
    ''' </summary>
    Private Sub CreateCDPlaylist() Handles cCDFindTracks.ScanCompleted
        On Error Resume Next
        If bCDMode = False Then
            Dim icnt As Integer = 0

            ' The user's playlist is parked in cTmpPlayList before cPlayList is replaced by the CD
            ' tracks. CDEjected and FormClosing rebuild cPlayList from it.
            cTmpPlayList = New cListBoxData(cPlayList)
            cPlayList = New cListBoxData

            Dim fi As System.IO.FileInfo
            For Each fi In cCDFindTracks.GetFiles()
                ' icnt counts files in GetFiles order and is passed to GetLength, so the n-th file
                ' gets the n-th length. For example, the third file gets GetLength(2).
                cPlayList.AddData(DATools.Tools.NoPath(fi.FullName, True), DATools.Tools.NoFile(fi.FullName, True), DATools.Tools.GetDuration(cBassMod.GetLength(icnt)))

                icnt += 1
            Next

            ' CDLoaded moves the rest of the work onto the UI thread.
            Call CDLoaded()
        End If
    End Sub

#End Region
End Class
