''' <summary>
''' EQ window. Ten band sliders and a reverb slider drive the engine in frmPlayer.cBassMod, and their
''' values are kept in settings.
''' </summary>
Public Class frmEQ
    ''' <summary>
    ''' Set once FormClosing has called frmPlayer.EQSwitch(True), so that call is not repeated while
    ''' this instance closes. Load clears it, so each time the window is shown it can fire once
    ''' more.
    ''' </summary>
    Public bCloseOnce As Boolean
    ''' <summary>
    ''' Cursor position within PnlTitle when the left button went down. MouseMove measures the drag
    ''' against this point.
    ''' </summary>
    Private loc As Point

    ''' <summary>
    ''' Handles the window's shortcut keys before the focused control sees them. Keys that match no
    ''' case fall through to the base class, so normal key handling still works.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

        ' Any error moves execution to the next statement, so a failing call here fails silently.
        ' The same applies in every handler below that has this line.
        On Error Resume Next

        ' Only key-down messages are matched; &H104 is the variant Windows sends when Alt is held.
        ' Alt+F4 is therefore caught here.
        If msg.Msg = &H100 Or msg.Msg = &H104 Then

            Select Case keyData
                Case Keys.F1
                    HelpMenuHelper.ShowHelpTopic(Me, 0)
                ' Adding a Keys modifier to a key code sets its flag bit, so this matches exactly
                ' Shift+F1. Plain F1 falls to the case above.
                Case Keys.F1 + Keys.Shift
                    HelpMenuHelper.ShowHelpTopic(Me, 1)
                Case Keys.O + Keys.Control
                    ' Opens the options window owned by the player form, and only when it is not
                    ' already showing. This avoids calling Show on a window that is already open.
                    If My.Forms.frmOptions.Visible = False Then My.Forms.frmOptions.Show(My.Forms.frmPlayer)
                Case Keys.F4 + Keys.Alt
                    Application.Exit()
                    ' Leaves before the base call, so the function returns its default False after
                    ' asking the application to exit.
                    Exit Function
                Case Keys.F4 + Keys.Control
                    ' Closing runs FormClosing as usual. Control then continues to the base call
                    ' below.
                    Me.Close()
            End Select
        End If

        Return MyBase.ProcessCmdKey(msg, keyData)

    End Function

    ''' <summary>
    ''' When the user closes this window, tells the player form once through EQSwitch(True). The
    ''' close itself is never cancelled here.
    ''' </summary>
    Private Sub frmEQ_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        On Error Resume Next

        ' Skipped when the whole application is exiting or the owner form is closing. In those
        ' cases the player is not notified.
        If e.CloseReason <> Windows.Forms.CloseReason.ApplicationExitCall _
            And e.CloseReason <> Windows.Forms.CloseReason.FormOwnerClosing Then

            ' Guards against notifying the player twice if closing is attempted again before the
            ' next Load.
            If Me.bCloseOnce = False Then
                My.Forms.frmPlayer.EQSwitch(True)
                Me.bCloseOnce = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Restores the window from saved settings and pushes every value to the engine. Layout and
    ''' skin are applied first, then the slider positions, then the enable image, and finally SetEQ
    ''' sends the bands and redraws the graph.
    ''' </summary>
    Private Sub frmEQ_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        On Error Resume Next

        ' Re-arms the one-time close notification for this showing of the window.
        Me.bCloseOnce = False

        ' Layout is applied before the skin images, with the same pair of calls ResetSkin makes.
        SkinManager.ApplyFormLayout(Me)
        SkinManager.ApplySkinToForm(Me)

        ' Sliders take their stored raw positions. The offset of 12 and the reverb inversion are
        ' applied only when values go to the engine.
        Me.TbReverb.SetValue(My.Settings.EQReverb)
        Me.Tb80.SetValue(My.Settings.EqualizerBand80Hz)
        Me.Tb170.SetValue(My.Settings.EqualizerBand170Hz)
        Me.Tb310.SetValue(My.Settings.EqualizerBand310Hz)
        Me.Tb600.SetValue(My.Settings.EqualizerBand600Hz)
        Me.Tb1K.SetValue(My.Settings.EqualizerBand1kHz)
        Me.Tb3K.SetValue(My.Settings.EqualizerBand3kHz)
        Me.Tb6K.SetValue(My.Settings.EqualizerBand6kHz)
        Me.Tb12K.SetValue(My.Settings.EqualizerBand12kHz)
        Me.Tb14K.SetValue(My.Settings.EqualizerBand14kHz)
        Me.Tb16K.SetValue(My.Settings.EqualizerBand16kHz)

        ' The enable picture shows skin image 0 while the equalizer is on and is blank while it is
        ' off. PEQEnable_MouseDown keeps the same rule.
        If My.Settings.EQEnable Then
            Me.PEQEnable.Image = SkinManager.EqBitmaps(0)
        Else
            Me.PEQEnable.Image = Nothing
        End If
        ' Runs last so the engine and graph match the settings just loaded, whether or not setting
        ' the sliders raised their change events.
        Me.SetEQ()

    End Sub

    ''' <summary>
    ''' Starts a title-bar drag by remembering where in the panel the left button went down.
    ''' </summary>
    Private Sub PnlTitle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PnlTitle.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Left Then Me.loc = e.Location

    End Sub

    Private Sub PnlTitle_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PnlTitle.MouseMove

        If e.Button = Windows.Forms.MouseButtons.Left Then

            ' e.Location is relative to the panel, which moves with the form. Pressing at (10,5)
            ' and moving to (14,7) shifts the form by (4,2), and the cursor is then back at (10,5)
            ' in the panel.
            Me.Location += e.Location - Me.loc
            ' Position is stored and saved on every move event during the drag, not only when it
            ' ends.
            My.Settings.EQLocation = Me.Location()
            My.Settings.Save()

        End If

    End Sub

    Private Sub PClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PClose.Click

        On Error Resume Next

        ' Closing goes through FormClosing, which notifies the player once.
        Me.Close()

    End Sub

    Private Sub PClose_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PClose.MouseDown

        On Error Resume Next

        ' Shows skin image 3 as the pressed look of the close button while the left button is
        ' held.
        If e.Button = Windows.Forms.MouseButtons.Left Then Me.PClose.Image = SkinManager.EqBitmaps(3)

    End Sub

    Private Sub PClose_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PClose.MouseUp

        On Error Resume Next

        ' Clearing the image on release restores the unpressed look.
        If e.Button = Windows.Forms.MouseButtons.Left Then Me.PClose.Image = Nothing

    End Sub

    ''' <summary>
    ''' A left click toggles the equalizer. The new state is saved, the enable picture is updated,
    ''' and SetEQ reapplies every band.
    ''' </summary>
    Private Sub PEQEnable_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PEQEnable.MouseDown

        On Error Resume Next

        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' The flag is flipped and saved before SetEQ reads it, so the engine gets values for
            ' the new state.
            My.Settings.EQEnable = Not My.Settings.EQEnable
            My.Settings.Save()
            If My.Settings.EQEnable Then
                Me.PEQEnable.Image = SkinManager.EqBitmaps(0)
            Else
                Me.PEQEnable.Image = Nothing
            End If
            ' When the equalizer is now off, SetEQ sends 0 to every band and 20 for reverb. When
            ' it is on, SetEQ sends the stored values.
            Me.SetEQ()
        End If

    End Sub

    ''' <summary>
    ''' Shows the presets window owned by the player form if it is not already visible.
    ''' </summary>
    Private Sub PPresets_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PPresets.Click

        On Error Resume Next

        Dim frm As frmPresets = My.Forms.frmPresets

        If frm.Visible = False Then
            frm.Show(My.Forms.frmPlayer)
        End If
        ' Drops only the local variable. The presets window stays open through My.Forms.
        frm = Nothing

    End Sub

    Private Sub PPresets_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PPresets.MouseDown

        On Error Resume Next

        ' Skin image 1 gives the presets button its pressed look. MouseUp clears it again.
        If e.Button = Windows.Forms.MouseButtons.Left Then Me.PPresets.Image = SkinManager.EqBitmaps(1)

    End Sub

    Private Sub PPresets_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PPresets.MouseUp

        On Error Resume Next

        If e.Button = Windows.Forms.MouseButtons.Left Then Me.PPresets.Image = Nothing

    End Sub

    ''' <summary>
    ''' Double-clicking the reverb slider sets it back to 0 and sends the matching level to the
    ''' engine. This happens even when the equalizer is disabled.
    ''' </summary>
    Private Sub TbReverb_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TbReverb.MouseDoubleClick

        On Error Resume Next

        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Double click resets reverb to 0, which sends 20 to the engine.
            Me.TbReverb.SetValue(0)
            ' Subtracting 20 and removing the minus sign from the text gives the distance from 20.
            ' For example, a value of 5 gives -15, then "15", then 15.
            My.Forms.frmPlayer.cBassMod.SetEQBand(-1, CInt((Me.TbReverb.GetValue() - 20).ToString.Replace("-", Nothing)))
        End If
        ' The save sits outside the button check, so a double-click with any button stores the
        ' current reverb value.
        My.Settings.EQReverb = Me.TbReverb.GetValue()
        My.Settings.Save()

    End Sub

    ''' <summary>
    ''' Stores the reverb value once the slider is let go. ValueChanged only updates the engine
    ''' while dragging.
    ''' </summary>
    Private Sub TbReverb_ValueReleased(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        On Error Resume Next

        My.Settings.EQReverb = Me.TbReverb.GetValue()
        My.Settings.Save()

    End Sub

    ''' <summary>
    ''' Live update of the engine's reverb while the slider moves. Index -1 is the reverb slot
    ''' passed to SetEQBand, and nothing is sent while the equalizer is disabled.
    ''' </summary>
    Private Sub TbReverb_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        On Error Resume Next

        If My.Settings.EQEnable Then
            Dim BM As CdPlayer = My.Forms.frmPlayer.cBassMod
            ' The reverb slider runs 0 to 20, and its distance from 20 gives 20 at 0 and 0 at 20.
            ' This only updates the engine. Saving happens on release.
            BM.SetEQBand(-1, CInt((Me.TbReverb.GetValue() - 20).ToString.Replace("-", Nothing)))
        End If

    End Sub

    ''' <summary>
    ''' Double-clicking the 80 Hz slider resets it to 12, which sends 0 to engine band 0. It then
    ''' redraws the graph and saves, without checking EQEnable.
    ''' </summary>
    Private Sub Tb80_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tb80.MouseDoubleClick

        On Error Resume Next

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Tb80.SetValue(12)
            Dim bm As CdPlayer = My.Forms.frmPlayer.cBassMod
            ' The engine gets the slider value minus 12. A value of 12 sends 0, and a value of 18
            ' sends 6.
            bm.SetEQBand(0, Me.Tb80.GetValue() - 12)
            ' The graph is drawn from the engine's own band list, so it shows what the engine
            ' holds rather than what the sliders show. The pen color is built from skin color
            ' entries 15 to 17.
            DAGraphix.Graphix.DrawEQGraph(Me.PBGraph, bm.GetEQBands(), Color.FromArgb(CInt(SkinManager.ColorValues(15)), CInt(SkinManager.ColorValues(16)), CInt(SkinManager.ColorValues(17))))
            bm = Nothing
            ' Saves the raw slider position, not the offset value sent to the engine.
            My.Settings.EqualizerBand80Hz = Me.Tb80.GetValue()
            My.Settings.Save()
        End If

    End Sub

    ''' <summary>
    ''' Persists the 80 Hz value when the slider is released, so dragging does not save on every
    ''' step.
    ''' </summary>
    Private Sub Tb80_ValueReleased(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        On Error Resume Next

        My.Settings.EqualizerBand80Hz = Me.Tb80.GetValue()
        My.Settings.Save()

    End Sub

    ''' <summary>
    ''' While the 80 Hz slider moves, sends its offset value to band 0 and redraws the graph.
    ''' Nothing is sent while the equalizer is disabled.
    ''' </summary>
    Private Sub Tb80_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        On Error Resume Next

        Dim BM As CdPlayer = My.Forms.frmPlayer.cBassMod

        If My.Settings.EQEnable Then
            BM.SetEQBand(0, Me.Tb80.GetValue() - 12)
            DAGraphix.Graphix.DrawEQGraph(Me.PBGraph, BM.GetEQBands(), Color.FromArgb(CInt(SkinManager.ColorValues(15)), CInt(SkinManager.ColorValues(16)), CInt(SkinManager.ColorValues(17))))
        End If

        ' Clears only the local reference. The engine object is still owned by frmPlayer.
        BM = Nothing

    End Sub

    ''' <summary>
    ''' Reset for the 170 Hz slider, which drives band 1. It uses the same 12-to-0 centre as the
    ''' other bands.
    ''' </summary>
    Private Sub Tb170_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tb170.MouseDoubleClick

        On Error Resume Next

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Tb170.SetValue(12)
            Dim bm As CdPlayer = My.Forms.frmPlayer.cBassMod
            bm.SetEQBand(1, Me.Tb170.GetValue() - 12)
            DAGraphix.Graphix.DrawEQGraph(Me.PBGraph, bm.GetEQBands(), Color.FromArgb(CInt(SkinManager.ColorValues(15)), CInt(SkinManager.ColorValues(16)), CInt(SkinManager.ColorValues(17))))
            bm = Nothing
            My.Settings.EqualizerBand170Hz = Me.Tb170.GetValue()
            My.Settings.Save()
        End If

    End Sub

    Private Sub Tb170_ValueReleased(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        On Error Resume Next

        My.Settings.EqualizerBand170Hz = Me.Tb170.GetValue()
        My.Settings.Save()

    End Sub

    ''' <summary>
    ''' Live update for band 1. As with the other bands, saving waits for ValueReleased.
    ''' </summary>
    Private Sub Tb170_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        On Error Resume Next

        Dim BM As CdPlayer = My.Forms.frmPlayer.cBassMod

        If My.Settings.EQEnable Then
            BM.SetEQBand(1, Me.Tb170.GetValue() - 12)
            DAGraphix.Graphix.DrawEQGraph(Me.PBGraph, BM.GetEQBands(), Color.FromArgb(CInt(SkinManager.ColorValues(15)), CInt(SkinManager.ColorValues(16)), CInt(SkinManager.ColorValues(17))))
        End If

        BM = Nothing

    End Sub

    ''' <summary>
    ''' Reset for the 310 Hz slider, which maps to band 2.
    ''' </summary>
    Private Sub Tb310_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tb310.MouseDoubleClick

        On Error Resume Next

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Tb310.SetValue(12)
            Dim bm As CdPlayer = My.Forms.frmPlayer.cBassMod
            bm.SetEQBand(2, Me.Tb310.GetValue() - 12)
            DAGraphix.Graphix.DrawEQGraph(Me.PBGraph, bm.GetEQBands(), Color.FromArgb(CInt(SkinManager.ColorValues(15)), CInt(SkinManager.ColorValues(16)), CInt(SkinManager.ColorValues(17))))
            bm = Nothing
            My.Settings.EqualizerBand310Hz = Me.Tb310.GetValue()
            My.Settings.Save()
        End If

    End Sub

    Private Sub Tb310_ValueReleased(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        On Error Resume Next

        My.Settings.EqualizerBand310Hz = Me.Tb310.GetValue()
        My.Settings.Save()

    End Sub

    Private Sub Tb310_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        On Error Resume Next

        Dim BM As CdPlayer = My.Forms.frmPlayer.cBassMod

        If My.Settings.EQEnable Then
            BM.SetEQBand(2, Me.Tb310.GetValue() - 12)
            DAGraphix.Graphix.DrawEQGraph(Me.PBGraph, BM.GetEQBands(), Color.FromArgb(CInt(SkinManager.ColorValues(15)), CInt(SkinManager.ColorValues(16)), CInt(SkinManager.ColorValues(17))))
        End If

        BM = Nothing

    End Sub

    ''' <summary>
    ''' Reset for the 600 Hz slider, which maps to band 3.
    ''' </summary>
    Private Sub Tb600_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tb600.MouseDoubleClick

        On Error Resume Next

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Tb600.SetValue(12)
            Dim bm As CdPlayer = My.Forms.frmPlayer.cBassMod
            bm.SetEQBand(3, Me.Tb600.GetValue() - 12)
            DAGraphix.Graphix.DrawEQGraph(Me.PBGraph, bm.GetEQBands(), Color.FromArgb(CInt(SkinManager.ColorValues(15)), CInt(SkinManager.ColorValues(16)), CInt(SkinManager.ColorValues(17))))
            bm = Nothing
            My.Settings.EqualizerBand600Hz = Me.Tb600.GetValue()
            My.Settings.Save()
        End If

    End Sub

    Private Sub Tb600_ValueReleased(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        On Error Resume Next

        My.Settings.EqualizerBand600Hz = Me.Tb600.GetValue()
        My.Settings.Save()

    End Sub

    Private Sub Tb600_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        On Error Resume Next

        Dim BM As CdPlayer = My.Forms.frmPlayer.cBassMod

        If My.Settings.EQEnable Then
            BM.SetEQBand(3, Me.Tb600.GetValue() - 12)
            DAGraphix.Graphix.DrawEQGraph(Me.PBGraph, BM.GetEQBands(), Color.FromArgb(CInt(SkinManager.ColorValues(15)), CInt(SkinManager.ColorValues(16)), CInt(SkinManager.ColorValues(17))))
        End If

        BM = Nothing

    End Sub

    ''' <summary>
    ''' Reset for the 1 kHz slider, which maps to band 4.
    ''' </summary>
    Private Sub Tb1K_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tb1K.MouseDoubleClick

        On Error Resume Next

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Tb1K.SetValue(12)
            Dim bm As CdPlayer = My.Forms.frmPlayer.cBassMod
            bm.SetEQBand(4, Me.Tb1K.GetValue() - 12)
            DAGraphix.Graphix.DrawEQGraph(Me.PBGraph, bm.GetEQBands(), Color.FromArgb(CInt(SkinManager.ColorValues(15)), CInt(SkinManager.ColorValues(16)), CInt(SkinManager.ColorValues(17))))
            bm = Nothing
            My.Settings.EqualizerBand1kHz = Me.Tb1K.GetValue()
            My.Settings.Save()
        End If

    End Sub

    Private Sub Tb1K_ValueReleased(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        On Error Resume Next

        My.Settings.EqualizerBand1kHz = Me.Tb1K.GetValue()
        My.Settings.Save()

    End Sub

    Private Sub Tb1K_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        On Error Resume Next

        Dim BM As CdPlayer = My.Forms.frmPlayer.cBassMod

        If My.Settings.EQEnable Then
            BM.SetEQBand(4, Me.Tb1K.GetValue() - 12)
            DAGraphix.Graphix.DrawEQGraph(Me.PBGraph, BM.GetEQBands(), Color.FromArgb(CInt(SkinManager.ColorValues(15)), CInt(SkinManager.ColorValues(16)), CInt(SkinManager.ColorValues(17))))
        End If

        BM = Nothing

    End Sub

    ''' <summary>
    ''' Reset for the 3 kHz slider, which maps to band 5.
    ''' </summary>
    Private Sub Tb3K_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tb3K.MouseDoubleClick

        On Error Resume Next

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Tb3K.SetValue(12)
            Dim bm As CdPlayer = My.Forms.frmPlayer.cBassMod
            bm.SetEQBand(5, Me.Tb3K.GetValue() - 12)
            DAGraphix.Graphix.DrawEQGraph(Me.PBGraph, bm.GetEQBands(), Color.FromArgb(CInt(SkinManager.ColorValues(15)), CInt(SkinManager.ColorValues(16)), CInt(SkinManager.ColorValues(17))))
            bm = Nothing
            My.Settings.EqualizerBand3kHz = Me.Tb3K.GetValue()
            My.Settings.Save()
        End If

    End Sub

    Private Sub Tb3K_ValueReleased(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        On Error Resume Next

        My.Settings.EqualizerBand3kHz = Me.Tb3K.GetValue()
        My.Settings.Save()

    End Sub

    Private Sub Tb3K_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        On Error Resume Next

        Dim BM As CdPlayer = My.Forms.frmPlayer.cBassMod

        If My.Settings.EQEnable Then
            BM.SetEQBand(5, Me.Tb3K.GetValue() - 12)
            DAGraphix.Graphix.DrawEQGraph(Me.PBGraph, BM.GetEQBands(), Color.FromArgb(CInt(SkinManager.ColorValues(15)), CInt(SkinManager.ColorValues(16)), CInt(SkinManager.ColorValues(17))))
        End If

        BM = Nothing

    End Sub

    ''' <summary>
    ''' Reset for the 6 kHz slider, which maps to band 6.
    ''' </summary>
    Private Sub Tb6K_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tb6K.MouseDoubleClick

        On Error Resume Next

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Tb6K.SetValue(12)
            Dim bm As CdPlayer = My.Forms.frmPlayer.cBassMod
            bm.SetEQBand(6, Me.Tb6K.GetValue() - 12)
            DAGraphix.Graphix.DrawEQGraph(Me.PBGraph, bm.GetEQBands(), Color.FromArgb(CInt(SkinManager.ColorValues(15)), CInt(SkinManager.ColorValues(16)), CInt(SkinManager.ColorValues(17))))
            bm = Nothing
            My.Settings.EqualizerBand6kHz = Me.Tb6K.GetValue()
            My.Settings.Save()
        End If

    End Sub

    Private Sub Tb6K_ValueReleased(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        On Error Resume Next

        My.Settings.EqualizerBand6kHz = Me.Tb6K.GetValue()
        My.Settings.Save()

    End Sub

    Private Sub Tb6K_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        On Error Resume Next

        Dim BM As CdPlayer = My.Forms.frmPlayer.cBassMod

        If My.Settings.EQEnable Then
            BM.SetEQBand(6, Me.Tb6K.GetValue() - 12)
            DAGraphix.Graphix.DrawEQGraph(Me.PBGraph, BM.GetEQBands(), Color.FromArgb(CInt(SkinManager.ColorValues(15)), CInt(SkinManager.ColorValues(16)), CInt(SkinManager.ColorValues(17))))
        End If

        BM = Nothing

    End Sub

    ''' <summary>
    ''' Reset for the 12 kHz slider, which maps to band 7.
    ''' </summary>
    Private Sub Tb12K_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tb12K.MouseDoubleClick

        On Error Resume Next

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Tb12K.SetValue(12)
            Dim bm As CdPlayer = My.Forms.frmPlayer.cBassMod
            bm.SetEQBand(7, Me.Tb12K.GetValue() - 12)
            DAGraphix.Graphix.DrawEQGraph(Me.PBGraph, bm.GetEQBands(), Color.FromArgb(CInt(SkinManager.ColorValues(15)), CInt(SkinManager.ColorValues(16)), CInt(SkinManager.ColorValues(17))))
            bm = Nothing
            My.Settings.EqualizerBand12kHz = Me.Tb12K.GetValue()
            My.Settings.Save()
        End If

    End Sub

    Private Sub Tb12K_ValueReleased(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        On Error Resume Next

        My.Settings.EqualizerBand12kHz = Me.Tb12K.GetValue()
        My.Settings.Save()

    End Sub

    Private Sub Tb12K_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        On Error Resume Next

        Dim BM As CdPlayer = My.Forms.frmPlayer.cBassMod

        If My.Settings.EQEnable Then
            BM.SetEQBand(7, Me.Tb12K.GetValue() - 12)
            DAGraphix.Graphix.DrawEQGraph(Me.PBGraph, BM.GetEQBands(), Color.FromArgb(CInt(SkinManager.ColorValues(15)), CInt(SkinManager.ColorValues(16)), CInt(SkinManager.ColorValues(17))))
        End If

        BM = Nothing

    End Sub

    ''' <summary>
    ''' Reset for the 14 kHz slider, which maps to band 8.
    ''' </summary>
    Private Sub Tb14K_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tb14K.MouseDoubleClick

        On Error Resume Next

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Tb14K.SetValue(12)
            Dim bm As CdPlayer = My.Forms.frmPlayer.cBassMod
            bm.SetEQBand(8, Me.Tb14K.GetValue() - 12)
            DAGraphix.Graphix.DrawEQGraph(Me.PBGraph, bm.GetEQBands(), Color.FromArgb(CInt(SkinManager.ColorValues(15)), CInt(SkinManager.ColorValues(16)), CInt(SkinManager.ColorValues(17))))
            bm = Nothing
            My.Settings.EqualizerBand14kHz = Me.Tb14K.GetValue()
            My.Settings.Save()
        End If

    End Sub

    Private Sub Tb14K_ValueReleased(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        On Error Resume Next

        My.Settings.EqualizerBand14kHz = Me.Tb14K.GetValue()
        My.Settings.Save()

    End Sub

    Private Sub Tb14K_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        On Error Resume Next

        Dim BM As CdPlayer = My.Forms.frmPlayer.cBassMod

        If My.Settings.EQEnable Then
            BM.SetEQBand(8, Me.Tb14K.GetValue() - 12)
            DAGraphix.Graphix.DrawEQGraph(Me.PBGraph, BM.GetEQBands(), Color.FromArgb(CInt(SkinManager.ColorValues(15)), CInt(SkinManager.ColorValues(16)), CInt(SkinManager.ColorValues(17))))
        End If

        BM = Nothing

    End Sub

    ''' <summary>
    ''' Reset for the 16 kHz slider, which maps to band 9, the last band index used here.
    ''' </summary>
    Private Sub Tb16K_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tb16K.MouseDoubleClick

        On Error Resume Next

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Tb16K.SetValue(12)
            Dim bm As CdPlayer = My.Forms.frmPlayer.cBassMod
            bm.SetEQBand(9, Me.Tb16K.GetValue() - 12)
            DAGraphix.Graphix.DrawEQGraph(Me.PBGraph, bm.GetEQBands(), Color.FromArgb(CInt(SkinManager.ColorValues(15)), CInt(SkinManager.ColorValues(16)), CInt(SkinManager.ColorValues(17))))
            bm = Nothing
            My.Settings.EqualizerBand16kHz = Me.Tb16K.GetValue()
            My.Settings.Save()
        End If

    End Sub

    Private Sub Tb16K_ValueReleased(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        On Error Resume Next

        My.Settings.EqualizerBand16kHz = Me.Tb16K.GetValue()
        My.Settings.Save()

    End Sub

    Private Sub Tb16K_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        On Error Resume Next

        Dim BM As CdPlayer = My.Forms.frmPlayer.cBassMod

        If My.Settings.EQEnable Then
            BM.SetEQBand(9, Me.Tb16K.GetValue() - 12)
            DAGraphix.Graphix.DrawEQGraph(Me.PBGraph, BM.GetEQBands(), Color.FromArgb(CInt(SkinManager.ColorValues(15)), CInt(SkinManager.ColorValues(16)), CInt(SkinManager.ColorValues(17))))
        End If

        BM = Nothing

    End Sub

    ''' <summary>
    ''' Pushes reverb and all ten bands from the saved settings, not from the sliders, then redraws
    ''' the graph. Load and the enable toggle rely on this to bring the engine in line with the
    ''' settings.
    ''' </summary>
    Private Sub SetEQ()

        On Error Resume Next

        Dim BM As CdPlayer = My.Forms.frmPlayer.cBassMod

        ' When disabled, reverb gets 20, the same value the reverb slider sends at position 0. IIf
        ' always evaluates both branches, so the reverb formula runs even when the equalizer is
        ' off.
        BM.SetEQBand(-1, IIf(My.Settings.EQEnable, CInt((My.Settings.EQReverb - 20).ToString.Replace("-", Nothing)), 20))
        ' Disabled bands get 0, the same as a slider at its centre value of 12. IIf returns
        ' Object, which is converted when passed to SetEQBand.
        BM.SetEQBand(0, IIf(My.Settings.EQEnable, My.Settings.EqualizerBand80Hz - 12, 0))
        BM.SetEQBand(1, IIf(My.Settings.EQEnable, My.Settings.EqualizerBand170Hz - 12, 0))
        BM.SetEQBand(2, IIf(My.Settings.EQEnable, My.Settings.EqualizerBand310Hz - 12, 0))
        BM.SetEQBand(3, IIf(My.Settings.EQEnable, My.Settings.EqualizerBand600Hz - 12, 0))
        BM.SetEQBand(4, IIf(My.Settings.EQEnable, My.Settings.EqualizerBand1kHz - 12, 0))
        BM.SetEQBand(5, IIf(My.Settings.EQEnable, My.Settings.EqualizerBand3kHz - 12, 0))
        BM.SetEQBand(6, IIf(My.Settings.EQEnable, My.Settings.EqualizerBand6kHz - 12, 0))
        BM.SetEQBand(7, IIf(My.Settings.EQEnable, My.Settings.EqualizerBand12kHz - 12, 0))
        BM.SetEQBand(8, IIf(My.Settings.EQEnable, My.Settings.EqualizerBand14kHz - 12, 0))
        BM.SetEQBand(9, IIf(My.Settings.EQEnable, My.Settings.EqualizerBand16kHz - 12, 0))

        ' Drawn after all eleven calls, so the graph shows the complete new state.
        DAGraphix.Graphix.DrawEQGraph(Me.PBGraph, BM.GetEQBands(), Color.FromArgb(CInt(SkinManager.ColorValues(15)), CInt(SkinManager.ColorValues(16)), CInt(SkinManager.ColorValues(17))))
        BM = Nothing

    End Sub

    ''' <summary>
    ''' Reapplies layout and skin images only. It does not reload slider values or redraw the graph.
    ''' </summary>
    Public Sub ResetSkin()

        On Error Resume Next

        SkinManager.ApplyFormLayout(Me)
        SkinManager.ApplySkinToForm(Me)

    End Sub

End Class
