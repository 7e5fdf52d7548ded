' Holds the program's user-facing Simplified Chinese text, web addresses and small layout numbers
' as public module fields, grouped into one region per window. Since a module's members are
' shared, every part of the program reads and writes the same single copy of each field. They are
' ordinary variables rather than constants, so any assignment at run time changes what every later
' reader sees. The one routine, iniAddChannels, runs top to bottom: it opens or creates a
' current-user registry key, seeds default channels the first time, adds each value name to the
' main window's channel list, and closes the key.
Imports Microsoft.Win32

Module ModuleLanguage
#Region "限制"
    ''' <summary>
    ''' Equal to Int32's maximum, so any Int32 length compared with &lt;= passes, and adding to it
    ''' raises an overflow exception under VB's default checked integer arithmetic.
    ''' </summary>
    Public LimitedMaxLength_Int As Int32 = Int32.MaxValue '2147483647
    ''' <summary>
    ''' A separate plain value of 200 that does not depend on the maximum above; as a public field
    ''' it can be reassigned from anywhere at run time.
    ''' </summary>
    Public LimitedCompareLength_Int As Int32 = 200
    ''' <summary>
    ''' The prompt says the trial records only three minutes and asks whether to download the full
    ''' version; within this module the three-minute figure exists only in this text, so a change to
    ''' that limit has to be mirrored here by hand.
    ''' </summary>
    Public Limited_Msg_Str As String = "试用版只能录制三分钟。要下载完整版吗？"
#End Region

#Region "摄像头相关"
    ''' <summary>
    ''' The product name is repeated in AppShowName_Str, the About title and label, the About menu
    ''' caption and one record-button tooltip, each as its own field, so a rename must touch every
    ''' copy.
    ''' </summary>
    Public MyApp_AppName_Str As String = "影音录霸"
    Public AppShowName_Str As String = "影音录霸"
    ''' <summary>
    ''' The full-build and trial-build mail fields hold the same text but are separate, so either
    ''' can be changed without affecting the other.
    ''' </summary>
    Public MyApp_AppFullEmail_Str As String = "support@recorder-site.example"
    Public MyApp_AppTrialEmail_Str As String = "support@recorder-site.example"
    ''' <summary>
    ''' The product page and both download links point to the same page under the site root. The
    ''' update check and encoder download sit on other paths, so moving the site means editing each
    ''' string separately.
    ''' </summary>
    Public MyApp_AppSiteUrl_Str As String = "http://www.recorder-site.example"
    Public MyApp_AppURL_Str As String = "http://www.recorder-site.example/Live-Play-Recorder"
    Public GetFullVersionURL_Str As String = "http://www.recorder-site.example/Live-Play-Recorder"
    Public GetTrialVersionURL_Str As String = "http://www.recorder-site.example/Live-Play-Recorder"
    ''' <summary>
    ''' This page name shares the SC segment with the two ads paths below, so switching that segment
    ''' has to be done in all three places.
    ''' </summary>
    Public CheckUpdateURL_Str As String = "http://www.recorder-site.example/Live-Play-Recorder/version/version_SC.shtml"
    Public download_MS_Encoder_URL_Str As String = "http://www.recorder-site.example/MicrosoftRedistributable/WindowsMediaEncoderSeries.html"
    ''' <summary>
    ''' Defaults to True. The ads check URL and header URL that follow are identical strings kept in
    ''' two fields, so editing only one makes them differ.
    ''' </summary>
    Public Ads_IncludeAds_Boolean As Boolean = True
    Public Ads_WebBrowseradsCheckUrl_Str As String = "http://www.recorder-site.example/Live-Play-Recorder/Ads/SC/"
    Public Ads_URLHeader_Str As String = "http://www.recorder-site.example/Live-Play-Recorder/Ads/SC/"
    ''' <summary>
    ''' Four start-up failure warnings, one per recording mode. The A, AV, AS and AC infixes used
    ''' throughout this module name audio, video, screen and camera recording, as these texts show;
    ''' for example, Rec_AS_FormatForm_Title_Text_Str belongs to the screen mode.
    ''' </summary>
    Public ini_A_Encoder_Failed_Msg_String As String = "录音编码调用失败,可能无法使用录音功能。"
    Public ini_AV_Encoder_Failed_Msg_String As String = "录制视频编码调用失败,可能无法使用录视频功能。"
    Public ini_AS_Encoder_Failed_Msg_String As String = "录制屏幕编码调用失败,可能无法使用录屏幕功能。"
    Public ini_AC_Encoder_Failed_Msg_String As String = "摄像头初始化失败,可能无法使用摄像头。"
#End Region

