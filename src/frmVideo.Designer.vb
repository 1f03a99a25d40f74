<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVideo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.tmrMouse = New System.Windows.Forms.Timer(Me.components)
        Me.ttipProvider = New System.Windows.Forms.ToolTip(Me.components)
        Me.ScreenButton = New System.Windows.Forms.PictureBox
        Me.pFull = New System.Windows.Forms.PictureBox
        Me.CloseButton = New System.Windows.Forms.PictureBox
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.ResizeTimer = New System.Windows.Forms.Timer(Me.components)
        Me.tmrReHide = New System.Windows.Forms.Timer(Me.components)
        Me.SystemMenuButton = New System.Windows.Forms.PictureBox
        Me.RightEdge = New System.Windows.Forms.PictureBox
        Me.pLeft = New System.Windows.Forms.PictureBox
        Me.BottomEdge = New System.Windows.Forms.PictureBox
        Me.BottomRightCorner = New System.Windows.Forms.PictureBox
        Me.BottomLeftCorner = New System.Windows.Forms.PictureBox
        Me.TopRightCorner = New System.Windows.Forms.PictureBox
        Me.TopEdgeGrip2 = New System.Windows.Forms.PictureBox
        Me.TitleBar = New System.Windows.Forms.PictureBox
        Me.pTopSize1 = New System.Windows.Forms.PictureBox
        Me.TopLeftCorner = New System.Windows.Forms.PictureBox
        Me.VideoWindow = New System.Windows.Forms.PictureBox
        CType(Me.ScreenButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pFull, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CloseButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SystemMenuButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightEdge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomEdge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRightCorner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomLeftCorner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRightCorner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopEdgeGrip2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TitleBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pTopSize1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopLeftCorner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VideoWindow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ScreenButton
        '
        Me.ScreenButton.Location = New System.Drawing.Point(68, 153)
        Me.ScreenButton.Name = "pVideoWND"
        Me.ScreenButton.Size = New System.Drawing.Size(11, 11)
        Me.ScreenButton.TabIndex = 46
        Me.ScreenButton.TabStop = False
        Me.ttipProvider.SetToolTip(Me.ScreenButton, "Take a screanshot (Shift+End)")
        '
        'pFull
        '
        Me.pFull.Location = New System.Drawing.Point(43, 154)
        Me.pFull.Name = "pRight"
        Me.pFull.Size = New System.Drawing.Size(11, 11)
        Me.pFull.TabIndex = 45
        Me.pFull.TabStop = False
        Me.ttipProvider.SetToolTip(Me.pFull, "Skin Menu (Ctrl+S)")
        '
        'CloseButton
        '
        Me.CloseButton.BackColor = System.Drawing.SystemColors.Control
        Me.CloseButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CloseButton.Location = New System.Drawing.Point(183, 8)
        Me.CloseButton.Name = "pLeft"
        Me.CloseButton.Size = New System.Drawing.Size(9, 9)
        Me.CloseButton.TabIndex = 42
        Me.CloseButton.TabStop = False
        Me.ttipProvider.SetToolTip(Me.CloseButton, "Playlist (Ctrl+L)")
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoEllipsis = True
        Me.TitleLabel.BackColor = System.Drawing.Color.Black
        Me.TitleLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(158, Byte), Integer))
        Me.TitleLabel.Location = New System.Drawing.Point(161, 123)
        Me.TitleLabel.Name = "pBottomSize1"
        Me.TitleLabel.Size = New System.Drawing.Size(56, 10)
        Me.TitleLabel.TabIndex = 44
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tmrReHide
        '
        Me.tmrReHide.Interval = 5000
        '
        'SystemMenuButton
        '
        Me.SystemMenuButton.BackColor = System.Drawing.SystemColors.Control
        Me.SystemMenuButton.Location = New System.Drawing.Point(7, 7)
        Me.SystemMenuButton.Name = "pBottomRight"
        Me.SystemMenuButton.Size = New System.Drawing.Size(9, 9)
        Me.SystemMenuButton.TabIndex = 43
        Me.SystemMenuButton.TabStop = False
        '
        'RightEdge
        '
        Me.RightEdge.Location = New System.Drawing.Point(192, 18)
        Me.RightEdge.Name = "pBottomLeft"
        Me.RightEdge.Size = New System.Drawing.Size(8, 29)
        Me.RightEdge.TabIndex = 40
        Me.RightEdge.TabStop = False
        '
        'pLeft
        '
        Me.pLeft.Location = New System.Drawing.Point(0, 18)
        Me.pLeft.Name = "pTopRight"
        Me.pLeft.Size = New System.Drawing.Size(8, 29)
        Me.pLeft.TabIndex = 39
        Me.pLeft.TabStop = False
        '
        'BottomEdge
        '
        Me.BottomEdge.Location = New System.Drawing.Point(125, 111)
        Me.BottomEdge.Name = "pTopSize2"
        Me.BottomEdge.Size = New System.Drawing.Size(25, 38)
        Me.BottomEdge.TabIndex = 38
        Me.BottomEdge.TabStop = False
        '
        'BottomRightCorner
        '
        Me.BottomRightCorner.Location = New System.Drawing.Point(149, 111)
        Me.BottomRightCorner.Name = "pTitle"
        Me.BottomRightCorner.Size = New System.Drawing.Size(125, 38)
        Me.BottomRightCorner.TabIndex = 37
        Me.BottomRightCorner.TabStop = False
        '
        'BottomLeftCorner
        '
        Me.BottomLeftCorner.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BottomLeftCorner.Location = New System.Drawing.Point(0, 111)
        Me.BottomLeftCorner.Name = "pTopSize1"
        Me.BottomLeftCorner.Size = New System.Drawing.Size(125, 38)
        Me.BottomLeftCorner.TabIndex = 36
        Me.BottomLeftCorner.TabStop = False
        '
        'TopRightCorner
        '
        Me.TopRightCorner.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TopRightCorner.Location = New System.Drawing.Point(175, 0)
        Me.TopRightCorner.Name = "pTopLeft"
        Me.TopRightCorner.Size = New System.Drawing.Size(25, 20)
        Me.TopRightCorner.TabIndex = 35
        Me.TopRightCorner.TabStop = False
        '
        'TopEdgeGrip2
        '
        Me.TopEdgeGrip2.Location = New System.Drawing.Point(150, 0)
        Me.TopEdgeGrip2.Name = "pClose"
        Me.TopEdgeGrip2.Size = New System.Drawing.Size(25, 20)
        Me.TopEdgeGrip2.TabIndex = 34
        Me.TopEdgeGrip2.TabStop = False
        '
        'TitleBar
        '
        Me.TitleBar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TitleBar.Location = New System.Drawing.Point(50, 0)
        Me.TitleBar.Name = "pSysMenu"
        Me.TitleBar.Size = New System.Drawing.Size(100, 20)
        Me.TitleBar.TabIndex = 33
        Me.TitleBar.TabStop = False
        '
        'pTopSize1
        '
        Me.pTopSize1.Location = New System.Drawing.Point(25, 0)
        Me.pTopSize1.Name = "lblTitle"
        Me.pTopSize1.Size = New System.Drawing.Size(25, 20)
        Me.pTopSize1.TabIndex = 32
        Me.pTopSize1.TabStop = False
        '
        'TopLeftCorner
        '
        Me.TopLeftCorner.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TopLeftCorner.Location = New System.Drawing.Point(0, 0)
        Me.TopLeftCorner.Name = "pFull"
        Me.TopLeftCorner.Size = New System.Drawing.Size(25, 20)
        Me.TopLeftCorner.TabIndex = 31
        Me.TopLeftCorner.TabStop = False
        '
        'VideoWindow
        '
        Me.VideoWindow.BackColor = System.Drawing.Color.Black
        Me.VideoWindow.Location = New System.Drawing.Point(14, 30)
        Me.VideoWindow.Name = "pScreen"
        Me.VideoWindow.Size = New System.Drawing.Size(161, 70)
        Me.VideoWindow.TabIndex = 41
        Me.VideoWindow.TabStop = False
        '
        'frmVideo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(275, 175)
        Me.ControlBox = False
        Me.Controls.Add(Me.ScreenButton)
        Me.Controls.Add(Me.pFull)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.SystemMenuButton)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.RightEdge)
        Me.Controls.Add(Me.pLeft)
        Me.Controls.Add(Me.BottomEdge)
        Me.Controls.Add(Me.BottomRightCorner)
        Me.Controls.Add(Me.BottomLeftCorner)
        Me.Controls.Add(Me.TopRightCorner)
        Me.Controls.Add(Me.TopEdgeGrip2)
        Me.Controls.Add(Me.TitleBar)
        Me.Controls.Add(Me.pTopSize1)
        Me.Controls.Add(Me.TopLeftCorner)
        Me.Controls.Add(Me.VideoWindow)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(275, 175)
        Me.Name = "frmVideo"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmVideo"
        CType(Me.ScreenButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pFull, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CloseButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SystemMenuButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightEdge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomEdge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRightCorner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomLeftCorner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRightCorner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopEdgeGrip2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TitleBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pTopSize1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopLeftCorner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VideoWindow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tmrMouse As System.Windows.Forms.Timer
    Friend WithEvents VideoWindow As System.Windows.Forms.PictureBox
    Friend WithEvents RightEdge As System.Windows.Forms.PictureBox
    Friend WithEvents pLeft As System.Windows.Forms.PictureBox
    Friend WithEvents BottomEdge As System.Windows.Forms.PictureBox
    Friend WithEvents BottomRightCorner As System.Windows.Forms.PictureBox
    Friend WithEvents BottomLeftCorner As System.Windows.Forms.PictureBox
    Friend WithEvents TopRightCorner As System.Windows.Forms.PictureBox
    Friend WithEvents TopEdgeGrip2 As System.Windows.Forms.PictureBox
    Friend WithEvents TitleBar As System.Windows.Forms.PictureBox
    Friend WithEvents pTopSize1 As System.Windows.Forms.PictureBox
    Friend WithEvents TopLeftCorner As System.Windows.Forms.PictureBox
    Friend WithEvents ttipProvider As System.Windows.Forms.ToolTip
    Friend WithEvents CloseButton As System.Windows.Forms.PictureBox
    Friend WithEvents SystemMenuButton As System.Windows.Forms.PictureBox
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents pFull As System.Windows.Forms.PictureBox
    Friend WithEvents ScreenButton As System.Windows.Forms.PictureBox
    Friend WithEvents ResizeTimer As System.Windows.Forms.Timer
    Friend WithEvents tmrReHide As System.Windows.Forms.Timer
End Class
