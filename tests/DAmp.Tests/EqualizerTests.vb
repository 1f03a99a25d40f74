Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports DAmp
Imports Xunit

Public Class EqualizerTests

    ''' <summary>
    ''' The protected mouse handlers are called through reflection, which feeds input to the control
    ''' without a shown window.
    ''' </summary>
    Private ReadOnly mouseDown As MethodInfo = GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic)
    Private ReadOnly mouseMove As MethodInfo = GetType(Control).GetMethod("OnMouseMove", BindingFlags.Instance Or BindingFlags.NonPublic)

    <Fact>
    Public Sub SliderLimitsThatWouldCrossStayApartInTheirOrder()
        Dim tb As New SliderControl
        tb.SetMaximum(50)
        ' A minimum above the maximum must not reverse the order of the two limits.
        tb.SetMinimum(60)
        Assert.True(tb.GetMinimum() < tb.GetMaximum())
        ' Nor may a maximum below the minimum.
        tb.SetMaximum(tb.GetMinimum() - 5)
        Assert.True(tb.GetMaximum() > tb.GetMinimum())
    End Sub

    <Fact>
    Public Sub AVerticalSliderFromTenIsDraggedUpToItsMaximum()
        Dim tb As New SliderControl
        tb.SetOrientation(Orientation.Vertical)
        tb.Size = New Size(11, 109)
        tb.SetThumbSize(New Size(10, 11))
        tb.SetMaximum(100)
        tb.SetMinimum(10)
        tb.SetValue(55)

        ' The thumb of 55 in 10..100 sits halfway down the range, which runs from y 7 for 95 pixels.
        mouseDown.Invoke(tb, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 54, 0)})
        ' Moving to y 0, above the start of the range, must stop at the maximum of 100, not beyond
        ' it.
        mouseMove.Invoke(tb, New Object() {New MouseEventArgs(MouseButtons.Left, 0, 5, 0, 0)})
        mouseMove.Invoke(tb, New Object() {New MouseEventArgs(MouseButtons.Left, 0, 5, 0, 0)})
        Assert.Equal(100, tb.GetValue())
    End Sub

    <Fact>
    Public Sub DoubleClickingTheBandSliderResetsItOnTheLeftButtonOnly()
        ' The slider's value after a left double-click with EQ off, the saved band, and the value
        ' after a right double-click with EQ on.
        Assert.Equal({12, 12, 20}, RunInProgramFolder(AddressOf DoubleClickTheBandSlider))
    End Sub

    Private Shared Sub DoubleClickTheBandSlider()
        Dim cSettings As Global.DAmp.My.MySettings = Global.DAmp.My.MySettings.Default
        Dim doubleClick As MethodInfo = GetType(Control).GetMethod("OnMouseDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim iResult(2) As Integer
        Using frm As New frmEQ
            cSettings.EQEnable = False
            frm.Tb310.SetValue(20)
            ' A left double-click with EQ off must reset the slider to 12 and save 12 to the 310
            ' Hz band setting.
            doubleClick.Invoke(frm.Tb310, New Object() {New MouseEventArgs(MouseButtons.Left, 2, 5, 50, 0)})
            iResult(0) = frm.Tb310.GetValue()
            iResult(1) = cSettings.EqualizerBand310Hz

            cSettings.EQEnable = True
            frm.Tb310.SetValue(20)
            ' A right double-click with EQ on must leave the slider at 20.
            doubleClick.Invoke(frm.Tb310, New Object() {New MouseEventArgs(MouseButtons.Right, 2, 5, 50, 0)})
            iResult(2) = frm.Tb310.GetValue()
        End Using
        ' The sub returns nothing, so it hands its results over as AppDomain data under the key
        ' "result".
        AppDomain.CurrentDomain.SetData("result", iResult)
    End Sub
End Class
