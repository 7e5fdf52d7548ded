Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.PanelChannel = New System.Windows.Forms.Panel
        Me.ListBoxChannels = New System.Windows.Forms.ListBox
        Me.m_ListBoxChannels = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.m_ListBoxChannels_Add = New System.Windows.Forms.ToolStripMenuItem
        Me.m_ListBoxChannels_Delete = New System.Windows.Forms.ToolStripMenuItem
        Me.m_ListBoxChannels_Edit = New System.Windows.Forms.ToolStripMenuItem
        Me.m_ListBoxChannels_ImportChannels = New System.Windows.Forms.ToolStripMenuItem
        Me.m_ListBoxChannels_ExportChannels = New System.Windows.Forms.ToolStripMenuItem
        Me.m_ListBoxChannels_SearchMoreChannel = New System.Windows.Forms.ToolStripMenuItem
        Me.LabelChannels = New System.Windows.Forms.Label
        Me.PanelRecFile = New System.Windows.Forms.Panel
        Me.LabelRecFileSize = New System.Windows.Forms.Label
        Me.FileListBoxRecFileList = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox
        Me.m_RecFileList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.m_RecFileList_OpenFolder = New System.Windows.Forms.ToolStripMenuItem
        Me.m_RecFileList_Rename = New System.Windows.Forms.ToolStripMenuItem
        Me.m_RecFileList_Delete = New System.Windows.Forms.ToolStripMenuItem
        Me.m_RecFileList_AverageSplit = New System.Windows.Forms.ToolStripMenuItem
        Me.m_RecFileList_GetPartOf = New System.Windows.Forms.ToolStripMenuItem
        Me.m_RecFileList_SelectOutFolder = New System.Windows.Forms.ToolStripMenuItem
        Me.LabelOutputFiles = New System.Windows.Forms.Label
        Me.PanelAds = New System.Windows.Forms.Panel
        Me.LinkLabelNewVersion = New System.Windows.Forms.LinkLabel
        Me.PictureBoxOS = New System.Windows.Forms.PictureBox
        Me.WebBrowserAds = New System.Windows.Forms.WebBrowser
        Me.WebBrowserUpdate = New System.Windows.Forms.WebBrowser
        Me.PanelButton = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.LabelProgressTop = New System.Windows.Forms.Label
        Me.LabelProgressBack = New System.Windows.Forms.Label
        Me.LabelFastForward = New System.Windows.Forms.Label
        Me.LabelFastReverse = New System.Windows.Forms.Label
        Me.LabelPlaySpeed = New System.Windows.Forms.Label
        Me.NumericUpDownPlaySpeed = New System.Windows.Forms.NumericUpDown
        Me.PictureBoxVolumeTop = New System.Windows.Forms.PictureBox
        Me.LabelVolumeBack = New System.Windows.Forms.Label
        Me.ButtonRecScreen = New System.Windows.Forms.Button
        Me.ButtonRecTVCam = New System.Windows.Forms.Button
        Me.ButtonRecVoice = New System.Windows.Forms.Button
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ButtonPlay = New System.Windows.Forms.ToolStripButton
        Me.ButtonStop = New System.Windows.Forms.ToolStripButton
        Me.ButtonMute = New System.Windows.Forms.ToolStripButton
        Me.TimerPlaying = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TimerReconnect = New System.Windows.Forms.Timer(Me.components)
        Me.TimerLoadMainFormState = New System.Windows.Forms.Timer(Me.components)
        Me.TimerRestricMouse = New System.Windows.Forms.Timer(Me.components)
        Me.TimerRecFileSize = New System.Windows.Forms.Timer(Me.components)
        Me.TimerMediaInfo = New System.Windows.Forms.Timer(Me.components)
        Me.TimerCheckUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.LabelPlayingTime = New System.Windows.Forms.Label
        Me.LabelMediaInfo = New System.Windows.Forms.Label
        Me.m_M = New System.Windows.Forms.MenuStrip
        Me.m_M_File = New System.Windows.Forms.ToolStripMenuItem
        Me.m_M_Open = New System.Windows.Forms.ToolStripMenuItem
        Me.m_M_OpenURL = New System.Windows.Forms.ToolStripMenuItem
        Me.m_M_PreviewCamera = New System.Windows.Forms.ToolStripMenuItem
        Me.m_M_Exit = New System.Windows.Forms.ToolStripMenuItem
        Me.m_M_InputDevices = New System.Windows.Forms.ToolStripMenuItem
        Me.m_M_RecordingDevices = New System.Windows.Forms.ToolStripMenuItem
        Me.m_M_CameraDevices = New System.Windows.Forms.ToolStripMenuItem
        Me.m_M_Rec_Format = New System.Windows.Forms.ToolStripMenuItem
        Me.m_M_Rec_A_Format = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.m_M_Rec_AV_Format = New System.Windows.Forms.ToolStripMenuItem
        Me.m_M_Rec_AC_Format = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.m_M_Rec_AS_Format = New System.Windows.Forms.ToolStripMenuItem
        Me.m_M_Options = New System.Windows.Forms.ToolStripMenuItem
        Me.m_M_TopMost = New System.Windows.Forms.ToolStripMenuItem
        Me.m_M_HideRecFiles = New System.Windows.Forms.ToolStripMenuItem
        Me.m_M_HideChannels = New System.Windows.Forms.ToolStripMenuItem
        Me.m_M_AutoReconnect = New System.Windows.Forms.ToolStripMenuItem
        Me.m_M_AutoPlayLastChannel = New System.Windows.Forms.ToolStripMenuItem
        Me.m_M_RestrictMouseAreaOnScreen = New System.Windows.Forms.ToolStripMenuItem
        Me.m_M_RecordingMute = New System.Windows.Forms.ToolStripMenuItem
        Me.m_M_LivePlaybackRecScreen = New System.Windows.Forms.ToolStripMenuItem
        Me.m_M_SystemWideHotkey = New System.Windows.Forms.ToolStripMenuItem
        Me.m_M_RecordTimeLength = New System.Windows.Forms.ToolStripMenuItem
        Me.m_M_Help = New System.Windows.Forms.ToolStripMenuItem
        Me.m_M_HowToWork = New System.Windows.Forms.ToolStripMenuItem
        Me.m_M_HelpOnline = New System.Windows.Forms.ToolStripMenuItem
        Me.m_M_Forum = New System.Windows.Forms.ToolStripMenuItem
        Me.m_M_AppSite = New System.Windows.Forms.ToolStripMenuItem
        Me.m_M_About = New System.Windows.Forms.ToolStripMenuItem
        Me.WebBrowserAdsCheck = New System.Windows.Forms.WebBrowser
        Me.TimerAdsShow = New System.Windows.Forms.Timer(Me.components)
        Me.TimerShowHelp = New System.Windows.Forms.Timer(Me.components)
        Me.AxWindowsMediaPlayer1 = New AxWMPLib.AxWindowsMediaPlayer
        Me.TimerTrialVersionLimited = New System.Windows.Forms.Timer(Me.components)
        Me.TimerLimitedUserDefinition = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBoxCam = New System.Windows.Forms.PictureBox
        Me.PanelChannel.SuspendLayout()
        Me.m_ListBoxChannels.SuspendLayout()
        Me.PanelRecFile.SuspendLayout()
        Me.m_RecFileList.SuspendLayout()
        Me.PanelAds.SuspendLayout()
        CType(Me.PictureBoxOS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelButton.SuspendLayout()
        CType(Me.NumericUpDownPlaySpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxVolumeTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.m_M.SuspendLayout()
        CType(Me.AxWindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxCam, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelChannel
        '
        Me.PanelChannel.BackColor = System.Drawing.Color.CornflowerBlue
        Me.PanelChannel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelChannel.Controls.Add(Me.ListBoxChannels)
        Me.PanelChannel.Controls.Add(Me.LabelChannels)
        Me.PanelChannel.Location = New System.Drawing.Point(493, 24)
        Me.PanelChannel.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelChannel.Name = "PanelChannel"
        Me.PanelChannel.Size = New System.Drawing.Size(140, 244)
        Me.PanelChannel.TabIndex = 19
        '
        'ListBoxChannels
        '
        Me.ListBoxChannels.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListBoxChannels.ContextMenuStrip = Me.m_ListBoxChannels
        Me.ListBoxChannels.FormattingEnabled = True
        Me.ListBoxChannels.Location = New System.Drawing.Point(0, 20)
        Me.ListBoxChannels.Name = "ListBoxChannels"
        Me.ListBoxChannels.Size = New System.Drawing.Size(135, 208)
        Me.ListBoxChannels.TabIndex = 1
        Me.ListBoxChannels.TabStop = False
        '
        'm_ListBoxChannels
        '
        Me.m_ListBoxChannels.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_ListBoxChannels_Add, Me.m_ListBoxChannels_Delete, Me.m_ListBoxChannels_Edit, Me.m_ListBoxChannels_ImportChannels, Me.m_ListBoxChannels_ExportChannels, Me.m_ListBoxChannels_SearchMoreChannel})
        Me.m_ListBoxChannels.Name = "ContextMenuStrip1"
        Me.m_ListBoxChannels.Size = New System.Drawing.Size(182, 136)
        '
        'm_ListBoxChannels_Add
        '
        Me.m_ListBoxChannels_Add.Name = "m_ListBoxChannels_Add"
        Me.m_ListBoxChannels_Add.Size = New System.Drawing.Size(181, 22)
        Me.m_ListBoxChannels_Add.Text = "Add Channel"
        '
        'm_ListBoxChannels_Delete
        '
        Me.m_ListBoxChannels_Delete.Name = "m_ListBoxChannels_Delete"
        Me.m_ListBoxChannels_Delete.Size = New System.Drawing.Size(181, 22)
        Me.m_ListBoxChannels_Delete.Text = "Delete this Channel"
        '
        'm_ListBoxChannels_Edit
        '
        Me.m_ListBoxChannels_Edit.Name = "m_ListBoxChannels_Edit"
        Me.m_ListBoxChannels_Edit.Size = New System.Drawing.Size(181, 22)
        Me.m_ListBoxChannels_Edit.Text = "Edit this Channel"
        '
        'm_ListBoxChannels_ImportChannels
        '
        Me.m_ListBoxChannels_ImportChannels.Name = "m_ListBoxChannels_ImportChannels"
        Me.m_ListBoxChannels_ImportChannels.Size = New System.Drawing.Size(181, 22)
        Me.m_ListBoxChannels_ImportChannels.Text = "Import"
        '
        'm_ListBoxChannels_ExportChannels
        '
        Me.m_ListBoxChannels_ExportChannels.Name = "m_ListBoxChannels_ExportChannels"
        Me.m_ListBoxChannels_ExportChannels.Size = New System.Drawing.Size(181, 22)
        Me.m_ListBoxChannels_ExportChannels.Text = "Export"
        '
        'm_ListBoxChannels_SearchMoreChannel
        '
        Me.m_ListBoxChannels_SearchMoreChannel.Name = "m_ListBoxChannels_SearchMoreChannel"
        Me.m_ListBoxChannels_SearchMoreChannel.Size = New System.Drawing.Size(181, 22)
        Me.m_ListBoxChannels_SearchMoreChannel.Text = "SearchMoreChannel"
        '
        'LabelChannels
        '
        Me.LabelChannels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LabelChannels.ForeColor = System.Drawing.Color.White
        Me.LabelChannels.Location = New System.Drawing.Point(0, 3)
        Me.LabelChannels.Name = "LabelChannels"
        Me.LabelChannels.Size = New System.Drawing.Size(140, 13)
        Me.LabelChannels.TabIndex = 0
        Me.LabelChannels.Text = "Channels"
        Me.LabelChannels.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelRecFile
        '
        Me.PanelRecFile.BackColor = System.Drawing.Color.AntiqueWhite
        Me.PanelRecFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelRecFile.Controls.Add(Me.LabelRecFileSize)
        Me.PanelRecFile.Controls.Add(Me.FileListBoxRecFileList)
        Me.PanelRecFile.Controls.Add(Me.LabelOutputFiles)
        Me.PanelRecFile.Location = New System.Drawing.Point(353, 24)
        Me.PanelRecFile.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelRecFile.Name = "PanelRecFile"
        Me.PanelRecFile.Size = New System.Drawing.Size(140, 244)
        Me.PanelRecFile.TabIndex = 18
        '
        'LabelRecFileSize
        '
        Me.LabelRecFileSize.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LabelRecFileSize.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRecFileSize.ForeColor = System.Drawing.Color.Red
        Me.LabelRecFileSize.Location = New System.Drawing.Point(13, 215)
        Me.LabelRecFileSize.Name = "LabelRecFileSize"
        Me.LabelRecFileSize.Size = New System.Drawing.Size(112, 13)
        Me.LabelRecFileSize.TabIndex = 17
        Me.LabelRecFileSize.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'FileListBoxRecFileList
        '
        Me.FileListBoxRecFileList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FileListBoxRecFileList.ContextMenuStrip = Me.m_RecFileList
        Me.FileListBoxRecFileList.FormattingEnabled = True
        Me.FileListBoxRecFileList.Location = New System.Drawing.Point(0, 20)
        Me.FileListBoxRecFileList.Margin = New System.Windows.Forms.Padding(0)
        Me.FileListBoxRecFileList.Name = "FileListBoxRecFileList"
        Me.FileListBoxRecFileList.Pattern = "*.wma;*.wmv;*.asf"
        Me.FileListBoxRecFileList.Size = New System.Drawing.Size(135, 169)
        Me.FileListBoxRecFileList.System = True
        Me.FileListBoxRecFileList.TabIndex = 16
        '
        'm_RecFileList
        '
        Me.m_RecFileList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_RecFileList_OpenFolder, Me.m_RecFileList_Rename, Me.m_RecFileList_Delete, Me.m_RecFileList_AverageSplit, Me.m_RecFileList_GetPartOf, Me.m_RecFileList_SelectOutFolder})
        Me.m_RecFileList.Name = "ContextMenuStrip2"
        Me.m_RecFileList.Size = New System.Drawing.Size(179, 136)
        '
        'm_RecFileList_OpenFolder
        '
        Me.m_RecFileList_OpenFolder.Name = "m_RecFileList_OpenFolder"
        Me.m_RecFileList_OpenFolder.Size = New System.Drawing.Size(178, 22)
        Me.m_RecFileList_OpenFolder.Text = "Open folder"
        '
        'm_RecFileList_Rename
        '
        Me.m_RecFileList_Rename.Name = "m_RecFileList_Rename"
        Me.m_RecFileList_Rename.Size = New System.Drawing.Size(178, 22)
        Me.m_RecFileList_Rename.Text = "Rename"
        '
        'm_RecFileList_Delete
        '
        Me.m_RecFileList_Delete.Name = "m_RecFileList_Delete"
        Me.m_RecFileList_Delete.Size = New System.Drawing.Size(178, 22)
        Me.m_RecFileList_Delete.Text = "Delete"
        '
        'm_RecFileList_AverageSplit
        '
        Me.m_RecFileList_AverageSplit.Name = "m_RecFileList_AverageSplit"
        Me.m_RecFileList_AverageSplit.Size = New System.Drawing.Size(178, 22)
        Me.m_RecFileList_AverageSplit.Text = "Average split"
        '
        'm_RecFileList_GetPartOf
        '
        Me.m_RecFileList_GetPartOf.Name = "m_RecFileList_GetPartOf"
        Me.m_RecFileList_GetPartOf.Size = New System.Drawing.Size(178, 22)
        Me.m_RecFileList_GetPartOf.Text = "Get part of"
        '
        'm_RecFileList_SelectOutFolder
        '
        Me.m_RecFileList_SelectOutFolder.Name = "m_RecFileList_SelectOutFolder"
        Me.m_RecFileList_SelectOutFolder.Size = New System.Drawing.Size(178, 22)
        Me.m_RecFileList_SelectOutFolder.Text = "Select output folder"
        '
        'LabelOutputFiles
        '
        Me.LabelOutputFiles.Location = New System.Drawing.Point(4, 3)
        Me.LabelOutputFiles.Name = "LabelOutputFiles"
        Me.LabelOutputFiles.Size = New System.Drawing.Size(132, 13)
        Me.LabelOutputFiles.TabIndex = 0
        Me.LabelOutputFiles.Text = "Output Files"
        Me.LabelOutputFiles.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelAds
        '
        Me.PanelAds.BackColor = System.Drawing.Color.Maroon
        Me.PanelAds.Controls.Add(Me.LinkLabelNewVersion)
        Me.PanelAds.Controls.Add(Me.PictureBoxOS)
        Me.PanelAds.Controls.Add(Me.WebBrowserAds)
        Me.PanelAds.Location = New System.Drawing.Point(437, 283)
        Me.PanelAds.Name = "PanelAds"
        Me.PanelAds.Size = New System.Drawing.Size(179, 72)
        Me.PanelAds.TabIndex = 49
        '
        'LinkLabelNewVersion
        '
        Me.LinkLabelNewVersion.ActiveLinkColor = System.Drawing.Color.Transparent
        Me.LinkLabelNewVersion.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LinkLabelNewVersion.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelNewVersion.ForeColor = System.Drawing.Color.Blue
        Me.LinkLabelNewVersion.LinkColor = System.Drawing.Color.Blue
        Me.LinkLabelNewVersion.Location = New System.Drawing.Point(9, 8)
        Me.LinkLabelNewVersion.Margin = New System.Windows.Forms.Padding(0)
        Me.LinkLabelNewVersion.Name = "LinkLabelNewVersion"
        Me.LinkLabelNewVersion.Size = New System.Drawing.Size(130, 46)
        Me.LinkLabelNewVersion.TabIndex = 735
        Me.LinkLabelNewVersion.TabStop = True
        Me.LinkLabelNewVersion.Text = "Download new version"
        Me.LinkLabelNewVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LinkLabelNewVersion.Visible = False
        Me.LinkLabelNewVersion.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'PictureBoxOS
        '
        Me.PictureBoxOS.Image = My.Resources.Resources.OSLogo_XP_Vista_Large
        Me.PictureBoxOS.Location = New System.Drawing.Point(37, 3)
        Me.PictureBoxOS.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBoxOS.Name = "PictureBoxOS"
        Me.PictureBoxOS.Size = New System.Drawing.Size(130, 39)
        Me.PictureBoxOS.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxOS.TabIndex = 736
        Me.PictureBoxOS.TabStop = False
        '
        'WebBrowserAds
        '
        Me.WebBrowserAds.Location = New System.Drawing.Point(0, -8)
        Me.WebBrowserAds.Margin = New System.Windows.Forms.Padding(0)
        Me.WebBrowserAds.MinimumSize = New System.Drawing.Size(20, 22)
        Me.WebBrowserAds.Name = "WebBrowserAds"
        Me.WebBrowserAds.ScrollBarsEnabled = False
        Me.WebBrowserAds.Size = New System.Drawing.Size(179, 70)
        Me.WebBrowserAds.TabIndex = 737
        Me.WebBrowserAds.TabStop = False
        Me.WebBrowserAds.Url = New System.Uri("", System.UriKind.Relative)
        Me.WebBrowserAds.Visible = False
        '
        'WebBrowserUpdate
        '
        Me.WebBrowserUpdate.Location = New System.Drawing.Point(452, 352)
        Me.WebBrowserUpdate.MinimumSize = New System.Drawing.Size(20, 22)
        Me.WebBrowserUpdate.Name = "WebBrowserUpdate"
        Me.WebBrowserUpdate.ScrollBarsEnabled = False
        Me.WebBrowserUpdate.Size = New System.Drawing.Size(38, 41)
        Me.WebBrowserUpdate.TabIndex = 84
        Me.WebBrowserUpdate.TabStop = False
        Me.WebBrowserUpdate.Url = New System.Uri("", System.UriKind.Relative)
        Me.WebBrowserUpdate.Visible = False
        '
        'PanelButton
        '
        Me.PanelButton.BackColor = System.Drawing.Color.LightGray
        Me.PanelButton.Controls.Add(Me.Label2)
        Me.PanelButton.Controls.Add(Me.Label1)
        Me.PanelButton.Controls.Add(Me.LabelProgressTop)
        Me.PanelButton.Controls.Add(Me.LabelProgressBack)
        Me.PanelButton.Controls.Add(Me.LabelFastForward)
        Me.PanelButton.Controls.Add(Me.LabelFastReverse)
        Me.PanelButton.Controls.Add(Me.LabelPlaySpeed)
        Me.PanelButton.Controls.Add(Me.NumericUpDownPlaySpeed)
        Me.PanelButton.Controls.Add(Me.PictureBoxVolumeTop)
        Me.PanelButton.Controls.Add(Me.LabelVolumeBack)
        Me.PanelButton.Controls.Add(Me.ButtonRecScreen)
        Me.PanelButton.Controls.Add(Me.ButtonRecTVCam)
        Me.PanelButton.Controls.Add(Me.ButtonRecVoice)
        Me.PanelButton.Controls.Add(Me.ToolStrip1)
        Me.PanelButton.Location = New System.Drawing.Point(0, 259)
        Me.PanelButton.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelButton.Name = "PanelButton"
        Me.PanelButton.Size = New System.Drawing.Size(432, 72)
        Me.PanelButton.TabIndex = 72
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Location = New System.Drawing.Point(1, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(4, 36)
        Me.Label2.TabIndex = 48
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(102, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(19, 13)
        Me.Label1.TabIndex = 47
        Me.Label1.Text = "99"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.Visible = False
        '
        'LabelProgressTop
        '
        Me.LabelProgressTop.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelProgressTop.Image = My.Resources.Resources.ProgressTop
        Me.LabelProgressTop.Location = New System.Drawing.Point(230, 11)
        Me.LabelProgressTop.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelProgressTop.Name = "LabelProgressTop"
        Me.LabelProgressTop.Size = New System.Drawing.Size(15, 10)
        Me.LabelProgressTop.TabIndex = 46
        Me.LabelProgressTop.Tag = "1"
        '
        'LabelProgressBack
        '
        Me.LabelProgressBack.BackColor = System.Drawing.Color.Gainsboro
        Me.LabelProgressBack.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelProgressBack.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelProgressBack.Location = New System.Drawing.Point(230, 14)
        Me.LabelProgressBack.Name = "LabelProgressBack"
        Me.LabelProgressBack.Size = New System.Drawing.Size(70, 5)
        Me.LabelProgressBack.TabIndex = 45
        '
        'LabelFastForward
        '
        Me.LabelFastForward.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelFastForward.Image = My.Resources.Resources.FastForward1
        Me.LabelFastForward.Location = New System.Drawing.Point(300, 10)
        Me.LabelFastForward.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelFastForward.Name = "LabelFastForward"
        Me.LabelFastForward.Size = New System.Drawing.Size(21, 12)
        Me.LabelFastForward.TabIndex = 44
        Me.LabelFastForward.Tag = "1"
        Me.ToolTip1.SetToolTip(Me.LabelFastForward, "Fast Forward")
        '
        'LabelFastReverse
        '
        Me.LabelFastReverse.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelFastReverse.Image = My.Resources.Resources.FastReverse1
        Me.LabelFastReverse.Location = New System.Drawing.Point(206, 10)
        Me.LabelFastReverse.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelFastReverse.Name = "LabelFastReverse"
        Me.LabelFastReverse.Size = New System.Drawing.Size(21, 12)
        Me.LabelFastReverse.TabIndex = 43
        Me.LabelFastReverse.Tag = "1"
        Me.ToolTip1.SetToolTip(Me.LabelFastReverse, "Rewind")
        '
        'LabelPlaySpeed
        '
        Me.LabelPlaySpeed.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelPlaySpeed.ForeColor = System.Drawing.Color.Blue
        Me.LabelPlaySpeed.Location = New System.Drawing.Point(158, 5)
        Me.LabelPlaySpeed.Name = "LabelPlaySpeed"
        Me.LabelPlaySpeed.Size = New System.Drawing.Size(20, 20)
        Me.LabelPlaySpeed.TabIndex = 42
        Me.LabelPlaySpeed.Text = "0"
        Me.LabelPlaySpeed.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.LabelPlaySpeed, "Play Speed")
        '
        'NumericUpDownPlaySpeed
        '
        Me.NumericUpDownPlaySpeed.BackColor = System.Drawing.Color.Blue
        Me.NumericUpDownPlaySpeed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDownPlaySpeed.Location = New System.Drawing.Point(178, 5)
        Me.NumericUpDownPlaySpeed.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NumericUpDownPlaySpeed.Minimum = New Decimal(New Integer() {9, 0, 0, -2147483648})
        Me.NumericUpDownPlaySpeed.Name = "NumericUpDownPlaySpeed"
        Me.NumericUpDownPlaySpeed.ReadOnly = True
        Me.NumericUpDownPlaySpeed.Size = New System.Drawing.Size(18, 20)
        Me.NumericUpDownPlaySpeed.TabIndex = 41
        Me.NumericUpDownPlaySpeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.NumericUpDownPlaySpeed, "Play Speed")
        '
        'PictureBoxVolumeTop
        '
        Me.PictureBoxVolumeTop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxVolumeTop.Image = My.Resources.Resources.VolumeTop
        Me.PictureBoxVolumeTop.Location = New System.Drawing.Point(109, 10)
        Me.PictureBoxVolumeTop.Name = "PictureBoxVolumeTop"
        Me.PictureBoxVolumeTop.Size = New System.Drawing.Size(10, 11)
        Me.PictureBoxVolumeTop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxVolumeTop.TabIndex = 39
        Me.PictureBoxVolumeTop.TabStop = False
        '
        'LabelVolumeBack
        '
        Me.LabelVolumeBack.BackColor = System.Drawing.Color.Gainsboro
        Me.LabelVolumeBack.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVolumeBack.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelVolumeBack.Location = New System.Drawing.Point(90, 14)
        Me.LabelVolumeBack.Name = "LabelVolumeBack"
        Me.LabelVolumeBack.Size = New System.Drawing.Size(50, 5)
        Me.LabelVolumeBack.TabIndex = 40
        '
        'ButtonRecScreen
        '
        Me.ButtonRecScreen.BackColor = System.Drawing.Color.LimeGreen
        Me.ButtonRecScreen.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonRecScreen.ForeColor = System.Drawing.Color.Black
        Me.ButtonRecScreen.Location = New System.Drawing.Point(0, 38)
        Me.ButtonRecScreen.Name = "ButtonRecScreen"
        Me.ButtonRecScreen.Size = New System.Drawing.Size(100, 30)
        Me.ButtonRecScreen.TabIndex = 20
        Me.ButtonRecScreen.Text = "(&S)Rec Screen"
        Me.ButtonRecScreen.UseVisualStyleBackColor = False
        '
        'ButtonRecTVCam
        '
        Me.ButtonRecTVCam.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonRecTVCam.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonRecTVCam.ForeColor = System.Drawing.Color.Black
        Me.ButtonRecTVCam.Location = New System.Drawing.Point(123, 38)
        Me.ButtonRecTVCam.Name = "ButtonRecTVCam"
        Me.ButtonRecTVCam.Size = New System.Drawing.Size(120, 30)
        Me.ButtonRecTVCam.TabIndex = 19
        Me.ButtonRecTVCam.Text = "(&T)Rec TV/Cam"
        Me.ButtonRecTVCam.UseVisualStyleBackColor = False
        '
        'ButtonRecVoice
        '
        Me.ButtonRecVoice.BackColor = System.Drawing.Color.LightGray
        Me.ButtonRecVoice.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonRecVoice.ForeColor = System.Drawing.Color.Black
        Me.ButtonRecVoice.Location = New System.Drawing.Point(244, 38)
        Me.ButtonRecVoice.Name = "ButtonRecVoice"
        Me.ButtonRecVoice.Size = New System.Drawing.Size(100, 30)
        Me.ButtonRecVoice.TabIndex = 18
        Me.ButtonRecVoice.Text = "(&V)Rec Voice"
        Me.ButtonRecVoice.UseVisualStyleBackColor = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ButtonPlay, Me.ButtonStop, Me.ButtonMute})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(432, 36)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ButtonPlay
        '
        Me.ButtonPlay.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ButtonPlay.Image = My.Resources.Resources.Play1
        Me.ButtonPlay.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ButtonPlay.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonPlay.Name = "ButtonPlay"
        Me.ButtonPlay.Size = New System.Drawing.Size(34, 33)
        Me.ButtonPlay.Text = "ToolStripButton1"
        '
        'ButtonStop
        '
        Me.ButtonStop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ButtonStop.Image = My.Resources.Resources.Stop1
        Me.ButtonStop.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ButtonStop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonStop.Name = "ButtonStop"
        Me.ButtonStop.Size = New System.Drawing.Size(23, 33)
        Me.ButtonStop.Text = "ToolStripButton1"
        '
        'ButtonMute
        '
        Me.ButtonMute.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ButtonMute.Image = My.Resources.Resources.Mute1
        Me.ButtonMute.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ButtonMute.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonMute.Name = "ButtonMute"
        Me.ButtonMute.Size = New System.Drawing.Size(25, 33)
        Me.ButtonMute.Text = "ToolStripButton1"
        '
        'TimerPlaying
        '
        Me.TimerPlaying.Interval = 1000
        '
        'TimerReconnect
        '
        Me.TimerReconnect.Interval = 15000
        '
        'TimerLoadMainFormState
        '
        Me.TimerLoadMainFormState.Interval = 500
        '
        'TimerRestricMouse
        '
        Me.TimerRestricMouse.Interval = 1000
        '
        'TimerRecFileSize
        '
        Me.TimerRecFileSize.Interval = 500
        '
        'TimerMediaInfo
        '
        Me.TimerMediaInfo.Interval = 4000
        '
        'TimerCheckUpdate
        '
        Me.TimerCheckUpdate.Enabled = True
        Me.TimerCheckUpdate.Interval = 10000
        '
        'LabelPlayingTime
        '
        Me.LabelPlayingTime.BackColor = System.Drawing.Color.Black
        Me.LabelPlayingTime.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.LabelPlayingTime.Location = New System.Drawing.Point(215, 222)
        Me.LabelPlayingTime.Name = "LabelPlayingTime"
        Me.LabelPlayingTime.Size = New System.Drawing.Size(70, 20)
        Me.LabelPlayingTime.TabIndex = 88
        Me.LabelPlayingTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelMediaInfo
        '
        Me.LabelMediaInfo.BackColor = System.Drawing.Color.Black
        Me.LabelMediaInfo.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.LabelMediaInfo.Location = New System.Drawing.Point(13, 222)
        Me.LabelMediaInfo.Name = "LabelMediaInfo"
        Me.LabelMediaInfo.Size = New System.Drawing.Size(196, 20)
        Me.LabelMediaInfo.TabIndex = 89
        Me.LabelMediaInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'm_M
        '
        Me.m_M.BackColor = System.Drawing.Color.WhiteSmoke
        Me.m_M.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_M_File, Me.m_M_InputDevices, Me.m_M_Rec_Format, Me.m_M_Options, Me.m_M_Help})
        Me.m_M.Location = New System.Drawing.Point(0, 0)
        Me.m_M.Name = "m_M"
        Me.m_M.Size = New System.Drawing.Size(654, 24)
        Me.m_M.TabIndex = 90
        Me.m_M.Text = "MenuStrip1"
        '
        'm_M_File
        '
        Me.m_M_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_M_Open, Me.m_M_OpenURL, Me.m_M_PreviewCamera, Me.m_M_Exit})
        Me.m_M_File.Name = "m_M_File"
        Me.m_M_File.Size = New System.Drawing.Size(37, 20)
        Me.m_M_File.Text = "File"
        '
        'm_M_Open
        '
        Me.m_M_Open.Name = "m_M_Open"
        Me.m_M_Open.Size = New System.Drawing.Size(143, 22)
        Me.m_M_Open.Text = "Open"
        '
        'm_M_OpenURL
        '
        Me.m_M_OpenURL.Name = "m_M_OpenURL"
        Me.m_M_OpenURL.Size = New System.Drawing.Size(143, 22)
        Me.m_M_OpenURL.Text = "Open URL"
        '
        'm_M_PreviewCamera
        '
        Me.m_M_PreviewCamera.Name = "m_M_PreviewCamera"
        Me.m_M_PreviewCamera.Size = New System.Drawing.Size(143, 22)
        Me.m_M_PreviewCamera.Text = "Preview Cam"
        '
        'm_M_Exit
        '
        Me.m_M_Exit.Name = "m_M_Exit"
        Me.m_M_Exit.Size = New System.Drawing.Size(143, 22)
        Me.m_M_Exit.Text = "Exit"
        '
        'm_M_InputDevices
        '
        Me.m_M_InputDevices.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_M_RecordingDevices, Me.m_M_CameraDevices})
        Me.m_M_InputDevices.Name = "m_M_InputDevices"
        Me.m_M_InputDevices.Size = New System.Drawing.Size(90, 20)
        Me.m_M_InputDevices.Text = "Input Devices"
        '
        'm_M_RecordingDevices
        '
        Me.m_M_RecordingDevices.Name = "m_M_RecordingDevices"
        Me.m_M_RecordingDevices.Size = New System.Drawing.Size(171, 22)
        Me.m_M_RecordingDevices.Text = "Recording Devices"
        '
        'm_M_CameraDevices
        '
        Me.m_M_CameraDevices.Name = "m_M_CameraDevices"
        Me.m_M_CameraDevices.Size = New System.Drawing.Size(171, 22)
        Me.m_M_CameraDevices.Text = "Camera Devices"
        '
        'm_M_Rec_Format
        '
        Me.m_M_Rec_Format.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_M_Rec_A_Format, Me.ToolStripSeparator1, Me.m_M_Rec_AV_Format, Me.m_M_Rec_AC_Format, Me.ToolStripSeparator2, Me.m_M_Rec_AS_Format})
        Me.m_M_Rec_Format.Name = "m_M_Rec_Format"
        Me.m_M_Rec_Format.Size = New System.Drawing.Size(98, 20)
        Me.m_M_Rec_Format.Text = "Output Format"
        '
        'm_M_Rec_A_Format
        '
        Me.m_M_Rec_A_Format.Name = "m_M_Rec_A_Format"
        Me.m_M_Rec_A_Format.Size = New System.Drawing.Size(172, 22)
        Me.m_M_Rec_A_Format.Text = "Rec Voice Format"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(169, 6)
        '
        'm_M_Rec_AV_Format
        '
        Me.m_M_Rec_AV_Format.Name = "m_M_Rec_AV_Format"
        Me.m_M_Rec_AV_Format.Size = New System.Drawing.Size(172, 22)
        Me.m_M_Rec_AV_Format.Text = "Rec TV Format"
        '
        'm_M_Rec_AC_Format
        '
        Me.m_M_Rec_AC_Format.Name = "m_M_Rec_AC_Format"
        Me.m_M_Rec_AC_Format.Size = New System.Drawing.Size(172, 22)
        Me.m_M_Rec_AC_Format.Text = "Rec Cam Format"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(169, 6)
        '
        'm_M_Rec_AS_Format
        '
        Me.m_M_Rec_AS_Format.Name = "m_M_Rec_AS_Format"
        Me.m_M_Rec_AS_Format.Size = New System.Drawing.Size(172, 22)
        Me.m_M_Rec_AS_Format.Text = "Rec Screen Format"
        '
        'm_M_Options
        '
        Me.m_M_Options.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_M_TopMost, Me.m_M_HideRecFiles, Me.m_M_HideChannels, Me.m_M_AutoReconnect, Me.m_M_AutoPlayLastChannel, Me.m_M_RestrictMouseAreaOnScreen, Me.m_M_RecordingMute, Me.m_M_LivePlaybackRecScreen, Me.m_M_SystemWideHotkey, Me.m_M_RecordTimeLength})
        Me.m_M_Options.Name = "m_M_Options"
        Me.m_M_Options.Size = New System.Drawing.Size(61, 20)
        Me.m_M_Options.Text = "Options"
        '
        'm_M_TopMost
        '
        Me.m_M_TopMost.Name = "m_M_TopMost"
        Me.m_M_TopMost.Size = New System.Drawing.Size(344, 22)
        Me.m_M_TopMost.Text = "Always On Top"
        '
        'm_M_HideRecFiles
        '
        Me.m_M_HideRecFiles.Name = "m_M_HideRecFiles"
        Me.m_M_HideRecFiles.Size = New System.Drawing.Size(344, 22)
        Me.m_M_HideRecFiles.Text = "Hide Rec Files"
        '
        'm_M_HideChannels
        '
        Me.m_M_HideChannels.Name = "m_M_HideChannels"
        Me.m_M_HideChannels.Size = New System.Drawing.Size(344, 22)
        Me.m_M_HideChannels.Text = "Hide Channels"
        '
        'm_M_AutoReconnect
        '
        Me.m_M_AutoReconnect.Name = "m_M_AutoReconnect"
        Me.m_M_AutoReconnect.Size = New System.Drawing.Size(344, 22)
        Me.m_M_AutoReconnect.Text = "Auto Reconnect"
        '
        'm_M_AutoPlayLastChannel
        '
        Me.m_M_AutoPlayLastChannel.Name = "m_M_AutoPlayLastChannel"
        Me.m_M_AutoPlayLastChannel.Size = New System.Drawing.Size(344, 22)
        Me.m_M_AutoPlayLastChannel.Text = "Auto Play Last Channel"
        '
        'm_M_RestrictMouseAreaOnScreen
        '
        Me.m_M_RestrictMouseAreaOnScreen.Name = "m_M_RestrictMouseAreaOnScreen"
        Me.m_M_RestrictMouseAreaOnScreen.Size = New System.Drawing.Size(344, 22)
        Me.m_M_RestrictMouseAreaOnScreen.Text = "Restrict Mouse Movement to Recording Video Area"
        '
        'm_M_RecordingMute
        '
        Me.m_M_RecordingMute.Name = "m_M_RecordingMute"
        Me.m_M_RecordingMute.Size = New System.Drawing.Size(344, 22)
        Me.m_M_RecordingMute.Text = "RecordingMute"
        Me.m_M_RecordingMute.Visible = False
        '
        'm_M_LivePlaybackRecScreen
        '
        Me.m_M_LivePlaybackRecScreen.Name = "m_M_LivePlaybackRecScreen"
        Me.m_M_LivePlaybackRecScreen.Size = New System.Drawing.Size(344, 22)
        Me.m_M_LivePlaybackRecScreen.Text = "Live Playback Rec Screen"
        '
        'm_M_SystemWideHotkey
        '
        Me.m_M_SystemWideHotkey.Name = "m_M_SystemWideHotkey"
        Me.m_M_SystemWideHotkey.Size = New System.Drawing.Size(344, 22)
        Me.m_M_SystemWideHotkey.Text = "Define System Wide Hotkey"
        '
        'm_M_RecordTimeLength
        '
        Me.m_M_RecordTimeLength.Name = "m_M_RecordTimeLength"
        Me.m_M_RecordTimeLength.Size = New System.Drawing.Size(344, 22)
        Me.m_M_RecordTimeLength.Text = "Record Time Length"
        '
        'm_M_Help
        '
        Me.m_M_Help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_M_HowToWork, Me.m_M_HelpOnline, Me.m_M_Forum, Me.m_M_AppSite, Me.m_M_About})
        Me.m_M_Help.Name = "m_M_Help"
        Me.m_M_Help.Size = New System.Drawing.Size(44, 20)
        Me.m_M_Help.Text = "Help"
        '
        'm_M_HowToWork
        '
        Me.m_M_HowToWork.Name = "m_M_HowToWork"
        Me.m_M_HowToWork.Size = New System.Drawing.Size(137, 22)
        Me.m_M_HowToWork.Text = "Help"
        '
        'm_M_HelpOnline
        '
        Me.m_M_HelpOnline.Name = "m_M_HelpOnline"
        Me.m_M_HelpOnline.Size = New System.Drawing.Size(137, 22)
        Me.m_M_HelpOnline.Text = "Help Online"
        '
        'm_M_Forum
        '
        Me.m_M_Forum.Name = "m_M_Forum"
        Me.m_M_Forum.Size = New System.Drawing.Size(137, 22)
        Me.m_M_Forum.Text = "Forum"
        '
        'm_M_AppSite
        '
        Me.m_M_AppSite.Name = "m_M_AppSite"
        Me.m_M_AppSite.Size = New System.Drawing.Size(137, 22)
        Me.m_M_AppSite.Text = "website"
        '
        'm_M_About
        '
        Me.m_M_About.Name = "m_M_About"
        Me.m_M_About.Size = New System.Drawing.Size(137, 22)
        Me.m_M_About.Text = "About"
        '
        'WebBrowserAdsCheck
        '
        Me.WebBrowserAdsCheck.Location = New System.Drawing.Point(538, 352)
        Me.WebBrowserAdsCheck.MinimumSize = New System.Drawing.Size(20, 22)
        Me.WebBrowserAdsCheck.Name = "WebBrowserAdsCheck"
        Me.WebBrowserAdsCheck.ScrollBarsEnabled = False
        Me.WebBrowserAdsCheck.Size = New System.Drawing.Size(38, 41)
        Me.WebBrowserAdsCheck.TabIndex = 91
        Me.WebBrowserAdsCheck.TabStop = False
        Me.WebBrowserAdsCheck.Url = New System.Uri("", System.UriKind.Relative)
        Me.WebBrowserAdsCheck.Visible = False
        '
        'TimerAdsShow
        '
        Me.TimerAdsShow.Interval = 5000
        '
        'TimerShowHelp
        '
        Me.TimerShowHelp.Interval = 3500
        '
        'AxWindowsMediaPlayer1
        '
        Me.AxWindowsMediaPlayer1.Enabled = True
        Me.AxWindowsMediaPlayer1.Location = New System.Drawing.Point(0, 12)
        Me.AxWindowsMediaPlayer1.Margin = New System.Windows.Forms.Padding(0)
        Me.AxWindowsMediaPlayer1.Name = "AxWindowsMediaPlayer1"
        Me.AxWindowsMediaPlayer1.OcxState = CType(resources.GetObject("AxWindowsMediaPlayer1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxWindowsMediaPlayer1.Size = New System.Drawing.Size(314, 110)
        Me.AxWindowsMediaPlayer1.TabIndex = 0
        '
        'TimerTrialVersionLimited
        '
        Me.TimerTrialVersionLimited.Interval = 1000
        '
        'TimerLimitedUserDefinition
        '
        Me.TimerLimitedUserDefinition.Interval = 1000
        '
        'PictureBoxCam
        '
        Me.PictureBoxCam.BackColor = System.Drawing.Color.Black
        Me.PictureBoxCam.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBoxCam.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PictureBoxCam.Location = New System.Drawing.Point(-1, 12)
        Me.PictureBoxCam.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBoxCam.Name = "PictureBoxCam"
        Me.PictureBoxCam.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureBoxCam.Size = New System.Drawing.Size(196, 193)
        Me.PictureBoxCam.TabIndex = 17
        Me.PictureBoxCam.TabStop = False
        Me.PictureBoxCam.Visible = False
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(654, 430)
        Me.Controls.Add(Me.WebBrowserAdsCheck)
        Me.Controls.Add(Me.m_M)
        Me.Controls.Add(Me.LabelPlayingTime)
        Me.Controls.Add(Me.LabelMediaInfo)
        Me.Controls.Add(Me.WebBrowserUpdate)
        Me.Controls.Add(Me.PanelAds)
        Me.Controls.Add(Me.PanelChannel)
        Me.Controls.Add(Me.PanelRecFile)
        Me.Controls.Add(Me.PictureBoxCam)
        Me.Controls.Add(Me.AxWindowsMediaPlayer1)
        Me.Controls.Add(Me.PanelButton)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.m_M
        Me.Name = "MainForm"
        Me.PanelChannel.ResumeLayout(False)
        Me.m_ListBoxChannels.ResumeLayout(False)
        Me.PanelRecFile.ResumeLayout(False)
        Me.m_RecFileList.ResumeLayout(False)
        Me.PanelAds.ResumeLayout(False)
        Me.PanelAds.PerformLayout()
        CType(Me.PictureBoxOS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelButton.ResumeLayout(False)
        Me.PanelButton.PerformLayout()
        CType(Me.NumericUpDownPlaySpeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxVolumeTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.m_M.ResumeLayout(False)
        Me.m_M.PerformLayout()
        CType(Me.AxWindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxCam, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