#Region "MainForm"
    ''' <summary>
    ''' Asks whether to download a required media encoder, version 9 or later according to the text.
    ''' download_MS_Encoder_URL_Str above holds the page that matches it.
    ''' </summary>
    Public MainForm_Msg_WMEncoderRequired_Str As String = "要使用录制功能，必须安装Windows Media Encoder 9 或更高版本. 现在下载并安装它吗？"
    ''' <summary>
    ''' Only the word for 'cannot find', with no placeholder, so the missing item's name has to be
    ''' joined to it to make a full message.
    ''' </summary>
    Public MainForm_Msg_m_M_Open_Click_Str As String = "找不到"
    Public MainForm_m_M_File_Str As String = "文件"
    Public MainForm_m_M_Open_Str As String = "打开"
    ''' <summary>
    ''' Uses the file dialog Filter format: description and pattern alternate, separated by |, and
    ''' the patterns within one entry are separated by ;. There are 9 pairs, which gives 18 parts
    ''' and 17 bars; adding or removing one bar leaves an odd part count, and the dialog rejects
    ''' that with an ArgumentException when the string is assigned. The first pair gathers every
    ''' media pattern, so the default FilterIndex of 1 shows all media at once, and the last pair is
    ''' *.*.
    ''' </summary>
    Public MediaFilter_String As String = "媒体文件 (所有类型)|*.asx;*.wax;*.m3u;*.wpl;*.wvx;*.wmx;*.search-ms;*.dvr-ms;*.mid;*.rmi;*.midi;*.mpeg;*.mpg;*.m1v;*.m2v;*.mod;*.mp2;*.mpa;*.mpe;*.ifo;*.vob;*.wav;*.snd;*.au;*.aif;*.aifc;*.aiff;*.wma;*.mp3;*.asf;*.wm;*.wma;*.wmv;*.wmd;*.avi;*.wmv|媒体播放列表(*.asx;*.wax;*.m3u;*.wpl;*.wvx;*.wmx;*.search-ms|*.asx;*.wax;*.m3u;*.wpl;*.wvx;*.wmx;*.search-ms|Microsoft 录制的电视节目 (*.dvr-ms)|*.dvr-ms|MIDI 文件 (midi) (*.mid;*.rmi;*.midi)|*.mid;*.rmi;*.midi|电影文件 (mpeg) (*.mpeg;*.mpg;*.m1v;*.m2v;*.mod;*.mp2;*.mpa;*.mpe;*.ifo;*.vob)|*.mpeg;*.mpg;*.m1v;*.m2v;*.mod;*.mp2;*.mpa;*.mpe;*.ifo;*.vob|Windows 音频文件 (wav) (*.wav;*.snd;*.au;*.aif;*.aifc;*.aiff;*.wma;*.mp3)|*.wav;*.snd;*.au;*.aif;*.aifc;*.aiff;*.wma;*.mp3|Windows Media 文件(asf) (*.asf;*.wm;*.wma;*.wmv;*.wmd)|*.asf;*.wm;*.wma;*.wmv;*.wmd|Windows 视频文件 (avi) (*.avi;*.wmv)|*.avi;*.wmv|所有文件 (*.*)|*.*"
    ''' <summary>
    ''' Menu captions contain no &amp; marker, unlike the button captions further down, so these
    ''' strings define no underlined access letter.
    ''' </summary>
    Public MainForm_m_M_OpenURL_Str As String = "打开 URL"
    Public MainForm_m_M_PreviewCamera_Str As String = "预览摄像"
    ''' <summary>
    ''' The first camera text is a fragment, the word for 'occupied', while the next two are
    ''' complete sentences that can be shown on their own.
    ''' </summary>
    Public MainForm_Msg_Showcamera_01_Str As String = "被占用"
    Public MainForm_Msg_Showcamera_02_Str As String = "找不到摄像头"
    Public MainForm_Msg_Showcamera_03_Str As String = "摄像头没有连接或者被占用"
    Public MainForm_m_M_Exit_Str As String = "退出"
    Public MainForm_m_M_InputDevices_Str As String = "输入设备"
    Public MainForm_m_M_RecordingDevices_Str As String = "选择音源"
    Public MainForm_m_M_CameraDevices_Str As String = "选择摄像头设备"
    ''' <summary>
    ''' One parent caption and four child captions, one child per recording mode, in the same
    ''' A/AV/AC/AS naming used by the encoder warnings.
    ''' </summary>
    Public MainForm_m_M_Rec_Format_Str As String = "输出格式"
    Public MainForm_m_M_Rec_A_Format_Str As String = "录音格式"
    Public MainForm_m_M_Rec_AV_Format_Str As String = "录视频格式"
    Public MainForm_m_M_Rec_AC_Format_Str As String = "录制摄像头格式"
    Public MainForm_m_M_Rec_AS_Format_Str As String = "录屏幕格式"
    Public MainForm_m_M_Options_Str As String = "选项"
    ''' <summary>
    ''' Option captions are plain text. Whether each option is on or off is not stored in this
    ''' module.
    ''' </summary>
    Public MainForm_m_M_TopMost_Str As String = "前端显示"
    Public MainForm_m_M_HideChannels_Str As String = "隐藏电视广播频道"
    Public MainForm_m_M_HideRecFiles_Str As String = "隐藏输出文件列表"
    Public MainForm_m_M_AutoReconnect_Str As String = "停止后自动重连"
    Public MainForm_m_M_AutoPlayLastChannel_Str As String = "自动播放最后一次播放的频道"
    Public MainForm_m_M_RestrictMouseAreaOnScreen_Str As String = "禁止鼠标进入正在录制的图像区域"
    Public MainForm_m_M_RecordingMute_Str As String = "无声录制"
    Public MainForm_m_M_LivePlaybackRecScreen_Str As String = "录屏幕时回放"
    Public MainForm_m_M_SystemWideHotkey_Str As String = "设置全局热键"
    ''' <summary>
    ''' Menu caption for the recording-duration window, whose own labels are in the
    ''' RecordTimeLengthForm region.
    ''' </summary>
    Public MainForm_m_M_RecordTimeLength_Str As String = "录制时间"
    Public MainForm_m_M_Help_Str As String = "帮助"
    Public MainForm_m_M_HowToWork_Str As String = "帮助"
    Public MainForm_m_M_HelpOnline_Str As String = "在线帮助"
    Public MainForm_m_M_Forum_Str As String = "留言板"
    Public MainForm_m_M_AppSite_Str As String = "网站"
    Public MainForm_m_M_About_Str As String = "关于影音录霸"
    ''' <summary>
    ''' Headings for the two side lists, output files and saved TV/radio channels, which the two
    ''' hide-option captions above also name.
    ''' </summary>
    Public MainForm_LabelRecFileList_Str As String = "输出文件列表"
    Public MainForm_LabelFavoriteChannels_Str As String = "电视广播频道"
    Public MainForm_OpenFileDialog1Title_Str As String = "打开"
    ''' <summary>
    ''' Each tooltip label ends in a full-width colon, so a device name, format or hotkey can follow
    ''' directly with no extra separator.
    ''' </summary>
    Public MainForm_ButtonRec_Tip_InputVideoDevice_Str As String = "图像输入设备："
    Public MainForm_ButtonRec_Tip_AV_InputVideoDevice_Str As String = "影音录霸"
    Public MainForm_ButtonRec_Tip_AS_InputVideoDevice_Str As String = "用户选择的屏幕区域"
    Public MainForm_ButtonRec_Tip_InputAudioDevice_Str As String = "声音输入设备："
    Public MainForm_ButtonRec_Tip_OutFormat_Str As String = "输出格式："
    Public MainForm_ButtonRec_Tip_HotKey_Str As String = "全局热键："
    ''' <summary>
    ''' In WinForms, &amp; marks the next letter as the mnemonic, so (&amp;S) makes Alt+S. The start
    ''' and stop captions share S, so one key serves both states.
    ''' </summary>
    Public MainForm_ButtonRecScreenStart_Text_Str As String = "(&S)录屏幕"
    Public MainForm_ButtonRecScreenStart_Tip_Str As String = "录制本窗口以外播放的视频。"
    Public MainForm_ButtonRecScreenStop_Text_Str As String = "(&S)停止"
    Public MainForm_ButtonRecScreenStop_Tip_Str As String = "正在录制用户选择的屏幕区域"
    ''' <summary>
    ''' Each caption has its own Int16 PaintX/PaintY pair. Screen start uses 27,20 and stop uses
    ''' 32,20, so changing a caption's length means revisiting its own pair rather than copying the
    ''' other state's numbers.
    ''' </summary>
    Public MainForm_ButtonRecScreenStart_PaintX As Int16 = 27
    Public MainForm_ButtonRecScreenStart_PaintY As Int16 = 20
    Public MainForm_ButtonRecScreenStop_PaintX As Int16 = 32
    Public MainForm_ButtonRecScreenStop_PaintY As Int16 = 20
    Public MainForm_ButtonRecTVCamStart_Text_Str As String = "(&T)录电视/摄像头"
    Public MainForm_ButtonRecTVCamStart_Tip_Str As String = "录制本窗口播放的视频。"
    Public MainForm_ButtonRecTVCamStop_Text_Str As String = "(&T)停止"
    Public MainForm_ButtonRecTVCamStop_Tip_Str As String = "正在录制影音录霸播放的视频..."
    ''' <summary>
    ''' The TV/camera pairs differ the most, 16 for the longer start caption and 43 for the short
    ''' stop caption, both with Y at 20.
    ''' </summary>
    Public MainForm_ButtonRecTVCamStart_PaintX As Int16 = 16
    Public MainForm_ButtonRecTVCamStart_PaintY As Int16 = 20
    Public MainForm_ButtonRecTVCamStop_PaintX As Int16 = 43
    Public MainForm_ButtonRecTVCamStop_PaintY As Int16 = 20
    Public MainForm_ButtonRecVoiceStart_Text_Str = "(&V)录音"
    Public MainForm_ButtonRecVoiceStart_Tip_Str As String = "点击开始录音"
    Public MainForm_ButtonRecVoiceStop_Text_Str As String = "(&V)停止"
    Public MainForm_ButtonRecVoiceStop_Tip_Str As String = "正在录音..."
    ''' <summary>
    ''' The voice start and stop pairs are the same, 33,20, unlike the screen and TV pairs, where
    ''' start and stop differ.
    ''' </summary>
    Public MainForm_ButtonRecAudioStart_PaintX As Int16 = 33
    Public MainForm_ButtonRecAudioStart_PaintY As Int16 = 20
    Public MainForm_ButtonRecAudioStop_PaintX As Int16 = 33
    Public MainForm_ButtonRecAudioStop_PaintY As Int16 = 20
    ''' <summary>
    ''' The tooltip promises double-click to play and right-click for add, delete and edit, and the
    ''' three caption/tooltip pairs below supply those menu items.
    ''' </summary>
    Public MainForm_ListBoxChannels_Tip_Str As String = "双击播放，右键增加、删除、修改频道"
    Public MainForm_m_ListBoxChannels_Add_Text_Str As String = "添加频道"
    Public MainForm_m_ListBoxChannels_Add_Tip_Str As String = "添加一个新的频道"
    Public MainForm_m_ListBoxChannels_Delete_Text_Str As String = "删除"
    Public MainForm_m_ListBoxChannels_Delete_Tip_Str As String = "删除后无法恢复"
    Public MainForm_m_ListBoxChannels_Edit_Text_Str As String = "编辑"
    Public MainForm_m_ListBoxChannels_Edit_Tip_Str As String = "编辑该频道的名称、地址"
    Public MainForm_m_ListBoxChannels_ImportChannels_Str As String = "导入频道列表"
    ''' <summary>
    ''' Error text for a rejected channel-list import, followed by the export caption and the
    ''' file-type name used in the open/save dialog.
    ''' </summary>
    Public MainForm_Msg_m_ListBoxChannels_ImportChannels_Click_Str As String = "频道列表文件不正确，无法导入"
    Public MainForm_m_ListBoxChannels_ExportChannels_Str As String = "导出频道列表"
    Public MainForm_m_ListBoxChannels_ImportChannelsOpenSaveFile_Str As String = "频道列表文件"
    Public MainForm_m_ListBoxChannels_SearchMoreChannel_Str As String = "这些都是什么频道？去搜索更多频道。"
    ''' <summary>
    ''' The tooltip lists open folder, rename, delete and choose output folder, while the menu
    ''' captions below also include average split and take part.
    ''' </summary>
    Public MainForm_FileListBoxRecFileList_Tip_Str As String = "双击播放，右键打文件夹、重命名、删除、选择输出文件夹"
    Public MainForm_m_RecFileList_OpenFolder_Text_Str As String = "打开文件夹"
    Public MainForm_m_RecFileList_OpenFolder_Tip_Str As String = "打开输出文件夹"
    Public MainForm_m_RecFileList_Rename_Text_Str As String = "重命名"
    Public MainForm_m_RecFileList_Rename_Tip_Str As String = "重命名该文件"
    ''' <summary>
    ''' Space(30) adds thirty trailing spaces when the field is initialized, so the stored text is
    ''' longer than it looks; comparisons or trims on it must allow for that. The delete message
    ''' below has the same padding.
    ''' </summary>
    Public MainForm_Msg_m_RecFileList_Rename_Click_Str As String = "不能重命名正在使用的文件。" & Space(30)
    Public MainForm_m_RecFileList_Delete_Text_Str As String = "删除"
    Public MainForm_m_RecFileList_Delete_Tip_Str As String = "删除后无法恢复"
    Public MainForm_Msg_m_RecFileList_Delete_Click_Str As String = "不能删除正在使用的文件" & Space(30)
    Public MainForm_m_RecFileList_AverageSplit_Text_Str As String = "平均分割"
    Public MainForm_m_RecFileList_AverageSplit_Tip_Str As String = "平均分割文件"
    Public MainForm_m_RecFileList_GetPartOf_Text_Str As String = "截取部分"
    Public MainForm_m_RecFileList_GetPartOf_Tip_Str As String = "截取部分媒体"
    Public MainForm_m_RecFileList_SelectOutFolder_Text_Str As String = "选择输出文件夹"
    Public MainForm_m_RecFileList_SelectOutFolder_Tip_Str As String = "选择输出文件夹"
    ''' <summary>
    ''' Split in two so a name can sit between the parts: part 01, then a channel name, then part 02
    ''' (the question mark) makes one question.
    ''' </summary>
    Public MainForm_Msg_m_ListBoxChannels_Delete_Click_01_Str As String = "你确定要删除"
    Public MainForm_Msg_m_ListBoxChannels_Delete_Click_02_Str As String = "？"
    Public MainForm_ButtonStop_Tip_Str As String = "停止"
    ''' <summary>
    ''' One tooltip field per button state: play, pause and resume for the play button, and mute and
    ''' sound for the mute button.
    ''' </summary>
    Public MainForm_ButtonPlay_Play_Tip_Str As String = "播放"
    Public MainForm_ButtonPlay_Pause_Tip_Str As String = "暂停"
    Public MainForm_ButtonPlay_Resume_Tip_Str As String = "继续"
    Public MainForm_ButtonMute_Mute_Tip_Str As String = "静音"
    Public MainForm_ButtonMute_Sound_Tip_Str As String = "声音"
    Public MainForm_NumericUpDownPlaySpeed_Tip_Str As String = "播放速度"
    Public MainForm_LabelPlaySpeed_Tip_Str As String = "播放速度"
    Public MainForm_LabelFastReverse_Tip_Str As String = "后退"
    Public MainForm_LabelFastForward_Tip_Str As String = "快进"
    Public MainForm_LinkLabelNewVersionText_Str As String = "下载新版本"
    Public MainForm_LinkLabelNewVersionTip_Str As String = "发现新版本，点击这里去下载"
