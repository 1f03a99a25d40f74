<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlaylist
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlaylist))
        Me.ttipProvider = New System.Windows.Forms.ToolTip(Me.components)
        Me.pList = New System.Windows.Forms.PictureBox
        Me.pMisc = New System.Windows.Forms.PictureBox
        Me.pRemove = New System.Windows.Forms.PictureBox
        Me.pAdd = New System.Windows.Forms.PictureBox
        Me.tmrFocus = New System.Windows.Forms.Timer(Me.components)
        Me.mnuAdd = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.itm_A_Files = New System.Windows.Forms.ToolStripMenuItem
        Me.itm_A_Folders = New System.Windows.Forms.ToolStripMenuItem
        Me.cdOpen = New System.Windows.Forms.OpenFileDialog
        Me.cdFolders = New System.Windows.Forms.FolderBrowserDialog
        Me.mnuRemove = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.itm_R_Selected = New System.Windows.Forms.ToolStripMenuItem
        Me.itm_R_All = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.itm_L_New = New System.Windows.Forms.ToolStripMenuItem
        Me.itm_L_Sep1 = New System.Windows.Forms.ToolStripSeparator
        Me.itm_L_Load = New System.Windows.Forms.ToolStripMenuItem
        Me.itm_L_Save = New System.Windows.Forms.ToolStripMenuItem
        Me.cdSave = New System.Windows.Forms.SaveFileDialog
        Me.mnuSort = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.itm_M_Sort = New System.Windows.Forms.ToolStripMenuItem
        Me.itm_M_Rnd = New System.Windows.Forms.ToolStripMenuItem
        Me.tmrPlaylistUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.pClose = New System.Windows.Forms.PictureBox
        Me.pMinimize = New System.Windows.Forms.PictureBox
        Me.pTime = New System.Windows.Forms.PictureBox
        Me.pTitleText = New System.Windows.Forms.PictureBox
        Me.pBottomPart = New System.Windows.Forms.PictureBox
        Me.pBottomLeft = New System.Windows.Forms.PictureBox
        Me.pRightEdge = New System.Windows.Forms.PictureBox
        Me.pLeftEdge = New System.Windows.Forms.PictureBox
        Me.pTitle = New System.Windows.Forms.PictureBox
        Me.pTopPart2 = New System.Windows.Forms.PictureBox
        Me.pTopPart1 = New System.Windows.Forms.PictureBox
        Me.pTopLeft = New System.Windows.Forms.PictureBox
        Me.pTopRight = New System.Windows.Forms.PictureBox
        Me.pBottomRight = New System.Windows.Forms.PictureBox
        Me.lstPlayList = New DataListBox
        Me.tbSlider = New SliderControl
        CType(Me.pList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pMisc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pRemove, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuAdd.SuspendLayout()
        Me.mnuRemove.SuspendLayout()
        Me.mnuList.SuspendLayout()
        Me.mnuSort.SuspendLayout()
        CType(Me.pClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pMinimize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pTitleText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pBottomPart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pBottomLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pRightEdge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pLeftEdge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pTopPart2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pTopPart1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pTopLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pTopRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pBottomRight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pList
        '
        Me.pList.Location = New System.Drawing.Point(116, 132)
        Me.pList.Name = StringResources.GetString(-1397163524)
        Me.pList.Size = New System.Drawing.Size(27, 19)
        Me.pList.TabIndex = 18
        Me.pList.TabStop = False
        Me.ttipProvider.SetToolTip(Me.pList, StringResources.GetString(-1397163544))
        '
        'pMisc
        '
        Me.pMisc.Location = New System.Drawing.Point(82, 134)
        Me.pMisc.Name = StringResources.GetString(-1397163547)
        Me.pMisc.Size = New System.Drawing.Size(27, 19)
        Me.pMisc.TabIndex = 17
        Me.pMisc.TabStop = False
        Me.ttipProvider.SetToolTip(Me.pMisc, StringResources.GetString(-1397163567))
        '
        'pRemove
        '
        Me.pRemove.Location = New System.Drawing.Point(46, 133)
        Me.pRemove.Name = StringResources.GetString(-1397163570)
        Me.pRemove.Size = New System.Drawing.Size(27, 19)
        Me.pRemove.TabIndex = 16
        Me.pRemove.TabStop = False
        Me.ttipProvider.SetToolTip(Me.pRemove, StringResources.GetString(-1397165340))
        '
        'pAdd
        '
        Me.pAdd.Location = New System.Drawing.Point(11, 132)
        Me.pAdd.Name = StringResources.GetString(-1397163976)
        Me.pAdd.Size = New System.Drawing.Size(27, 19)
        Me.pAdd.TabIndex = 15
        Me.pAdd.TabStop = False
        Me.ttipProvider.SetToolTip(Me.pAdd, StringResources.GetString(-1397163979))
        '
        'tmrFocus
        '
        Me.tmrFocus.Interval = 10
        '
        'mnuAdd
        '
        Me.mnuAdd.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.itm_A_Files, Me.itm_A_Folders})
        Me.mnuAdd.Name = StringResources.GetString(-1397163997)
        Me.mnuAdd.Size = New System.Drawing.Size(130, 48)
        '
        'itm_A_Files
        '
        Me.itm_A_Files.Image = ResourceAccessor.GetAddFilesImage()
        Me.itm_A_Files.Name = StringResources.GetString(-1397164002)
        Me.itm_A_Files.Size = New System.Drawing.Size(129, 22)
        Me.itm_A_Files.Text = StringResources.GetString(-1397164020)
        '
        'itm_A_Folders
        '
        Me.itm_A_Folders.Image = ResourceAccessor.GetAddFolderImage()
        Me.itm_A_Folders.Name = StringResources.GetString(-1397163917)
        Me.itm_A_Folders.Size = New System.Drawing.Size(129, 22)
        Me.itm_A_Folders.Text = StringResources.GetString(-1397163929)
        '
        'mnuRemove
        '
        Me.mnuRemove.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.itm_R_Selected, Me.itm_R_All})
        Me.mnuRemove.Name = StringResources.GetString(-1397163948)
        Me.mnuRemove.Size = New System.Drawing.Size(119, 48)
        '
        'itm_R_Selected
        '
        Me.itm_R_Selected.Name = StringResources.GetString(-1397163964)
        Me.itm_R_Selected.Size = New System.Drawing.Size(118, 22)
        Me.itm_R_Selected.Text = StringResources.GetString(-1397163857)
        '
        'itm_R_All
        '
        Me.itm_R_All.Name = StringResources.GetString(-1397163880)
        Me.itm_R_All.Size = New System.Drawing.Size(118, 22)
        Me.itm_R_All.Text = StringResources.GetString(-1397163896)
        '
        'mnuList
        '
        Me.mnuList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.itm_L_New, Me.itm_L_Sep1, Me.itm_L_Load, Me.itm_L_Save})
        Me.mnuList.Name = StringResources.GetString(-1397163898)
        Me.mnuList.Size = New System.Drawing.Size(101, 76)
        '
        'itm_L_New
        '
        Me.itm_L_New.Image = ResourceAccessor.GetNewListImage()
        Me.itm_L_New.Name = StringResources.GetString(-1397163792)
        Me.itm_L_New.Size = New System.Drawing.Size(100, 22)
        Me.itm_L_New.Text = StringResources.GetString(-1397163808)
        '
        'itm_L_Sep1
        '
        Me.itm_L_Sep1.Name = StringResources.GetString(-1397163810)
        Me.itm_L_Sep1.Size = New System.Drawing.Size(97, 6)
        '
        'itm_L_Load
        '
        Me.itm_L_Load.Image = ResourceAccessor.GetLoadListImage()
        Me.itm_L_Load.Name = StringResources.GetString(-1397163827)
        Me.itm_L_Load.Size = New System.Drawing.Size(100, 22)
        Me.itm_L_Load.Text = StringResources.GetString(-1397166389)
        '
        'itm_L_Save
        '
        Me.itm_L_Save.Image = ResourceAccessor.GetSaveListImage()
        Me.itm_L_Save.Name = StringResources.GetString(-1397162180)
        Me.itm_L_Save.Size = New System.Drawing.Size(100, 22)
        Me.itm_L_Save.Text = StringResources.GetString(-1397162205)
        '
        'mnuSort
        '
        Me.mnuSort.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.itm_M_Sort, Me.itm_M_Rnd})
        Me.mnuSort.Name = StringResources.GetString(-1397162216)
        Me.mnuSort.Size = New System.Drawing.Size(134, 48)
        '
        'itm_M_Sort
        '
        Me.itm_M_Sort.Name = StringResources.GetString(-1397162230)
        Me.itm_M_Sort.Size = New System.Drawing.Size(133, 22)
        Me.itm_M_Sort.Text = StringResources.GetString(-1397163567)
        '
        'itm_M_Rnd
        '
        Me.itm_M_Rnd.Name = StringResources.GetString(-1397162119)
        Me.itm_M_Rnd.Size = New System.Drawing.Size(133, 22)
        Me.itm_M_Rnd.Text = StringResources.GetString(-1397162135)
        '
        'pClose
        '
        Me.pClose.BackColor = System.Drawing.SystemColors.Control
        Me.pClose.Location = New System.Drawing.Point(195, 6)
        Me.pClose.Name = StringResources.GetString(-1397168732)
        Me.pClose.Size = New System.Drawing.Size(8, 9)
        Me.pClose.TabIndex = 24
        Me.pClose.TabStop = False
        '
        'pMinimize
        '
        Me.pMinimize.BackColor = System.Drawing.SystemColors.Control
        Me.pMinimize.Location = New System.Drawing.Point(176, 3)
        Me.pMinimize.Name = StringResources.GetString(-1397164401)
        Me.pMinimize.Size = New System.Drawing.Size(11, 11)
        Me.pMinimize.TabIndex = 23
        Me.pMinimize.TabStop = False
        '
        'pTime
        '
        Me.pTime.BackColor = System.Drawing.Color.Transparent
        Me.pTime.Location = New System.Drawing.Point(131, 109)
        Me.pTime.Name = StringResources.GetString(-1397163176)
        Me.pTime.Size = New System.Drawing.Size(51, 5)
        Me.pTime.TabIndex = 20
        Me.pTime.TabStop = False
        '
        'pTitleText
        '
        Me.pTitleText.Location = New System.Drawing.Point(131, 97)
        Me.pTitleText.Name = StringResources.GetString(-1397162151)
        Me.pTitleText.Size = New System.Drawing.Size(81, 5)
        Me.pTitleText.TabIndex = 19
        Me.pTitleText.TabStop = False
        '
        'pBottomPart
        '
        Me.pBottomPart.Location = New System.Drawing.Point(95, 89)
        Me.pBottomPart.Name = StringResources.GetString(-1397162168)
        Me.pBottomPart.Size = New System.Drawing.Size(25, 38)
        Me.pBottomPart.TabIndex = 8
        Me.pBottomPart.TabStop = False
        '
        'pBottomLeft
        '
        Me.pBottomLeft.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pBottomLeft.Location = New System.Drawing.Point(0, 89)
        Me.pBottomLeft.Name = StringResources.GetString(-1397162050)
        Me.pBottomLeft.Size = New System.Drawing.Size(96, 38)
        Me.pBottomLeft.TabIndex = 7
        Me.pBottomLeft.TabStop = False
        '
        'pRightEdge
        '
        Me.pRightEdge.Location = New System.Drawing.Point(216, 19)
        Me.pRightEdge.Name = StringResources.GetString(-1397162068)
        Me.pRightEdge.Size = New System.Drawing.Size(7, 29)
        Me.pRightEdge.TabIndex = 6
        Me.pRightEdge.TabStop = False
        '
        'pLeftEdge
        '
        Me.pLeftEdge.Location = New System.Drawing.Point(0, 20)
        Me.pLeftEdge.Name = StringResources.GetString(-1397162093)
        Me.pLeftEdge.Size = New System.Drawing.Size(7, 29)
        Me.pLeftEdge.TabIndex = 5
        Me.pLeftEdge.TabStop = False
        '
        'pTitle
        '
        Me.pTitle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pTitle.Location = New System.Drawing.Point(50, 0)
        Me.pTitle.Name = StringResources.GetString(-1397163155)
        Me.pTitle.Size = New System.Drawing.Size(100, 20)
        Me.pTitle.TabIndex = 3
        Me.pTitle.TabStop = False
        '
        'pTopPart2
        '
        Me.pTopPart2.Location = New System.Drawing.Point(149, 0)
        Me.pTopPart2.Name = StringResources.GetString(-1397162109)
        Me.pTopPart2.Size = New System.Drawing.Size(25, 20)
        Me.pTopPart2.TabIndex = 2
        Me.pTopPart2.TabStop = False
        '
        'pTopPart1
        '
        Me.pTopPart1.Location = New System.Drawing.Point(25, 0)
        Me.pTopPart1.Name = StringResources.GetString(-1397161997)
        Me.pTopPart1.Size = New System.Drawing.Size(25, 20)
        Me.pTopPart1.TabIndex = 1
        Me.pTopPart1.TabStop = False
        '
        'pTopLeft
        '
        Me.pTopLeft.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pTopLeft.Location = New System.Drawing.Point(0, 0)
        Me.pTopLeft.Name = StringResources.GetString(-1397162013)
        Me.pTopLeft.Size = New System.Drawing.Size(25, 20)
        Me.pTopLeft.TabIndex = 0
        Me.pTopLeft.TabStop = False
        '
        'pTopRight
        '
        Me.pTopRight.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pTopRight.Location = New System.Drawing.Point(173, 0)
        Me.pTopRight.Name = StringResources.GetString(-1397162020)
        Me.pTopRight.Size = New System.Drawing.Size(51, 20)
        Me.pTopRight.TabIndex = 4
        Me.pTopRight.TabStop = False
        '
        'pBottomRight
        '
        Me.pBottomRight.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pBottomRight.Location = New System.Drawing.Point(120, 89)
        Me.pBottomRight.Name = StringResources.GetString(-1397162036)
        Me.pBottomRight.Size = New System.Drawing.Size(150, 38)
        Me.pBottomRight.TabIndex = 9
        Me.pBottomRight.TabStop = False
        '
        'lstPlayList
        '
        Me.lstPlayList.SetFocusOnHover(False)
        Me.lstPlayList.BackColor = System.Drawing.Color.Black
        Me.lstPlayList.Font = New System.Drawing.Font(StringResources.GetString(-1397168230), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstPlayList.ForeColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(158, Byte), Integer))
        Me.lstPlayList.Location = New System.Drawing.Point(12, 26)
        Me.lstPlayList.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lstPlayList.Name = StringResources.GetString(-1397162447)
        Me.lstPlayList.Size = New System.Drawing.Size(158, 54)
        Me.lstPlayList.TabIndex = 11
        Me.lstPlayList.TabStop = False
        '
        'tbSlider
        '
        Me.tbSlider.BackColor = System.Drawing.Color.Transparent
        Me.tbSlider.Enabled = False
        Me.tbSlider.Location = New System.Drawing.Point(194, 12)
        Me.tbSlider.SetMaximum(1)
        Me.tbSlider.SetMinimum(0)
        Me.tbSlider.Name = StringResources.GetString(-1397162457)
        Me.tbSlider.SetOrientation(System.Windows.Forms.Orientation.Vertical)
        Me.tbSlider.Size = New System.Drawing.Size(10, 85)
        Me.tbSlider.SetBackImage(Nothing)
        Me.tbSlider.SetThumbSize(New System.Drawing.Size(6, 16))
        Me.tbSlider.TabIndex = 10
        Me.tbSlider.TabStop = False
        Me.tbSlider.SetValue(1)
        '
        'frmPlaylist
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(300, 165)
        Me.ControlBox = False
        Me.Controls.Add(Me.pClose)
        Me.Controls.Add(Me.pMinimize)
        Me.Controls.Add(Me.pTime)
        Me.Controls.Add(Me.pTitleText)
        Me.Controls.Add(Me.pList)
        Me.Controls.Add(Me.pMisc)
        Me.Controls.Add(Me.pRemove)
        Me.Controls.Add(Me.pAdd)
        Me.Controls.Add(Me.lstPlayList)
        Me.Controls.Add(Me.pBottomPart)
        Me.Controls.Add(Me.pBottomLeft)
        Me.Controls.Add(Me.pRightEdge)
        Me.Controls.Add(Me.pLeftEdge)
        Me.Controls.Add(Me.pTitle)
        Me.Controls.Add(Me.pTopPart2)
        Me.Controls.Add(Me.pTopPart1)
        Me.Controls.Add(Me.pTopLeft)
        Me.Controls.Add(Me.pTopRight)
        Me.Controls.Add(Me.pBottomRight)
        Me.Controls.Add(Me.tbSlider)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject(StringResources.GetString(-1397163055)), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(300, 165)
        Me.Name = StringResources.GetString(-1397162480)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = StringResources.GetString(-1397164757)
        CType(Me.pList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pMisc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pRemove, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pAdd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuAdd.ResumeLayout(False)
        Me.mnuRemove.ResumeLayout(False)
        Me.mnuList.ResumeLayout(False)
        Me.mnuSort.ResumeLayout(False)
        CType(Me.pClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pMinimize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pTitleText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pBottomPart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pBottomLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pRightEdge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pLeftEdge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pTopPart2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pTopPart1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pTopLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pTopRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pBottomRight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pTopLeft As System.Windows.Forms.PictureBox
    Friend WithEvents pTopPart1 As System.Windows.Forms.PictureBox
    Friend WithEvents pTopPart2 As System.Windows.Forms.PictureBox
    Friend WithEvents pTitle As System.Windows.Forms.PictureBox
    Friend WithEvents pTopRight As System.Windows.Forms.PictureBox
    Friend WithEvents pLeftEdge As System.Windows.Forms.PictureBox
    Friend WithEvents pRightEdge As System.Windows.Forms.PictureBox
    Friend WithEvents pBottomLeft As System.Windows.Forms.PictureBox
    Friend WithEvents pBottomPart As System.Windows.Forms.PictureBox
    Friend WithEvents pBottomRight As System.Windows.Forms.PictureBox
    Friend WithEvents tbSlider As SliderControl
    Friend WithEvents lstPlayList As DataListBox
    Friend WithEvents ttipProvider As System.Windows.Forms.ToolTip
    Friend WithEvents tmrFocus As System.Windows.Forms.Timer
    Friend WithEvents mnuAdd As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents itm_A_Files As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents itm_A_Folders As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pAdd As System.Windows.Forms.PictureBox
    Friend WithEvents pRemove As System.Windows.Forms.PictureBox
    Friend WithEvents pMisc As System.Windows.Forms.PictureBox
    Friend WithEvents pList As System.Windows.Forms.PictureBox
    Friend WithEvents cdOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cdFolders As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents mnuRemove As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents itm_R_Selected As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents itm_R_All As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuList As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents itm_L_New As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents itm_L_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents itm_L_Load As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents itm_L_Save As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cdSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuSort As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents itm_M_Sort As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents itm_M_Rnd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pTitleText As System.Windows.Forms.PictureBox
    Friend WithEvents pTime As System.Windows.Forms.PictureBox
    Friend WithEvents tmrPlaylistUpdate As System.Windows.Forms.Timer
    Friend WithEvents pMinimize As System.Windows.Forms.PictureBox
    Friend WithEvents pClose As System.Windows.Forms.PictureBox
End Class
