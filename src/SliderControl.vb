#Region "Using Derectives"
Imports System.Drawing.Drawing2D
#End Region

''' <summary>
''' Image based slider control
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class SliderControl

#Region "Events"
    ''' <summary>
    ''' Occurs when the mouse button is released over the slider.
    ''' </summary>
    ''' <remarks></remarks>
    Public Event ValueReleased As ValueReleasedHandler

    ''' <summary>
    ''' Occurs when the Value changes while the thumb is dragged.
    ''' </summary>
    ''' <remarks></remarks>
    Public Event ValueChanged As ValueChangedHandler

    Public Delegate Sub ValueReleasedHandler(ByVal sender As Object, ByVal e As MouseEventArgs)

    Public Delegate Sub ValueChangedHandler(ByVal sender As Object, ByVal e As EventArgs)

    Public Sub AddValueReleased(ByVal Handler As ValueReleasedHandler)
        AddHandler ValueReleased, Handler
    End Sub

    Public Sub AddValueChanged(ByVal Handler As ValueChangedHandler)
        AddHandler ValueChanged, Handler
    End Sub
#End Region

#Region "Private Variables"
    ''' <summary>
    ''' Holds the current state of the mouse.
    ''' </summary>
    ''' <remarks></remarks>
    Private CurrentState As DragState

    ''' <summary>
    ''' Holds true if the mouse Hovering the slider
    ''' </summary>
    ''' <remarks></remarks>
    Private IsHover As Boolean

    ''' <summary>
    ''' Holds the thumb path according to the slider's state.
    ''' </summary>
    ''' <remarks></remarks>
    Private SliderPath As New GraphicsPath

    ''' <summary>
    ''' Holds the half thumb size plus margin.
    ''' </summary>
    ''' <remarks></remarks>
    Private InflatedValue As Integer

    ''' <summary>
    ''' Holds the thumb center location according to specified value.
    ''' </summary>
    ''' <remarks></remarks>
    Private OrginalPoint As Single

    ''' <summary>
    ''' Holds the true rectangle-area which can be used as Value range. 
    ''' </summary>
    ''' <remarks></remarks>
    Private CallerRect As Rectangle

    ''' <summary>
    ''' Holds the base rectangle-area of the slider.
    ''' </summary>
    ''' <remarks></remarks>
    Private BaseRect As Rectangle

    ''' <summary>
    ''' Holds true while the Minimum and Maximum values must not be adjusted.
    ''' </summary>
    ''' <remarks></remarks>
    Private ValueCanBeChanged As Boolean

    ''' <summary>
    ''' Holds the format which used for drawing Value info text.
    ''' </summary>
    ''' <remarks></remarks>
    Private TextFont As New StringFormat

    ''' <summary>
    ''' Holds the current Slider value.
    ''' </summary>
    ''' <remarks></remarks>
    Private _Value As Integer

    ''' <summary>
    ''' Holds the orientation of the slider.
    ''' </summary>
    ''' <remarks></remarks>
    Private _Orientation As Orientation

    ''' <summary>
    ''' Holds minimum Slider value.
    ''' </summary>
    ''' <remarks></remarks>
    Private _Minimum As Integer

    ''' <summary>
    ''' Holds maximum Slider value.
    ''' </summary>
    ''' <remarks></remarks>
    Private _Maximum As Integer

    ''' <summary>
    ''' Holds the size of the thumb.
    ''' </summary>
    ''' <remarks></remarks>
    Private _ThumbSize As Size

    ''' <summary>
    ''' Holds the actual thumb image.
    ''' </summary>
    ''' <remarks></remarks>
    Private _ThumbImage As Bitmap

    ''' <summary>
    ''' Holds the inflated bounds of the thumb.
    ''' </summary>
    ''' <remarks></remarks>
    Private _SweepRect As Rectangle
#End Region

