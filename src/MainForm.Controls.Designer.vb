Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents AxWindowsMediaPlayer1 As AxWMPLib.AxWindowsMediaPlayer
    Public WithEvents PictureBoxCam As System.Windows.Forms.PictureBox
    Friend WithEvents PanelChannel As System.Windows.Forms.Panel
    Public WithEvents ListBoxChannels As System.Windows.Forms.ListBox
    Friend WithEvents LabelChannels As System.Windows.Forms.Label
    Friend WithEvents PanelRecFile As System.Windows.Forms.Panel
    Friend WithEvents LabelRecFileSize As System.Windows.Forms.Label
    Friend WithEvents FileListBoxRecFileList As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    Friend WithEvents LabelOutputFiles As System.Windows.Forms.Label
    Friend WithEvents PanelAds As System.Windows.Forms.Panel
    Friend WithEvents LinkLabelNewVersion As System.Windows.Forms.LinkLabel
    Friend WithEvents WebBrowserUpdate As System.Windows.Forms.WebBrowser
    Friend WithEvents PanelButton As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ButtonRecScreen As System.Windows.Forms.Button
    Friend WithEvents ButtonRecTVCam As System.Windows.Forms.Button
    Friend WithEvents ButtonRecVoice As System.Windows.Forms.Button
    Friend WithEvents m_ListBoxChannels As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents m_ListBoxChannels_Add As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_ListBoxChannels_Delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_ListBoxChannels_Edit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_ListBoxChannels_ImportChannels As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_ListBoxChannels_ExportChannels As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_ListBoxChannels_SearchMoreChannel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerPlaying As System.Windows.Forms.Timer
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents TimerReconnect As System.Windows.Forms.Timer
    Friend WithEvents TimerLoadMainFormState As System.Windows.Forms.Timer
    Friend WithEvents m_RecFileList As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents m_RecFileList_OpenFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_RecFileList_Rename As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_RecFileList_Delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_RecFileList_SelectOutFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerRestricMouse As System.Windows.Forms.Timer
    Public WithEvents TimerRecFileSize As System.Windows.Forms.Timer
    Friend WithEvents TimerMediaInfo As System.Windows.Forms.Timer
    Friend WithEvents TimerCheckUpdate As System.Windows.Forms.Timer
    Friend WithEvents LabelPlayingTime As System.Windows.Forms.Label
    Friend WithEvents LabelMediaInfo As System.Windows.Forms.Label
    Friend WithEvents LabelProgressTop As System.Windows.Forms.Label
    Friend WithEvents LabelProgressBack As System.Windows.Forms.Label

End Class
