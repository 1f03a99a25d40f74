Namespace Global.DASpec
    ''' <summary>
    ''' Draws the spectrum display from the player's sample data (FFT levels of about 0 to 1) in
    ''' the styles of Options > Spectrum: 0 none, 1 default (bars shaded from cColor1 at the bottom
    ''' to cColor2 at the top), 2 dots, 3 solid (the filled area under the levels), 4 circles,
    ''' 5 spectrum line, 6 spectrum mirrored about the middle, 7 oscilloscope (the data as a wave
    ''' about the middle). Each drawing replaces the box's Image.
    ''' </summary>
    Public NotInheritable Class Spectrum
        Private Const iBarWidth As Integer = 3

        Public Shared Sub ClearSpectrum(ByVal pBox As PictureBox)
            SetImage(pBox, Nothing)
        End Sub

        Public Shared Sub DrawSpectrum(ByVal pBox As PictureBox, ByVal fData() As Single, ByVal iStyle As Integer, ByVal cColor1 As Color, ByVal cColor2 As Color)
            If iStyle = 0 OrElse fData Is Nothing OrElse fData.Length = 0 Then
                ClearSpectrum(pBox)
                Exit Sub
            End If

            Dim bmp As New Bitmap(pBox.Width, pBox.Height), _
                iH As Integer = bmp.Height, _
                iBars As Integer = Math.Max(bmp.Width \ (iBarWidth + 1), 1), _
                fLevel() As Single = GetLevels(fData, iBars), _
                pts(iBars - 1) As PointF, _
                i As Integer

            For i = 0 To iBars - 1
                pts(i) = New PointF(i * (iBarWidth + 1) + 1, iH - fLevel(i) * iH)
            Next

            Using g As Graphics = Graphics.FromImage(bmp), _
                pen1 As New Pen(cColor1), pen2 As New Pen(cColor2), brush1 As New SolidBrush(cColor1), brush2 As New SolidBrush(cColor2), _
                brushShade As New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, 1, iH + 1), cColor2, cColor1, Drawing2D.LinearGradientMode.Vertical)

                Select Case iStyle
                    Case 1
                        For i = 0 To iBars - 1
                            g.FillRectangle(brushShade, i * (iBarWidth + 1), pts(i).Y, iBarWidth, iH - pts(i).Y)
                        Next
                    Case 2
                        ' A dot every 3 pixels up to the level; the top dot in cColor2.
                        For i = 0 To iBars - 1
                            Dim y As Integer
                            For y = iH - 2 To CInt(pts(i).Y) Step -3
                                g.FillRectangle(IIf(y - 3 < pts(i).Y, brush2, brush1), i * (iBarWidth + 1), y, 2, 2)
                            Next
                        Next
                    Case 3
                        Dim ptsArea As New List(Of PointF)(pts)
                        ptsArea.Add(New PointF(pts(iBars - 1).X, iH))
                        ptsArea.Add(New PointF(pts(0).X, iH))
                        g.FillPolygon(brush1, ptsArea.ToArray)
                        If iBars > 1 Then g.DrawLines(pen2, pts)
                    Case 4
                        ' A circle per bar about the middle, as wide as its level is high.
                        For i = 0 To iBars - 1
                            Dim d As Single = fLevel(i) * iH
                            g.DrawEllipse(IIf(i Mod 2 = 0, pen1, pen2), pts(i).X + 1 - d / 2, (iH - d) / 2, d, d)
                        Next
                    Case 5
                        If iBars > 1 Then g.DrawLines(pen1, pts)
                    Case 6
                        For i = 0 To iBars - 1
                            Dim h As Single = fLevel(i) * iH / 2
                            g.FillRectangle(brush1, i * (iBarWidth + 1), CSng(iH / 2 - h), iBarWidth, h)
                            g.FillRectangle(brush2, i * (iBarWidth + 1), CSng(iH / 2), iBarWidth, h)
                        Next
                    Case 7
                        Dim ptsWave(bmp.Width - 1) As PointF
                        For i = 0 To bmp.Width - 1
                            Dim f As Single = fData(CInt(Math.Floor(i * fData.Length / bmp.Width)))
                            ptsWave(i) = New PointF(i, CSng((iH - 1) / 2 * (1 - Math.Max(-1, Math.Min(1, f)))))
                        Next
                        If bmp.Width > 1 Then g.DrawLines(pen1, ptsWave)
                End Select
            End Using
            SetImage(pBox, bmp)
        End Sub

        ''' <summary>
        ''' Groups the data into iBars levels of 0 to 1: each bar takes the highest value of its
        ''' share of the data, scaled by its square root so that quiet parts still show.
        ''' </summary>
        Private Shared Function GetLevels(ByVal fData() As Single, ByVal iBars As Integer) As Single()
            Dim fLevel(iBars - 1) As Single, _
                i As Integer, j As Integer

            For i = 0 To iBars - 1
                For j = i * fData.Length \ iBars To Math.Max((i + 1) * fData.Length \ iBars - 1, i * fData.Length \ iBars)
                    If j < fData.Length Then fLevel(i) = Math.Max(fLevel(i), CSng(Math.Min(1, Math.Sqrt(Math.Abs(fData(j))) * 2)))
                Next
            Next
            Return fLevel
        End Function

        Private Shared Sub SetImage(ByVal pBox As PictureBox, ByVal bmp As Image)
            Dim oOld As Image = pBox.Image

            pBox.Image = bmp
            If oOld IsNot Nothing Then oOld.Dispose()
        End Sub
    End Class
End Namespace