#Region "Enumerations"
    ''' <summary>
    ''' Defines the current state of the mouse
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum DragState
        Up
        Down
    End Enum
#End Region

#Region "Slider Event Handlers"
    Private Sub SliderControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next
        TextFont.Alignment = StringAlignment.Center
        TextFont.LineAlignment = StringAlignment.Center
        CalcSliderRect()
        ValueCanBeChanged = False
    End Sub

    ''' <summary>
    ''' Handle the OnPaint event
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        On Error Resume Next

        MyBase.OnPaint(e)

        Dim g As Graphics = e.Graphics
        g.SmoothingMode = SmoothingMode.AntiAlias
        DrawSliderBar(g)

    End Sub
#End Region

#Region "Properties"
    Public Function GetAutoScroll() As Boolean
        On Error Resume Next
        Return False
    End Function

    Public Sub SetAutoScroll(ByVal value As Boolean)

    End Sub

    Public Function GetFont() As Font
        On Error Resume Next
        Return Nothing
    End Function

    Public Sub SetFont(ByVal value As Font)

    End Sub

    Public Function GetForeColor() As Color
        On Error Resume Next
        ' Nothing for a Color structure gives Color.Empty.
        Return Nothing
    End Function

    Public Sub SetForeColor(ByVal value As Color)

    End Sub

    ''' <summary>
    ''' Gets the Value of the Slider control.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetValue() As Integer
        On Error Resume Next
        Return _Value
    End Function

    ''' <summary>
    ''' Sets the Value of the Slider control.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetValue(ByVal value As Integer)
        On Error Resume Next
        ' Out-of-range values are clamped to Minimum or Maximum. Setting the current value again
        ' skips the recalculation. Setting Value here never raises ValueChanged; that event comes
        ' only from dragging.
        If _Value <> value Then
            If value < _Minimum Then
                _Value = _Minimum
            ElseIf value > _Maximum Then
                _Value = _Maximum
            Else
                _Value = value
            End If
            CalcSliderRect()
            Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Gets the orientation of the control.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetOrientation() As Orientation
        On Error Resume Next
        Return _Orientation
    End Function

    ''' <summary>
    ''' Sets the orientation of the control.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetOrientation(ByVal value As Orientation)
        On Error Resume Next
        ' Setting the orientation it already has changes nothing.
        If value = _Orientation Then Exit Sub
        ' _Orientation is set before the swapped thumb size is applied, so SetThumbSize measures
        ' InflatedValue along the new axis.
        _Orientation = value
        ' Width and height swap, so a 193 by 32 horizontal slider becomes 32 by 193.
        Size = New Size(Height, Width)
        SetThumbSize(New Size(_ThumbSize.Height, _ThumbSize.Width))
        CalcSliderRect()
        Invalidate()
    End Sub

    ''' <summary>
    ''' Minimum Value of this Slider.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetMinimum() As Integer
        On Error Resume Next
        Return _Minimum
    End Function

    Public Sub SetMinimum(ByVal value As Integer)
        On Error Resume Next
        ' While ValueCanBeChanged is False, Value is pulled up to a raised minimum. Neither limit
        ' setter moves the thumb; that waits for the next CalcSliderRect.
        If Not ValueCanBeChanged Then
            If value >= _Maximum Then value = _Maximum - 10

            If _Value < value Then _Value = value
        End If
        _Minimum = value
    End Sub

    ''' <summary>
    ''' Maximum Value of this Slider.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetMaximum() As Integer
        On Error Resume Next
        Return _Maximum
    End Function

    Public Sub SetMaximum(ByVal value As Integer)
        On Error Resume Next
        If Not ValueCanBeChanged Then
            If value <= _Minimum Then value = _Minimum + 10

            ' While ValueCanBeChanged is False, Value is pulled down to a lowered maximum.
            If _Value > value Then _Value = value
        End If
        _Maximum = value
    End Sub

    ''' <summary>
    ''' Gets the size of thumb for the Slider.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetThumbSize() As Size
        On Error Resume Next
        Return _ThumbSize
    End Function

    ''' <summary>
    ''' Sets the size of thumb for the Slider.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetThumbSize(ByVal value As Size)
        On Error Resume Next
        _ThumbSize = value

        If _Orientation = Orientation.Horizontal Then
            ' The / gives a Double and CInt rounds half to even, so width 5 gives 2 + 5 = 7 and
            ' width 7 gives 4 + 5 = 9.
            InflatedValue = CInt(value.Width / 2) + 5
        Else
            InflatedValue = CInt(value.Height / 2) + 5
        End If
        CalcSliderRect()
        Invalidate()
    End Sub

    ''' <summary>
    ''' Get thumb image for the Slider.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetBackImage() As Bitmap
        On Error Resume Next
        Return _ThumbImage
    End Function

    ''' <summary>
    ''' Set thumb image for the Slider.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetBackImage(ByVal value As Bitmap)
        _ThumbImage = value

        Invalidate()
    End Sub