#End Region

#Region "CameraDeviceForm"
    ''' <summary>
    ''' The camera and audio device dialogs have the same texts and the same 32,20 pairs for OK,
    ''' Cancel and Apply, but each dialog keeps its own fields, so a wording change must be made in
    ''' both.
    ''' </summary>
    Public CameraDeviceForm_Title_Str As String = "选择摄像头设备"
    Public CameraDeviceForm_LabelNotice_Text_Str As String = "注意：可能有的设备不能使用。"
    Public CameraDeviceForm_ButtonOK_Text_Str As String = "(&O)确定"
    ''' <summary>
    ''' The OK tooltip tells the user to come back and choose again if the selected device fails
    ''' during use; the audio dialog repeats the same sentence.
    ''' </summary>
    Public CameraDeviceForm_ButtonOK_Tip_Str As String = "如果选择的设备在使用时发生错误，请在这里重新选择。"
    Public CameraDeviceForm_ButtonOK_PaintX As Int16 = 32
    Public CameraDeviceForm_ButtonOK_PaintY As Int16 = 20
    Public CameraDeviceForm_ButtonClose_Text_Str As String = "(&C)取消"
    Public CameraDeviceForm_ButtonClose_Tip_Str As String = "关闭本窗口"
    Public CameraDeviceForm_ButtonClose_PaintX As Int16 = 32
    Public CameraDeviceForm_ButtonClose_PaintY As Int16 = 20
    Public CameraDeviceForm_ButtonApply_Text_Str As String = "(&A)应用"
    Public CameraDeviceForm_ButtonApply_Tip_Str As String = "应用"
    Public CameraDeviceForm_ButtonApply_PaintX As Int16 = 32
    Public CameraDeviceForm_ButtonApply_PaintY As Int16 = 20
#End Region

#Region "AudioDeviceForm"
    Public AudioDeviceForm_Title_Str As String = "选择音源"
    Public AudioDeviceForm_LabelNotice_Text_Str As String = "注意：可能有的设备不能使用。"
    Public AudioDeviceForm_ButtonOK_Text_Str As String = "(&O)确定"
    Public AudioDeviceForm_ButtonOK_Tip_Str As String = "如果选择的设备在使用时发生错误，请在这里重新选择。"
    Public AudioDeviceForm_ButtonOK_PaintX As Int16 = 32
    Public AudioDeviceForm_ButtonOK_PaintY As Int16 = 20
    Public AudioDeviceForm_ButtonClose_Text_Str As String = "(&C)取消"
    Public AudioDeviceForm_ButtonClose_Tip_Str As String = "关闭本窗口"
    Public AudioDeviceForm_ButtonClose_PaintX As Int16 = 32
    Public AudioDeviceForm_ButtonClose_PaintY As Int16 = 20
    Public AudioDeviceForm_ButtonApply_Text_Str As String = "(&A)应用"
    Public AudioDeviceForm_ButtonApply_Tip_Str As String = "应用"
    Public AudioDeviceForm_ButtonApply_PaintX As Int16 = 32
    Public AudioDeviceForm_ButtonApply_PaintY As Int16 = 20
#End Region

#Region "Rec_FormatForm"
    ''' <summary>
    ''' Declared with no initializer, so it stays Nothing until something assigns it, unlike every
    ''' other field in this module. The four titles that follow each name one recording mode.
    ''' </summary>
    Public Rec_FormatForm_Str As String
    Public Rec_A_FormatForm_Title_Text_Str As String = "请选择录音格式"
    Public Rec_AV_FormatForm_Title_Text_Str As String = "请选择录视频格式"
    Public Rec_AS_FormatForm_Title_Text_Str As String = "请选择录屏幕格式"
    Public Rec_AC_FormatForm_Title_Text_Str As String = "请选择录制摄像头格式"
    Public Rec_FormatForm_LabelNotice_Text_Str As String = "注意：不同的格式录制效果差别很大。"
    Public Rec_FormatForm_ButtonOK_Text_Str As String = "(&O)确定"
    ''' <summary>
    ''' The OK tooltip says the choice is saved and the window closed, while Apply's tooltip only
    ''' repeats its caption.
    ''' </summary>
    Public Rec_FormatForm_ButtonOK_Tip_Str As String = "保存选项并关闭本窗口"
    Public Rec_FormatForm_ButtonOK_PaintX As Int16 = 32
    Public Rec_FormatForm_ButtonOK_PaintY As Int16 = 20
    Public Rec_FormatForm_ButtonClose_Text_Str As String = "(&C)取消"
    Public Rec_FormatForm_ButtonClose_Tip_Str As String = "关闭本窗口"
    Public Rec_FormatForm_ButtonClose_PaintX As Int16 = 32
    Public Rec_FormatForm_ButtonClose_PaintY As Int16 = 20
    Public Rec_FormatForm_ButtonApply_Text_Str As String = "(&A)应用"
    Public Rec_FormatForm_ButtonApply_Tip_Str As String = "应用"
    Public Rec_FormatForm_ButtonApply_PaintX As Int16 = 32
    Public Rec_FormatForm_ButtonApply_PaintY As Int16 = 20
    ''' <summary>
    ''' Rejection text for a format described as unstable; this module supplies only the wording,
    ''' not the rule for which formats count as unstable.
    ''' </summary>
    Public Rec_FormatForm_Msg_ButtonOK_Click_Str As String = "该格式现在不稳定，不能使用"
#End Region

#Region "RecScreenOverlayForm"
    ''' <summary>
    ''' Three lines joined with vbCrLf: drag the frame into place, press Alt+F for full screen, and
    ''' use Alt+U, D, L or R to nudge it. The key letters exist only in this text, so remapping
    ''' those keys requires editing it too.
    ''' </summary>
    Public RecScreenOverlayForm_Tip_Str As String = "用鼠标拖动该窗口到准备录制的屏幕位置，然后按开始。" & vbCrLf & "录制全屏请按Alt+F" & vbCrLf & "精确调节请用Alt+U上移，Alt+D下移，Alt+L左移，Alt+R右移。"
    ''' <summary>
    ''' Spells out the menu path Options -&gt; set global hotkey in words, matching
    ''' MainForm_m_M_Options_Str and MainForm_m_M_SystemWideHotkey_Str; renaming either menu caption
    ''' leaves this path out of date.
    ''' </summary>
    Public RecScreenOverlayForm_Msg_RecLargeScreenNeedHotKey_Str As String = "必须为录制屏幕设置全局热键，以便使用全局热键停止录制。设置全局热键的方法：选项->设置全局热键"
    Public RecScreenOverlayForm_ButtonStart_Text_Str As String = "(&S)开始"
    Public RecScreenOverlayForm_ButtonStart_Tip_Str As String = "录制时不要遮住这个区域"
    ''' <summary>
    ''' The overlay buttons use 23,18, smaller on both axes than the 32 or 33 by 20 pairs used by
    ''' most dialogs here.
    ''' </summary>
    Public RecScreenOverlayForm_ButtonStart_PaintX As Int16 = 23
    Public RecScreenOverlayForm_ButtonStart_PaintY As Int16 = 18
    Public RecScreenOverlayForm_ButtonClose_Text_Str As String = "(&C)取消"
    Public RecScreenOverlayForm_ButtonClose_Tip_Str As String = "取消录制"
    Public RecScreenOverlayForm_ButtonClose_PaintX As Int16 = 23
    Public RecScreenOverlayForm_ButtonClose_PaintY As Int16 = 18
    ''' <summary>
    ''' Single-character labels for the top, height, left and width of the selected screen region.
    ''' </summary>
    Public RecScreenOverlayForm_LabelTop_Text_Str As String = "顶"
    Public RecScreenOverlayForm_LabelHeight_Text_Str As String = "高"
    Public RecScreenOverlayForm_LabelLeft_Text_Str As String = "左"
    Public RecScreenOverlayForm_LabelWidth_Text_Str As String = "宽"
