Imports System.IO

Namespace DATools
    ''' <summary>
    ''' Path and text helpers of the player. Paths are split at "\" and at "/", so a path written
    ''' with either separator works on every platform.
    ''' </summary>
    Public NotInheritable Class Tools

        ''' <summary>
        ''' Turns a full path inside the program folder (the folder of the running exe) into the
        ''' short form the settings keep, "\" followed by the path below the program folder with
        ''' "\" separators. The short form, or a bare file name, is turned back into the full path
        ''' with the platform's separator. Every other path is returned as it is, as is "", and a
        ''' path starting with "\\" (a network share).
        ''' </summary>
        Public Shared Function MainDIR(ByVal sPath As String) As String
            Dim sDir As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c)

            If sPath.StartsWith("\") And Not sPath.StartsWith("\\") Then
                Return sDir & sPath.Replace("\"c, Path.DirectorySeparatorChar)
            ElseIf sPath <> "" And sPath.IndexOfAny(New Char() {"\"c, "/"c, ":"c}) = -1 Then
                Return sDir & Path.DirectorySeparatorChar & sPath
            ElseIf sPath.StartsWith(sDir & Path.DirectorySeparatorChar, StringComparison.OrdinalIgnoreCase) Then
                Return sPath.Substring(sDir.Length).Replace(Path.DirectorySeparatorChar, "\"c)
            End If
            Return sPath
        End Function

        Public Shared Function FileOrDirExists(ByVal sPath As String) As Boolean
            Return File.Exists(sPath) Or Directory.Exists(sPath)
        End Function

        ''' <summary>
        ''' The part after the last separator, the file name. With bNoSep a trailing separator is
        ''' dropped first, so a folder path gives the folder's name; for a file path both give the
        ''' file name.
        ''' </summary>
        Public Shared Function NoPath(ByVal sPath As String, ByVal bNoSep As Boolean) As String
            If bNoSep Then sPath = sPath.TrimEnd("\"c, "/"c)
            Return sPath.Substring(sPath.LastIndexOfAny(New Char() {"\"c, "/"c}) + 1)
        End Function

        ''' <summary>
        ''' The folder part of the path, up to and with its last separator; bNoSep drops that
        ''' separator. A path without separator gives "".
        ''' </summary>
        Public Shared Function NoFile(ByVal sPath As String, Optional ByVal bNoSep As Boolean = False) As String
            Dim iPos As Integer = sPath.LastIndexOfAny(New Char() {"\"c, "/"c})

            If iPos = -1 Then Return ""
            Return sPath.Substring(0, IIf(bNoSep, iPos, iPos + 1))
        End Function

        ''' <summary>
        ''' The name without what follows its last "."; bKeepDot keeps the dot. A name without "."
        ''' is returned as it is.
        ''' </summary>
        Public Shared Function NoExt(ByVal sName As String, ByVal bKeepDot As Boolean) As String
            Dim iPos As Integer = sName.LastIndexOf("."c)

            If iPos = -1 Then Return sName
            Return sName.Substring(0, IIf(bKeepDot, iPos + 1, iPos))
        End Function

        ''' <summary>
        ''' The number as text for a track number. A format starting with "0" ("0in") fills it with
        ''' leading zeros to the width of lMax (100 gives "001"); any other format (".") is put
        ''' after the number, so FormatNumber(12, 100, ".") is "12.".
        ''' </summary>
        Public Shared Function FormatNumber(ByVal lNumber As Long, ByVal lMax As Long, ByVal sFormat As String) As String
            If sFormat.StartsWith("0") Then
                Return lNumber.ToString(New String("0"c, lMax.ToString.Length))
            End If
            Return lNumber.ToString & sFormat
        End Function

        ''' <summary>
        ''' Seconds as "hh:mm:ss"; parts of a second are dropped. 3725 gives "01:02:05".
        ''' </summary>
        Public Shared Function GetDuration(ByVal dSeconds As Double) As String
            Dim lSeconds As Long = CLng(Math.Floor(dSeconds))

            Return (lSeconds \ 3600).ToString("00") & ":" & (lSeconds \ 60 Mod 60).ToString("00") & ":" & (lSeconds Mod 60).ToString("00")
        End Function

    End Class
End Namespace
