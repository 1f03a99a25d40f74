Imports System.Runtime.InteropServices

Namespace Global.DAMsn
    ''' <summary>
    ''' Tells MSN Messenger what is playing, for the "now playing" line beside the user's name:
    ''' a WM_COPYDATA message to every window of class "MsnMsgrUIManager".
    ''' </summary>
    Public NotInheritable Class MSN
        Private Const WM_COPYDATA As Integer = &H4A

        <StructLayout(LayoutKind.Sequential)> _
        Private Structure COPYDATASTRUCT
            Public dwData As IntPtr
            Public cbData As Integer
            Public lpData As IntPtr
        End Structure

        Private Declare Unicode Function FindWindowEx Lib "user32" Alias "FindWindowExW" (ByVal hWndParent As IntPtr, ByVal hWndChildAfter As IntPtr, ByVal lpszClass As String, ByVal lpszWindow As String) As IntPtr
        Private Declare Unicode Function SendMessage Lib "user32" Alias "SendMessageW" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As IntPtr, ByRef lParam As COPYDATASTRUCT) As IntPtr

        ''' <summary>
        ''' Sends "player\0category\0shown\0format\0title\0artist\0album\0\0" (each \0 the two
        ''' characters "\" and "0"; shown is 1 or 0), UTF-16 with dwData &amp;H547. sFormat names
        ''' the fields with {0} title, {1} artist, {2} album. bShow False clears the line.
        ''' </summary>
        Public Shared Sub SetMusicInfo(ByVal sPlayer As String, ByVal sTitle As String, ByVal sArtist As String, ByVal sFormat As String, ByVal sAlbum As String, ByVal sCategory As String, ByVal bShow As Boolean)
            Dim sInfo As String = String.Join("\0", New String() {sPlayer, sCategory, IIf(bShow, "1", "0"), sFormat, sTitle, sArtist, sAlbum, "", ""})
            Dim cds As COPYDATASTRUCT, _
                hWnd As IntPtr = IntPtr.Zero

            cds.dwData = New IntPtr(&H547)
            cds.cbData = (sInfo.Length + 1) * 2
            cds.lpData = Marshal.StringToHGlobalUni(sInfo)
            Try
                Do
                    hWnd = FindWindowEx(IntPtr.Zero, hWnd, "MsnMsgrUIManager", Nothing)
                    If hWnd = IntPtr.Zero Then Exit Do
                    SendMessage(hWnd, WM_COPYDATA, IntPtr.Zero, cds)
                Loop
            Finally
                Marshal.FreeHGlobal(cds.lpData)
            End Try
        End Sub
    End Class
End Namespace
