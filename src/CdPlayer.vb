Imports System.ComponentModel
Imports Un4seen.Bass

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

    Public Event ProgressChanged As ProgressHandler
    Public Event StateChanged As FlagHandler
    Public Event LevelChanged As LevelHandler
    Public Event IndexChanged As IndexHandler
    Public Event TitleChanged As TitleHandler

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

End Class
