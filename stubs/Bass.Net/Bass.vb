' Stand-in for Bass.Net.dll, the .NET wrapper of the BASS audio library (namespace Un4seen.Bass), with the
' members of its CD add-on (Un4seen.Bass.AddOn.Cd) and of the DirectShow video add-on
' (Un4seen.Bass.AddOn.DShow) that the player calls, under their names, parameters and constants. As the real
' wrapper calls the native exports of bass.dll, each member here calls the engine in the bass.dll stand-in.
Imports System.Drawing

Namespace Un4seen.Bass

    Public Enum BASSActive
        BASS_ACTIVE_STOPPED = 0
        BASS_ACTIVE_PLAYING = 1
        BASS_ACTIVE_STALLED = 2
        BASS_ACTIVE_PAUSED = 3
    End Enum

    <Flags>
    Public Enum BASSInit
        BASS_DEVICE_DEFAULT = 0
    End Enum

    <Flags>
    Public Enum BASSFlag
        BASS_DEFAULT = 0
    End Enum

    Public Enum BASSAttribute
        BASS_ATTRIB_FREQ = 1
        BASS_ATTRIB_VOL = 2
        BASS_ATTRIB_PAN = 3
    End Enum

    Public Enum BASSSync
        BASS_SYNC_END = 2
    End Enum

    Public Enum BASSData
        BASS_DATA_FFT512 = &H80000001
    End Enum

    Public Enum BASSFXType
        BASS_FX_DX8_PARAMEQ = 7
        BASS_FX_DX8_REVERB = 8
    End Enum

    Public Delegate Sub SYNCPROC(ByVal handle As Integer, ByVal channel As Integer, ByVal data As Integer, ByVal user As IntPtr)

    Public NotInheritable Class BASS_CHANNELINFO
        Public freq As Integer
        Public chans As Integer
        Public origres As Integer
        Public filename As String
    End Class

    Public NotInheritable Class BASS_PLUGININFO
        Public version As Integer
    End Class

    ''' <summary>
    ''' The effect parameter classes hold only Single fields, in the order of the native structure.
    ''' </summary>
    Public NotInheritable Class BASS_DX8_PARAMEQ
        Public fCenter As Single
        Public fBandwidth As Single
        Public fGain As Single

        Public Sub New(ByVal center As Single, ByVal bandwidth As Single, ByVal gain As Single)
            fCenter = center : fBandwidth = bandwidth : fGain = gain
        End Sub
    End Class

    Public NotInheritable Class BASS_DX8_REVERB
        Public fInGain As Single
        Public fReverbMix As Single
        Public fReverbTime As Single
        Public fHighFreqRTRatio As Single

        Public Sub New(ByVal inGain As Single, ByVal reverbMix As Single, ByVal reverbTime As Single, ByVal highFreqRTRatio As Single)
            fInGain = inGain : fReverbMix = reverbMix : fReverbTime = reverbTime : fHighFreqRTRatio = highFreqRTRatio
        End Sub
    End Class

    Public NotInheritable Class Bass

        Public Shared Function BASS_Init(ByVal device As Integer, ByVal freq As Integer, ByVal flags As BASSInit, ByVal win As IntPtr) As Boolean
            Return BassEngine.BASS_Init(device, freq, flags, win)
        End Function

        Public Shared Function BASS_Free() As Boolean
            Return BassEngine.BASS_Free()
        End Function

        Public Shared Function BASS_StreamCreateFile(ByVal file As String, ByVal offset As Long, ByVal length As Long, ByVal flags As BASSFlag) As Integer
            Return BassEngine.BASS_StreamCreateFile(file, offset, length, flags)
        End Function

        Public Shared Function BASS_StreamFree(ByVal handle As Integer) As Boolean
            Return BassEngine.BASS_StreamFree(handle)
        End Function

        Public Shared Function BASS_ChannelPlay(ByVal handle As Integer, ByVal restart As Boolean) As Boolean
            Return BassEngine.BASS_ChannelPlay(handle, restart)
        End Function

        Public Shared Function BASS_ChannelPause(ByVal handle As Integer) As Boolean
            Return BassEngine.BASS_ChannelPause(handle)
        End Function

        Public Shared Function BASS_ChannelStop(ByVal handle As Integer) As Boolean
            Return BassEngine.BASS_ChannelStop(handle)
        End Function

        Public Shared Function BASS_ChannelIsActive(ByVal handle As Integer) As BASSActive
            Return CType(BassEngine.BASS_ChannelIsActive(handle), BASSActive)
        End Function

        Public Shared Function BASS_ChannelGetLength(ByVal handle As Integer) As Long
            Return BassEngine.BASS_ChannelGetLength(handle)
        End Function

        Public Shared Function BASS_ChannelGetPosition(ByVal handle As Integer) As Long
            Return BassEngine.BASS_ChannelGetPosition(handle)
        End Function

        Public Shared Function BASS_ChannelSetPosition(ByVal handle As Integer, ByVal pos As Long) As Boolean
            Return BassEngine.BASS_ChannelSetPosition(handle, pos)
        End Function

        Public Shared Function BASS_ChannelBytes2Seconds(ByVal handle As Integer, ByVal pos As Long) As Double
            Return BassEngine.BASS_ChannelBytes2Seconds(handle, pos)
        End Function

        Public Shared Function BASS_ChannelSeconds2Bytes(ByVal handle As Integer, ByVal pos As Double) As Long
            Return BassEngine.BASS_ChannelSeconds2Bytes(handle, pos)
        End Function

        ''' <summary>
        ''' Nothing when the handle is not valid.
        ''' </summary>
        Public Shared Function BASS_ChannelGetInfo(ByVal handle As Integer) As BASS_CHANNELINFO
            Dim info As New BASS_CHANNELINFO
            If BassEngine.BASS_ChannelGetInfo(handle, info.freq, info.chans, info.origres, info.filename) Then Return info
            Return Nothing
        End Function

        Public Shared Function BASS_ChannelSetAttribute(ByVal handle As Integer, ByVal attrib As BASSAttribute, ByVal value As Single) As Boolean
            Return BassEngine.BASS_ChannelSetAttribute(handle, attrib, value)
        End Function

        Public Shared Function BASS_ChannelSetSync(ByVal handle As Integer, ByVal type As BASSSync, ByVal param As Long, ByVal proc As SYNCPROC, ByVal user As IntPtr) As Integer
            Return BassEngine.BASS_ChannelSetSync(handle, type, param, AddressOf proc.Invoke, user)
        End Function

        ''' <summary>
        ''' length is a BASSData value (FFT) or a byte count of float samples.
        ''' </summary>
        Public Shared Function BASS_ChannelGetData(ByVal handle As Integer, ByVal buffer() As Single, ByVal length As Integer) As Integer
            Return BassEngine.BASS_ChannelGetData(handle, buffer, length)
        End Function

        Public Shared Function BASS_ChannelSetFX(ByVal handle As Integer, ByVal type As BASSFXType, ByVal priority As Integer) As Integer
            Return BassEngine.BASS_ChannelSetFX(handle, type, priority)
        End Function

        ''' <summary>
        ''' par is one of the effect parameter classes; its fields go to the engine as the native
        ''' structure would.
        ''' </summary>
        Public Shared Function BASS_FXSetParameters(ByVal handle As Integer, ByVal par As Object) As Boolean
            Return BassEngine.BASS_FXSetParameters(handle, Array.ConvertAll(par.GetType.GetFields(), Function(f) CSng(f.GetValue(par))))
        End Function

        Public Shared Function BASS_PluginLoad(ByVal file As String) As Integer
            Return BassEngine.BASS_PluginLoad(file)
        End Function

        Public Shared Function BASS_PluginGetInfo(ByVal handle As Integer) As BASS_PLUGININFO
            Dim info As New BASS_PLUGININFO
            If BassEngine.BASS_PluginGetInfo(handle, info.version) Then Return info
            Return Nothing
        End Function

        Public Shared Function BASS_PluginFree(ByVal handle As Integer) As Boolean
            Return BassEngine.BASS_PluginFree(handle)
        End Function

    End Class

End Namespace

Namespace Un4seen.Bass.AddOn.Cd

    Public Enum BASSCDDoor
        BASS_CD_DOOR_CLOSE = 0
        BASS_CD_DOOR_OPEN = 1
    End Enum

    Public NotInheritable Class BassCd

        Public Shared Function BASS_CD_IsReady(ByVal drive As Integer) As Boolean
            Return BassEngine.BASS_CD_IsReady(drive)
        End Function

        Public Shared Function BASS_CD_DoorIsOpen(ByVal drive As Integer) As Boolean
            Return BassEngine.BASS_CD_DoorIsOpen(drive)
        End Function

        Public Shared Function BASS_CD_Door(ByVal drive As Integer, ByVal action As BASSCDDoor) As Boolean
            Return BassEngine.BASS_CD_Door(drive, action)
        End Function

        ''' <summary>
        ''' The track's length in bytes (44100 Hz 16-bit stereo), -1 on failure.
        ''' </summary>
        Public Shared Function BASS_CD_GetTrackLength(ByVal drive As Integer, ByVal track As Integer) As Integer
            Return BassEngine.BASS_CD_GetTrackLength(drive, track)
        End Function

    End Class

