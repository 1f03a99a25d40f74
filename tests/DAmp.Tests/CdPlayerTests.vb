Imports System.IO
Imports System.Linq
Imports System.Threading
Imports System.Windows.Forms
Imports DAmp
Imports Un4seen.Bass
Imports Xunit

Public Class CdPlayerTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own folder named with a fresh GUID, because xUnit builds a new instance
    ''' of this class for every test; the same holds for the form and the player.
    ''' </summary>
    Private ReadOnly sDir As String = Path.Combine(Path.GetTempPath(), "DAmpCdPlayerTests" & Guid.NewGuid.ToString("N"))
    Private ReadOnly fOwner As New Form
    Private ReadOnly cPlayer As New CdPlayer

    Public Sub New()
        Directory.CreateDirectory(sDir)
        ' The form's window handle is created here on the test thread before the player is given
        ' the form; the TrackEnded test expects events to arrive on this thread.
        fOwner.CreateControl()
        cPlayer.OwnerForm = fOwner
        cPlayer.StartBass()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Playback stops before the folder is deleted, since the player was started on files
        ' inside it.
        cPlayer.StopPlay()
        fOwner.Dispose()
        Directory.Delete(sDir, True)
    End Sub

    ''' <summary>
    ''' A 16-bit PCM .wav of a 1 kHz tone.
    ''' </summary>
    Private Function MakeWav(ByVal iRate As Integer, ByVal iChans As Integer, ByVal dSeconds As Double) As String
        ' iSamples counts samples over all channels: 22050 Hz × 2 s × 1 channel gives 44100
        ' samples, so 88200 data bytes.
        Dim sFile As String = Path.Combine(sDir, "tone.wav"), iSamples As Integer = CInt(iRate * dSeconds) * iChans
        Using bw As New BinaryWriter(File.Create(sFile))
            ' The RIFF size is 36 plus the data bytes: 4 for "WAVE", 24 for the fmt chunk and 8
            ' for the data chunk header.
            bw.Write("RIFF".ToCharArray) : bw.Write(36 + iSamples * 2) : bw.Write("WAVEfmt ".ToCharArray) : bw.Write(16)
            ' Format 1 is PCM; byte rate is rate × channels × 2 and block align is channels × 2,
            ' for 16-bit samples.
            bw.Write(CShort(1)) : bw.Write(CShort(iChans)) : bw.Write(iRate) : bw.Write(iRate * iChans * 2) : bw.Write(CShort(iChans * 2)) : bw.Write(CShort(16))
            bw.Write("data".ToCharArray) : bw.Write(iSamples * 2)
            For i As Integer = 0 To iSamples - 1
                ' i \ iChans is the frame index, so every channel of a frame gets the same value;
                ' the amplitude of 10000 stays inside the Short range.
                bw.Write(CShort(10000 * Math.Sin(2 * Math.PI * 1000 * (i \ iChans) / iRate)))
            Next
        End Using
        Return sFile
    End Function

    <Fact>
    Public Sub PlayingAWavReportsItsLengthRateChannelsAndSpectrum()
        ' -1 makes the test fail if TrackStarted never fires; the handler's argument is expected
        ' to equal the tone's 2 seconds.
        Dim sFile As String = MakeWav(22050, 1, 2), iStarted As Integer = -1
        AddHandler cPlayer.TrackStarted, Sub(i) iStarted = i
        cPlayer.StartPlay(sFile)
        Assert.Equal(2, iStarted)
        Assert.Equal(BASSActive.BASS_ACTIVE_PLAYING, cPlayer.GetState)
        Assert.Equal(sFile, cPlayer.GetFile)
        Assert.Equal(22050, cPlayer.GetSampleRate)
        Assert.Equal(1, cPlayer.GetChannels)
        ' 22050 samples/s × 16 bits × 1 channel is 352.8 thousand bits per second, which rounds to
        ' 353.
        Assert.Equal(353, Math.Round(cPlayer.GetBitRate))
        ' 1 kHz falls in bin 1000 / 22050 * 512 = 23 of the FFT.
        Dim fData() As Single = cPlayer.GetData
        ' Array.IndexOf returns the first bin that holds the maximum, so the tone must stand above
        ' every other bin.
        Assert.Equal(23, Array.IndexOf(fData, fData.Max))
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub AFileThatCantPlayLeavesThePlayerStopped(ByVal bExists As Boolean)
        Dim sFile As String = Path.Combine(sDir, "song.mp3"), sMissing As String = Nothing, bStarted As Boolean
        ' With bExists False no file exists and FileMissing must carry the path; with True the
        ' file exists but isn't audio, so FileMissing must not fire, yet playback must still fail.
        If bExists Then File.WriteAllText(sFile, "not a wave file")
        AddHandler cPlayer.FileMissing, Sub(s) sMissing = s
        AddHandler cPlayer.TrackStarted, Sub(i) bStarted = True
        cPlayer.StartPlay(sFile)
        Assert.Equal(If(bExists, Nothing, sFile), sMissing)
        Assert.False(bStarted)
        Assert.Equal(BASSActive.BASS_ACTIVE_STOPPED, cPlayer.GetState)
    End Sub

    <Fact>
    Public Sub PauseResumeAndSeek()
        ' A 5-second stereo tone leaves room to seek to 3 s and play on from there.
        cPlayer.StartPlay(MakeWav(8000, 2, 5))
        cPlayer.Pause()
        Assert.Equal(BASSActive.BASS_ACTIVE_PAUSED, cPlayer.GetState)
        cPlayer.SetPosition(3)
        ' The pause gives the seek time to land; the position is then compared to two decimals.
        Thread.Sleep(100)
        Assert.Equal(3, cPlayer.GetPosition, 2)
        cPlayer.ResumePlay()
        Thread.Sleep(200)
        Assert.Equal(BASSActive.BASS_ACTIVE_PLAYING, cPlayer.GetState)
        ' After 200 ms of play from 3 s the range allows for timing and buffering slack.
        Assert.InRange(cPlayer.GetPosition, 3.1, 3.6)
    End Sub

    <Fact>
    Public Sub TheEndOfTheStreamRaisesTrackEndedOnTheOwnersThread()
        ' bStop starts True so that the False assertion proves the handler ran; the stopwatch caps
        ' the wait at 3 s.
        Dim iThread As Integer = -1, bStop As Boolean = True, sw As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew
        AddHandler cPlayer.TrackEnded, Sub(b)
                                           bStop = b
                                           iThread = Thread.CurrentThread.ManagedThreadId
                                       End Sub
        cPlayer.StartPlay(MakeWav(8000, 1, 0.3))
        Do While iThread = -1 And sw.ElapsedMilliseconds < 3000
            ' Pumping messages lets an event posted to the form's thread run; the 0.3 s tone
            ' should end well inside the limit.
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Assert.Equal(Thread.CurrentThread.ManagedThreadId, iThread)
        Assert.False(bStop)
    End Sub

    <Fact>
    Public Sub EQBandsAreKeptAndReadBack()
        cPlayer.SetEQBand(3, -7)
        ' Per the expected array there are ten bands, index -1 changes none of them, index 9 is
        ' the last, and unset bands read 0.
        cPlayer.SetEQBand(-1, 5)
        cPlayer.SetEQBand(9, 12)
        Assert.Equal(New Single() {0, 0, 0, -7, 0, 0, 0, 0, 0, 12}, cPlayer.GetEQBands)
    End Sub

    <Fact>
    Public Sub PluginsStayInStepWithMPluginFiles()
        ' The list is the program's shared settings collection, so the test clears it and fills it
        ' itself.
        Dim sPlugin As String = Path.Combine(sDir, "bassextra.dll"), cFiles = Global.DAmp.My.MySettings.Default.MPluginFiles
        File.WriteAllText(sPlugin, "")
        cFiles.Clear()
        ' A path that doesn't exist is listed before the real file.
        cFiles.Add("\plugins\missing.dll")
        cFiles.Add(sPlugin)
        ' At the start a file that fails to load leaves the setting, so the rows still match.
        Dim cStarted As New CdPlayer With {.OwnerForm = fOwner}
        cStarted.StartBass()
        Assert.Equal({sPlugin}, cFiles.Cast(Of String))
        Assert.Equal({"bassextra"}, cStarted.PluginsInfo.Names)

        ' Loading a file that doesn't exist returns -1.
        Assert.Equal(-1, cStarted.LoadPlugin(Path.Combine(sDir, "none.dll")))
        Assert.True(cStarted.FreePlugin(sPlugin))
        ' A second free of the same file returns False, and the setting and plugin list are left
        ' empty.
        Assert.False(cStarted.FreePlugin(sPlugin))
        Assert.Empty(cFiles)
        Assert.Equal(0, cStarted.PluginsInfo.PluginCount)

        ' Reloading puts the plugin at index 0 in both the settings and the plugin info, whose
        ' version must be four dot-separated numbers.
        Dim i As Integer = cStarted.LoadPlugin(sPlugin)
        Assert.Equal(0, i)
        Assert.Equal(sPlugin, cFiles(i))
        Assert.Matches("^\d+\.\d+\.\d+\.\d+$", cStarted.PluginsInfo.Version(i))
        cStarted.FreePlugin(sPlugin)
    End Sub

End Class
