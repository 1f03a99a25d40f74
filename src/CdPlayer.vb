Imports System.ComponentModel
Imports Un4seen.Bass
Imports Un4seen.Bass.AddOn.Cd
Imports Un4seen.Bass.AddOn.DShow

Partial Public NotInheritable Class CdPlayer

    ''' <summary>
    ''' ChannelInfo is passed by reference, so its field order and types must match the layout the
    ''' native call fills in.
    ''' </summary>
    Private Declare Ansi Sub BASS_DSHOW_ChannelGetInfo Lib "Bass_DSHOW.dll" (ByVal handle As Integer, ByRef info As ChannelInfo)

    Private drivePath As String
    Private streamHandle As Integer
    Private channelHandle As Integer
    Private syncCallback As SYNCPROC
    Private syncHandle As Integer
    Public Tracks As New TrackList
    ''' <summary>
    ''' An upper bound of 9 gives ten entries per channel, indices 0 to 9.
    ''' </summary>
    Private leftLevels(9) As Integer
    Private rightLevels(9) As Integer
    Private trackIndex As Integer
    Private isPlaying As Boolean
    Private isPaused As Boolean
    Private isStopped As Boolean
    Private isLooping As Boolean
    Private trackCount As Integer
    Private trackSelection As Boolean()
    Public OwnerForm As Form
    Public AlbumArt As PictureBox
    Friend WithEvents cCDFindTracks As FileScanner
    Friend WithEvents BGWCD As BackgroundWorker
    Friend WithEvents tmrCD As New System.Windows.Forms.Timer

    Public PluginsInfo As New PluginList
    Private iVolume As Integer = 100
    Private fPan As Single
    ''' <summary>
    ''' Gains of the ten bands in dB and the reverb (20 for none down to 0 for its full mix), kept for
    ''' every stream; iFX holds their effects on the playing stream, the reverb's last.
    ''' </summary>
    Private fEQ(9) As Single
    Private iReverb As Integer = 20
    Private iFX(10) As Integer
    Private Shared ReadOnly fCenters() As Single = {80, 170, 310, 600, 1000, 3000, 6000, 12000, 14000, 16000}
    ''' <summary>
    ''' One entry per CD-ROM drive, in the order of DriveInfo.GetDrives; iCDDrive is the drive of the
    ''' last disc that arrived.
    ''' </summary>
    Private bCDReady() As Boolean
    Private iCDDrive As Integer

    Public Event TrackStarted As ProgressHandler
    Public Event TrackEnded As FlagHandler
    Public Event DeviceRemoved As LevelHandler
    Public Event DeviceChanged As IndexHandler
    Public Event FileMissing As TitleHandler

    Private Structure ChannelInfo
        Public Seconds As Double
        Public Frequency As Integer
        Public Channels As Integer
    End Structure

    ''' <summary>
    ''' Each event passes a single value and no sender.
    ''' </summary>
    Public Delegate Sub ProgressHandler(ByVal value As Integer)
    Public Delegate Sub FlagHandler(ByVal value As Boolean)
    Public Delegate Sub IndexHandler(ByVal value As Integer)
    Public Delegate Sub LevelHandler(ByVal value As Integer)
    Public Delegate Sub TitleHandler(ByVal value As String)

    ''' <summary>
    ''' The loaded plugins, row for row in the order of My.Settings.MPluginFiles.
    ''' </summary>
    Public NotInheritable Class PluginList
        Public Names As New List(Of String)
        Public Version As New List(Of String)
        Friend iHandles As New List(Of Integer)

        Public Function PluginCount() As Integer
            Return Names.Count
        End Function
    End Class

    ''' <summary>
    ''' Called once OwnerForm is set: starts BASS, loads the plugins of My.Settings.MPluginFiles, takes
    ''' the saved equalizer and starts watching the CD drives.
    ''' </summary>
    Public Sub StartBass()
        On Error Resume Next
        Dim i As Integer
        Bass.BASS_Init(-1, 44100, BASSInit.BASS_DEVICE_DEFAULT, OwnerForm.Handle)
        syncCallback = New SYNCPROC(AddressOf EndSync)

        ' LoadPlugin adds each file back; one that fails to load leaves the setting, so that its rows
        ' stay those of PluginsInfo.
        Dim sFiles(My.Settings.MPluginFiles.Count - 1) As String
        My.Settings.MPluginFiles.CopyTo(sFiles, 0)
        My.Settings.MPluginFiles.Clear()
        My.Settings.Save()
        For i = 0 To sFiles.Length - 1
            LoadPlugin(DATools.Tools.MainDIR(sFiles(i)))
        Next

        ' The same values as frmEQ's SetEQ, for streams that start before it runs.
        Dim sBands() As String = {"80Hz", "170Hz", "310Hz", "600Hz", "1kHz", "3kHz", "6kHz", "12kHz", "14kHz", "16kHz"}
        For i = 0 To 9
            fEQ(i) = IIf(My.Settings.EQEnable, My.Settings.Item("EqualizerBand" & sBands(i)) - 12, 0)
        Next
        iReverb = IIf(My.Settings.EQEnable, Math.Abs(My.Settings.EQReverb - 20), 20)

        ' Each drive's state is reported once at the start; frmPlayer ignores the first event.
        ReDim bCDReady(Array.FindAll(IO.DriveInfo.GetDrives, Function(d) d.DriveType = IO.DriveType.CDRom).Length - 1)
        For i = 0 To UBound(bCDReady)
            bCDReady(i) = Not IsLoadedDevice(i)
        Next
        Call tmrCD_Tick(Nothing, Nothing)
        tmrCD.Interval = 1000
        tmrCD.Enabled = True
    End Sub

    Public Sub EndBass()
        On Error Resume Next
        tmrCD.Enabled = False
        Bass.BASS_PluginFree(0)
        Bass.BASS_Free()
    End Sub

    ''' <summary>
    ''' Stops what plays and starts sFile; a file whose extension is in My.Settings.MVideoExt plays
    ''' through the DirectShow add-on in frmVideo. A file that is not there raises FileMissing, one
    ''' that can't be opened leaves the player stopped.
    ''' </summary>
    Public Sub StartPlay(ByVal sFile As String)
        On Error Resume Next
        Dim i As Integer
        Call StopPlay()
        If Not DATools.Tools.FileOrDirExists(sFile) Then
            RaiseEvent FileMissing(sFile)
            Exit Sub
        End If

        If InStr(";" & My.Settings.MVideoExt & ";", ";*" & IO.Path.GetExtension(sFile) & ";", CompareMethod.Text) > 0 Then
            channelHandle = BassDShow.BASS_DSHOW_StreamCreateFile(sFile, My.Forms.frmVideo.VideoWindow.Handle, BASSFlag.BASS_DEFAULT)
            streamHandle = channelHandle
        Else
            streamHandle = Bass.BASS_StreamCreateFile(sFile, 0, 0, BASSFlag.BASS_DEFAULT)
        End If
        If streamHandle = 0 Then Exit Sub

        syncHandle = Bass.BASS_ChannelSetSync(streamHandle, BASSSync.BASS_SYNC_END, 0, syncCallback, IntPtr.Zero)
        Bass.BASS_ChannelSetAttribute(streamHandle, BASSAttribute.BASS_ATTRIB_VOL, iVolume / 100)
        Bass.BASS_ChannelSetAttribute(streamHandle, BASSAttribute.BASS_ATTRIB_PAN, fPan)
        For i = 0 To 9
            iFX(i) = Bass.BASS_ChannelSetFX(streamHandle, BASSFXType.BASS_FX_DX8_PARAMEQ, 0)
            SetEQBand(i, fEQ(i))
        Next
        iFX(10) = Bass.BASS_ChannelSetFX(streamHandle, BASSFXType.BASS_FX_DX8_REVERB, 0)
        SetEQBand(-1, iReverb)
        Bass.BASS_ChannelPlay(streamHandle, False)

        If channelHandle <> 0 Then
            With My.Forms.frmVideo
                .FileName = sFile
                If Not .Visible Then .Show(OwnerForm)
            End With
        End If
        RaiseEvent TrackStarted(CInt(Int(GetLength())))
    End Sub

    ''' <summary>
    ''' BASS calls this from its own thread when the stream has played to its end; TrackEnded is raised
    ''' on OwnerForm's thread.
    ''' </summary>
    Private Sub EndSync(ByVal handle As Integer, ByVal channel As Integer, ByVal data As Integer, ByVal user As IntPtr)
        On Error Resume Next
        OwnerForm.BeginInvoke(New MethodInvoker(Sub() RaiseEvent TrackEnded(False)))
    End Sub

    ''' <summary>
    ''' Stops and frees the stream, the video's too.
    ''' </summary>
    Public Sub StopPlay()
        On Error Resume Next
        Bass.BASS_ChannelStop(streamHandle)
        Bass.BASS_StreamFree(streamHandle)
        streamHandle = 0
        channelHandle = 0
    End Sub

    Public Sub Pause()
        On Error Resume Next
        Bass.BASS_ChannelPause(streamHandle)
    End Sub

    ''' <summary>
    ''' Resumes from the position where Pause left it or SetPosition put it.
    ''' </summary>
    Public Sub ResumePlay()
        On Error Resume Next
        Bass.BASS_ChannelPlay(streamHandle, False)
    End Sub

    Public Function GetState() As BASSActive
        On Error Resume Next
        Return Bass.BASS_ChannelIsActive(streamHandle)
    End Function

    ''' <summary>
    ''' 0 to 100.
    ''' </summary>
    Public Function GetVolume() As Integer
        Return iVolume
    End Function

    Public Sub SetVolume(ByVal iValue As Integer)
        On Error Resume Next
        iVolume = iValue
        Bass.BASS_ChannelSetAttribute(streamHandle, BASSAttribute.BASS_ATTRIB_VOL, iValue / 100)
    End Sub

    ''' <summary>
    ''' -1 (left) to 1 (right).
    ''' </summary>
    Public Sub SetPan(ByVal fValue As Single)
        On Error Resume Next
        fPan = fValue
        Bass.BASS_ChannelSetAttribute(streamHandle, BASSAttribute.BASS_ATTRIB_PAN, fValue)
    End Sub

    ''' <summary>
    ''' Seconds.
    ''' </summary>
    Public Function GetPosition() As Double
        On Error Resume Next
        Return Bass.BASS_ChannelBytes2Seconds(streamHandle, Bass.BASS_ChannelGetPosition(streamHandle))
    End Function

    Public Sub SetPosition(ByVal dSeconds As Double)
        On Error Resume Next
        Bass.BASS_ChannelSetPosition(streamHandle, Bass.BASS_ChannelSeconds2Bytes(streamHandle, dSeconds))
    End Sub

    ''' <summary>
    ''' Seconds of the playing file, or with iTrack those of that track of the CD being read.
    ''' </summary>
    Public Function GetLength(Optional ByVal iTrack As Integer = -1) As Double
        On Error Resume Next
        ' A CD track's bytes are 44100 Hz 16-bit stereo, 176400 a second.
        If iTrack > -1 Then Return BassCd.BASS_CD_GetTrackLength(iCDDrive, iTrack) / 176400
        Return Bass.BASS_ChannelBytes2Seconds(streamHandle, Bass.BASS_ChannelGetLength(streamHandle))
    End Function

    Public Function GetFile() As String
        On Error Resume Next
        Return Bass.BASS_ChannelGetInfo(streamHandle).filename
    End Function

    Public Function GetChannels() As Integer
        On Error Resume Next
        Return Bass.BASS_ChannelGetInfo(streamHandle).chans
    End Function

    ''' <summary>
    ''' Hz.
    ''' </summary>
    Public Function GetSampleRate() As Integer
        On Error Resume Next
        Return Bass.BASS_ChannelGetInfo(streamHandle).freq
    End Function

    ''' <summary>
    ''' kbps, the file's size over its length.
    ''' </summary>
    Public Function GetBitRate() As Double
        On Error Resume Next
        Return New IO.FileInfo(GetFile).Length * 8 / GetLength() / 1000
    End Function

    ''' <summary>
    ''' The 256 FFT magnitudes at the position, for DASpec.
    ''' </summary>
    Public Function GetData() As Single()
        On Error Resume Next
        Dim fData(255) As Single
        Bass.BASS_ChannelGetData(streamHandle, fData, BASSData.BASS_DATA_FFT512)
        Return fData
    End Function

    ''' <summary>
    ''' Band -1 is the reverb, 20 for none down to 0 for its full mix; bands 0 to 9 are the gains of
    ''' 80 Hz to 16 kHz in dB, -12 to 12.
    ''' </summary>
    Public Sub SetEQBand(ByVal iBand As Integer, ByVal iValue As Integer)
        On Error Resume Next
        If iBand = -1 Then
            iReverb = iValue
            Bass.BASS_FXSetParameters(iFX(10), New BASS_DX8_REVERB(0, iValue * -4.8F, 1000, 0.001F))
        Else
            fEQ(iBand) = iValue
            Bass.BASS_FXSetParameters(iFX(iBand), New BASS_DX8_PARAMEQ(fCenters(iBand), 12, iValue))
        End If
    End Sub

    Public Function GetEQBands() As Single()
        Return CType(fEQ.Clone, Single())
    End Function

    Public Function IsLoadedDevice(ByVal iDrive As Integer) As Boolean
        On Error Resume Next
        Return BassCd.BASS_CD_IsReady(iDrive)
    End Function

    ''' <summary>
    ''' Opens the drive's door, or closes it when open; -1 is the drive of the last disc.
    ''' </summary>
    Public Sub EjectDrive(ByVal iDrive As Integer)
        On Error Resume Next
        If iDrive = -1 Then iDrive = iCDDrive
        BassCd.BASS_CD_Door(iDrive, IIf(BassCd.BASS_CD_DoorIsOpen(iDrive), BASSCDDoor.BASS_CD_DOOR_CLOSE, BASSCDDoor.BASS_CD_DOOR_OPEN))
    End Sub

    Private Sub tmrCD_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrCD.Tick
        On Error Resume Next
        Dim i As Integer
        For i = 0 To UBound(bCDReady)
            If IsLoadedDevice(i) <> bCDReady(i) Then
                bCDReady(i) = Not bCDReady(i)
                If bCDReady(i) Then
                    iCDDrive = i
                    RaiseEvent DeviceChanged(i)
                Else
                    RaiseEvent DeviceRemoved(i)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The new row of PluginsInfo, or -1 when the file does not load; the file joins
    ''' My.Settings.MPluginFiles.
    ''' </summary>
    Public Function LoadPlugin(ByVal sFile As String) As Integer
        On Error Resume Next
        Dim iHandle As Integer = Bass.BASS_PluginLoad(sFile)
        If iHandle = 0 Then Return -1
        Dim v As Integer = Bass.BASS_PluginGetInfo(iHandle).version
        With PluginsInfo
            .iHandles.Add(iHandle)
            .Names.Add(DATools.Tools.NoExt(DATools.Tools.NoPath(sFile, False), False))
            .Version.Add((v >> 24 And &HFF) & "." & (v >> 16 And &HFF) & "." & (v >> 8 And &HFF) & "." & (v And &HFF))
        End With
        My.Settings.MPluginFiles.Add(DATools.Tools.MainDIR(sFile))
        My.Settings.Save()
        Return PluginsInfo.PluginCount - 1
    End Function

    ''' <summary>
    ''' True when the plugin is freed; the file leaves My.Settings.MPluginFiles.
    ''' </summary>
    Public Function FreePlugin(ByVal sFile As String) As Boolean
        On Error Resume Next
        Dim i As Integer = My.Settings.MPluginFiles.IndexOf(DATools.Tools.MainDIR(sFile))
        If i = -1 OrElse Not Bass.BASS_PluginFree(PluginsInfo.iHandles(i)) Then Return False
        With PluginsInfo
            .iHandles.RemoveAt(i)
            .Names.RemoveAt(i)
            .Version.RemoveAt(i)
        End With
        My.Settings.MPluginFiles.RemoveAt(i)
        My.Settings.Save()
        Return True
    End Function

    ''' <summary>
    ''' The frame size of the playing video.
    ''' </summary>
    Public Function VideoSize() As Size
        On Error Resume Next
        Return BassDShow.BASS_DSHOW_ChannelGetVideoSize(channelHandle)
    End Function

    Public Sub ResizeVideo(ByVal szWindow As Size)
        On Error Resume Next
        BassDShow.BASS_DSHOW_ChannelResizeWindow(channelHandle, 0, 0, szWindow.Width, szWindow.Height)
    End Sub

    Public Sub TakeSnapshot(ByVal sFile As String)
        On Error Resume Next
        BassDShow.BASS_DSHOW_ChannelGetBitmap(channelHandle).Save(sFile, Imaging.ImageFormat.Bmp)
    End Sub

End Class