#End Region

#Region "OpenURLForm"
    Public OpenURLForm_Title_Text_Str As String = "打开 URL"
    Public OpenURLForm_LabelPleaseText_Text_Str As String = "输入 Internet、计算机或网络上您要播放的媒体文件的 URL 或路径。"
    Public OpenURLForm_LabelOpenText_Text_Str As String = "打开"
    Public OpenURLForm_ButtonOK_Text_Str As String = "(&O)确定"
    Public OpenURLForm_ButtonOK_Tip_Str As String = ""
    Public OpenURLForm_ButtonOK_PaintX As Int16 = 32
    Public OpenURLForm_ButtonOK_PaintY As Int16 = 20
    Public OpenURLForm_ButtonCancel_Text_Str As String = "(&C)取消"
    Public OpenURLForm_ButtonCancel_Tip_Str As String = ""
    ''' <summary>
    ''' OK uses PaintX 32 while Cancel and Browse use 33, so the three buttons do not share one
    ''' pair.
    ''' </summary>
    Public OpenURLForm_ButtonCancel_PaintX As Int16 = 33
    Public OpenURLForm_ButtonCancel_PaintY As Int16 = 20
    Public OpenURLForm_ButtonBrowse_Text_Str As String = "(&B)浏览"
    Public OpenURLForm_ButtonBrowse_Tip_Str As String = ""
    Public OpenURLForm_ButtonBrowse_PaintX As Int16 = 33
    Public OpenURLForm_ButtonBrowse_PaintY As Int16 = 20