End Namespace

Namespace Un4seen.Bass.AddOn.DShow

    ''' <summary>
    ''' A DirectShow stream is a BASS channel: it plays, pauses, stops, seeks and is freed through the
    ''' Bass members.
    ''' </summary>
    Public NotInheritable Class BassDShow

        Public Shared Function BASS_DSHOW_StreamCreateFile(ByVal file As String, ByVal win As IntPtr, ByVal flags As BASSFlag) As Integer
            Return BassEngine.BASS_DSHOW_StreamCreateFile(file, win, flags)
        End Function

        ''' <summary>
        ''' The frame size; Size.Empty when the handle is not a video.
        ''' </summary>
        Public Shared Function BASS_DSHOW_ChannelGetVideoSize(ByVal handle As Integer) As Size
            Dim iWidth, iHeight As Integer
            BassEngine.BASS_DSHOW_ChannelGetVideoSize(handle, iWidth, iHeight)
            Return New Size(iWidth, iHeight)
        End Function

        Public Shared Function BASS_DSHOW_ChannelResizeWindow(ByVal handle As Integer, ByVal left As Integer, ByVal top As Integer, ByVal right As Integer, ByVal bottom As Integer) As Boolean
            Return BassEngine.BASS_DSHOW_ChannelResizeWindow(handle, left, top, right, bottom)
        End Function

        ''' <summary>
        ''' The current frame; no frames are drawn, so it is a blank bitmap of the frame size, Nothing
        ''' when the handle is not a video.
        ''' </summary>
        Public Shared Function BASS_DSHOW_ChannelGetBitmap(ByVal handle As Integer) As Bitmap
            Dim sz As Size = BASS_DSHOW_ChannelGetVideoSize(handle)
            If sz.IsEmpty Then Return Nothing
            Return New Bitmap(sz.Width, sz.Height)
        End Function

    End Class

End Namespace