#End Region

#Region "Methods"
    ''' <summary>
    ''' Draws the slider skin on the control.
    ''' </summary>
    ''' <param name="g"></param>
    ''' <remarks></remarks>
    Private Sub DrawSliderBar(ByRef g As Graphics)
        On Error Resume Next
        If _ThumbImage IsNot Nothing Then
            ' DrawImage scales the bitmap to the thumb bounds, so the image fills ThumbSize
            ' whatever its own pixel size.
            g.DrawImage(_ThumbImage, SliderPath.GetBounds())
        End If

    End Sub

    Private Sub CalcPath()
        On Error Resume Next

        SliderPath.Reset()
        Dim thumbRect As RectangleF

        If _Orientation = Orientation.Horizontal Then
            ' The horizontal thumb is centred on OrginalPoint and vertically within CallerRect.
            ' The vertical thumb is centred across CallerRect.Width.
            thumbRect = New RectangleF(OrginalPoint - _ThumbSize.Width / 2, _
                                   CallerRect.Y + CallerRect.Height / 2 - _ThumbSize.Height / 2, _
                                   _ThumbSize.Width, _ThumbSize.Height)
        Else
            thumbRect = New RectangleF((CallerRect.Width - _ThumbSize.Width) / 2, _
                                   OrginalPoint - _ThumbSize.Height / 2, _
                                   _ThumbSize.Width, _ThumbSize.Height)
        End If

        SliderPath.AddRectangle(thumbRect)
        _SweepRect = Rectangle.Round(SliderPath.GetBounds)
        ' _SweepRect is the thumb bounds grown by 2 pixels on every side.
        _SweepRect.Inflate(2, 2)

    End Sub

    Private Sub SetOrginalPoint(ByVal Ord As Integer)
        On Error Resume Next
        ' The bounds are read before OrginalPoint moves, so this area covers where the thumb was
        ' last drawn.
        Dim NewBound As RectangleF = SliderPath.GetBounds()
        NewBound.Inflate(20, 20)
        NewBound.Offset(-10, -10)
        Invalidate(Rectangle.Round(NewBound))

        OrginalPoint = Ord

        If _Orientation = Orientation.Horizontal Then
            ' The centre is kept within CallerRect, so the thumb stays inside the value range even
            ' when the pointer leaves it.
            If OrginalPoint - CallerRect.X < 0.0! Then OrginalPoint = CallerRect.X
            If OrginalPoint > CallerRect.X + CallerRect.Width Then OrginalPoint = CallerRect.X + CallerRect.Width
        Else
            If OrginalPoint - CallerRect.Y < 0.0! Then OrginalPoint = CallerRect.Y
            If OrginalPoint > CallerRect.Y + CallerRect.Height Then OrginalPoint = CallerRect.Y + CallerRect.Height
        End If

        CalcPath()
        Invalidate(Rectangle.Round(NewBound))
    End Sub

    Private Sub CalcCallerRect()
        Try
            If GetOrientation() = Orientation.Horizontal Then
                ' With a 10-pixel-wide thumb InflatedValue is 10, so on a 193-pixel control X is 6
                ' and Width is 181. Value 50 of 0..100 then gives 6 + 90.5, which CInt rounds to
                ' 96.
                CallerRect.X = InflatedValue - 4
                CallerRect.Y = 0
                CallerRect.Width = Width - ((InflatedValue * 2) - 8)
                CallerRect.Height = Height - 1
                ' If Maximum equals Minimum the ratio is NaN or infinite and CInt throws. The
                ' catch then leaves the thumb where it was.
                SetOrginalPoint(CInt(CallerRect.X + (CallerRect.Width * ((_Value - _Minimum) / (_Maximum - _Minimum)))))
            Else
                CallerRect.X = 0
                CallerRect.Y = InflatedValue - 4
                CallerRect.Height = Height - (InflatedValue * 2) + 8
                CallerRect.Width = Width - 1
                Dim x As Integer = 0 'when used halved controls, the value of this is negative. 
                If _Minimum < 0 Then x = Math.Abs(_Minimum)
                ' The position counts down from the top, so Maximum sits at CallerRect.Y. For Y 10,
                ' Height 80 and Value 25 of 0..100 this gives 10 + 80 * 0.75 = 70.
                SetOrginalPoint(CInt(CallerRect.Y + (CallerRect.Height * ((_Maximum + x - _Value - x) / (_Maximum + x - (_Minimum + x))))))
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CalcSliderRect()
        On Error Resume Next
        ' CalcPath needs CallerRect and OrginalPoint, so the range rectangle is worked out first.
        CalcCallerRect()
        CalcPath()
    End Sub

    Private Sub SliderControl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        On Error Resume Next
        CurrentState = DragState.Down
        ' IsHover is fixed at press time, so a drag moves the thumb only when the press began on
        ' it.
        IsHover = SliderPath.IsVisible(e.X, e.Y)
    End Sub

    Private Sub SliderControl_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        On Error Resume Next
        ' Hover is re-tested only while no button is down, which keeps a drag going after the
        ' pointer slips off the thumb.
        If CurrentState = DragState.Up Then IsHover = SliderPath.IsVisible(e.X, e.Y)
        If IsHover And CurrentState = DragState.Down Then
            Dim x1 As Integer

            If _Orientation = Orientation.Horizontal Then
                ' This is the inverse of the placement: point 96 with X 6, Width 181 and range
                ' 0..100 gives 90 / 1.81 = 49.7, rounded to 50. The previous thumb point is used,
                ' and SetOrginalPoint then puts the thumb under the pointer, replacing the
                ' position SetValue just computed.
                SetValue(CInt((OrginalPoint - CallerRect.X) / (CDbl(CallerRect.Width) / CDbl(_Maximum - _Minimum)) + _Minimum))
                SetOrginalPoint(e.X)
            Else
                x1 = 0
                If _Minimum < 0 Then x1 = Math.Abs(_Minimum)
                SetValue(_Maximum + x1 - CInt((OrginalPoint - CallerRect.Y) / (CDbl(CallerRect.Height) / CDbl((_Maximum + x1) - (_Minimum + x1)))) - x1)
                SetOrginalPoint(e.Y)
            End If

            RaiseEvent ValueChanged(Me, EventArgs.Empty)

        End If
        Update()
    End Sub

    Private Sub SliderControl_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        On Error Resume Next
        CurrentState = DragState.Up
        ' Raised on every release over the control, whether or not the thumb moved.
        RaiseEvent ValueReleased(sender, e)
        Invalidate()
    End Sub

    Private Sub SliderControl_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        On Error Resume Next
        CalcSliderRect()
        Refresh()
    End Sub
#End Region

End Class
