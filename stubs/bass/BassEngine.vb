' Stand-in for bass.dll, the native BASS audio library, which can't be had here. It also holds the engine of
' the two add-ons the player uses, the CD add-on (basscd.dll) and the DirectShow video add-on (Bass_DSHOW.dll).
' Its functions keep the names, parameters and error codes of the native exports; Bass.Net.dll wraps them.
' There is no sound device: a playing channel advances a clock, and at its end the END syncs are called from
' a timer thread. PCM .wav files are read for real (format, length, samples, FFT); an .avi file gives its frame
' size and length from its RIFF header, plays on the same clock (its sound taken as 44100 Hz 16-bit stereo)
' and draws no frames. No CD drive is known.
Imports System.IO
Imports System.Threading

Public NotInheritable Class BassEngine

    Private Const BASS_ERROR_FILEOPEN As Integer = 2, BASS_ERROR_HANDLE As Integer = 5, BASS_ERROR_POSITION As Integer = 7, _
        BASS_ERROR_INIT As Integer = 8, BASS_ERROR_ALREADY As Integer = 14, BASS_ERROR_ILLTYPE As Integer = 19, _
        BASS_ERROR_DEVICE As Integer = 23, BASS_ERROR_NOPLAY As Integer = 24, BASS_ERROR_FILEFORM As Integer = 41

    Private Shared oLock As New Object
    Private Shared bInit As Boolean
    Private Shared iError As Integer
    Private Shared iLastHandle As Integer
    Private Shared oChannels As New Dictionary(Of Integer, Channel)
    Private Shared oPlugins As New Dictionary(Of Integer, String)

    Private NotInheritable Class Channel
        Public iHandle As Integer
        Public sFile As String
        Public iFreq, iChans, iBits, iWidth, iHeight As Integer
        ''' <summary>
        ''' Where the PCM data lies in the file, in bytes; a video has none.
        ''' </summary>
        Public lStart, lLength As Long
        Public dLength As Double
        ''' <summary>
        ''' BASS_ATTRIB_FREQ (1), VOL (2) and PAN (3).
        ''' </summary>
        Public fAttribs() As Single = {0, 0, 1, 0}
        Public oFX As New Dictionary(Of Integer, Single())
        Public oSyncs As New Dictionary(Of Integer, Action(Of Integer, Integer, Integer, IntPtr))
        Public oUsers As New Dictionary(Of Integer, IntPtr)
        ''' <summary>
        ''' BASS_ACTIVE_STOPPED (0), PLAYING (1) or PAUSED (3).
        ''' </summary>
        Public iState As Integer
        ''' <summary>
        ''' The position in seconds at the last start, pause or seek; oClock runs while playing.
        ''' </summary>
        Public dPos As Double
        Public oClock As New Diagnostics.Stopwatch
        Public oEnd As Timer

        Public Function GetBlock() As Integer
            Return iChans * iBits \ 8
        End Function

        Public Function GetPos() As Double
            Return Math.Min(dPos + oClock.Elapsed.TotalSeconds, dLength)
        End Function
    End Class

    Private Shared Function Fail(ByVal iCode As Integer) As Integer
        iError = iCode
        Return 0
    End Function

    Private Shared Function GetChannel(ByVal handle As Integer) As Channel
        iError = 0
        If oChannels.ContainsKey(handle) Then Return oChannels(handle)
        iError = BASS_ERROR_HANDLE
        Return Nothing
    End Function

    Public Shared Function BASS_ErrorGetCode() As Integer
        Return iError
    End Function

    Public Shared Function BASS_Init(ByVal device As Integer, ByVal freq As Integer, ByVal flags As Integer, ByVal win As IntPtr) As Boolean
        SyncLock oLock
            If bInit Then Return CBool(Fail(BASS_ERROR_ALREADY))
            bInit = True
            iError = 0
            Return True
        End SyncLock
    End Function

    Public Shared Function BASS_Free() As Boolean
        SyncLock oLock
            For Each handle As Integer In New List(Of Integer)(oChannels.Keys)
                BASS_StreamFree(handle)
            Next
            bInit = False
            Return True
        End SyncLock
    End Function

    ''' <summary>
    ''' Opens a PCM .wav file; anything else fails with BASS_ERROR_FILEFORM, a missing file with
    ''' BASS_ERROR_FILEOPEN.
    ''' </summary>
    Public Shared Function BASS_StreamCreateFile(ByVal file As String, ByVal offset As Long, ByVal length As Long, ByVal flags As Integer) As Integer
        Return Open(file, False)
    End Function

    Public Shared Function BASS_DSHOW_StreamCreateFile(ByVal file As String, ByVal win As IntPtr, ByVal flags As Integer) As Integer
        Return Open(file, True)
    End Function

    Private Shared Function Open(ByVal sFile As String, ByVal bVideo As Boolean) As Integer
        SyncLock oLock
            If Not bInit Then Return Fail(BASS_ERROR_INIT)
            If Not File.Exists(sFile) Then Return Fail(BASS_ERROR_FILEOPEN)
            Dim c As New Channel With {.sFile = sFile}
            Try
                Using br As New BinaryReader(File.OpenRead(sFile))
                    If Tag(br) <> "RIFF" Then Return Fail(BASS_ERROR_FILEFORM)
                    br.ReadInt32()
                    If bVideo Then
                        ' avih follows LIST hdrl: µs per frame at 0, frames at 16, width at 32, height at 36.
                        If Tag(br) <> "AVI " Then Return Fail(BASS_ERROR_FILEFORM)
                        Dim b() As Byte = br.ReadBytes(4096), p As Integer = Text.Encoding.ASCII.GetString(b).IndexOf("avih") + 8
                        If p < 8 Then Return Fail(BASS_ERROR_FILEFORM)
                        c.iFreq = 44100 : c.iChans = 2 : c.iBits = 16
                        c.dLength = BitConverter.ToInt32(b, p) / 1000000.0 * BitConverter.ToInt32(b, p + 16)
                        c.iWidth = BitConverter.ToInt32(b, p + 32)
                        c.iHeight = BitConverter.ToInt32(b, p + 36)
                    Else
                        If Tag(br) <> "WAVE" Then Return Fail(BASS_ERROR_FILEFORM)
                        Dim sId As String, iSize As Integer, lNext As Long, iFormat As Integer
                        Do While c.lStart = 0
                            sId = Tag(br)
                            iSize = br.ReadInt32()
                            lNext = br.BaseStream.Position + iSize + (iSize And 1)
                            If sId = "fmt " Then
                                iFormat = br.ReadInt16()
                                c.iChans = br.ReadInt16()
                                c.iFreq = br.ReadInt32()
                                br.ReadBytes(6)
                                c.iBits = br.ReadInt16()
                            ElseIf sId = "data" Then
                                c.lStart = br.BaseStream.Position
                                c.lLength = (Math.Min(iSize, br.BaseStream.Length - c.lStart) \ c.GetBlock) * c.GetBlock
                            End If
                            br.BaseStream.Position = lNext
                        Loop
                        If iFormat <> 1 Then Return Fail(BASS_ERROR_FILEFORM)
                        c.dLength = c.lLength / (c.iFreq * c.GetBlock)
                    End If
                End Using
            Catch
                Return Fail(BASS_ERROR_FILEFORM)
            End Try
            c.fAttribs(1) = c.iFreq
            iLastHandle += 1
            c.iHandle = iLastHandle
            oChannels.Add(iLastHandle, c)
            iError = 0
            Return iLastHandle
        End SyncLock
    End Function

    Private Shared Function Tag(ByVal br As BinaryReader) As String
        Return Text.Encoding.ASCII.GetString(br.ReadBytes(4))
    End Function

    Public Shared Function BASS_StreamFree(ByVal handle As Integer) As Boolean
        SyncLock oLock
            Dim c As Channel = GetChannel(handle)
            If c Is Nothing Then Return False
            BASS_ChannelStop(handle)
            oChannels.Remove(handle)
            Return True
        End SyncLock
    End Function

    Public Shared Function BASS_ChannelPlay(ByVal handle As Integer, ByVal restart As Boolean) As Boolean
        SyncLock oLock
            Dim c As Channel = GetChannel(handle)
            If c Is Nothing Then Return False
            If restart Then c.dPos = 0 : c.oClock.Reset()
            c.iState = 1
            c.oClock.Start()
            Schedule(c)
            Return True
        End SyncLock
    End Function

    Public Shared Function BASS_ChannelPause(ByVal handle As Integer) As Boolean
        SyncLock oLock
            Dim c As Channel = GetChannel(handle)
            If c Is Nothing Then Return False
            If c.iState <> 1 Then Return CBool(Fail(BASS_ERROR_NOPLAY))
            Halt(c, 3)
            Return True
        End SyncLock
    End Function

    Public Shared Function BASS_ChannelStop(ByVal handle As Integer) As Boolean
        SyncLock oLock
            Dim c As Channel = GetChannel(handle)
            If c Is Nothing Then Return False
            Halt(c, 0)
            Return True
        End SyncLock
    End Function

    Private Shared Sub Halt(ByVal c As Channel, ByVal iState As Integer)
        c.dPos = c.GetPos
        c.oClock.Reset()
        c.iState = iState
        Schedule(c)
    End Sub

    ''' <summary>
    ''' Arms the end timer of a playing channel for the time it has left, and disarms it otherwise.
    ''' </summary>
    Private Shared Sub Schedule(ByVal c As Channel)
        If c.oEnd IsNot Nothing Then c.oEnd.Dispose()
        c.oEnd = Nothing
        If c.iState = 1 Then c.oEnd = New Timer(AddressOf Ended, c, CLng(Math.Ceiling((c.dLength - c.GetPos) * 1000)), Timeout.Infinite)
    End Sub

    ''' <summary>
    ''' Runs on a timer thread, as BASS calls a SYNCPROC from its own thread.
    ''' </summary>
    Private Shared Sub Ended(ByVal o As Object)
        Dim c As Channel = DirectCast(o, Channel), oCalls As New List(Of Action)
        SyncLock oLock
            If c.iState <> 1 Or Not oChannels.ContainsValue(c) Then Exit Sub
            If c.GetPos < c.dLength Then
                Schedule(c)
                Exit Sub
            End If
            Halt(c, 0)
            For Each p As KeyValuePair(Of Integer, Action(Of Integer, Integer, Integer, IntPtr)) In c.oSyncs
                Dim proc As Action(Of Integer, Integer, Integer, IntPtr) = p.Value, iSync As Integer = p.Key, user As IntPtr = c.oUsers(p.Key)
                oCalls.Add(Sub() proc(iSync, c.iHandle, 0, user))
            Next
        End SyncLock
        For Each a As Action In oCalls
            a()
        Next
    End Sub

    ''' <summary>
    ''' BASS_ACTIVE_STOPPED (0) for an unknown handle too, as BASS answers.
    ''' </summary>
    Public Shared Function BASS_ChannelIsActive(ByVal handle As Integer) As Integer
        SyncLock oLock
            Dim c As Channel = GetChannel(handle)
            If c Is Nothing Then Return 0
            Return c.iState
        End SyncLock
    End Function

    Public Shared Function BASS_ChannelGetLength(ByVal handle As Integer) As Long
        SyncLock oLock
            Dim c As Channel = GetChannel(handle)
            If c Is Nothing Then Return -1
            Return CLng(c.dLength * c.iFreq) * c.GetBlock
        End SyncLock
    End Function

    Public Shared Function BASS_ChannelGetPosition(ByVal handle As Integer) As Long
        SyncLock oLock
            Dim c As Channel = GetChannel(handle)
            If c Is Nothing Then Return -1
            Return CLng(Math.Floor(c.GetPos * c.iFreq)) * c.GetBlock
        End SyncLock
    End Function

    Public Shared Function BASS_ChannelSetPosition(ByVal handle As Integer, ByVal pos As Long) As Boolean
        SyncLock oLock
            Dim c As Channel = GetChannel(handle)
            If c Is Nothing Then Return False
            If pos < 0 Or pos > BASS_ChannelGetLength(handle) Then Return CBool(Fail(BASS_ERROR_POSITION))
            c.dPos = pos / (c.iFreq * c.GetBlock)
            If c.iState = 1 Then c.oClock.Restart()
            Schedule(c)
            Return True
        End SyncLock
    End Function

    Public Shared Function BASS_ChannelBytes2Seconds(ByVal handle As Integer, ByVal pos As Long) As Double
        SyncLock oLock
            Dim c As Channel = GetChannel(handle)
            If c Is Nothing Or pos < 0 Then Return -1
            Return pos / (c.iFreq * c.GetBlock)
        End SyncLock
    End Function

    Public Shared Function BASS_ChannelSeconds2Bytes(ByVal handle As Integer, ByVal pos As Double) As Long
        SyncLock oLock
            Dim c As Channel = GetChannel(handle)
            If c Is Nothing Then Return -1
            Return CLng(Math.Floor(pos * c.iFreq)) * c.GetBlock
        End SyncLock
    End Function

    ''' <summary>
    ''' BASS_CHANNELINFO's freq, chans, origres (bits) and filename.
    ''' </summary>
    Public Shared Function BASS_ChannelGetInfo(ByVal handle As Integer, ByRef freq As Integer, ByRef chans As Integer, ByRef origres As Integer, ByRef filename As String) As Boolean
        SyncLock oLock
            Dim c As Channel = GetChannel(handle)
            If c Is Nothing Then Return False
            freq = c.iFreq : chans = c.iChans : origres = c.iBits : filename = c.sFile
            Return True
        End SyncLock
    End Function

    Public Shared Function BASS_ChannelSetAttribute(ByVal handle As Integer, ByVal attrib As Integer, ByVal value As Single) As Boolean
        SyncLock oLock
            Dim c As Channel = GetChannel(handle)
            If c Is Nothing Then Return False
            If attrib < 1 Or attrib > 3 Then Return CBool(Fail(BASS_ERROR_ILLTYPE))
            c.fAttribs(attrib) = value
            Return True
        End SyncLock
    End Function

    ''' <summary>
    ''' Only BASS_SYNC_END (2) is known.
    ''' </summary>
    Public Shared Function BASS_ChannelSetSync(ByVal handle As Integer, ByVal type As Integer, ByVal param As Long, ByVal proc As Action(Of Integer, Integer, Integer, IntPtr), ByVal user As IntPtr) As Integer
        SyncLock oLock
            Dim c As Channel = GetChannel(handle)
            If c Is Nothing Then Return 0
            If type <> 2 Then Return Fail(BASS_ERROR_ILLTYPE)
            iLastHandle += 1
            c.oSyncs.Add(iLastHandle, proc)
            c.oUsers.Add(iLastHandle, user)
            Return iLastHandle
        End SyncLock
    End Function

    ''' <summary>
    ''' The effects are kept per channel as the floats of their parameter structure; only the DX8
    ''' parametric EQ (7) and reverb (8) are known.
    ''' </summary>
    Public Shared Function BASS_ChannelSetFX(ByVal handle As Integer, ByVal type As Integer, ByVal priority As Integer) As Integer
        SyncLock oLock
            Dim c As Channel = GetChannel(handle)
            If c Is Nothing Then Return 0
            If type <> 7 And type <> 8 Then Return Fail(BASS_ERROR_ILLTYPE)
            iLastHandle += 1
            c.oFX.Add(iLastHandle, New Single() {})
            Return iLastHandle
        End SyncLock
    End Function

    Public Shared Function BASS_FXSetParameters(ByVal handle As Integer, ByVal params() As Single) As Boolean
        SyncLock oLock
            For Each c As Channel In oChannels.Values
                If c.oFX.ContainsKey(handle) Then
                    c.oFX(handle) = params
                    iError = 0
                    Return True
                End If
            Next
            Return CBool(Fail(BASS_ERROR_HANDLE))
        End SyncLock
    End Function

    ''' <summary>
    ''' length with BASS_DATA_FFT256 (&amp;H80000000) plus n gives the magnitudes of the first half of
    ''' a (256 &lt;&lt; n)-point FFT of the Hann-windowed samples at the position, the channels mixed;
    ''' without it, length bytes of float samples from the position. Returns the bytes taken.
    ''' </summary>
    Public Shared Function BASS_ChannelGetData(ByVal handle As Integer, ByVal buffer() As Single, ByVal length As Integer) As Integer
        Dim c As Channel, lFrame As Long, i, j As Integer
        SyncLock oLock
            c = GetChannel(handle)
            If c Is Nothing Then Return -1
            If c.iState = 0 Then Return Fail(BASS_ERROR_NOPLAY) - 1
            lFrame = CLng(Math.Floor(c.GetPos * c.iFreq))
        End SyncLock
        If length >= 0 Then
            Dim fSamples() As Single = ReadFrames(c, lFrame, (length And &HFFFFFFF) \ 4 \ c.iChans)
            Array.Copy(fSamples, buffer, fSamples.Length)
            Return fSamples.Length * 4
        End If
        Dim n As Integer = 256 << (length And &HF), f() As Single = ReadFrames(c, lFrame, n), re(n - 1), im(n - 1) As Double
        For i = 0 To n - 1
            For j = 0 To c.iChans - 1
                re(i) += f(i * c.iChans + j) / c.iChans
            Next
            re(i) *= 0.5 - 0.5 * Math.Cos(2 * Math.PI * i / (n - 1))
        Next
        FFT(re, im)
        For i = 0 To n \ 2 - 1
            buffer(i) = CSng(Math.Sqrt(re(i) ^ 2 + im(i) ^ 2) * 2 / n)
        Next
        Return n * c.iChans * 4
    End Function

    ''' <summary>
    ''' Reads iFrames frames from lFrame on as interleaved samples of -1 to 1; past the data they are 0.
    ''' </summary>
    Private Shared Function ReadFrames(ByVal c As Channel, ByVal lFrame As Long, ByVal iFrames As Integer) As Single()
        Dim iBytes As Integer = c.iBits \ 8, b(iFrames * c.GetBlock - 1) As Byte, f(iFrames * c.iChans - 1) As Single, v As Long
        If c.lLength > lFrame * c.GetBlock Then
            Using fs As New FileStream(c.sFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                fs.Position = c.lStart + lFrame * c.GetBlock
                fs.Read(b, 0, CInt(Math.Min(b.Length, c.lLength - lFrame * c.GetBlock)))
            End Using
        ElseIf iBytes = 1 Then
            Return f
        End If
        For i As Integer = 0 To f.Length - 1
            v = 0
            For j As Integer = iBytes - 1 To 0 Step -1
                v = (v << 8) Or b(i * iBytes + j)
            Next
            ' 8-bit samples are unsigned; wider ones are signed and are sign-extended here.
            If iBytes = 1 Then f(i) = (v - 128) / 128.0F Else f(i) = CSng(((v << (64 - c.iBits)) >> (64 - c.iBits)) / 2 ^ (c.iBits - 1))
        Next
        Return f
    End Function

    ''' <summary>
    ''' In-place radix-2 FFT; the length is a power of 2.
    ''' </summary>
    Private Shared Sub FFT(ByVal re() As Double, ByVal im() As Double)
        Dim n As Integer = re.Length, i, j, k, iBit, iLen As Integer, t, wr, wi, vr, vi As Double
        For i = 1 To n - 1
            iBit = n >> 1
            Do While (j And iBit) <> 0
                j = j Xor iBit
                iBit >>= 1
            Loop
            j = j Or iBit
            If i < j Then
                t = re(i) : re(i) = re(j) : re(j) = t
                t = im(i) : im(i) = im(j) : im(j) = t
            End If
        Next
        iLen = 2
        Do While iLen <= n
            For i = 0 To n - 1 Step iLen
                For k = 0 To iLen \ 2 - 1
                    wr = Math.Cos(-2 * Math.PI * k / iLen) : wi = Math.Sin(-2 * Math.PI * k / iLen)
                    j = i + k + iLen \ 2
                    vr = re(j) * wr - im(j) * wi : vi = re(j) * wi + im(j) * wr
                    re(j) = re(i + k) - vr : im(j) = im(i + k) - vi
                    re(i + k) += vr : im(i + k) += vi
                Next
            Next
            iLen <<= 1
        Loop
    End Sub

    Public Shared Function BASS_DSHOW_ChannelGetVideoSize(ByVal handle As Integer, ByRef width As Integer, ByRef height As Integer) As Boolean
        SyncLock oLock
            Dim c As Channel = GetChannel(handle)
            If c Is Nothing OrElse c.iWidth = 0 Then Return CBool(Fail(BASS_ERROR_HANDLE))
            width = c.iWidth : height = c.iHeight
            Return True
        End SyncLock
    End Function

    ''' <summary>
    ''' No frames are drawn, so there is nothing to fit into the rectangle.
    ''' </summary>
    Public Shared Function BASS_DSHOW_ChannelResizeWindow(ByVal handle As Integer, ByVal left As Integer, ByVal top As Integer, ByVal right As Integer, ByVal bottom As Integer) As Boolean
        Dim iWidth, iHeight As Integer
        Return BASS_DSHOW_ChannelGetVideoSize(handle, iWidth, iHeight)
    End Function

    ''' <summary>
    ''' A plugin is any file that exists; its version is this stand-in's own.
    ''' </summary>
    Public Shared Function BASS_PluginLoad(ByVal file As String) As Integer
        SyncLock oLock
            If Not IO.File.Exists(file) Then Return Fail(BASS_ERROR_FILEOPEN)
            iLastHandle += 1
            oPlugins.Add(iLastHandle, file)
            iError = 0
            Return iLastHandle
        End SyncLock
    End Function

    Public Shared Function BASS_PluginGetInfo(ByVal handle As Integer, ByRef version As Integer) As Boolean
        SyncLock oLock
            If Not oPlugins.ContainsKey(handle) Then Return CBool(Fail(BASS_ERROR_HANDLE))
            Dim v As Version = GetType(BassEngine).Assembly.GetName.Version
            version = v.Major << 24 Or v.Minor << 16 Or v.Build << 8 Or v.Revision
            Return True
        End SyncLock
    End Function

    ''' <summary>
    ''' Handle 0 frees every plugin.
    ''' </summary>
    Public Shared Function BASS_PluginFree(ByVal handle As Integer) As Boolean
        SyncLock oLock
            If handle = 0 Then oPlugins.Clear()
            If handle = 0 OrElse oPlugins.Remove(handle) Then Return True
            Return CBool(Fail(BASS_ERROR_HANDLE))
        End SyncLock
    End Function

    ''' <summary>
    ''' The CD add-on: no drive is known, so every drive fails with BASS_ERROR_DEVICE.
    ''' </summary>
    Public Shared Function BASS_CD_IsReady(ByVal drive As Integer) As Boolean
        Return CBool(Fail(BASS_ERROR_DEVICE))
    End Function

    Public Shared Function BASS_CD_DoorIsOpen(ByVal drive As Integer) As Boolean
        Return CBool(Fail(BASS_ERROR_DEVICE))
    End Function

    Public Shared Function BASS_CD_Door(ByVal drive As Integer, ByVal action As Integer) As Boolean
        Return CBool(Fail(BASS_ERROR_DEVICE))
    End Function

    Public Shared Function BASS_CD_GetTrackLength(ByVal drive As Integer, ByVal track As Integer) As Integer
        Return Fail(BASS_ERROR_DEVICE) - 1
    End Function

End Class