#End Region

#Region "RenameFileForm"
    Public RenameRecFileForm_Title_Str As String = "重命名文件"
    Public RenameRecFileForm_ButtonOK_Text_Str As String = "(&O)确定"
    Public RenameRecFileForm_ButtonOK_Tip_Str As String = "确定修改"
    ''' <summary>
    ''' The rename dialog uses X values of 42 and 43, larger than the 32 to 33 used for OK, Cancel
    ''' and Apply elsewhere.
    ''' </summary>
    Public RenameRecFileForm_ButtonOK_PaintX As Int16 = 42
    Public RenameRecFileForm_ButtonOK_PaintY As Int16 = 20
    Public RenameRecFileForm_ButtonClose_Text_Str As String = "(&C)取消"
    Public RenameRecFileForm_ButtonClose_Tip_Str As String = "关闭本窗口"
    Public RenameRecFileForm_ButtonClose_PaintX As Int16 = 43
    Public RenameRecFileForm_ButtonClose_PaintY As Int16 = 20
    Public RenameRecFileForm_ButtonApply_Text_Str As String = "(&A)应用"
    Public RenameRecFileForm_ButtonApply_Tip_Str As String = "应用"
    Public RenameRecFileForm_ButtonApply_PaintX As Int16 = 43
    Public RenameRecFileForm_ButtonApply_PaintY As Int16 = 20
    Public RenameRecFileForm_LabelOldName_Text_Str As String = "原文件名："
    Public RenameRecFileForm_LabelNewName_Text_Str As String = "新文件名："
#End Region

#Region "AboutForm"
    Public AboutForm_Title_Str As String = "关于影音录霸"
    Public AboutForm_LabelAppName_Text_Str As String = "影音录霸"
    ''' <summary>
    ''' Ends with a space so a version number can be appended directly; the OS, mail and site labels
    ''' below end with a full-width colon for the same joining.
    ''' </summary>
    Public AboutForm_LabelVersion_Text_Str As String = "版本： "
    Public AboutForm_LabelOS_Text_Str As String = "适用操作系统(包含32位和64位)："
    Public AboutForm_LabelAppEmail_Text_Str As String = "电邮："
    Public AboutForm_TextBoxAppEmail_Tip_Str As String = "双击这里给作者发送电子邮件"
    Public AboutForm_LabelAppSite_Text_Str As String = "网址："
    Public AboutForm_TextBoxAppSite_Tip_Str As String = "双击这里访问本软件的网站"
    ''' <summary>
    ''' Begins with a space, so it works as a suffix fragment rather than standalone text.
    ''' </summary>
    Public AboutForm_LabelAppCompany_Text_Str As String = " 技术"
    Public AboutForm_LabelAuthor_Text_Str As String = "作者王明保留所有权利"
    Public AboutForm_ButtonClose_Text_Str As String = "(&C)关闭"
    Public AboutForm_ButtonClose_Tip_Str As String = "关闭本窗口"
    ''' <summary>
    ''' Only the About window's Close pair has HotKeyUnderline in its name, but its numbers equal
    ''' the common 32,20 pair.
    ''' </summary>
    Public AboutForm_ButtonCloseHotKeyUnderline_PaintX As Int16 = 32
    Public AboutForm_ButtonCloseHotKeyUnderline_PaintY As Int16 = 20
#End Region

#Region "AddChannelForm"
    Public AddChannelForm_Title_Text_Str As String = "添加频道"
    Public AddChannelForm_ButtonSave_Text_Str As String = "(&S)确定"
    Public AddChannelForm_ButtonSave_Tip_Str As String = "保存添加的频道并关闭本窗口"
    Public AddChannelForm_ButtonSave_PaintX As Int16 = 33
    Public AddChannelForm_ButtonSave_PaintY As Int16 = 20
    Public AddChannelForm_ButtonClose_Text_Str As String = "(&C)取消"
    Public AddChannelForm_ButtonClose_Tip_Str As String = "关闭本窗口"
    Public AddChannelForm_ButtonClose_PaintX As Int16 = 33
    Public AddChannelForm_ButtonClose_PaintY As Int16 = 20
    Public AddChannelForm_ButtonApply_Text_Str As String = "(&A)应用"
    Public AddChannelForm_ButtonApply_Tip_Str As String = "应用"
    Public AddChannelForm_ButtonApply_PaintX As Int16 = 33
    Public AddChannelForm_ButtonApply_PaintY As Int16 = 20
    ''' <summary>
    ''' The radio captions begin with R and T, the same letters as the R_ and T_ prefixes on the
    ''' value names that iniAddChannels writes.
    ''' </summary>
    Public AddChannelForm_RadioButtonRadio_Text_Str As String = "R电台(音频)"
    Public AddChannelForm_RadioButtonRadio_Tip_Str As String = ""
    Public AddChannelForm_RadioButtonTV_Text_Str As String = "T电视(视频)"
    Public AddChannelForm_RadioButtonTV_Tip_Str As String = ""
    Public AddChannelForm_LabelChannelName_Text_Str As String = "频道名称"
    Public AddChannelForm_LabelChannelURL_Text_Str As String = "频道地址"
    ''' <summary>
    ''' Three validation prompts: missing name, missing address and no radio/TV choice. The edit
    ''' form below has only the first two.
    ''' </summary>
    Public AddChannelForm_Msg_ButtonSave_Click_01_Str As String = "请输入频道名称"
    Public AddChannelForm_Msg_ButtonSave_Click_02_Str As String = "请输入频道地址"
    Public AddChannelForm_Msg_ButtonSave_Click_03_Str As String = "请选择电台或电视"
#End Region

#Region "EditChannelForm"
    Public EditChannelForm_Title_Str As String = "编辑频道"
    Public EditChannelForm_ButtonSave_Text_Str As String = "(&S)确定"
    Public EditChannelForm_ButtonSave_Tip_Str As String = "保存编辑结果并关闭本窗口"
    Public EditChannelForm_ButtonSave_PaintX As Int16 = 33
    Public EditChannelForm_ButtonSave_PaintY As Int16 = 20
    Public EditChannelForm_ButtonClose_Text_Str As String = "(&C)取消"
    Public EditChannelForm_ButtonClose_Tip_Str As String = "关闭本窗口"
    Public EditChannelForm_ButtonClose_PaintX As Int16 = 33
    Public EditChannelForm_ButtonClose_PaintY As Int16 = 20
    Public EditChannelForm_ButtonApply_Text_Str As String = "(&A)应用"
    Public EditChannelForm_ButtonApply_Tip_Str As String = "应用"
    Public EditChannelForm_ButtonApply_PaintX As Int16 = 33
    Public EditChannelForm_ButtonApply_PaintY As Int16 = 20
    Public EditChannelForm_RadioButtonRadio_Text_Str As String = "R电台(音频)"
    Public EditChannelForm_RadioButtonRadio_Tip_Str As String = ""
    Public EditChannelForm_RadioButtonTV_Text_Str As String = "T电视(视频)"
    Public EditChannelForm_RadioButtonTV_Tip_Str As String = ""
    Public EditChannelForm_LabelChannelName_Text_Str As String = "频道名称"
    Public EditChannelForm_LabelChannelURL_Text_Str As String = "频道地址"
    Public EditChannelForm_Msg_ButtonSave_Click_01_Str As String = "请请输入频道名称"
    Public EditChannelForm_Msg_ButtonSave_Click_02_Str As String = "请输入频道地址"
#End Region

#Region "HowToWorkForm"
    Public HowToWorkForm_Title_Str As String = "帮助"
    Public HowToWorkForm_LabelYouTube_Text_Str As String = "如何录制网站或聊天室中播放的视频？"
    Public HowToWorkForm_LabelYouTube01_Text_Str As String = "点击"
    Public HowToWorkForm_LabelYouTubeButton_Text_Str As String = "(S)录屏幕"
    ''' <summary>
    ''' Left positions set out each help row as text, button label, text. The first row uses 30 and
    ''' 120, and the TV row puts its label at 260 and its closing text at 370, 110 apart. These are
    ''' Int32, unlike the Int16 paint pairs.
    ''' </summary>
    Public HowToWorkForm_LabelYouTubeButton_Left_int As Int32 = 30
    Public HowToWorkForm_LabelYouTube02_Text_Str As String = "按钮录制。"
    Public HowToWorkForm_LabelYouTube02_Left_int As Int32 = 120
    Public HowToWorkForm_LabelTV_Text_Str As String = "如何录制电视？"
    Public HowToWorkForm_LabelTV01_Text_Str As String = "双击电视广播频道列表中的频道，开始播放后按"
    Public HowToWorkForm_LabelTVButton_Text_Str As String = "(T)录电视/摄像头"
    Public HowToWorkForm_LabelTVButton_Left_int As Int32 = 260
    Public HowToWorkForm_LabelTV02_Text_Str As String = "按钮录制。"
    Public HowToWorkForm_LabelTV02_Left_int As Int32 = 370
    Public HowToWorkForm_LabelVoice_Text_Str As String = "怎样录音？"
    Public HowToWorkForm_LabelAudio01_Text_Str As String = "点击"
    Public HowToWorkForm_LabelVoiceButton_Text_Str As String = "(V)录音"
    Public HowToWorkForm_LabelVoiceButton_Left_int As Int32 = 30
    Public HowToWorkForm_LabelVoice02_Text_Str As String = "按钮录音。"
    Public HowToWorkForm_LabelVoice02_Left_int As Int32 = 120
    Public HowToWorkForm_LabelCamVideo_Text_Str As String = "如何录制摄像头？"
    Public HowToWorkForm_LabelCamVideo01_Text_Str As String = "文件->预览摄像，然后按"
    Public HowToWorkForm_LabelCamVideoButton_Text_Str As String = "(T)录电视/摄像头"
    ''' <summary>
    ''' The camera row reuses the TV button caption but at 142 and 254, 112 apart, since its leading
    ''' text is shorter than the TV row's.
    ''' </summary>
    Public HowToWorkForm_LabelCamVideoButton_Left_int As Int32 = 142
    Public HowToWorkForm_LabelCamVideo02_Text_Str As String = "按钮录制。"
    Public HowToWorkForm_LabelCamVideo02_Left_int As Int32 = 254
    Public HowToWorkForm_LabelWhyBlackScreen_Text_Str As String = "为什么录制的视频是一片黑？"
    Public HowToWorkForm_LabelNoSound_Text_Str As String = "为什么录制后没有声音或者声音很小？"
    Public HowToWorkForm_LinkLabelWhyBlackScreen_Text_Str As String = "点击这里看在线帮助"
