Imports System.IO
Imports System.Drawing
Imports System.Windows.Forms
Imports DATools
Imports Xunit

Public Class DAToolsTests

    ''' <summary>
    ''' "~" at the start stands for the program folder, and then "/" for the platform's separator.
    ''' </summary>
    Private Shared Function Expand(ByVal sPath As String) As String
        ' Absolute, network and empty paths pass through unchanged.
        If Not sPath.StartsWith("~") Then Return sPath
        ' TrimEnd stops a doubled separator: "~/Plugins/" becomes the base folder without its
        ' trailing separator, followed by "\Plugins\" on Windows.
        Return AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar) & sPath.Substring(1).Replace("/"c, Path.DirectorySeparatorChar)
    End Function

    <Theory>
    <InlineData("\Skins\Default\Default.skn", "~/Skins/Default/Default.skn")>
    <InlineData("\Plugins\", "~/Plugins/")>
    <InlineData("D-Amp.chm", "~/D-Amp.chm")>
    <InlineData("~/Skins/Default/Default.skn", "\Skins\Default\Default.skn")>
    <InlineData("~/Plugins", "\Plugins")>
    <InlineData("/tmp/Music", "/tmp/Music")>
    <InlineData("C:\Music", "C:\Music")>
    <InlineData("\\server\Music", "\\server\Music")>
    <InlineData("", "")>
    Public Sub MainDIR_ShortFormAndFullPath(ByVal sIn As String, ByVal sOut As String)
        ' The rows go both ways: a short form such as "\Plugins\" becomes the full path under the
        ' program folder, a full path under it becomes the short form, and paths outside it stay
        ' unchanged.
        Assert.Equal(Expand(sOut), Tools.MainDIR(Expand(sIn)))
    End Sub

    <Theory>
    <InlineData("C:\Music\a.mp3", True, "C:\Music")>
    <InlineData("C:\Music\a.mp3", False, "C:\Music\")>
    <InlineData("/music/a.mp3", True, "/music")>
    <InlineData("a.mp3", False, "")>
    Public Sub NoFile_FolderWithOrWithoutSeparator(ByVal sIn As String, ByVal bNoSep As Boolean, ByVal sOut As String)
        ' bNoSep True drops the trailing separator; a bare file name yields "".
        Assert.Equal(sOut, Tools.NoFile(sIn, bNoSep))
        ' The one-argument overload must match bNoSep False, so by default the separator is kept.
        If Not bNoSep Then Assert.Equal(sOut, Tools.NoFile(sIn))
    End Sub

    <Theory>
    <InlineData("C:\Music\01. Song.mp3", "01. Song.mp3", "01. Song")>
    <InlineData("/music/Song", "Song", "Song")>
    Public Sub NoPathNoExt_NameOfFile(ByVal sIn As String, ByVal sName As String, ByVal sTitle As String)
        Assert.Equal(sName, Tools.NoPath(sIn, True))
        Assert.Equal(sName, Tools.NoPath(sIn, False))
        ' Only the text from the last dot on is removed, so "01. Song.mp3" keeps "01." and "Song"
        ' has nothing to remove.
        Assert.Equal(sTitle, Tools.NoExt(sName, False))
    End Sub

    <Theory>
    <InlineData(1, "0in", "001")>
    <InlineData(1234, "0in", "1234")>
    <InlineData(12, ".", "12.")>
    <InlineData(99999, ".", "99999.")>
    Public Sub FormatNumber_TrackNumber(ByVal lNumber As Long, ByVal sFormat As String, ByVal sOut As String)
        ' Per the rows, with 100 as the limit "0in" pads 1 to three digits but leaves the longer
        ' 1234 whole, and "." adds a dot without padding.
        Assert.Equal(sOut, Tools.FormatNumber(lNumber, 100, sFormat))
    End Sub

    <Theory>
    <InlineData(0, "00:00:00")>
    <InlineData(59.9, "00:00:59")>
    <InlineData(3725, "01:02:05")>
    Public Sub GetDuration_Text(ByVal dSeconds As Double, ByVal sOut As String)
        ' 59.9 gives 59 seconds, so fractions are dropped, not rounded; 3725 s is 1 h 2 min 5 s.
        Assert.Equal(sOut, Tools.GetDuration(dSeconds))
    End Sub

    <Fact>
    Public Sub PlaylistFile_KeepsProgramFolderShort()
        Dim sFile As String = Path.GetTempFileName(), _
            sFolder As String = Expand("~/Music"), _
            cList As New cListBoxData, cRead As New cListBoxData

        cList.AddData("a.mp3", sFolder, "00:03:00")
        cList.Save(sFile)
        ' The saved line is tab-separated, with the folder under the program folder written in the
        ' short form "\Music".
        Assert.Equal("a.mp3" & vbTab & "\Music" & vbTab & "00:03:00", File.ReadAllText(sFile).TrimEnd())
        cRead.Load(sFile)
        File.Delete(sFile)
        ' Loading turns the short form back into the full path.
        Assert.Equal(sFolder, cRead.GetData(0).FFolder)
    End Sub

    <Theory>
    <InlineData(0)>
    <InlineData(1)>
    <InlineData(2)>
    <InlineData(3)>
    <InlineData(4)>
    <InlineData(5)>
    <InlineData(6)>
    <InlineData(7)>
    Public Sub DrawSpectrum_EveryStyle(ByVal iStyle As Integer)
        Dim pb As New PictureBox With {.Size = New Size(76, 16)}

        DASpec.Spectrum.DrawSpectrum(pb, New Single() {0.5F, -0.2F, 0.1F, 0.9F}, iStyle, Color.Lime, Color.Red)
        ' Style 0 must leave Image empty and styles 1 to 7 must draw one, even with a negative
        ' value in the data.
        Assert.Equal(iStyle <> 0, pb.Image IsNot Nothing)
    End Sub

    <Fact>
    Public Sub Displays_NoSkinDrawNothing()
        Dim pb As New PictureBox With {.Size = New Size(76, 16)}

        ' With no skin, none of these calls may set an image or a background.
        DAGraphix.Graphix.DrawTime(pb, Nothing, "00:00:00")
        DAGraphix.Graphix.DrawString(pb, Nothing, "1. Song")
        DAGraphix.Graphix.SetPBBackgroundImage(pb, Nothing)
        Assert.Null(pb.Image)
        Assert.Null(pb.BackgroundImage)
    End Sub

End Class
