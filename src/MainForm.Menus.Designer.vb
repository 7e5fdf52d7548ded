Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabelFastForward As System.Windows.Forms.Label
    Friend WithEvents LabelFastReverse As System.Windows.Forms.Label
    Friend WithEvents LabelPlaySpeed As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownPlaySpeed As System.Windows.Forms.NumericUpDown
    Friend WithEvents PictureBoxVolumeTop As System.Windows.Forms.PictureBox
    Friend WithEvents LabelVolumeBack As System.Windows.Forms.Label
    Friend WithEvents m_M As System.Windows.Forms.MenuStrip
    Friend WithEvents m_M_File As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_Open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_OpenURL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_PreviewCamera As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_InputDevices As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_Rec_Format As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_Options As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_Help As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_RecordingDevices As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_CameraDevices As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_Rec_A_Format As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents m_M_Rec_AV_Format As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_Rec_AC_Format As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents m_M_Rec_AS_Format As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_TopMost As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_HideChannels As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_HideRecFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_AutoReconnect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_AutoPlayLastChannel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_RestrictMouseAreaOnScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_AppSite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_HowToWork As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_Forum As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_About As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonPlay As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonStop As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonMute As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxOS As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents WebBrowserAds As System.Windows.Forms.WebBrowser
    Friend WithEvents WebBrowserAdsCheck As System.Windows.Forms.WebBrowser
    Friend WithEvents TimerAdsShow As System.Windows.Forms.Timer
    Friend WithEvents m_M_RecordingMute As System.Windows.Forms.ToolStripMenuItem

End Class