#End Region

#Region "SystemWideHotkeyForm"
    Public SystemWideHotkeyForm_Title_Str As String = "设置全局热键"
    Public SystemWideHotkeyForm_CheckBoxRecVoice_Text_Str As String = "为录音设置全局热键"
    Public SystemWideHotkeyForm_LabelRecVoiceKey_Text_Str As String = "键:"
    Public SystemWideHotkeyForm_CheckBoxRecScreen_Text_Str As String = "为录屏幕设置全局热键"
    Public SystemWideHotkeyForm_LabelRecScreenKey_Text_Str As String = "键:"
    Public SystemWideHotkeyForm_ButtonSave_Text_Str As String = "(&S)确定"
    Public SystemWideHotkeyForm_ButtonSave_Tip_Str As String = "保存设置并关闭本窗口"
    Public SystemWideHotkeyForm_ButtonSave_PaintX As Int16 = 33
    Public SystemWideHotkeyForm_ButtonSave_PaintY As Int16 = 20
    ''' <summary>
    ''' The hotkey test messages are built from parts: the general 01 and 02 strings surround the
    ''' key text, and each feature's 01/02 pair says what to look for, with vbCrLf making the second
    ''' part two lines.
    ''' </summary>
    Public SystemWideHotkeyForm_Msg_ButtonSave_Click_RecScreen_01_Str As String = "测试为录屏幕设置的全局热键："
    Public SystemWideHotkeyForm_Msg_ButtonSave_Click_RecScreen_02_Str As String = "如果弹出浅绿色的取景框，说明您定义的该全局热键有效。 " & vbCrLf & "别忘记按 (C)取消 按钮关闭取景框。"
    Public SystemWideHotkeyForm_Msg_ButtonSave_Click_RecVoice_01_Str As String = "测试为录音设置的全局热键："
    Public SystemWideHotkeyForm_Msg_ButtonSave_Click_RecVoice_02_Str As String = "如果 (V)录音 按钮变红（录音开始），说明您定义的该全局热键有效。" & vbCrLf & "别忘记按 (V)停止 按钮停止录音。"
    Public SystemWideHotkeyForm_Msg_ButtonSave_Click_01_Str As String = "现在请按"
    Public SystemWideHotkeyForm_Msg_ButtonSave_Click_02_Str As String = "以检测该热键是否有效。"
    Public SystemWideHotkeyForm_ButtonClose_Text_Str As String = "(&C)取消"
    Public SystemWideHotkeyForm_ButtonClose_Tip_Str As String = "关闭本窗口"
    Public SystemWideHotkeyForm_ButtonClose_PaintX As Int16 = 33
    Public SystemWideHotkeyForm_ButtonClose_PaintY As Int16 = 20
    Public SystemWideHotkeyForm_ButtonApply_Text_Str As String = "(&A)应用"
    Public SystemWideHotkeyForm_ButtonApply_Tip_Str As String = "应用"
    Public SystemWideHotkeyForm_ButtonApply_PaintX As Int16 = 32
    Public SystemWideHotkeyForm_ButtonApply_PaintY As Int16 = 20
#End Region

#Region "RecordTimeLengthForm"
    Public RecordTimeLengthForm_Title_Str As String = "录制时间"
    Public RecordTimeLengthForm_LabelRecordTimeLengthDay_Text_Str As String = "天"
    Public RecordTimeLengthForm_LabelRecordTimeLengthHour_Text_Str As String = "小时"
    Public RecordTimeLengthForm_LabelRecordTimeLengthMinute_Text_Str As String = "分钟"
    Public RecordTimeLengthForm_LabelRecordTimeLengthSecond_Text_Str As String = "秒"
    ''' <summary>
    ''' The label says 0 means no recording-time limit; the day, hour, minute and second labels
    ''' above divide the duration.
    ''' </summary>
    Public RecordTimeLengthForm_LabelRecordTimeLengthNotice_Text_Str As String = "(0 表示不限制录制时间)"
    Public RecordTimeLengthForm_ButtonSave_Text_Str As String = "(&S)确定"
    Public RecordTimeLengthForm_ButtonSave_Tip_Str As String = "保存设置并关闭本窗口"
    Public RecordTimeLengthForm_ButtonSave_PaintX As Int16 = 32
    Public RecordTimeLengthForm_ButtonSave_PaintY As Int16 = 20
    Public RecordTimeLengthForm_ButtonClose_Text_Str As String = "(&C)取消"
    Public RecordTimeLengthForm_ButtonClose_Tip_Str As String = "关闭本窗口"
    Public RecordTimeLengthForm_ButtonClose_PaintX As Int16 = 32
    Public RecordTimeLengthForm_ButtonClose_PaintY As Int16 = 20
    Public RecordTimeLengthForm_ButtonApply_Text_Str As String = "(&A)应用"
    Public RecordTimeLengthForm_ButtonApply_Tip_Str As String = "应用"
    Public RecordTimeLengthForm_ButtonApply_PaintX As Int16 = 32
    Public RecordTimeLengthForm_ButtonApply_PaintY As Int16 = 20
#End Region

#Region "AverageSplitForm"
    ''' <summary>
    ''' This region and SplitMediaFileForm hold identical strings and numbers field for field,
    ''' including the title, so each copy has to be edited separately.
    ''' </summary>
    Public AverageSplitForm_Title_Str As String = "平均分割文件"
    Public AverageSplitForm_LabelSourceFile_Text_Str As String = "原始文件："
    Public AverageSplitForm_LabelOutputFolder_Text_Str As String = "输出文件夹："
    Public AverageSplitForm_LabelRecordTimeLengthHour_Text_Str As String = "小时"
    Public AverageSplitForm_LabelRecordTimeLengthMinute_Text_Str As String = "分钟"
    Public AverageSplitForm_LabelRecordTimeLengthSecond_Text_Str As String = "秒"
    Public AverageSplitForm_LabelPerClip_Text_Str As String = "每段"
    Public AverageSplitForm_LabelSplitState_Stop_Text_Str As String = "停止"
    Public AverageSplitForm_LabelSplitState_Running_Text_Str As String = "正在分割"
    Public AverageSplitForm_LabelElapsedtimeText_Text_Str As String = "用时"
    Public AverageSplitForm_ButtonSplit_Text_Str As String = "(&B)分割"
    Public AverageSplitForm_ButtonSplit_Tip_Str As String = "开始分割"
    ''' <summary>
    ''' The split button's Y is 19 while Stop and Close use 20; the same 33,19 and 33,20 pattern
    ''' appears in all three split-type regions.
    ''' </summary>
    Public AverageSplitForm_ButtonSplit_PaintX As Int16 = 33
    Public AverageSplitForm_ButtonSplit_PaintY As Int16 = 19
    Public AverageSplitForm_ButtonStop_Text_Str As String = "(&S)停止"
    Public AverageSplitForm_ButtonStop_Tip_Str As String = "停止分割"
    Public AverageSplitForm_ButtonStop_PaintX As Int16 = 33
    Public AverageSplitForm_ButtonStop_PaintY As Int16 = 20
    Public AverageSplitForm_ButtonClose_Text_Str As String = "(&C)取消"
    Public AverageSplitForm_ButtonClose_Tip_Str As String = "关闭本窗口"
    Public AverageSplitForm_ButtonClose_PaintX As Int16 = 33
    Public AverageSplitForm_ButtonClose_PaintY As Int16 = 20
#End Region

#Region "SplitMediaFileForm"
    Public SplitMediaFileForm_Title_Str As String = "平均分割文件"
    Public SplitMediaFileForm_LabelSourceFile_Text_Str As String = "原始文件："
    Public SplitMediaFileForm_LabelOutputFolder_Text_Str As String = "输出文件夹："
    Public SplitMediaFileForm_LabelRecordTimeLengthHour_Text_Str As String = "小时"
    Public SplitMediaFileForm_LabelRecordTimeLengthMinute_Text_Str As String = "分钟"
    Public SplitMediaFileForm_LabelRecordTimeLengthSecond_Text_Str As String = "秒"
    Public SplitMediaFileForm_LabelPerClip_Text_Str As String = "每段"
    Public SplitMediaFileForm_LabelSplitState_Stop_Text_Str As String = "停止"
    Public SplitMediaFileForm_LabelSplitState_Running_Text_Str As String = "正在分割"
    Public SplitMediaFileForm_LabelElapsedtimeText_Text_Str As String = "用时"
    Public SplitMediaFileForm_ButtonSplit_Text_Str As String = "(&B)分割"
    Public SplitMediaFileForm_ButtonSplit_Tip_Str As String = "开始分割"
    Public SplitMediaFileForm_ButtonSplit_PaintX As Int16 = 33
    Public SplitMediaFileForm_ButtonSplit_PaintY As Int16 = 19
    Public SplitMediaFileForm_ButtonStop_Text_Str As String = "(&S)停止"
    Public SplitMediaFileForm_ButtonStop_Tip_Str As String = "停止分割"
    Public SplitMediaFileForm_ButtonStop_PaintX As Int16 = 33
    Public SplitMediaFileForm_ButtonStop_PaintY As Int16 = 20
    Public SplitMediaFileForm_ButtonClose_Text_Str As String = "(&C)取消"
    Public SplitMediaFileForm_ButtonClose_Tip_Str As String = "关闭本窗口"
    Public SplitMediaFileForm_ButtonClose_PaintX As Int16 = 33
    Public SplitMediaFileForm_ButtonClose_PaintY As Int16 = 20
#End Region

#Region "GetPartOfForm"
    Public GetPartOfForm_Title_Str As String = "截取部分"
    Public GetPartOfForm_LabelSourceFile_Text_Str As String = "原始文件："
    Public GetPartOfForm_LabelOutputFolder_Text_Str As String = "输出文件夹："
    Public GetPartOfForm_LabelRecordTimeLengthHour_Text_Str As String = "小时"
    Public GetPartOfForm_LabelRecordTimeLengthMinute_Text_Str As String = "分钟"
    Public GetPartOfForm_LabelRecordTimeLengthSecond_Text_Str As String = "秒"
    ''' <summary>
    ''' Replaces the per-clip label with start and end position labels, and the hour, minute and
    ''' second labels give the units for each position.
    ''' </summary>
    Public GetPartOfForm_LabelStartPosition_Text_Str As String = "起始位置"
    Public GetPartOfForm_LabelEndPosition_Text_Str As String = "结束位置"
    Public GetPartOfForm_LabelSplitState_Stop_Text_Str As String = "停止"
    Public GetPartOfForm_LabelSplitState_Running_Text_Str As String = "正在分割"
    Public GetPartOfForm_LabelElapsedtimeText_Text_Str As String = "用时"
    Public GetPartOfForm_ButtonSplit_Text_Str As String = "(&B)分割"
    Public GetPartOfForm_ButtonSplit_Tip_Str As String = "开始分割"
    Public GetPartOfForm_ButtonSplit_PaintX As Int16 = 33
    Public GetPartOfForm_ButtonSplit_PaintY As Int16 = 19
    Public GetPartOfForm_ButtonStop_Text_Str As String = "(&S)停止"
    Public GetPartOfForm_ButtonStop_Tip_Str As String = "停止分割"
    Public GetPartOfForm_ButtonStop_PaintX As Int16 = 33
    Public GetPartOfForm_ButtonStop_PaintY As Int16 = 20
    Public GetPartOfForm_ButtonClose_Text_Str As String = "(&C)取消"
    Public GetPartOfForm_ButtonClose_Tip_Str As String = "关闭本窗口"
    Public GetPartOfForm_ButtonClose_PaintX As Int16 = 33
    Public GetPartOfForm_ButtonClose_PaintY As Int16 = 20
#End Region

    ''' <summary>
    ''' Fills MainForm.ListBoxChannels from HKCU\Software\LivePlayRecorder\Channels. When the key is
    ''' missing, it creates the key and writes 15 string values, where each name is a channel and
    ''' its data is the address; otherwise it uses the existing values as they are. Only value names
    ''' reach the list box, never addresses, and items are appended without clearing, so a second
    ''' call adds every name again.
    ''' </summary>
    Public Sub iniAddChannels()
        ' Any run-time error jumps to L0, which only ends the Sub. No message is shown, Close is
        ' skipped if the key was already open, and the list box keeps whatever names were added
        ' before the failure.
        On Error GoTo L0 '捕获错误，由 L0 行跳出
        Dim RegKey_iniAddChannels As Microsoft.Win32.RegistryKey
        ' Opened for writing because the second argument is True. OpenSubKey returns Nothing
        ' instead of throwing when the key is absent, and that Nothing is what selects the
        ' first-run branch.
        RegKey_iniAddChannels = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\LivePlayRecorder\Channels", True)
        If RegKey_iniAddChannels Is Nothing Then
            ' CreateSubKey creates the key under the current-user hive and returns it open for
            ' writing, so the SetValue calls below can run on it.
            RegKey_iniAddChannels = Registry.CurrentUser.CreateSubKey("Software\LivePlayRecorder\Channels")
            ' Each value is stored as a registry string. Names are unique within a key, so writing
            ' an existing name replaces its address instead of adding a second channel; 13 of
            ' these names start with T_ and 2 with R_.
            RegKey_iniAddChannels.SetValue("T_NASA", "http://www.nasa.gov/55644main_NASATV_Windows.asx", RegistryValueKind.String)
            RegKey_iniAddChannels.SetValue("T_ITN", "http://a1729.l2168647534.c21686.g.lm.akamaistream.net/D/1729/21687/v0001/reflector:34652", RegistryValueKind.String)
            RegKey_iniAddChannels.SetValue("T_SKY NEWS", "mms://live1.wm.skynews.servecast.net/skynews_wmlz_live300k", RegistryValueKind.String)
            RegKey_iniAddChannels.SetValue("T_IBN Live", "mms://a150.l2584248272.c25842.g.lm.akamaistream.net/D/150/25842/v0001/reflector:48272", RegistryValueKind.String)
            RegKey_iniAddChannels.SetValue("R_BBC World Service", "http://www.bbc.co.uk/worldservice/meta/tx/nb/live_infent_au_nb.asx", RegistryValueKind.String)
            RegKey_iniAddChannels.SetValue("R_NPR Program Stream", "http://www.npr.org/dmg/dmg.php?getProgramStream=true&NPRMediaPref=WM&getUnderwriting=1", RegistryValueKind.String)
            RegKey_iniAddChannels.SetValue("T_CCTV9", "http://www.cctv-9.com/2005/asx/live/live_300.asx", RegistryValueKind.String)
            RegKey_iniAddChannels.SetValue("T_MADRIDtv", "http://ikunamedia-esmadrid400.wm.llnwd.net/ikunamedia_ESMadrid400", RegistryValueKind.String)
            RegKey_iniAddChannels.SetValue("T_TV LEON", "mms://video.ono.com/tvcyl_tvl", RegistryValueKind.String)
            RegKey_iniAddChannels.SetValue("T_CCTV4", "http://www.cctv-4.com/2007/asx/cctv-4_live.asx", RegistryValueKind.String)
            RegKey_iniAddChannels.SetValue("T_France24", "mms://live.france24.com/france24_fr.wsx", RegistryValueKind.String)
            RegKey_iniAddChannels.SetValue("T_n-tv", "http://www.n-tv.de/778927?stream=mms://217.118.170.203/ntvlive", RegistryValueKind.String)
            RegKey_iniAddChannels.SetValue("T_Odoroku TV", "http://asx.pod.tv/tandm/odoroku/live/nama500.asx", RegistryValueKind.String)
            RegKey_iniAddChannels.SetValue("T_KRO Kindertijd", "http://cgi.omroep.nl/cgi-bin/wmlive?krokindertijd-sb.asx", RegistryValueKind.String)
            RegKey_iniAddChannels.SetValue("T_RTP-Planeta", "mms://video.rfn.ru/rtr-planeta", RegistryValueKind.String)
            ' Counting from 1 to GetValueNames.Length and reading index i - 1 walks the zero-based
            ' array: with 15 values, i runs 1 to 15 and reads 0 to 14. GetValueNames is called
            ' again on every pass, and names arrive in the order the registry enumerates them.
            Dim iAddChannels As Integer
            For iAddChannels = 1 To RegKey_iniAddChannels.GetValueNames.Length
                MainForm.ListBoxChannels.Items.Add(RegKey_iniAddChannels.GetValueNames(iAddChannels - 1))
            Next
            ' Releases the key handle on the normal path; an error earlier in this branch jumps to
            ' L0 and skips it.
            RegKey_iniAddChannels.Close()
        Else
            Dim iAddChannels As Integer
            ' The same listing loop for a key that already exists. An empty key gives Length 0, so
            ' For 1 To 0 runs no passes and the list stays unchanged.
            For iAddChannels = 1 To RegKey_iniAddChannels.GetValueNames.Length
                MainForm.ListBoxChannels.Items.Add(RegKey_iniAddChannels.GetValueNames(iAddChannels - 1))
            Next
            RegKey_iniAddChannels.Close()
        End If
' Reached both by normal fall-through and by the error jump, so the Sub ends the same way in both
' cases and the caller cannot tell whether loading failed.
L0:
    End Sub

End Module
