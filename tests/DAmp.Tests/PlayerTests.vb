Imports System.Reflection
Imports System.Windows.Forms
Imports DAmp
Imports Xunit

Public Class PlayerTests

    <Fact>
    Public Sub MinimizeToTrayCancelsAUsersCloseButNotAShutdown()
        Assert.Equal({True, False}, RunInProgramFolder(AddressOf CloseForAUserAndForAShutdown))
    End Sub

    Private Shared Sub CloseForAUserAndForAShutdown()
        ' OnFormClosing is protected, so reflection calls it with hand-built arguments, and no
        ' window has to actually close.
        Dim formClosing As MethodInfo = GetType(Form).GetMethod("OnFormClosing", BindingFlags.Instance Or BindingFlags.NonPublic)
        ' This switches on the setting under test, so the form takes its minimize-to-tray path
        ' when closing.
        Global.DAmp.My.MySettings.Default.GMinimize = True
        Using frm As New frmPlayer
            Dim eUser As New FormClosingEventArgs(CloseReason.UserClosing, False)
            formClosing.Invoke(frm, New Object() {eUser})
            Dim eShutdown As New FormClosingEventArgs(CloseReason.WindowsShutDown, False)
            formClosing.Invoke(frm, New Object() {eShutdown})
            ' Expected {True, False}: the user's close is cancelled and the shutdown's close is
            ' not.
            AppDomain.CurrentDomain.SetData("result", New Boolean() {eUser.Cancel, eShutdown.Cancel})
        End Using
    End Sub

    <Fact>
    Public Sub ACDLoadedWithThePlaylistHiddenStartsAtItsFirstTrack()
        Assert.Equal(0, RunInProgramFolder(AddressOf LoadACD))
    End Sub

    Private Shared Sub LoadACD()
        Dim cSettings As Global.DAmp.My.MySettings = Global.DAmp.My.MySettings.Default
        cSettings.GCDPlay = False
        ' PLCurrent starts at 3, past the end of the one-track list built below, so a result of 0
        ' shows that CDLoaded moved it.
        cSettings.PLCurrent = 3
        Using frm As New frmPlayer
            frm.cPlayList = New cListBoxData
            frm.cPlayList.AddData("Track01.cda", "/cdrom", "00:01:00")
            ' CDLoaded is private and runs after the playlist is replaced, so it sees only the
            ' single CD track.
            GetType(frmPlayer).GetMethod("CDLoaded", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, Nothing)
        End Using
        ' This is read after the form is disposed, through the same Default settings object the
        ' form used.
        AppDomain.CurrentDomain.SetData("result", cSettings.PLCurrent)
    End Sub
End Class
