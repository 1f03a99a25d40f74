Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports DAmp
Imports Xunit

Public Class VideoTests

    <Fact>
    Public Sub FullscreenKeepsTheVideosAspect()
        ' The form's client width, then the video window's width and height in fullscreen.
        Dim iResult() As Integer = CType(RunInProgramFolder(AddressOf GoFullscreen), Integer())
        Assert.Equal({iResult(0), iResult(0) * 3 \ 4}, {iResult(1), iResult(2)})
    End Sub

    Private Shared Sub GoFullscreen()
        Dim mouseUp As MethodInfo = GetType(Control).GetMethod("OnMouseUp", BindingFlags.Instance Or BindingFlags.NonPublic)
        Using frm As New frmVideo
            frm.Show()
            ' A 320x240 source is 4:3, so the expected height is width * 3 \ 4; at a width of 640
            ' that is 480.
            frm.iOrigSize = New Size(320, 240)
            ' OnMouseUp is protected; invoking it on pFull with a left click switches the form to
            ' fullscreen.
            mouseUp.Invoke(frm.pFull, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)})
            ' The 600-pixel height is taller than 4:3 needs, so the video window must keep the
            ' 480-pixel height instead of filling the form.
            frm.ClientSize = New Size(640, 600)
            ' DoEvents lets the resize and layout run before the sizes are read.
            Application.DoEvents()
            AppDomain.CurrentDomain.SetData("result", New Integer() {frm.ClientSize.Width, frm.VideoWindow.ClientSize.Width, frm.VideoWindow.ClientSize.Height})
        End Using
    End Sub
End Class
