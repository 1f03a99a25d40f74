''' <summary>
''' Edits the player's options through a dialog whose state is held in My.Settings. Load copies the
''' settings into the controls, the skin list, the plugin list and two temporary HashtableRegistry
''' tables ("AudioOptions" and "VideoOptions") that stand for the FolderList check boxes.
''' SaveSettings writes everything back and is reached from Apply, OK and closing. m_bOpts stays
''' True from Load until LoadTimer first ticks, so changes made while filling the controls do not
''' enable Apply or alter the tables. The handlers and tables created in Load are removed again when
''' the form closes.
''' </summary>
Public Class frmOptions


    ''' <summary>
    ''' True while the form is being filled; the change handlers check it so that programmatic
    ''' changes are not treated as user edits.
    ''' </summary>
    Private m_bOpts As Boolean
    ''' <summary>
    ''' Index into SkinManager.SkinEntries of the chosen skin, or -1 when none is chosen; the Load
    ''' and Preview buttons act on it.
    ''' </summary>
    Private m_iSkinIdx As Integer = -1


    ''' <summary>
    ''' Closing path shared by OK, Cancel and the window's close box; it undoes the setup done in
    ''' Load.
    ''' </summary>
    Private Sub frmOptions_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Settings are kept unless the form's DialogResult is Cancel, so OK saves here as well as
        ' in cmdOK_Click.
        If Not (Me.DialogResult = DialogResult.Cancel) Then SaveSettings()

        ' Dropping both tables makes the next Load rebuild them only from saved settings,
        ' discarding unsaved check-box edits.
        HashtableRegistry.DropTable("AudioOptions")
        HashtableRegistry.DropTable("VideoOptions")

        ' Load attaches these handlers each time; removing them here keeps a later Load on the
        ' same instance from attaching a second copy.
        RemoveHandler chkG_Minimize.CheckedChanged, AddressOf chkChanged
        RemoveHandler AutoScrollCheck.CheckedChanged, AddressOf chkChanged
        RemoveHandler AutoHighlightCheck.CheckedChanged, AddressOf chkChanged
        RemoveHandler MultiselectCheck.CheckedChanged, AddressOf chkChanged
        RemoveHandler VideoCheck.CheckedChanged, AddressOf chkChanged
        RemoveHandler CdDetectCheck.CheckedChanged, AddressOf chkChanged
        RemoveHandler CdPlayCheck.CheckedChanged, AddressOf chkChanged
        RemoveHandler CacheCheck.CheckedChanged, AddressOf chkChanged
        RemoveHandler chkG_Loop.CheckedChanged, AddressOf chkChanged
        RemoveHandler MsnCheck.CheckedChanged, AddressOf chkChanged
        RemoveHandler RecursiveCheck.CheckedChanged, AddressOf chkChanged
        RemoveHandler NoneRadio.CheckedChanged, AddressOf chkChanged
        RemoveHandler DefaultRadio.CheckedChanged, AddressOf chkChanged
        RemoveHandler DotsRadio.CheckedChanged, AddressOf chkChanged
        RemoveHandler SolidRadio.CheckedChanged, AddressOf chkChanged
        RemoveHandler CirclesRadio.CheckedChanged, AddressOf chkChanged
        RemoveHandler SpectrumRadio1.CheckedChanged, AddressOf chkChanged
        RemoveHandler SpectrumRadio2.CheckedChanged, AddressOf chkChanged
        RemoveHandler OscRadio.CheckedChanged, AddressOf chkChanged

    End Sub
    ''' <summary>
    ''' Fills every control from My.Settings while m_bOpts suppresses change tracking; LoadTimer
    ''' ends that phase once loading is done.
    ''' </summary>
    Private Sub frmOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Any failing statement is skipped and loading goes on, so one bad setting leaves just its
        ' control at the designer default.
        On Error Resume Next

        Dim iOpt As Integer
        Dim sExt() As String = Nothing

        ' Set before any control is touched, because the assignments below raise CheckedChanged
        ' and ItemChecked.
        m_bOpts = True

        ' Tables are created before the extension settings are split into them.
        HashtableRegistry.CreateTable("AudioOptions")
        HashtableRegistry.CreateTable("VideoOptions")

        AddHandler chkG_Minimize.CheckedChanged, AddressOf chkChanged
        AddHandler AutoScrollCheck.CheckedChanged, AddressOf chkChanged
        AddHandler AutoHighlightCheck.CheckedChanged, AddressOf chkChanged
        AddHandler MultiselectCheck.CheckedChanged, AddressOf chkChanged
        AddHandler VideoCheck.CheckedChanged, AddressOf chkChanged
        AddHandler CdDetectCheck.CheckedChanged, AddressOf chkChanged
        AddHandler CdPlayCheck.CheckedChanged, AddressOf chkChanged
        AddHandler CacheCheck.CheckedChanged, AddressOf chkChanged
        AddHandler chkG_Loop.CheckedChanged, AddressOf chkChanged
        AddHandler MsnCheck.CheckedChanged, AddressOf chkChanged
        AddHandler RecursiveCheck.CheckedChanged, AddressOf chkChanged
        AddHandler NoneRadio.CheckedChanged, AddressOf chkChanged
        AddHandler DefaultRadio.CheckedChanged, AddressOf chkChanged
        AddHandler DotsRadio.CheckedChanged, AddressOf chkChanged
        AddHandler SolidRadio.CheckedChanged, AddressOf chkChanged
        AddHandler CirclesRadio.CheckedChanged, AddressOf chkChanged
        AddHandler SpectrumRadio1.CheckedChanged, AddressOf chkChanged
        AddHandler SpectrumRadio2.CheckedChanged, AddressOf chkChanged
        AddHandler OscRadio.CheckedChanged, AddressOf chkChanged

        'Settings
        OptionsTabs.SelectedIndex = My.Settings.OTab
        chkG_Minimize.Checked = My.Settings.GMinimize
        AutoScrollCheck.Checked = My.Settings.GAutoScroll
        AutoHighlightCheck.Checked = My.Settings.GAutoHighlight
        MultiselectCheck.Checked = My.Settings.GMultiSelect
        VideoCheck.Checked = My.Settings.GVideo
        CdDetectCheck.Checked = My.Settings.GCDDetect
        CdPlayCheck.Checked = My.Settings.GCDPlay
        CacheCheck.Checked = My.Settings.GCache
        chkG_Loop.Checked = My.Settings.GLoop
        MsnCheck.Checked = My.Settings.GeneralMsn

        With SkinList
            .Items.Clear()
            For iOpt = 0 To SkinManager.SkinEntries.Count - 1
                Dim oLVItem As New ListViewItem(SkinManager.SkinEntries(iOpt).Name)
                oLVItem.SubItems.Add(SkinManager.SkinEntries(iOpt).Author)
                oLVItem.SubItems.Add(SkinManager.SkinEntries(iOpt).Version)
                ' Case-insensitive compare of each skin's full path with the current skin file
                ' after MainDIR; a match preselects that row and enables the skin buttons.
                If StrComp(SkinManager.SkinEntries(iOpt).FullPath, DATools.Tools.MainDIR(My.Settings.SkinFile), vbTextCompare) = 0 Then
                    oLVItem.Selected = True
                    m_iSkinIdx = iOpt
                    SkinLoadButton.Enabled = True
                    SkinPreviewButton.Enabled = True
                End If
                .Items.Add(oLVItem)
            Next
        End With

        'Folders
        RecursiveCheck.Checked = My.Settings.MRecursive

        'Audio 
        If Not My.Settings.MAudioExt Is Nothing Then
            ' An empty or missing setting leaves the table empty, so every audio row loads
            ' unchecked.
            If My.Settings.MAudioExt.Length > 0 Then
                ' Each ';'-separated entry becomes a lower-cased key with value "TRUE";
                ' "Audio;M3U" gives keys "audio" and "m3u".
                sExt = My.Settings.MAudioExt.Split(CChar(";"))
                If Not sExt Is Nothing Then
                    For iOpt = 0 To sExt.Length - 1
                        HashtableRegistry.SetValue("AudioOptions", sExt(iOpt).ToLower, "TRUE")
                    Next
                End If
            End If
        End If
        'Video
        If Not My.Settings.MVideoExt Is Nothing Then
            If My.Settings.MVideoExt.Length > 0 Then
                sExt = My.Settings.MVideoExt.Split(CChar(";"))
                If Not sExt Is Nothing Then
                    For iOpt = 0 To sExt.Length - 1
                        HashtableRegistry.SetValue("VideoOptions", sExt(iOpt).ToLower, "TRUE")
                    Next
                End If
            End If
        End If
        ' FolderList rows are addressed by fixed index, so this order must match the key lists in
        ' the ItemChecked handler: rows 0–8 are audio, 9–15 video.
        With FolderList.Items
            .Item(0).Checked = HashtableRegistry.GetValue("AudioOptions", "audio") = "TRUE"
            .Item(1).Checked = HashtableRegistry.GetValue("AudioOptions", "m3u") = "TRUE"
            .Item(2).Checked = HashtableRegistry.GetValue("AudioOptions", "pls") = "TRUE"
            ' Row 3 is stored as two keys, "itpc" and "pls", and shows as checked only when both
            ' are present.
            If HashtableRegistry.GetValue("AudioOptions", "itpc") = "TRUE" AndAlso _
                HashtableRegistry.GetValue("AudioOptions", "pls") = "TRUE" Then
                .Item(3).Checked = True
            Else
                .Item(3).Checked = False
            End If
            .Item(4).Checked = HashtableRegistry.GetValue("AudioOptions", "cd") = "TRUE"
            .Item(5).Checked = HashtableRegistry.GetValue("AudioOptions", "folder") = "TRUE"
            .Item(6).Checked = HashtableRegistry.GetValue("AudioOptions", "cover") = "TRUE"
            .Item(7).Checked = HashtableRegistry.GetValue("AudioOptions", "itunes") = "TRUE"
            .Item(8).Checked = HashtableRegistry.GetValue("AudioOptions", "radio") = "TRUE"

            .Item(9).Checked = HashtableRegistry.GetValue("VideoOptions", "video") = "TRUE"
            .Item(10).Checked = HashtableRegistry.GetValue("VideoOptions", "subtitle") = "TRUE"
            .Item(11).Checked = HashtableRegistry.GetValue("VideoOptions", "dvd") = "TRUE"
            .Item(12).Checked = HashtableRegistry.GetValue("VideoOptions", "vcd") = "TRUE"
            ' Row 13 likewise needs both "vcd" and "dvdts".
            If HashtableRegistry.GetValue("VideoOptions", "vcd") = "TRUE" AndAlso _
                HashtableRegistry.GetValue("VideoOptions", "dvdts") = "TRUE" Then
                .Item(13).Checked = True
            Else
                .Item(13).Checked = False
            End If

            .Item(14).Checked = HashtableRegistry.GetValue("VideoOptions", "anim") = "TRUE"
            .Item(15).Checked = HashtableRegistry.GetValue("VideoOptions", "animwatch") = "TRUE"
        End With

        ' SSpecStyle 0–7 maps to the radio buttons in this order; any other value leaves all eight
        ' unchecked.
        Select Case My.Settings.SSpecStyle
            Case 0
                NoneRadio.Checked = True
            Case 1
                DefaultRadio.Checked = True
            Case 2
                DotsRadio.Checked = True
            Case 3
                SolidRadio.Checked = True
            Case 4
                CirclesRadio.Checked = True
            Case 5
                SpectrumRadio1.Checked = True
            Case 6
                SpectrumRadio2.Checked = True
            Case 7
                OscRadio.Checked = True
        End Select

        PluginList.Items.Clear()
        ' Lists each loaded BASS plugin as "Name (Version)"; list positions follow PluginsInfo
        ' indices.
        With frmPlayer.cBassMod.PluginsInfo
            For iOpt = 0 To .PluginCount - 1
                PluginList.Items.Add(.Names(iOpt) & " (" & .Version(iOpt) & ")", 0)
            Next
        End With
        If PluginList.Items.Count > 0 Then
            PluginClearButton.Enabled = True
        End If

        ' Change tracking is switched on later from the timer tick rather than here, so events
        ' still queued from loading do not count as edits.
        LoadTimer.Enabled = True

    End Sub

    Private Sub cmdApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click

        On Error Resume Next

        ' Saves at once and disables Apply, which then also tells cmdOK_Click there is nothing
        ' pending.
        SaveSettings()
        ApplyButton.Enabled = False

    End Sub
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click

        On Error Resume Next

        ' Saves only when Apply shows pending changes; Close then runs frmOptions_Closing, which
        ' also saves unless DialogResult is Cancel.
        If ApplyButton.Enabled Then
            SaveSettings()
        End If

        Close()

    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelCommand.Click

        On Error Resume Next

        Close()

    End Sub

    ''' <summary>
    ''' The tab choice is saved on every change, independent of Apply, OK or Cancel.
    ''' </summary>
    Private Sub tabOptions_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionsTabs.SelectedIndexChanged
        On Error Resume Next
        My.Settings.OTab = OptionsTabs.SelectedIndex
        My.Settings.Save()
    End Sub
    Private Sub chkG_CDDetect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CdDetectCheck.CheckedChanged
        On Error Resume Next
        ' Auto-play can only be edited while CD detection is on; setting CdDetectCheck in Load
        ' runs this as well.
        CdPlayCheck.Enabled = CdDetectCheck.Checked
    End Sub
    ''' <summary>
    ''' Shared CheckedChanged handler for the check boxes and radio buttons; it only marks changes
    ''' as pending and reads no values.
    ''' </summary>
    Private Sub chkChanged(ByVal sender As System.Object, ByVal e As EventArgs)

        On Error Resume Next

        If Not m_bOpts Then
            ApplyButton.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Copies every control back to My.Settings and persists them; the extension lists come from
    ''' the two tables, not straight from FolderList.
    ''' </summary>
    Private Sub SaveSettings()

        On Error Resume Next

        My.Settings.GMinimize = chkG_Minimize.Checked
        My.Settings.GAutoScroll = AutoScrollCheck.Checked
        My.Settings.GAutoHighlight = AutoHighlightCheck.Checked
        My.Settings.GMultiSelect = MultiselectCheck.Checked
        My.Settings.GVideo = VideoCheck.Checked
        My.Settings.GCDDetect = CdDetectCheck.Checked
        My.Settings.GCDPlay = CdPlayCheck.Checked
        My.Settings.GCache = CacheCheck.Checked
        My.Settings.GLoop = chkG_Loop.Checked
        My.Settings.GeneralMsn = MsnCheck.Checked

        My.Settings.MRecursive = RecursiveCheck.Checked
        ' Spaces in the table text become ';', the separator Load splits on, so "a b" is stored as
        ' "a;b".
        Dim sExt As String = HashtableRegistry.GetValuesText("AudioOptions")
        If Not sExt Is Nothing Then
            If sExt.Length > 0 Then
                My.Settings.MAudioExt = sExt.Replace(CChar(" "), CChar(";"))
            Else
                ' An empty or missing table clears the setting, which Load then treats as nothing
                ' checked.
                My.Settings.MAudioExt = Nothing
            End If
        Else
            My.Settings.MAudioExt = Nothing
        End If
        sExt = HashtableRegistry.GetValuesText("VideoOptions")
        If Not sExt Is Nothing Then
            If sExt.Length > 0 Then
                My.Settings.MVideoExt = sExt.Replace(CChar(" "), CChar(";"))
            Else
                My.Settings.MVideoExt = Nothing
            End If
        Else
            My.Settings.MVideoExt = Nothing
        End If

        ' At most one radio is expected to be checked; if none is, SSpecStyle keeps its old value.
        If NoneRadio.Checked Then My.Settings.SSpecStyle = 0
        If DefaultRadio.Checked Then My.Settings.SSpecStyle = 1
        If DotsRadio.Checked Then My.Settings.SSpecStyle = 2
        If SolidRadio.Checked Then My.Settings.SSpecStyle = 3
        If CirclesRadio.Checked Then My.Settings.SSpecStyle = 4
        If SpectrumRadio1.Checked Then My.Settings.SSpecStyle = 5
        If SpectrumRadio2.Checked Then My.Settings.SSpecStyle = 6
        If OscRadio.Checked Then My.Settings.SSpecStyle = 7

        My.Settings.Save()

    End Sub

    ''' <summary>
    ''' Uses the row under the mouse rather than e.Item, so clicking empty space clears the choice
    ''' and disables both skin buttons.
    ''' </summary>
    Private Sub lvSkins_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles SkinList.ItemSelectionChanged
        On Error Resume Next
        ' Ignored during Load so the preselection made there is kept.
        If Not m_bOpts Then
            Dim oPoint As System.Drawing.Point
            Dim itemSel As ListViewItem
            With SkinList
                oPoint = .PointToClient(Windows.Forms.Cursor.Position)
                If Not IsNothing(oPoint) Then
                    itemSel = .GetItemAt(oPoint.X, oPoint.Y)
                    If Not IsNothing(itemSel) Then
                        m_iSkinIdx = itemSel.Index
                        SkinLoadButton.Enabled = True
                        SkinPreviewButton.Enabled = True
                    Else
                        m_iSkinIdx = -1
                        SkinLoadButton.Enabled = False
                        SkinPreviewButton.Enabled = False
                    End If
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Applies the chosen skin only when it differs from the current skin file and its file still
    ''' exists.
    ''' </summary>
    Private Sub cmdS_Load_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SkinLoadButton.Click
        On Error Resume Next
        If m_iSkinIdx > -1 Then
            With SkinManager.SkinEntries(m_iSkinIdx)
                Dim sFile As String = .FullPath
                If Not StrComp(sFile, DATools.Tools.MainDIR(My.Settings.SkinFile), vbTextCompare) = 0 Then
                    If DATools.Tools.FileOrDirExists(sFile) Then
                        SkinManager.ApplySkin(sFile)
                    End If
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Shows the skin's snap.bmp, located with NoFile on the skin path, in frmPreview as a modal
    ''' dialog; nothing happens when the bitmap is absent.
    ''' </summary>
    Private Sub cmdS_Preview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SkinPreviewButton.Click
        On Error Resume Next
        If m_iSkinIdx > -1 Then
            With SkinManager.SkinEntries(m_iSkinIdx)
                Dim sDAS As String = DATools.Tools.NoFile(.FullPath, False) & "snap.bmp"
                Dim bmpSkin As Bitmap
                If DATools.Tools.FileOrDirExists(sDAS) Then
                    bmpSkin = New Bitmap(sDAS)
                    With frmPreview
                        ' The client area is made the bitmap's height plus frmPreview's tblButtons
                        ' height and 2 extra pixels, so the image fits above the buttons.
                        .ClientSize = New Size(bmpSkin.Width, bmpSkin.Height + .tblButtons.Height + 2)
                        .BackgroundImage = bmpSkin
                        .ShowDialog(Me)
                        ' Releases the image, and with it the file, once the preview is closed.
                        .BackgroundImage = Nothing
                        bmpSkin.Dispose()
                    End With
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Mirrors each FolderList check into the tables; the row index selects the key, so reordering
    ''' rows or these lists breaks the mapping.
    ''' </summary>
    Private Sub chkChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles FolderList.ItemChecked

        On Error Resume Next

        ' Keys in row order: audio rows 0–8 index sOrderM directly, video rows use sOrderV after
        ' an offset.
        Dim sOrderM As String = "audio,m3u,pls,itpc,cd,folder,cover,itunes,radio"
        Dim sOrderV As String = "video,subtitle,dvd,vcd,anim,animwatch"
        Dim sOpMain() As String = Nothing
        Dim sOpVideo() As String = Nothing

        If Not m_bOpts Then
            With FolderList.Items
                sOpMain = sOrderM.Split(CChar(","))
                sOpVideo = sOrderV.Split(CChar(","))
                Select Case e.Item.Index
                    ' Rows 0–2 and 4–8 use their own index, e.g. row 5 gives sOpMain(5) =
                    ' "folder".
                    Case 0, 1, 2
                        If .Item(e.Item.Index).Checked Then
                            HashtableRegistry.SetValue("AudioOptions", sOpMain(e.Item.Index), "TRUE")
                        Else
                            HashtableRegistry.RemoveValue("AudioOptions", sOpMain(e.Item.Index))
                        End If
                    Case 4, 5, 6, 7, 8
                        If .Item(e.Item.Index).Checked Then
                            HashtableRegistry.SetValue("AudioOptions", sOpMain(e.Item.Index), "TRUE")
                        Else
                            HashtableRegistry.RemoveValue("AudioOptions", sOpMain(e.Item.Index))
                        End If
                    ' Row 3 sets or removes both "itpc" and "pls", so unchecking it also drops the
                    ' key behind row 2 without changing row 2's check mark.
                    Case 3
                        If .Item(e.Item.Index).Checked Then
                            HashtableRegistry.SetValue("AudioOptions", "itpc", "TRUE")
                            HashtableRegistry.SetValue("AudioOptions", "pls", "TRUE")
                        Else
                            HashtableRegistry.RemoveValue("AudioOptions", "itpc")
                            HashtableRegistry.RemoveValue("AudioOptions", "pls")
                        End If
                    ' Video rows 9–12 subtract 9: row 11 gives sOpVideo(2) = "dvd".
                    Case 9, 10, 11, 12
                        If .Item(e.Item.Index).Checked Then
                            HashtableRegistry.SetValue("VideoOptions", sOpVideo(e.Item.Index - 9), "TRUE")
                        Else
                            HashtableRegistry.RemoveValue("VideoOptions", sOpVideo(e.Item.Index - 9))
                        End If
                    ' Rows 14 and 15 subtract 10, skipping row 13: row 14 gives sOpVideo(4) =
                    ' "anim", row 15 "animwatch".
                    Case 14, 15
                        If .Item(e.Item.Index).Checked Then
                            HashtableRegistry.SetValue("VideoOptions", sOpVideo(e.Item.Index - 10), "TRUE")
                        Else
                            HashtableRegistry.RemoveValue("VideoOptions", sOpVideo(e.Item.Index - 10))
                        End If
                    ' Row 13 adds or removes "vcd" together with "dvdts", so unchecking it also
                    ' drops the key behind row 12.
                    Case 13
                        If .Item(e.Item.Index).Checked Then
                            HashtableRegistry.SetValue("VideoOptions", "vcd", "TRUE")
                            HashtableRegistry.SetValue("VideoOptions", "dvdts", "TRUE")
                        Else
                            HashtableRegistry.RemoveValue("VideoOptions", "vcd")
                            HashtableRegistry.RemoveValue("VideoOptions", "dvdts")
                        End If
                End Select
            End With
            ' Any row change marks the settings as pending, even one whose index matches no case.
            ApplyButton.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Asks for a plugin file, starting in the last plugin folder, and loads it through cBassMod;
    ''' this takes effect and is saved at once, outside Apply and Cancel.
    ''' </summary>
    Private Sub cmdP_Load_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PluginLoadButton.Click

        On Error Resume Next

        Dim iIdx As Integer
        Dim sFilePath As String = Nothing

        With PluginOpenDialog
            .Title = My.Resources.ntfrmD2
            .InitialDirectory = DATools.Tools.MainDIR(My.Settings.MPluginFolder)
            .FileName = Nothing

            If .ShowDialog(Me) = DialogResult.OK Then
                sFilePath = .FileName
                If Not sFilePath Is Nothing Then
                    iIdx = frmPlayer.cBassMod.LoadPlugin(sFilePath)
                    ' A result above -1 is taken as success and used as the new plugin's index in
                    ' PluginsInfo.
                    If iIdx > -1 Then
                        ' Remembers the plugin's folder, via NoFile and MainDIR, as the next
                        ' starting folder.
                        My.Settings.MPluginFolder = DATools.Tools.MainDIR(DATools.Tools.NoFile(sFilePath, False))
                        My.Settings.Save()
                        PluginList.Items.Add(frmPlayer.cBassMod.PluginsInfo.Names(iIdx) & " (" & frmPlayer.cBassMod.PluginsInfo.Version(iIdx) & ")", 0)
                        If PluginList.Items.Count > 0 Then
                            PluginClearButton.Enabled = True
                        End If
                    End If
                End If
            End If
        End With

    End Sub
    ''' <summary>
    ''' Frees the selected plugin by the path at the same index in My.Settings.MPluginFiles, so the
    ''' list order must match that collection.
    ''' </summary>
    Private Sub cmdP_Remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PluginRemoveButton.Click

        On Error Resume Next

        ' Relies on a selection existing; the Remove button is enabled only while one does.
        Dim iIdx As Integer = PluginList.SelectedIndices.Item(0)

        If frmPlayer.cBassMod.FreePlugin(DATools.Tools.MainDIR(My.Settings.MPluginFiles.Item(iIdx))) Then
            ' The row is removed only if FreePlugin reports success, so a plugin that fails to
            ' unload stays listed.
            PluginList.Items.RemoveAt(iIdx)
        End If

        PluginRemoveButton.Enabled = False
        If PluginList.Items.Count = 0 Then
            PluginClearButton.Enabled = False
        End If

    End Sub
    Private Sub cmdP_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PluginClearButton.Click

        On Error Resume Next

        Dim iIdx As Integer
        ' Walks from the end so that each RemoveAt leaves the indices still to be visited
        ' unchanged.
        For iIdx = My.Settings.MPluginFiles.Count - 1 To 0 Step -1
            If frmPlayer.cBassMod.FreePlugin(DATools.Tools.MainDIR(My.Settings.MPluginFiles.Item(iIdx))) Then
                PluginList.Items.RemoveAt(iIdx)
            End If
        Next
        ' Disabled even if some plugins could not be freed and are still listed.
        PluginClearButton.Enabled = False

    End Sub
    Private Sub lstPlugins_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PluginList.SelectedIndexChanged

        On Error Resume Next

        ' Keeps the Remove button enabled exactly while a plugin row is selected.
        PluginRemoveButton.Enabled = (PluginList.SelectedIndices.Count > 0)

    End Sub

    ''' <summary>
    ''' Runs once: the timer stops itself and then switches on change tracking for the rest of the
    ''' form's life.
    ''' </summary>
    Private Sub tmrLoad_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadTimer.Tick
        On Error Resume Next
        LoadTimer.Enabled = False
        m_bOpts = False
    End Sub

End Class
