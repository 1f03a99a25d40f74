Namespace Global.DAGraphix
    ''' <summary>
    ''' Draws the skinned displays. Text is drawn with the skin's bitmap fonts, each a strip of
    ''' equal-width cells in one row, as tall as the image:
    '''   PlayerBitmaps(0), the digits: 11 cells, "0" to "9" and then ":"; a cell is 1/11 of the
    '''   image's width.
    '''   PlayerBitmaps(1), the characters: 95 cells, the printable ASCII characters from " " (32)
    '''   to "~" (126) in code order; a cell is 1/95 of the image's width.
    ''' A character that the strip lacks is left blank, one cell wide. With no bitmap (Nothing)
    ''' nothing is drawn. Each drawing replaces the box's Image, so the box's BackgroundImage shows
    ''' through where nothing is drawn.
    ''' </summary>
    Public NotInheritable Class Graphix
        Private Const sDigits As String = "0123456789:"

        Public Shared Sub DrawTime(ByVal pBox As PictureBox, ByVal bmpDigits As Image, ByVal sTime As String)
            DrawCells(pBox, bmpDigits, sTime, sDigits)
        End Sub

        Public Shared Sub DrawString(ByVal pBox As PictureBox, ByVal bmpFont As Image, ByVal sText As String)
            Dim sChars As String = ""
            Dim i As Integer

            For i = 32 To 126
                sChars &= ChrW(i)
            Next
            DrawCells(pBox, bmpFont, sText, sChars)
        End Sub

        Private Shared Sub DrawCells(ByVal pBox As PictureBox, ByVal bmpStrip As Image, ByVal sText As String, ByVal sChars As String)
            If bmpStrip Is Nothing Then Exit Sub

            Dim iWidth As Integer = bmpStrip.Width \ sChars.Length, _
                bmp As New Bitmap(pBox.Width, pBox.Height), _
                i As Integer

            Using g As Graphics = Graphics.FromImage(bmp)
                For i = 0 To sText.Length - 1
                    Dim iCell As Integer = sChars.IndexOf(sText.Chars(i))
                    If iCell <> -1 Then
                        g.DrawImage(bmpStrip, New Rectangle(i * iWidth, 0, iWidth, bmpStrip.Height), New Rectangle(iCell * iWidth, 0, iWidth, bmpStrip.Height), GraphicsUnit.Pixel)
                    End If
                Next
            End Using
            SetImage(pBox, bmp)
        End Sub

        ''' <summary>
        ''' The part of sText that a window of iVisible characters shows. With bAutoScroll a longer
        ''' text scrolls: each call shows the window from iCounter on, the text running round with
        ''' three spaces between its end and its start, and moves iCounter on by one. Without it,
        ''' or when the text fits, the text's start is shown.
        ''' </summary>
        Public Shared Function SetText(ByVal sText As String, ByVal iVisible As Integer, ByRef iCounter As Integer, ByVal bAutoScroll As Boolean) As String
            If sText.Length <= iVisible Or Not bAutoScroll Then Return Left(sText, iVisible)

            Dim sLoop As String = sText & "   "
            iCounter = iCounter Mod sLoop.Length
            SetText = (sLoop & sLoop).Substring(iCounter, iVisible)
            iCounter += 1
        End Function

        Public Shared Sub ClearText(ByVal pBox As PictureBox)
            SetImage(pBox, Nothing)
        End Sub

        ''' <summary>
        ''' Gives the box, as its BackgroundImage, the part of the image that lies behind it: the
        ''' image is the window's background, or with pContainer the background of that control,
        ''' which lies in the same window as the box.
        ''' </summary>
        Public Shared Sub SetPBBackgroundImage(ByVal pBox As PictureBox, ByVal oImage As Image, Optional ByVal pContainer As Control = Nothing)
            If oImage Is Nothing Then Exit Sub

            Dim pt As Point = pBox.Location, _
                bmp As New Bitmap(pBox.Width, pBox.Height)

            If pContainer IsNot Nothing Then pt -= New Size(pContainer.Location)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.DrawImage(oImage, New Rectangle(0, 0, bmp.Width, bmp.Height), New Rectangle(pt, bmp.Size), GraphicsUnit.Pixel)
            End Using
            pBox.BackgroundImage = bmp
        End Sub

        ''' <summary>
        ''' Draws the equalizer curve through the band gains, -12 dB at the bottom, 0 dB in the
        ''' middle and +12 dB at the top, the bands spread evenly across the box.
        ''' </summary>
        Public Shared Sub DrawEQGraph(ByVal pBox As PictureBox, ByVal fBands() As Single, ByVal cColor As Color)
            If fBands Is Nothing Then Exit Sub

            Dim bmp As New Bitmap(pBox.Width, pBox.Height), _
                pts(fBands.Length - 1) As PointF, _
                i As Integer

            For i = 0 To fBands.Length - 1
                pts(i) = New PointF(i * (bmp.Width - 1) / Math.Max(fBands.Length - 1, 1), CSng((bmp.Height - 1) / 2 * (1 - fBands(i) / 12)))
            Next
            Using g As Graphics = Graphics.FromImage(bmp), pen As New Pen(cColor)
                g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                If pts.Length > 1 Then g.DrawCurve(pen, pts)
            End Using
            SetImage(pBox, bmp)
        End Sub

        ''' <summary>
        ''' Puts the image into the box and frees the one it held before.
        ''' </summary>
        Private Shared Sub SetImage(ByVal pBox As PictureBox, ByVal bmp As Image)
            Dim oOld As Image = pBox.Image

            pBox.Image = bmp
            If oOld IsNot Nothing Then oOld.Dispose()
        End Sub
    End Class
End Namespace
