<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlayer
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlayer))
        Me.TitlePanel = New System.Windows.Forms.Panel
        Me.ToolTipProvider = New System.Windows.Forms.ToolTip(Me.components)
        Me.CloseButton = New System.Windows.Forms.PictureBox
        Me.MinimizeButton = New System.Windows.Forms.PictureBox
        Me.SystemButton = New System.Windows.Forms.PictureBox
        Me.EjectButton = New System.Windows.Forms.PictureBox
        Me.PlaylistButton = New System.Windows.Forms.PictureBox
        Me.EqualizerButton = New System.Windows.Forms.PictureBox
        Me.LoopButton = New System.Windows.Forms.PictureBox
        Me.ShuffleButton = New System.Windows.Forms.PictureBox
        Me.pNext = New System.Windows.Forms.PictureBox
        Me.StopButton = New System.Windows.Forms.PictureBox
        Me.PauseButton = New System.Windows.Forms.PictureBox
        Me.pPrev = New System.Windows.Forms.PictureBox
        Me.pPlay = New System.Windows.Forms.PictureBox
        Me.StartTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SystemMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContentsMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.AboutMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EjectMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tmrHighlight = New System.Windows.Forms.Timer(Me.components)
        Me.PlayTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TrayIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.TrayMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pSample = New System.Windows.Forms.PictureBox
        Me.BitRateDisplay = New System.Windows.Forms.PictureBox
        Me.TitleDisplay = New System.Windows.Forms.PictureBox
        Me.TimeDisplay = New System.Windows.Forms.PictureBox
        Me.PBSpec = New System.Windows.Forms.PictureBox
        Me.BalanceBar = New SliderControl
        Me.VolumeBar = New SliderControl
        Me.SeekBar = New SliderControl
        Me.pMono = New System.Windows.Forms.PictureBox
        Me.StereoIndicator = New System.Windows.Forms.PictureBox
        CType(Me.CloseButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MinimizeButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SystemButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EjectButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PlaylistButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EqualizerButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LoopButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShuffleButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pNext, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StopButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PauseButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pPrev, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pPlay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pSample, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BitRateDisplay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TitleDisplay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TimeDisplay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBSpec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pMono, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StereoIndicator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TitlePanel
        '
        Me.TitlePanel.BackColor = System.Drawing.Color.Transparent
        Me.TitlePanel.Location = New System.Drawing.Point(19, 0)
        Me.TitlePanel.Name = "pnlTitle"
        Me.TitlePanel.Size = New System.Drawing.Size(231, 17)
        Me.TitlePanel.TabIndex = 19
        '
        'CloseButton
        '
        Me.CloseButton.BackColor = System.Drawing.Color.Transparent
        Me.CloseButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CloseButton.Location = New System.Drawing.Point(264, 3)
        Me.CloseButton.Name = "pClose"
        Me.CloseButton.Size = New System.Drawing.Size(9, 9)
        Me.CloseButton.TabIndex = 30
        Me.CloseButton.TabStop = False
        Me.ToolTipProvider.SetToolTip(Me.CloseButton, StringResources.GetString(-1397168745))
        '
        'MinimizeButton
        '
        Me.MinimizeButton.BackColor = System.Drawing.Color.Transparent
        Me.MinimizeButton.Location = New System.Drawing.Point(254, 3)
        Me.MinimizeButton.Name = "pMinimize"
        Me.MinimizeButton.Size = New System.Drawing.Size(9, 9)
        Me.MinimizeButton.TabIndex = 29
        Me.MinimizeButton.TabStop = False
        Me.ToolTipProvider.SetToolTip(Me.MinimizeButton, StringResources.GetString(-1397164289))
        '
        'SystemButton
        '
        Me.SystemButton.BackColor = System.Drawing.Color.Transparent
        Me.SystemButton.Location = New System.Drawing.Point(6, 3)
        Me.SystemButton.Name = "pSystem"
        Me.SystemButton.Size = New System.Drawing.Size(9, 9)
        Me.SystemButton.TabIndex = 28
        Me.SystemButton.TabStop = False
        Me.ToolTipProvider.SetToolTip(Me.SystemButton, StringResources.GetString(-1397164326))
        '
        'EjectButton
        '
        Me.EjectButton.BackColor = System.Drawing.Color.Transparent
        Me.EjectButton.Location = New System.Drawing.Point(137, 89)
        Me.EjectButton.Name = "pEject"
        Me.EjectButton.Size = New System.Drawing.Size(17, 16)
        Me.EjectButton.TabIndex = 27
        Me.EjectButton.TabStop = False
        Me.ToolTipProvider.SetToolTip(Me.EjectButton, StringResources.GetString(-1397164351))
        '
        'PlaylistButton
        '
        Me.PlaylistButton.BackColor = System.Drawing.Color.Transparent
        Me.PlaylistButton.Location = New System.Drawing.Point(242, 60)
        Me.PlaylistButton.Name = "pPL"
        Me.PlaylistButton.Size = New System.Drawing.Size(17, 10)
        Me.PlaylistButton.TabIndex = 24
        Me.PlaylistButton.TabStop = False
        Me.ToolTipProvider.SetToolTip(Me.PlaylistButton, StringResources.GetString(-1397164757))
        '
        'EqualizerButton
        '
        Me.EqualizerButton.BackColor = System.Drawing.Color.Transparent
        Me.EqualizerButton.Location = New System.Drawing.Point(224, 60)
        Me.EqualizerButton.Name = "pEQ"
        Me.EqualizerButton.Size = New System.Drawing.Size(16, 10)
        Me.EqualizerButton.TabIndex = 23
        Me.EqualizerButton.TabStop = False
        Me.ToolTipProvider.SetToolTip(Me.EqualizerButton, StringResources.GetString(-1397167354))
        '
        'LoopButton
        '
        Me.LoopButton.BackColor = System.Drawing.Color.Transparent
        Me.LoopButton.Location = New System.Drawing.Point(210, 89)
        Me.LoopButton.Name = "pLoop"
        Me.LoopButton.Size = New System.Drawing.Size(28, 15)
        Me.LoopButton.TabIndex = 22
        Me.LoopButton.TabStop = False
        Me.ToolTipProvider.SetToolTip(Me.LoopButton, StringResources.GetString(-1397164786))
        '
        'ShuffleButton
        '
        Me.ShuffleButton.BackColor = System.Drawing.Color.Transparent
        Me.ShuffleButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ShuffleButton.Location = New System.Drawing.Point(170, 89)
        Me.ShuffleButton.Name = "pShuffle"
        Me.ShuffleButton.Size = New System.Drawing.Size(37, 15)
        Me.ShuffleButton.TabIndex = 21
        Me.ShuffleButton.TabStop = False
        Me.ToolTipProvider.SetToolTip(Me.ShuffleButton, StringResources.GetString(-1397164690))
        '
        'pNext
        '
        Me.pNext.BackColor = System.Drawing.Color.Transparent
        Me.pNext.Location = New System.Drawing.Point(110, 88)
        Me.pNext.Name = "pNext"
        Me.pNext.Size = New System.Drawing.Size(16, 16)
        Me.pNext.TabIndex = 16
        Me.pNext.TabStop = False
        Me.ToolTipProvider.SetToolTip(Me.pNext, StringResources.GetString(-1397164716))
        '
        'StopButton
        '
        Me.StopButton.BackColor = System.Drawing.Color.Transparent
        Me.StopButton.Location = New System.Drawing.Point(86, 88)
        Me.StopButton.Name = "pStop"
        Me.StopButton.Size = New System.Drawing.Size(19, 18)
        Me.StopButton.TabIndex = 15
        Me.StopButton.TabStop = False
        Me.ToolTipProvider.SetToolTip(Me.StopButton, StringResources.GetString(-1397164617))
        '
        'PauseButton
        '
        Me.PauseButton.BackColor = System.Drawing.Color.Transparent
        Me.PauseButton.Location = New System.Drawing.Point(63, 88)
        Me.PauseButton.Name = "pPause"
        Me.PauseButton.Size = New System.Drawing.Size(19, 18)
        Me.PauseButton.TabIndex = 14
        Me.PauseButton.TabStop = False
        Me.ToolTipProvider.SetToolTip(Me.PauseButton, StringResources.GetString(-1397164641))
        '
        'pPrev
        '
        Me.pPrev.BackColor = System.Drawing.Color.Transparent
        Me.pPrev.Location = New System.Drawing.Point(19, 88)
        Me.pPrev.Name = "pPrev"
        Me.pPrev.Size = New System.Drawing.Size(18, 17)
        Me.pPrev.TabIndex = 13
        Me.pPrev.TabStop = False
        Me.ToolTipProvider.SetToolTip(Me.pPrev, StringResources.GetString(-1397164665))
        '
        'pPlay
        '
        Me.pPlay.BackColor = System.Drawing.Color.Transparent
        Me.pPlay.Location = New System.Drawing.Point(40, 88)
        Me.pPlay.Name = "pPlay"
        Me.pPlay.Size = New System.Drawing.Size(19, 18)
        Me.pPlay.TabIndex = 12
        Me.pPlay.TabStop = False
        Me.ToolTipProvider.SetToolTip(Me.pPlay, StringResources.GetString(-1397164570))
        '
        'StartTimer
        '
        Me.StartTimer.Interval = 10
        '
        'SystemMenu
        '
        Me.SystemMenu.Name = "mnuSystem"
        Me.SystemMenu.Size = New System.Drawing.Size(61, 4)
        '
        'ContentsMenuItem
        '
        Me.ContentsMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ContentsMenuItem.Text = StringResources.GetString(-1397165021)
        '
        'SearchMenuItem
        '
        Me.SearchMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SearchMenuItem.Text = StringResources.GetString(-1397164930)
        '
        'MenuSeparator
        '
        Me.MenuSeparator.Name = "ToolStripMenuItem1"
        Me.MenuSeparator.Size = New System.Drawing.Size(149, 6)
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AboutMenuItem.Text = StringResources.GetString(-1397164877)
        '
        'EjectMenu
        '
        Me.EjectMenu.Name = "mnuEject"
        Me.EjectMenu.Size = New System.Drawing.Size(61, 4)
        '
        'PlayTimer
        '
        Me.PlayTimer.Interval = 10
        '
        'TrayIcon
        '
        Me.TrayIcon.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.TrayIcon.BalloonTipText = StringResources.GetString(-1397164904)
        Me.TrayIcon.BalloonTipTitle = StringResources.GetString(-1397164326)
        Me.TrayIcon.ContextMenuStrip = Me.TrayMenu
        Me.TrayIcon.Icon = CType(resources.GetObject("niTray.Icon"), System.Drawing.Icon)
        Me.TrayIcon.Text = StringResources.GetString(-1397164326)
        '
        'TrayMenu
        '
        Me.TrayMenu.Name = "mnuTray"
        Me.TrayMenu.Size = New System.Drawing.Size(61, 4)
        '
        'pSample
        '
        Me.pSample.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pSample.Location = New System.Drawing.Point(170, 36)
        Me.pSample.Name = "pSample"
        Me.pSample.Size = New System.Drawing.Size(20, 5)
        Me.pSample.TabIndex = 32
        Me.pSample.TabStop = False
        '
        'BitRateDisplay
        '
        Me.BitRateDisplay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BitRateDisplay.Location = New System.Drawing.Point(132, 36)
        Me.BitRateDisplay.Name = "pBitRate"
        Me.BitRateDisplay.Size = New System.Drawing.Size(35, 5)
        Me.BitRateDisplay.TabIndex = 31
        Me.BitRateDisplay.TabStop = False
        '
        'TitleDisplay
        '
        Me.TitleDisplay.BackColor = System.Drawing.Color.Transparent
        Me.TitleDisplay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TitleDisplay.Location = New System.Drawing.Point(108, 26)
        Me.TitleDisplay.Name = "pTitle"
        Me.TitleDisplay.Size = New System.Drawing.Size(154, 6)
        Me.TitleDisplay.TabIndex = 26
        Me.TitleDisplay.TabStop = False
        '
        'TimeDisplay
        '
        Me.TimeDisplay.BackColor = System.Drawing.Color.Transparent
        Me.TimeDisplay.Location = New System.Drawing.Point(14, 26)
        Me.TimeDisplay.Name = "pTime"
        Me.TimeDisplay.Size = New System.Drawing.Size(90, 16)
        Me.TimeDisplay.TabIndex = 9
        Me.TimeDisplay.TabStop = False
        '
        'PBSpec
        '
        Me.PBSpec.BackColor = System.Drawing.SystemColors.Control
        Me.PBSpec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PBSpec.Location = New System.Drawing.Point(14, 44)
        Me.PBSpec.Name = "PBSpec"
        Me.PBSpec.Size = New System.Drawing.Size(81, 23)
        Me.PBSpec.TabIndex = 8
        Me.PBSpec.TabStop = False
        '
        'BalanceBar
        '
        Me.BalanceBar.BackColor = System.Drawing.Color.Transparent
        Me.BalanceBar.Location = New System.Drawing.Point(173, 59)
        Me.BalanceBar.SetMaximum(100)
        Me.BalanceBar.SetMinimum(0)
        Me.BalanceBar.Name = "tbBal"
        Me.BalanceBar.SetOrientation(System.Windows.Forms.Orientation.Horizontal)
        Me.BalanceBar.Size = New System.Drawing.Size(45, 11)
        Me.BalanceBar.SetBackImage(Nothing)
        Me.BalanceBar.SetThumbSize(New System.Drawing.Size(14, 11))
        Me.BalanceBar.TabIndex = 20
        Me.ToolTipProvider.SetToolTip(Me.BalanceBar, StringResources.GetString(-1397163085))
        Me.BalanceBar.SetValue(50)
        '
        'VolumeBar
        '
        Me.VolumeBar.BackColor = System.Drawing.Color.Transparent
        Me.VolumeBar.Location = New System.Drawing.Point(103, 59)
        Me.VolumeBar.SetMaximum(100)
        Me.VolumeBar.SetMinimum(0)
        Me.VolumeBar.Name = "tbVol"
        Me.VolumeBar.SetOrientation(System.Windows.Forms.Orientation.Horizontal)
        Me.VolumeBar.Size = New System.Drawing.Size(73, 11)
        Me.VolumeBar.SetBackImage(Nothing)
        Me.VolumeBar.SetThumbSize(New System.Drawing.Size(14, 11))
        Me.VolumeBar.TabIndex = 18
        Me.ToolTipProvider.SetToolTip(Me.VolumeBar, StringResources.GetString(-1397163111))
        Me.VolumeBar.SetValue(0)
        '
        'SeekBar
        '
        Me.SeekBar.BackColor = System.Drawing.Color.Transparent
        Me.SeekBar.Location = New System.Drawing.Point(8, 71)
        Me.SeekBar.SetMaximum(50)
        Me.SeekBar.SetMinimum(0)
        Me.SeekBar.Name = "tbPos"
        Me.SeekBar.SetOrientation(System.Windows.Forms.Orientation.Horizontal)
        Me.SeekBar.Size = New System.Drawing.Size(263, 14)
        Me.SeekBar.SetBackImage(Nothing)
        Me.SeekBar.SetThumbSize(New System.Drawing.Size(29, 10))
        Me.SeekBar.TabIndex = 17
        Me.ToolTipProvider.SetToolTip(Me.SeekBar, StringResources.GetString(-1397163136))
        Me.SeekBar.SetValue(0)
        Me.SeekBar.Visible = False
        '
        'pMono
        '
        Me.pMono.BackColor = System.Drawing.Color.Transparent
        Me.pMono.Location = New System.Drawing.Point(209, 37)
        Me.pMono.Name = "pMono"
        Me.pMono.Size = New System.Drawing.Size(10, 12)
        Me.pMono.TabIndex = 34
        Me.pMono.TabStop = False
        '
        'StereoIndicator
        '
        Me.StereoIndicator.BackColor = System.Drawing.Color.Transparent
        Me.StereoIndicator.Location = New System.Drawing.Point(228, 36)
        Me.StereoIndicator.Name = "pStereo"
        Me.StereoIndicator.Size = New System.Drawing.Size(8, 12)
        Me.StereoIndicator.TabIndex = 35
        Me.StereoIndicator.TabStop = False
        '
        'frmPlayer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(275, 116)
        Me.Controls.Add(Me.StereoIndicator)
        Me.Controls.Add(Me.pMono)
        Me.Controls.Add(Me.pSample)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.MinimizeButton)
        Me.Controls.Add(Me.BitRateDisplay)
        Me.Controls.Add(Me.SystemButton)
        Me.Controls.Add(Me.EjectButton)
        Me.Controls.Add(Me.TitleDisplay)
        Me.Controls.Add(Me.PlaylistButton)
        Me.Controls.Add(Me.EqualizerButton)
        Me.Controls.Add(Me.LoopButton)
        Me.Controls.Add(Me.ShuffleButton)
        Me.Controls.Add(Me.BalanceBar)
        Me.Controls.Add(Me.TimeDisplay)
        Me.Controls.Add(Me.PBSpec)
        Me.Controls.Add(Me.TitlePanel)
        Me.Controls.Add(Me.VolumeBar)
        Me.Controls.Add(Me.SeekBar)
        Me.Controls.Add(Me.pNext)
        Me.Controls.Add(Me.StopButton)
        Me.Controls.Add(Me.PauseButton)
        Me.Controls.Add(Me.pPrev)
        Me.Controls.Add(Me.pPlay)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPlayer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = StringResources.GetString(-1397164326)
        Me.TransparencyKey = System.Drawing.Color.Magenta
        CType(Me.CloseButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MinimizeButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SystemButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EjectButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PlaylistButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EqualizerButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LoopButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShuffleButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pNext, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StopButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PauseButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pPrev, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pPlay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pSample, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BitRateDisplay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TitleDisplay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TimeDisplay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBSpec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pMono, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StereoIndicator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TimeDisplay As System.Windows.Forms.PictureBox
    Friend WithEvents pPlay As System.Windows.Forms.PictureBox
    Friend WithEvents pPrev As System.Windows.Forms.PictureBox
    Friend WithEvents PauseButton As System.Windows.Forms.PictureBox
    Friend WithEvents StopButton As System.Windows.Forms.PictureBox
    Friend WithEvents pNext As System.Windows.Forms.PictureBox
    Friend WithEvents SeekBar As SliderControl
    Friend WithEvents VolumeBar As SliderControl
    Friend WithEvents TitlePanel As System.Windows.Forms.Panel
    Friend WithEvents ToolTipProvider As System.Windows.Forms.ToolTip
    Friend WithEvents PBSpec As System.Windows.Forms.PictureBox
    Friend WithEvents BalanceBar As SliderControl
    Friend WithEvents ShuffleButton As System.Windows.Forms.PictureBox
    Friend WithEvents LoopButton As System.Windows.Forms.PictureBox
    Friend WithEvents EqualizerButton As System.Windows.Forms.PictureBox
    Friend WithEvents PlaylistButton As System.Windows.Forms.PictureBox
    Friend WithEvents TitleDisplay As System.Windows.Forms.PictureBox
    Friend WithEvents StartTimer As System.Windows.Forms.Timer
    Friend WithEvents EjectButton As System.Windows.Forms.PictureBox
    Friend WithEvents SystemButton As System.Windows.Forms.PictureBox
    Friend WithEvents MinimizeButton As System.Windows.Forms.PictureBox
    Friend WithEvents CloseButton As System.Windows.Forms.PictureBox
    Friend WithEvents SystemMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContentsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BitRateDisplay As System.Windows.Forms.PictureBox
    Friend WithEvents pSample As System.Windows.Forms.PictureBox
    Friend WithEvents EjectMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tmrHighlight As System.Windows.Forms.Timer
    Friend WithEvents PlayTimer As System.Windows.Forms.Timer
    Friend WithEvents TrayIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents TrayMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents pMono As System.Windows.Forms.PictureBox
    Friend WithEvents StereoIndicator As System.Windows.Forms.PictureBox
End Class
