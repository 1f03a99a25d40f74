<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'Form-Überschreibungen bereinigen nach den verwendeten Komponenten.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Dim ListViewGroup7 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup(My.Resources.LangOptCoreName, System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup8 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup(My.Resources.LangOptLocalName, System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(My.Resources.LangOptAudioName)
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(My.Resources.LangOptM3UPList)
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(My.Resources.LangOptITPCList)
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(My.Resources.LangOptAudioCD)
        Dim ListViewItem5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(My.Resources.LangOptVideoName)
        Dim ListViewItem6 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(My.Resources.LangOptCache)
        Dim ListViewItem7 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(My.Resources.LangOptLoopAll)
        Dim ListViewItem8 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(My.Resources.LangOptMSNNotify)
        Dim ListViewItem9 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(My.Resources.LangOptWMPList)
        Dim ListViewItem10 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(My.Resources.LangOptAudioExt)
        Dim ListViewItem11 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(My.Resources.LangOptOGGExt)
        Dim ListViewItem12 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(My.Resources.LangOptWMAExt)
        Dim ListViewItem13 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(My.Resources.LangOptAACExt)
        Dim ListViewItem14 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(My.Resources.LangOptVideoExt)
        Dim ListViewItem15 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(My.Resources.LangOptGetInfo)
        Dim ListViewItem16 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(My.Resources.LangOptAnimGIF)
        Me.TabImages = New System.Windows.Forms.ImageList(Me.components)
        Me.imLarge = New System.Windows.Forms.ImageList(Me.components)
        Me.ButtonTable = New System.Windows.Forms.TableLayoutPanel()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.CancelCommand = New System.Windows.Forms.Button()
        Me.OptionsTabs = New System.Windows.Forms.TabControl()
        Me.GeneralTab = New System.Windows.Forms.TabPage()
        Me.MsnCheck = New System.Windows.Forms.CheckBox()
        Me.chkG_Loop = New System.Windows.Forms.CheckBox()
        Me.VideoCheck = New System.Windows.Forms.CheckBox()
        Me.MultiselectCheck = New System.Windows.Forms.CheckBox()
        Me.CacheCheck = New System.Windows.Forms.CheckBox()
        Me.CdPlayCheck = New System.Windows.Forms.CheckBox()
        Me.CdDetectCheck = New System.Windows.Forms.CheckBox()
        Me.AutoHighlightCheck = New System.Windows.Forms.CheckBox()
        Me.AutoScrollCheck = New System.Windows.Forms.CheckBox()
        Me.chkG_Minimize = New System.Windows.Forms.CheckBox()
        Me.SkinsTab = New System.Windows.Forms.TabPage()
        Me.SkinsLabel = New System.Windows.Forms.Label()
        Me.SkinButtonTable = New System.Windows.Forms.TableLayoutPanel()
        Me.SkinLoadButton = New System.Windows.Forms.Button()
        Me.SkinPreviewButton = New System.Windows.Forms.Button()
        Me.SkinList = New System.Windows.Forms.ListView()
        Me.NameColumn = New System.Windows.Forms.ColumnHeader()
        Me.AuthorColumn = New System.Windows.Forms.ColumnHeader()
        Me.VersionColumn = New System.Windows.Forms.ColumnHeader()
        Me.FoldersTab = New System.Windows.Forms.TabPage()
        Me.FoldersLabel = New System.Windows.Forms.Label()
        Me.FolderList = New System.Windows.Forms.ListView()
        Me.MainColumn = New System.Windows.Forms.ColumnHeader()
        Me.RecursiveCheck = New System.Windows.Forms.CheckBox()
        Me.SpectrumTab = New System.Windows.Forms.TabPage()
        Me.OscRadio = New System.Windows.Forms.RadioButton()
        Me.SpectrumRadio2 = New System.Windows.Forms.RadioButton()
        Me.SpectrumRadio1 = New System.Windows.Forms.RadioButton()
        Me.CirclesRadio = New System.Windows.Forms.RadioButton()
        Me.SolidRadio = New System.Windows.Forms.RadioButton()
        Me.DotsRadio = New System.Windows.Forms.RadioButton()
        Me.DefaultRadio = New System.Windows.Forms.RadioButton()
        Me.NoneRadio = New System.Windows.Forms.RadioButton()
        Me.SpectrumLabel = New System.Windows.Forms.Label()
        Me.PluginsTab = New System.Windows.Forms.TabPage()
        Me.PluginLabel = New System.Windows.Forms.Label()
        Me.PluginList = New System.Windows.Forms.ListView()
        Me.PluginButtonTable = New System.Windows.Forms.TableLayoutPanel()
        Me.PluginLoadButton = New System.Windows.Forms.Button()
        Me.PluginRemoveButton = New System.Windows.Forms.Button()
        Me.PluginClearButton = New System.Windows.Forms.Button()
        Me.PluginOpenDialog = New System.Windows.Forms.OpenFileDialog()
        Me.LoadTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ButtonTable.SuspendLayout()
        Me.OptionsTabs.SuspendLayout()
        Me.GeneralTab.SuspendLayout()
        Me.SkinsTab.SuspendLayout()
        Me.SkinButtonTable.SuspendLayout()
        Me.FoldersTab.SuspendLayout()
        Me.SpectrumTab.SuspendLayout()
        Me.PluginsTab.SuspendLayout()
        Me.PluginButtonTable.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabImages
        '
        Me.TabImages.ImageStream = CType(resources.GetObject("imTabs.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.TabImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'imLarge
        '
        Me.imLarge.ImageStream = CType(resources.GetObject("imLarge.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imLarge.TransparentColor = System.Drawing.Color.Transparent
        '
        'ButtonTable
        '
        Me.ButtonTable.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonTable.ColumnCount = 3
        Me.ButtonTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ButtonTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ButtonTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 72.0!))
        Me.ButtonTable.Controls.Add(Me.ApplyButton, 0, 0)
        Me.ButtonTable.Controls.Add(Me.OkButton, 1, 0)
        Me.ButtonTable.Controls.Add(Me.CancelCommand, 2, 0)
        Me.ButtonTable.Location = New System.Drawing.Point(133, 316)
        Me.ButtonTable.Name = "tblButtons"
        Me.ButtonTable.RowCount = 1
        Me.ButtonTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ButtonTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ButtonTable.Size = New System.Drawing.Size(216, 36)
        Me.ButtonTable.TabIndex = 2
        '
        'ApplyButton
        '
        Me.ApplyButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ApplyButton.Enabled = False
        Me.ApplyButton.Location = New System.Drawing.Point(3, 3)
        Me.ApplyButton.Name = "cmdApply"
        Me.ApplyButton.Size = New System.Drawing.Size(66, 30)
        Me.ApplyButton.TabIndex = 0
        Me.ApplyButton.Text = My.Resources.LangBtnapply
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'OkButton
        '
        Me.OkButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OkButton.Image = ResourceAccessor.GetOkImage()
        Me.OkButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.OkButton.Location = New System.Drawing.Point(75, 3)
        Me.OkButton.Name = "cmdOK"
        Me.OkButton.Size = New System.Drawing.Size(66, 30)
        Me.OkButton.TabIndex = 1
        Me.OkButton.Text = My.Resources.LangBtnOk
        Me.OkButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'CancelCommand
        '
        Me.CancelCommand.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CancelCommand.Image = ResourceAccessor.GetCloseImage()
        Me.CancelCommand.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CancelCommand.Location = New System.Drawing.Point(147, 3)
        Me.CancelCommand.Name = "cmdCancel"
        Me.CancelCommand.Size = New System.Drawing.Size(66, 30)
        Me.CancelCommand.TabIndex = 2
        Me.CancelCommand.Text = My.Resources.LangBtnCancel
        Me.CancelCommand.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CancelCommand.UseVisualStyleBackColor = True
        '
        'OptionsTabs
        '
        Me.OptionsTabs.Controls.Add(Me.GeneralTab)
        Me.OptionsTabs.Controls.Add(Me.SkinsTab)
        Me.OptionsTabs.Controls.Add(Me.FoldersTab)
        Me.OptionsTabs.Controls.Add(Me.SpectrumTab)
        Me.OptionsTabs.Controls.Add(Me.PluginsTab)
        Me.OptionsTabs.ImageList = Me.TabImages
        Me.OptionsTabs.Location = New System.Drawing.Point(5, 7)
        Me.OptionsTabs.Name = "tabOptions"
        Me.OptionsTabs.Padding = New System.Drawing.Point(4, 3)
        Me.OptionsTabs.SelectedIndex = 0
        Me.OptionsTabs.Size = New System.Drawing.Size(342, 308)
        Me.OptionsTabs.TabIndex = 3
        '
        'GeneralTab
        '
        Me.GeneralTab.Controls.Add(Me.MsnCheck)
        Me.GeneralTab.Controls.Add(Me.chkG_Loop)
        Me.GeneralTab.Controls.Add(Me.VideoCheck)
        Me.GeneralTab.Controls.Add(Me.MultiselectCheck)
        Me.GeneralTab.Controls.Add(Me.CacheCheck)
        Me.GeneralTab.Controls.Add(Me.CdPlayCheck)
        Me.GeneralTab.Controls.Add(Me.CdDetectCheck)
        Me.GeneralTab.Controls.Add(Me.AutoHighlightCheck)
        Me.GeneralTab.Controls.Add(Me.AutoScrollCheck)
        Me.GeneralTab.Controls.Add(Me.chkG_Minimize)
        Me.GeneralTab.ImageIndex = 0
        Me.GeneralTab.Location = New System.Drawing.Point(4, 23)
        Me.GeneralTab.Name = "tabGeneral"
        Me.GeneralTab.Size = New System.Drawing.Size(334, 281)
        Me.GeneralTab.TabIndex = 3
        Me.GeneralTab.Text = My.Resources.LangOptGeneral
        Me.GeneralTab.UseVisualStyleBackColor = True
        '
        'MsnCheck
        '
        Me.MsnCheck.AutoSize = True
        Me.MsnCheck.Location = New System.Drawing.Point(44, 252)
        Me.MsnCheck.Name = "chkG_MSN"
        Me.MsnCheck.Size = New System.Drawing.Size(202, 17)
        Me.MsnCheck.TabIndex = 9
        Me.MsnCheck.Text = My.Resources.LangOptMSN
        Me.MsnCheck.UseVisualStyleBackColor = True
        '
        'chkG_Loop
        '
        Me.chkG_Loop.AutoSize = True
        Me.chkG_Loop.Location = New System.Drawing.Point(44, 226)
        Me.chkG_Loop.Name = "chkG_Loop"
        Me.chkG_Loop.Size = New System.Drawing.Size(225, 17)
        Me.chkG_Loop.TabIndex = 8
        Me.chkG_Loop.Text = My.Resources.LangOptLoopAll
        Me.chkG_Loop.UseVisualStyleBackColor = True
        '
        'VideoCheck
        '
        Me.VideoCheck.AutoSize = True
        Me.VideoCheck.Location = New System.Drawing.Point(44, 119)
        Me.VideoCheck.Name = "chkG_Video"
        Me.VideoCheck.Size = New System.Drawing.Size(263, 17)
        Me.VideoCheck.TabIndex = 7
        Me.VideoCheck.Text = My.Resources.LangOptVideoAnim
        Me.VideoCheck.UseVisualStyleBackColor = True
        '
        'MultiselectCheck
        '
        Me.MultiselectCheck.AutoSize = True
        Me.MultiselectCheck.Location = New System.Drawing.Point(44, 91)
        Me.MultiselectCheck.Name = "chkG_Multiselect"
        Me.MultiselectCheck.Size = New System.Drawing.Size(208, 17)
        Me.MultiselectCheck.TabIndex = 6
        Me.MultiselectCheck.Text = My.Resources.LangOptAllowOpen
        Me.MultiselectCheck.UseVisualStyleBackColor = True
        '
        'CacheCheck
        '
        Me.CacheCheck.AutoSize = True
        Me.CacheCheck.Location = New System.Drawing.Point(44, 201)
        Me.CacheCheck.Name = "chkG_Cache"
        Me.CacheCheck.Size = New System.Drawing.Size(145, 17)
        Me.CacheCheck.TabIndex = 5
        Me.CacheCheck.Text = My.Resources.LangOptCache
        Me.CacheCheck.UseVisualStyleBackColor = True
        '
        'CdPlayCheck
        '
        Me.CdPlayCheck.AutoSize = True
        Me.CdPlayCheck.Location = New System.Drawing.Point(63, 172)
        Me.CdPlayCheck.Name = "chkG_CDPlay"
        Me.CdPlayCheck.Size = New System.Drawing.Size(147, 17)
        Me.CdPlayCheck.TabIndex = 4
        Me.CdPlayCheck.Text = My.Resources.LangOptCDAutoplay
        Me.CdPlayCheck.UseVisualStyleBackColor = True
        '
        'CdDetectCheck
        '
        Me.CdDetectCheck.AutoSize = True
        Me.CdDetectCheck.Location = New System.Drawing.Point(44, 145)
        Me.CdDetectCheck.Name = "chkG_CDDetect"
        Me.CdDetectCheck.Size = New System.Drawing.Size(198, 17)
        Me.CdDetectCheck.TabIndex = 3
        Me.CdDetectCheck.Text = My.Resources.LangOptCDDetect
        Me.CdDetectCheck.UseVisualStyleBackColor = True
        '
        'AutoHighlightCheck
        '
        Me.AutoHighlightCheck.AutoSize = True
        Me.AutoHighlightCheck.Location = New System.Drawing.Point(44, 63)
        Me.AutoHighlightCheck.Name = "chkG_Autohighlight"
        Me.AutoHighlightCheck.Size = New System.Drawing.Size(234, 17)
        Me.AutoHighlightCheck.TabIndex = 2
        Me.AutoHighlightCheck.Text = My.Resources.LangOptAutohighlight
        Me.AutoHighlightCheck.UseVisualStyleBackColor = True
        '
        'AutoScrollCheck
        '
        Me.AutoScrollCheck.AutoSize = True
        Me.AutoScrollCheck.Location = New System.Drawing.Point(44, 35)
        Me.AutoScrollCheck.Name = "chkG_Autoscroll"
        Me.AutoScrollCheck.Size = New System.Drawing.Size(218, 17)
        Me.AutoScrollCheck.TabIndex = 1
        Me.AutoScrollCheck.Text = My.Resources.LangOptAutoscroll
        Me.AutoScrollCheck.UseVisualStyleBackColor = True
        '
        'chkG_Minimize
        '
        Me.chkG_Minimize.AutoSize = True
        Me.chkG_Minimize.Location = New System.Drawing.Point(44, 8)
        Me.chkG_Minimize.Name = "chkG_Minimize"
        Me.chkG_Minimize.Size = New System.Drawing.Size(180, 17)
        Me.chkG_Minimize.TabIndex = 0
        Me.chkG_Minimize.Text = My.Resources.LangOptMinimize
        Me.chkG_Minimize.UseVisualStyleBackColor = True
        '
        'SkinsTab
        '
        Me.SkinsTab.Controls.Add(Me.SkinsLabel)
        Me.SkinsTab.Controls.Add(Me.SkinButtonTable)
        Me.SkinsTab.Controls.Add(Me.SkinList)
        Me.SkinsTab.ImageIndex = 4
        Me.SkinsTab.Location = New System.Drawing.Point(4, 23)
        Me.SkinsTab.Name = "tabSkins"
        Me.SkinsTab.Size = New System.Drawing.Size(334, 281)
        Me.SkinsTab.TabIndex = 4
        Me.SkinsTab.Text = My.Resources.LangOptSkins
        Me.SkinsTab.UseVisualStyleBackColor = True
        '
        'SkinsLabel
        '
        Me.SkinsLabel.AutoSize = True
        Me.SkinsLabel.Location = New System.Drawing.Point(7, 10)
        Me.SkinsLabel.Name = "lblSkins"
        Me.SkinsLabel.Size = New System.Drawing.Size(80, 13)
        Me.SkinsLabel.TabIndex = 7
        Me.SkinsLabel.Text = My.Resources.LangOptSkins
        '
        'SkinButtonTable
        '
        Me.SkinButtonTable.ColumnCount = 3
        Me.SkinButtonTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.SkinButtonTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.SkinButtonTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 72.0!))
        Me.SkinButtonTable.Controls.Add(Me.SkinLoadButton, 0, 0)
        Me.SkinButtonTable.Controls.Add(Me.SkinPreviewButton, 1, 0)
        Me.SkinButtonTable.Location = New System.Drawing.Point(5, 241)
        Me.SkinButtonTable.Name = "tblSkinButtons"
        Me.SkinButtonTable.RowCount = 1
        Me.SkinButtonTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.SkinButtonTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.SkinButtonTable.Size = New System.Drawing.Size(216, 36)
        Me.SkinButtonTable.TabIndex = 6
        '
        'SkinLoadButton
        '
        Me.SkinLoadButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SkinLoadButton.Enabled = False
        Me.SkinLoadButton.Location = New System.Drawing.Point(3, 3)
        Me.SkinLoadButton.Name = "cmdS_Load"
        Me.SkinLoadButton.Size = New System.Drawing.Size(66, 30)
        Me.SkinLoadButton.TabIndex = 0
        Me.SkinLoadButton.Text = My.Resources.LangOptLoad
        Me.SkinLoadButton.UseVisualStyleBackColor = True
        '
        'SkinPreviewButton
        '
        Me.SkinPreviewButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SkinPreviewButton.Enabled = False
        Me.SkinPreviewButton.Location = New System.Drawing.Point(75, 3)
        Me.SkinPreviewButton.Name = "cmdS_Preview"
        Me.SkinPreviewButton.Size = New System.Drawing.Size(66, 30)
        Me.SkinPreviewButton.TabIndex = 1
        Me.SkinPreviewButton.Text = My.Resources.LangOptSkinPreview
        Me.SkinPreviewButton.UseVisualStyleBackColor = True
        '
        'SkinList
        '
        Me.SkinList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.NameColumn, Me.AuthorColumn, Me.VersionColumn})
        Me.SkinList.FullRowSelect = True
        Me.SkinList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.SkinList.HideSelection = False
        Me.SkinList.Location = New System.Drawing.Point(9, 26)
        Me.SkinList.MultiSelect = False
        Me.SkinList.Name = "lvSkins"
        Me.SkinList.Size = New System.Drawing.Size(315, 214)
        Me.SkinList.TabIndex = 0
        Me.SkinList.UseCompatibleStateImageBehavior = False
        Me.SkinList.View = System.Windows.Forms.View.Details
        '
        'NameColumn
        '
        Me.NameColumn.Text = My.Resources.LangOptSkinName
        Me.NameColumn.Width = 148
        '
        'AuthorColumn
        '
        Me.AuthorColumn.Text = My.Resources.LangOptSkinAuthor
        Me.AuthorColumn.Width = 114
        '
        'VersionColumn
        '
        Me.VersionColumn.Text = My.Resources.LangSkinVersion
        Me.VersionColumn.Width = 49
        '
        'FoldersTab
        '
        Me.FoldersTab.Controls.Add(Me.FoldersLabel)
        Me.FoldersTab.Controls.Add(Me.FolderList)
        Me.FoldersTab.Controls.Add(Me.RecursiveCheck)
        Me.FoldersTab.ImageIndex = 1
        Me.FoldersTab.Location = New System.Drawing.Point(4, 23)
        Me.FoldersTab.Name = "tabFolders"
        Me.FoldersTab.Padding = New System.Windows.Forms.Padding(3)
        Me.FoldersTab.Size = New System.Drawing.Size(334, 281)
        Me.FoldersTab.TabIndex = 0
        Me.FoldersTab.Text = My.Resources.LangOptFolders
        Me.FoldersTab.UseVisualStyleBackColor = True
        '
        'FoldersLabel
        '
        Me.FoldersLabel.Location = New System.Drawing.Point(11, 6)
        Me.FoldersLabel.Name = "lblFolders"
        Me.FoldersLabel.Size = New System.Drawing.Size(316, 30)
        Me.FoldersLabel.TabIndex = 2
        Me.FoldersLabel.Text = My.Resources.LangOptFoldersDescription
        '
        'FolderList
        '
        Me.FolderList.CheckBoxes = True
        Me.FolderList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.MainColumn})
        ListViewGroup7.Header = My.Resources.LangOptCoreName
        ListViewGroup7.Name = "ListViewGroup0"
        ListViewGroup8.Header = My.Resources.LangOptLocalName
        ListViewGroup8.Name = "ListViewGroup1"
        Me.FolderList.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup7, ListViewGroup8})
        Me.FolderList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        ListViewItem1.Group = ListViewGroup7
        ListViewItem1.StateImageIndex = 0
        ListViewItem2.Group = ListViewGroup7
        ListViewItem2.StateImageIndex = 0
        ListViewItem3.Group = ListViewGroup7
        ListViewItem3.StateImageIndex = 0
        ListViewItem4.Group = ListViewGroup7
        ListViewItem4.StateImageIndex = 0
        ListViewItem5.Group = ListViewGroup7
        ListViewItem5.StateImageIndex = 0
        ListViewItem6.Group = ListViewGroup7
        ListViewItem6.StateImageIndex = 0
        ListViewItem7.Group = ListViewGroup7
        ListViewItem7.StateImageIndex = 0
        ListViewItem8.Group = ListViewGroup7
        ListViewItem8.StateImageIndex = 0
        ListViewItem9.Group = ListViewGroup7
        ListViewItem9.StateImageIndex = 0
        ListViewItem10.Group = ListViewGroup8
        ListViewItem10.StateImageIndex = 0
        ListViewItem11.Group = ListViewGroup8
        ListViewItem11.StateImageIndex = 0
        ListViewItem12.Group = ListViewGroup8
        ListViewItem12.StateImageIndex = 0
        ListViewItem13.Group = ListViewGroup8
        ListViewItem13.StateImageIndex = 0
        ListViewItem14.Group = ListViewGroup8
        ListViewItem14.StateImageIndex = 0
        ListViewItem15.Group = ListViewGroup8
        ListViewItem15.StateImageIndex = 0
        ListViewItem16.Group = ListViewGroup8
        ListViewItem16.StateImageIndex = 0
        Me.FolderList.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3, ListViewItem4, ListViewItem5, ListViewItem6, ListViewItem7, ListViewItem8, ListViewItem9, ListViewItem10, ListViewItem11, ListViewItem12, ListViewItem13, ListViewItem14, ListViewItem15, ListViewItem16})
        Me.FolderList.Location = New System.Drawing.Point(8, 63)
        Me.FolderList.MultiSelect = False
        Me.FolderList.Name = "lvFolders"
        Me.FolderList.Size = New System.Drawing.Size(320, 209)
        Me.FolderList.TabIndex = 1
        Me.FolderList.UseCompatibleStateImageBehavior = False
        Me.FolderList.View = System.Windows.Forms.View.Details
        '
        'MainColumn
        '
        Me.MainColumn.Text = My.Resources.LangOptPath
        Me.MainColumn.Width = 316
        '
        'RecursiveCheck
        '
        Me.RecursiveCheck.AutoSize = True
        Me.RecursiveCheck.Location = New System.Drawing.Point(13, 38)
        Me.RecursiveCheck.Name = "chkF_Recursive"
        Me.RecursiveCheck.Size = New System.Drawing.Size(139, 17)
        Me.RecursiveCheck.TabIndex = 0
        Me.RecursiveCheck.Text = My.Resources.LangOptRecursive
        Me.RecursiveCheck.UseVisualStyleBackColor = True
        '
        'SpectrumTab
        '
        Me.SpectrumTab.Controls.Add(Me.OscRadio)
        Me.SpectrumTab.Controls.Add(Me.SpectrumRadio2)
        Me.SpectrumTab.Controls.Add(Me.SpectrumRadio1)
        Me.SpectrumTab.Controls.Add(Me.CirclesRadio)
        Me.SpectrumTab.Controls.Add(Me.SolidRadio)
        Me.SpectrumTab.Controls.Add(Me.DotsRadio)
        Me.SpectrumTab.Controls.Add(Me.DefaultRadio)
        Me.SpectrumTab.Controls.Add(Me.NoneRadio)
        Me.SpectrumTab.Controls.Add(Me.SpectrumLabel)
        Me.SpectrumTab.ImageIndex = 2
        Me.SpectrumTab.Location = New System.Drawing.Point(4, 23)
        Me.SpectrumTab.Name = "tabSpectrum"
        Me.SpectrumTab.Padding = New System.Windows.Forms.Padding(3)
        Me.SpectrumTab.Size = New System.Drawing.Size(334, 281)
        Me.SpectrumTab.TabIndex = 1
        Me.SpectrumTab.Text = My.Resources.LangOptSpectrum
        Me.SpectrumTab.UseVisualStyleBackColor = True
        '
        'OscRadio
        '
        Me.OscRadio.AutoSize = True
        Me.OscRadio.Location = New System.Drawing.Point(94, 230)
        Me.OscRadio.Name = "optS_Osc"
        Me.OscRadio.Size = New System.Drawing.Size(79, 17)
        Me.OscRadio.TabIndex = 8
        Me.OscRadio.TabStop = True
        Me.OscRadio.Text = My.Resources.LangOptSpectrumOsc
        Me.OscRadio.UseVisualStyleBackColor = True
        '
        'SpectrumRadio2
        '
        Me.SpectrumRadio2.AutoSize = True
        Me.SpectrumRadio2.Location = New System.Drawing.Point(94, 206)
        Me.SpectrumRadio2.Name = "optS_RB2"
        Me.SpectrumRadio2.Size = New System.Drawing.Size(101, 17)
        Me.SpectrumRadio2.TabIndex = 7
        Me.SpectrumRadio2.Text = My.Resources.LangOptSpectrumRB2
        Me.SpectrumRadio2.UseVisualStyleBackColor = True
        '
        'SpectrumRadio1
        '
        Me.SpectrumRadio1.AutoSize = True
        Me.SpectrumRadio1.Location = New System.Drawing.Point(94, 181)
        Me.SpectrumRadio1.Name = "optS_RB1"
        Me.SpectrumRadio1.Size = New System.Drawing.Size(101, 17)
        Me.SpectrumRadio1.TabIndex = 6
        Me.SpectrumRadio1.Text = My.Resources.LangOptSpectrumRB1
        Me.SpectrumRadio1.UseVisualStyleBackColor = True
        '
        'CirclesRadio
        '
        Me.CirclesRadio.AutoSize = True
        Me.CirclesRadio.Location = New System.Drawing.Point(94, 156)
        Me.CirclesRadio.Name = "optS_Circles"
        Me.CirclesRadio.Size = New System.Drawing.Size(56, 17)
        Me.CirclesRadio.TabIndex = 5
        Me.CirclesRadio.Text = My.Resources.LangOptSpectrumCircles
        Me.CirclesRadio.UseVisualStyleBackColor = True
        '
        'SolidRadio
        '
        Me.SolidRadio.AutoSize = True
        Me.SolidRadio.Location = New System.Drawing.Point(94, 131)
        Me.SolidRadio.Name = "optS_Solid"
        Me.SolidRadio.Size = New System.Drawing.Size(71, 17)
        Me.SolidRadio.TabIndex = 4
        Me.SolidRadio.Text = My.Resources.LangOptSpectrumSolid
        Me.SolidRadio.UseVisualStyleBackColor = True
        '
        'DotsRadio
        '
        Me.DotsRadio.AutoSize = True
        Me.DotsRadio.Location = New System.Drawing.Point(94, 107)
        Me.DotsRadio.Name = "optS_Dots"
        Me.DotsRadio.Size = New System.Drawing.Size(47, 17)
        Me.DotsRadio.TabIndex = 3
        Me.DotsRadio.Text = My.Resources.LangOptSpectrumDots
        Me.DotsRadio.UseVisualStyleBackColor = True
        '
        'DefaultRadio
        '
        Me.DefaultRadio.AutoSize = True
        Me.DefaultRadio.Location = New System.Drawing.Point(94, 82)
        Me.DefaultRadio.Name = "optS_Default"
        Me.DefaultRadio.Size = New System.Drawing.Size(164, 17)
        Me.DefaultRadio.TabIndex = 2
        Me.DefaultRadio.Text = My.Resources.LangOptSpectrumDefault
        Me.DefaultRadio.UseVisualStyleBackColor = True
        '
        'NoneRadio
        '
        Me.NoneRadio.AutoSize = True
        Me.NoneRadio.Location = New System.Drawing.Point(94, 58)
        Me.NoneRadio.Name = "optS_None"
        Me.NoneRadio.Size = New System.Drawing.Size(50, 17)
        Me.NoneRadio.TabIndex = 1
        Me.NoneRadio.Text = My.Resources.LangOptSpectrumNothing
        Me.NoneRadio.UseVisualStyleBackColor = True
        '
        'SpectrumLabel
        '
        Me.SpectrumLabel.Location = New System.Drawing.Point(16, 10)
        Me.SpectrumLabel.Name = "lblSpectrum"
        Me.SpectrumLabel.Size = New System.Drawing.Size(302, 29)
        Me.SpectrumLabel.TabIndex = 0
        Me.SpectrumLabel.Text = My.Resources.LangSpecStyle
        '
        'PluginsTab
        '
        Me.PluginsTab.Controls.Add(Me.PluginLabel)
        Me.PluginsTab.Controls.Add(Me.PluginList)
        Me.PluginsTab.Controls.Add(Me.PluginButtonTable)
        Me.PluginsTab.ImageIndex = 3
        Me.PluginsTab.Location = New System.Drawing.Point(4, 23)
        Me.PluginsTab.Name = "tabPlugins"
        Me.PluginsTab.Size = New System.Drawing.Size(334, 281)
        Me.PluginsTab.TabIndex = 2
        Me.PluginsTab.Text = My.Resources.LangOptPlugins
        Me.PluginsTab.UseVisualStyleBackColor = True
        '
        'PluginLabel
        '
        Me.PluginLabel.Location = New System.Drawing.Point(9, 10)
        Me.PluginLabel.Margin = New System.Windows.Forms.Padding(5)
        Me.PluginLabel.Name = "lblPlugin"
        Me.PluginLabel.Size = New System.Drawing.Size(315, 27)
        Me.PluginLabel.TabIndex = 4
        Me.PluginLabel.Text = My.Resources.LangOptPlgDescription
        '
        'PluginList
        '
        Me.PluginList.LargeImageList = Me.imLarge
        Me.PluginList.Location = New System.Drawing.Point(9, 45)
        Me.PluginList.MultiSelect = False
        Me.PluginList.Name = "lstPlugins"
        Me.PluginList.Size = New System.Drawing.Size(317, 193)
        Me.PluginList.TabIndex = 3
        Me.PluginList.UseCompatibleStateImageBehavior = False
        '
        'PluginButtonTable
        '
        Me.PluginButtonTable.ColumnCount = 3
        Me.PluginButtonTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.PluginButtonTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.PluginButtonTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 72.0!))
        Me.PluginButtonTable.Controls.Add(Me.PluginLoadButton, 0, 0)
        Me.PluginButtonTable.Controls.Add(Me.PluginRemoveButton, 1, 0)
        Me.PluginButtonTable.Controls.Add(Me.PluginClearButton, 2, 0)
        Me.PluginButtonTable.Location = New System.Drawing.Point(5, 241)
        Me.PluginButtonTable.Name = "tblPluginButtons"
        Me.PluginButtonTable.RowCount = 1
        Me.PluginButtonTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.PluginButtonTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.PluginButtonTable.Size = New System.Drawing.Size(216, 36)
        Me.PluginButtonTable.TabIndex = 5
        '
        'PluginLoadButton
        '
        Me.PluginLoadButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PluginLoadButton.Location = New System.Drawing.Point(3, 3)
        Me.PluginLoadButton.Name = "cmdP_Load"
        Me.PluginLoadButton.Size = New System.Drawing.Size(66, 30)
        Me.PluginLoadButton.TabIndex = 0
        Me.PluginLoadButton.Text = My.Resources.LangOptLoad
        Me.PluginLoadButton.UseVisualStyleBackColor = True
        '
        'PluginRemoveButton
        '
        Me.PluginRemoveButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PluginRemoveButton.Enabled = False
        Me.PluginRemoveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PluginRemoveButton.Location = New System.Drawing.Point(75, 3)
        Me.PluginRemoveButton.Name = "cmdP_Remove"
        Me.PluginRemoveButton.Size = New System.Drawing.Size(66, 30)
        Me.PluginRemoveButton.TabIndex = 1
        Me.PluginRemoveButton.Text = My.Resources.LangOptRemove
        Me.PluginRemoveButton.UseVisualStyleBackColor = True
        '
        'PluginClearButton
        '
        Me.PluginClearButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PluginClearButton.Enabled = False
        Me.PluginClearButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PluginClearButton.Location = New System.Drawing.Point(147, 3)
        Me.PluginClearButton.Name = "cmdP_Clear"
        Me.PluginClearButton.Size = New System.Drawing.Size(66, 30)
        Me.PluginClearButton.TabIndex = 2
        Me.PluginClearButton.Text = My.Resources.LangOptClear
        Me.PluginClearButton.UseVisualStyleBackColor = True
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CancelCommand
        Me.ClientSize = New System.Drawing.Size(352, 355)
        Me.Controls.Add(Me.ButtonTable)
        Me.Controls.Add(Me.OptionsTabs)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = My.Resources.LangOptName
        Me.ButtonTable.ResumeLayout(False)
        Me.OptionsTabs.ResumeLayout(False)
        Me.GeneralTab.ResumeLayout(False)
        Me.GeneralTab.PerformLayout()
        Me.SkinsTab.ResumeLayout(False)
        Me.SkinsTab.PerformLayout()
        Me.SkinButtonTable.ResumeLayout(False)
        Me.FoldersTab.ResumeLayout(False)
        Me.FoldersTab.PerformLayout()
        Me.SpectrumTab.ResumeLayout(False)
        Me.SpectrumTab.PerformLayout()
        Me.PluginsTab.ResumeLayout(False)
        Me.PluginButtonTable.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabImages As System.Windows.Forms.ImageList
    Friend WithEvents imLarge As System.Windows.Forms.ImageList
    Friend WithEvents ButtonTable As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents CancelCommand As System.Windows.Forms.Button
    Friend WithEvents OptionsTabs As System.Windows.Forms.TabControl
    Friend WithEvents GeneralTab As System.Windows.Forms.TabPage
    Friend WithEvents VideoCheck As System.Windows.Forms.CheckBox
    Friend WithEvents MultiselectCheck As System.Windows.Forms.CheckBox
    Friend WithEvents CacheCheck As System.Windows.Forms.CheckBox
    Friend WithEvents CdPlayCheck As System.Windows.Forms.CheckBox
    Friend WithEvents CdDetectCheck As System.Windows.Forms.CheckBox
    Friend WithEvents AutoHighlightCheck As System.Windows.Forms.CheckBox
    Friend WithEvents AutoScrollCheck As System.Windows.Forms.CheckBox
    Friend WithEvents chkG_Minimize As System.Windows.Forms.CheckBox
    Friend WithEvents FoldersTab As System.Windows.Forms.TabPage
    Friend WithEvents SpectrumTab As System.Windows.Forms.TabPage
    Friend WithEvents PluginsTab As System.Windows.Forms.TabPage
    Friend WithEvents PluginLabel As System.Windows.Forms.Label
    Friend WithEvents PluginList As System.Windows.Forms.ListView
    Friend WithEvents PluginButtonTable As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PluginLoadButton As System.Windows.Forms.Button
    Friend WithEvents PluginRemoveButton As System.Windows.Forms.Button
    Friend WithEvents PluginClearButton As System.Windows.Forms.Button
    Friend WithEvents chkG_Loop As System.Windows.Forms.CheckBox
    Friend WithEvents PluginOpenDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FolderList As System.Windows.Forms.ListView
    Friend WithEvents RecursiveCheck As System.Windows.Forms.CheckBox
    Friend WithEvents MainColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents FoldersLabel As System.Windows.Forms.Label
    Friend WithEvents SpectrumLabel As System.Windows.Forms.Label
    Friend WithEvents SpectrumRadio1 As System.Windows.Forms.RadioButton
    Friend WithEvents CirclesRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SolidRadio As System.Windows.Forms.RadioButton
    Friend WithEvents DotsRadio As System.Windows.Forms.RadioButton
    Friend WithEvents DefaultRadio As System.Windows.Forms.RadioButton
    Friend WithEvents NoneRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SpectrumRadio2 As System.Windows.Forms.RadioButton
    Friend WithEvents MsnCheck As System.Windows.Forms.CheckBox
    Friend WithEvents OscRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SkinsTab As System.Windows.Forms.TabPage
    Friend WithEvents SkinList As System.Windows.Forms.ListView
    Friend WithEvents NameColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents AuthorColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents VersionColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents SkinButtonTable As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SkinLoadButton As System.Windows.Forms.Button
    Friend WithEvents SkinsLabel As System.Windows.Forms.Label
    Friend WithEvents SkinPreviewButton As System.Windows.Forms.Button
    Friend WithEvents LoadTimer As System.Windows.Forms.Timer
End Class
