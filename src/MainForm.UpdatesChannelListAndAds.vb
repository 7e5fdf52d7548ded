' Keeps the main form clear of another window's rectangle, checks a web page for a newer release,
' moves the channel list between a text file and the registry, refreshes the record buttons'
' captions and tooltips, and rotates ad pages in a browser control. The update path runs
' TimerCheckUpdate_Tick, which navigates WebBrowserUpdate, and then its DocumentCompleted handler,
' which reads the version from the page text. The ad path runs
' WebBrowserAdsCheck_DocumentCompleted, which parses settings into Show_Ads_L_Boolean and
' Show_Ads_Interval_Int32 and switches TimerAdsShow on or off. Each tick then loads the next page
' into WebBrowserAds, whose DocumentCompleted reveals it. Import and export share one format: a
' header line, then alternating channel-name and URL lines.
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.IO
Imports WMEncoderLib
Imports WMPREVIEWLib
Imports Microsoft.Win32

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves the form sideways when it meets the rectangle given by top T, left L, height H and
    ''' width W. The first test that hits decides, and only Left changes. If the rectangle's centre
    ''' lies in the left half of the primary screen, the form goes 10 pixels to its right, otherwise
    ''' 10 pixels to its left. Example: on a 1920-wide screen with L=100 and W=400, the centre is
    ''' 300, which is below 960, so Me.Left becomes 510. The parameters come in T, L, H, W order,
    ''' unlike the x-then-y order of isHVLinesCrossed.
    ''' </summary>
    Private Sub CrossMove(ByVal T As Integer, ByVal L As Integer, ByVal H As Integer, ByVal W As Integer)

        ' Containment in either direction is handled before the edge tests, because a form wholly
        ' inside the rectangle, or wholly covering it, crosses none of its edges.
        If isInside(T, L, H, W) Then
            If L + W / 2 < Screen.PrimaryScreen.Bounds.Width / 2 Then
                Me.Left = L + W + 10
            Else
                Me.Left = L - Me.Width - 10
            End If
            Exit Sub
        End If

        If isOverLay(T, L, H, W) Then
            If L + W / 2 < Screen.PrimaryScreen.Bounds.Width / 2 Then
                Me.Left = L + W + 10
            Else
                Me.Left = L - Me.Width - 10
            End If
            Exit Sub
        End If


        ' The rectangle's top edge, from (L,T) to (L+W,T), is tested against the form's right
        ' edge. The four calls from here test both horizontal edges of the rectangle against both
        ' vertical edges of the form.
        If isHVLinesCrossed(L, T, L + W, T, Me.Right, Me.Top, Me.Right, Me.Bottom) Then
            If L + W / 2 < Screen.PrimaryScreen.Bounds.Width / 2 Then
                Me.Left = L + W + 10
            Else
                Me.Left = L - Me.Width - 10
            End If
            Exit Sub
        End If

        If isHVLinesCrossed(L, T, L + W, T, Me.Left, Me.Top, Me.Left, Me.Bottom) Then
            If L + W / 2 < Screen.PrimaryScreen.Bounds.Width / 2 Then
                Me.Left = L + W + 10
            Else
                Me.Left = L - Me.Width - 10
            End If
            Exit Sub
        End If

        If isHVLinesCrossed(L, T + H, L + W, T + H, Me.Right, Me.Top, Me.Right, Me.Bottom) Then
            If L + W / 2 < Screen.PrimaryScreen.Bounds.Width / 2 Then
                Me.Left = L + W + 10
            Else
                Me.Left = L - Me.Width - 10
            End If
            Exit Sub
        End If

        If isHVLinesCrossed(L, T + H, L + W, T + H, Me.Left, Me.Top, Me.Left, Me.Bottom) Then
            If L + W / 2 < Screen.PrimaryScreen.Bounds.Width / 2 Then
                Me.Left = L + W + 10
            Else
                Me.Left = L - Me.Width - 10
            End If
            Exit Sub
        End If

        ' The mirror set begins here: the form's top and bottom edges are tested against the
        ' rectangle's left and right edges. Together the eight tests cover every
        ' horizontal-against-vertical edge pair of the two boxes.
        If isHVLinesCrossed(Me.Left, Me.Top, Me.Right, Me.Top, L, T, L, T + H) Then
            If L + W / 2 < Screen.PrimaryScreen.Bounds.Width / 2 Then
                Me.Left = L + W + 10
            Else
                Me.Left = L - Me.Width - 10
            End If
            Exit Sub
        End If
        If isHVLinesCrossed(Me.Left, Me.Bottom, Me.Right, Me.Bottom, L, T, L, T + H) Then
            If L + W / 2 < Screen.PrimaryScreen.Bounds.Width / 2 Then
                Me.Left = L + W + 10
            Else
                Me.Left = L - Me.Width - 10
            End If
            Exit Sub
        End If
        If isHVLinesCrossed(Me.Left, Me.Top, Me.Right, Me.Top, L + W, T, L + W, T + H) Then
            If L + W / 2 < Screen.PrimaryScreen.Bounds.Width / 2 Then
                Me.Left = L + W + 10
            Else
                Me.Left = L - Me.Width - 10
            End If
            Exit Sub
        End If
        If isHVLinesCrossed(Me.Left, Me.Bottom, Me.Right, Me.Bottom, L + W, T, L + W, T + H) Then
            If L + W / 2 < Screen.PrimaryScreen.Bounds.Width / 2 Then
                Me.Left = L + W + 10
            Else
                Me.Left = L - Me.Width - 10
            End If
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' True when the form lies wholly within the rectangle. Shared edges count, since every
    ''' comparison is inclusive.
    ''' </summary>
    Private Function isInside(ByVal T As Integer, ByVal L As Integer, ByVal H As Integer, ByVal W As Integer) As Boolean
        If Me.Left >= L And Me.Left + Me.Width <= L + W And Me.Top >= T And Me.Top + Me.Height <= T + H Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' True when the form wholly covers the rectangle, shared edges included.
    ''' </summary>
    Private Function isOverLay(ByVal T As Integer, ByVal L As Integer, ByVal H As Integer, ByVal W As Integer) As Boolean
        If Me.Left <= L And Me.Left + Me.Width >= L + W And Me.Top <= T And Me.Top + Me.Height >= T + H Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Applies the same inclusive containment test as isOverLay: the form must cover the whole
    ''' rectangle.
    ''' </summary>
    Private Function isCrossed(ByVal T As Integer, ByVal L As Integer, ByVal H As Integer, ByVal W As Integer) As Boolean
        If Me.Left <= L And Me.Left + Me.Width >= L + W And Me.Top <= T And Me.Top + Me.Height >= T + H Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Tests a horizontal segment S against a vertical segment W. They cross when W's x lies within
    ''' S's x span and S's y lies within W's y span, with touching counted as crossing. S must be
    ''' given left to right and W top to bottom, or a real crossing reads false.
    ''' </summary>
    Private Function isHVLinesCrossed(ByVal Sx1 As Integer, ByVal Sy1 As Integer, ByVal Sx2 As Integer, ByVal Sy2 As Integer, ByVal Wx1 As Integer, ByVal Wy1 As Integer, ByVal Wx2 As Integer, ByVal Wy2 As Integer) As Boolean
        Dim isCrossFlag As Boolean = False
        If (Sx1 <= Wx1) And (Sx2 >= Wx2) And (Sy1 >= Wy1) And (Sy2 <= Wy2) Then
            isCrossFlag = True
        End If
        Return isCrossFlag


    End Function

    Private Sub TimerCheckUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerCheckUpdate.Tick
        ' With Resume Next, a missing or locked installer file is skipped and the later deletes
        ' and the navigation still run.
        On Error Resume Next
        File.Delete(MyApp.MainAppPath_String & "\dotnetfx2.exe")
        File.Delete(MyApp.MainAppPath_String & "\dotnetfx2_x64.exe")
        File.Delete(MyApp.MainAppPath_String & "\WMEncoder90_cn.exe")
        File.Delete(MyApp.MainAppPath_String & "\WMEncoder90_en.exe")
        ' Switching the timer off makes this a one-time check. The answer arrives later in
        ' WebBrowserUpdate_DocumentCompleted.
        TimerCheckUpdate.Enabled = False
        WebBrowserUpdate.Navigate(CheckUpdateURL_Str)
    End Sub

    Private Sub WebBrowserUpdate_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowserUpdate.DocumentCompleted
        On Error GoTo L0

        Dim htmlSource As String
        Dim pos As Integer
        Dim UpdateVersion As UInteger
        ' The version is the 8 characters right after the 16-character marker. Example: marker
        ' text followed by 01020304 gives 1020304. If the marker is missing, nothing changes;
        ' non-numeric or too-short text jumps to L0 and the check ends quietly.
        htmlSource = WebBrowserUpdate.DocumentText
        pos = htmlSource.IndexOf("myapplicationver")
        If pos >= 0 Then
            htmlSource = htmlSource.Substring(pos + 16, 8)
            UpdateVersion = CInt(htmlSource)
            ' A newer version replaces the ad area with the download link by hiding both the ad
            ' browser and the OS picture.
            If UpdateVersion > MyApp.AppVersion_UInteger Then
                LinkLabelNewVersion.Visible = True
                PictureBoxOS.Visible = False
                WebBrowserAds.Visible = False
            End If

        End If

        Exit Sub
L0:

    End Sub


    Private Sub LinkLabelNewVersion_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelNewVersion.LinkClicked
        ' The trial URL is chosen when LimitedMaxLength_Int is below LimitedCompareLength_Int;
        ' otherwise the full-version URL opens in the default browser.
        If LimitedMaxLength_Int < LimitedCompareLength_Int Then
            System.Diagnostics.Process.Start(GetTrialVersionURL_Str)
        Else
            System.Diagnostics.Process.Start(GetFullVersionURL_Str)
        End If
    End Sub


    Private Sub m_ListBoxChannels_ImportChannels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_ListBoxChannels_ImportChannels.Click

        Dim myOpenFileDialog As New OpenFileDialog
        ' The array has 1001 slots (indexes 0 to 1000). The read loop below stops after 1000
        ' reads, so the kept lines never overrun it.
        Dim myArray(1000) As String
        Dim myRead As String = ""
        Dim myloop As Integer = 0
        Dim myReadLineCount As Integer = 0

        myOpenFileDialog.InitialDirectory = MainFormSet.ChannelFilePath_String
        myOpenFileDialog.Filter = MainForm_m_ListBoxChannels_ImportChannelsOpenSaveFile_Str & "(*.ini)|*.ini"
        If myOpenFileDialog.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If

        Using myStreamReader As StreamReader = New StreamReader(myOpenFileDialog.FileName)
            While (True)
                ' This caps the file at 1000 ReadLine calls. Lines past that are ignored without
                ' warning.
                If myloop > 999 Then
                    Exit While
                End If

                myRead = myStreamReader.ReadLine()
                ' Comparing a String with <> Nothing treats Nothing as "", so both end of file and
                ' empty lines fail this test. Only non-empty lines are counted and kept, one after
                ' another.
                If (myRead <> Nothing) AndAlso (myRead.Length > 0) Then
                    myArray(myReadLineCount) = myRead
                    myReadLineCount = myReadLineCount + 1
                End If

                myloop = myloop + 1
                ' Exiting only after the count step means the final Nothing read still counts
                ' toward the 1000-read cap.
                If myRead Is Nothing Then
                    Exit While
                End If
            End While


            myStreamReader.Close()
        End Using

        ' At least three non-empty lines are needed: the header plus one name and URL pair.
        If myReadLineCount < 3 Then
            MessageBox.Show(MainForm_Msg_m_ListBoxChannels_ImportChannels_Click_Str, MyApp.Msg_BoxTitle_String)
            Exit Sub
        End If
        ' The header test is exact and case-sensitive. Leading or trailing spaces make the file
        ' fail.
        If myArray(0) <> "LPRChannelList" Then
            MessageBox.Show(MainForm_Msg_m_ListBoxChannels_ImportChannels_Click_Str, MyApp.Msg_BoxTitle_String)
            Exit Sub
        End If


        myloop = 1
        Dim myRegKey As RegistryKey
        ' The Channels key under the current user is opened writable, so imported pairs are added
        ' to the existing channels and do not replace them.
        myRegKey = Registry.CurrentUser.OpenSubKey("Software\LivePlayRecorder\Channels", True)
        ' Pairs are taken from slots 1 and 2, 3 and 4, and so on. With 5 counted lines, the loop
        ' writes slots 1/2 and 3/4; with 6, a last name without its URL is left out. SetValue
        ' overwrites a value of the same name, so a repeated channel name keeps its last URL.
        For myloop = 1 To myReadLineCount - 2 Step 2
            myRegKey.SetValue(myArray(myloop), myArray(myloop + 1), RegistryValueKind.String)
        Next

        ' The list is rebuilt from every value name in the key. It therefore shows the old
        ' channels plus the imported ones, in the order the registry returns them.
        ListBoxChannels.Items.Clear()
        myloop = 1
        For myloop = 1 To myRegKey.GetValueNames.Length()
            ListBoxChannels.Items.Add(myRegKey.GetValueNames(myloop - 1))
        Next
        myRegKey.Close()

        ' The file's folder is remembered, so the next import or export dialog opens there.
        MainFormSet.ChannelFilePath_String = My.Computer.FileSystem.GetFileInfo(myOpenFileDialog.FileName).DirectoryName

    End Sub

    Private Sub m_ListBoxChannels_ExportChannels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_ListBoxChannels_ExportChannels.Click
        ' Exporting is refused when the list has fewer than two channels.
        If ListBoxChannels.Items.Count < 2 Then
            Exit Sub
        End If


        Dim myloop As Integer
        Dim myUrl As String
        Dim mySaveFileDialog As New SaveFileDialog
        mySaveFileDialog.InitialDirectory = MainFormSet.ChannelFilePath_String
        mySaveFileDialog.Filter = MainForm_m_ListBoxChannels_ImportChannelsOpenSaveFile_Str & "(*.ini)|*.ini"
        If mySaveFileDialog.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If

        ' The output matches what the import expects: the header line, then each channel's name
        ' and its URL on the next line, in list order. An existing file at the chosen path is
        ' overwritten.
        Using myStreamWriter As StreamWriter = New StreamWriter(mySaveFileDialog.FileName)
            myStreamWriter.WriteLine("LPRChannelList")

            Dim myRegKey As RegistryKey
            myRegKey = Registry.CurrentUser.OpenSubKey("Software\LivePlayRecorder\Channels", False)
            For myloop = 0 To ListBoxChannels.Items.Count - 1
                myStreamWriter.WriteLine(ListBoxChannels.Items(myloop).ToString())
                ' The URL is looked up in the registry by the list item's text, so the list and
                ' the Channels key must hold the same names.
                myUrl = myRegKey.GetValue(ListBoxChannels.Items(myloop).ToString())
                myStreamWriter.WriteLine(myUrl)
            Next


            myRegKey.Close()

            myStreamWriter.Close()
        End Using
        MainFormSet.ChannelFilePath_String = My.Computer.FileSystem.GetFileInfo(mySaveFileDialog.FileName).DirectoryName

    End Sub


    Private Sub m_ListBoxChannels_SearchMoreChannel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_ListBoxChannels_SearchMoreChannel.Click
        ' Opens the site's channel page in the default browser.
        System.Diagnostics.Process.Start(MyApp_AppURL_Str & "/channels.htm")
    End Sub

    ''' <summary>
    ''' Content_String picks the button (Voice, TV, Screen or Cam), and i_UShort picks its state: 0
    ''' gives the start caption, 1 the stop caption. Any other value leaves the buttons unchanged.
    ''' TV and Cam both update ButtonRecTVCam. Each device string has its first 9 characters cut off
    ''' by Substring(9), so it must be at least 9 characters long or the call throws.
    ''' </summary>
    Public Sub ButtonTextAndTip(ByVal Content_String As String, ByVal i_UShort As UShort)
        Dim myHotKey_String As String = ""
        Select Case Content_String
            Case "Voice"
                ' The hotkey line shows a shortcut only when that hotkey is enabled and has
                ' modifiers; otherwise the line ends empty. The TV and Cam tooltips have no hotkey
                ' line at all.
                If HotKey.RecVoice_Boolean AndAlso (HotKey.RecVoiceModifiers_String.Length > 0) Then
                    myHotKey_String = HotKey.RecVoiceModifiers_String & " + " & HotKey.RecVoiceKey_String
                Else
                    myHotKey_String = ""
                End If

                Select Case i_UShort
                    Case 0
                        ButtonRecVoice.Text = MainForm_ButtonRecVoiceStart_Text_Str
                        ToolTip1.SetToolTip(ButtonRecVoice, MainForm_ButtonRecVoiceStart_Tip_Str & _
                                            vbNewLine & MainForm_ButtonRec_Tip_InputAudioDevice_Str & _
                                            WMEncoderModule.InputDevice.AudioDevice_String.Substring(9) & vbNewLine & MainForm_ButtonRec_Tip_OutFormat_Str & _
                                            WMEncoderModule.RecFormat.Rec_A_Format_String & vbNewLine & MainForm_ButtonRec_Tip_HotKey_Str & myHotKey_String)
                    Case 1
                        ButtonRecVoice.Text = MainForm_ButtonRecVoiceStop_Text_Str
                        ToolTip1.SetToolTip(ButtonRecVoice, MainForm_ButtonRecVoiceStop_Tip_Str & _
                                            vbNewLine & MainForm_ButtonRec_Tip_InputAudioDevice_Str & _
                                            WMEncoderModule.InputDevice.AudioDevice_String.Substring(9) & vbNewLine & MainForm_ButtonRec_Tip_OutFormat_Str & _
                                            WMEncoderModule.RecFormat.Rec_A_Format_String & vbNewLine & MainForm_ButtonRec_Tip_HotKey_Str & myHotKey_String)
                End Select

            Case "TV"
                Select Case i_UShort
                    Case 0
                        ButtonRecTVCam.Text = MainForm_ButtonRecTVCamStart_Text_Str
                        ' TV mode names a fixed video-source label, while Cam mode below names the
                        ' selected camera device.
                        ToolTip1.SetToolTip(ButtonRecTVCam, MainForm_ButtonRecTVCamStart_Tip_Str & _
                                            vbNewLine & MainForm_ButtonRec_Tip_InputVideoDevice_Str & _
                                            MainForm_ButtonRec_Tip_AV_InputVideoDevice_Str & vbNewLine & MainForm_ButtonRec_Tip_InputAudioDevice_Str & _
                                            WMEncoderModule.InputDevice.AudioDevice_String.Substring(9) & vbNewLine & MainForm_ButtonRec_Tip_OutFormat_Str & _
                                            WMEncoderModule.RecFormat.Rec_AV_Format_String)
                    Case 1
                        ButtonRecTVCam.Text = MainForm_ButtonRecTVCamStop_Text_Str
                        ToolTip1.SetToolTip(ButtonRecTVCam, MainForm_ButtonRecTVCamStop_Tip_Str & _
                                            vbNewLine & MainForm_ButtonRec_Tip_InputVideoDevice_Str & _
                                            MainForm_ButtonRec_Tip_AV_InputVideoDevice_Str & vbNewLine & MainForm_ButtonRec_Tip_InputAudioDevice_Str & _
                                            WMEncoderModule.InputDevice.AudioDevice_String.Substring(9) & vbNewLine & MainForm_ButtonRec_Tip_OutFormat_Str & _
                                            WMEncoderModule.RecFormat.Rec_AV_Format_String)

                End Select

            Case "Screen"
                If HotKey.RecScreen_Boolean AndAlso (HotKey.RecScreenModifiers_String.Length > 0) Then
                    myHotKey_String = HotKey.RecScreenModifiers_String & " + " & HotKey.RecScreenKey_String
                Else
                    myHotKey_String = ""
                End If

                Select Case i_UShort
                    Case 0
                        ButtonRecScreen.Text = MainForm_ButtonRecScreenStart_Text_Str
                        ToolTip1.SetToolTip(ButtonRecScreen, MainForm_ButtonRecScreenStart_Tip_Str & _
                                            vbNewLine & MainForm_ButtonRec_Tip_InputVideoDevice_Str & _
                                            MainForm_ButtonRec_Tip_AS_InputVideoDevice_Str & vbNewLine & MainForm_ButtonRec_Tip_InputAudioDevice_Str & _
                                            WMEncoderModule.InputDevice.AudioDevice_String.Substring(9) & vbNewLine & MainForm_ButtonRec_Tip_OutFormat_Str & _
                                            WMEncoderModule.RecFormat.Rec_AS_Format_String & vbNewLine & MainForm_ButtonRec_Tip_HotKey_Str & myHotKey_String)
                    Case 1
                        ButtonRecScreen.Text = MainForm_ButtonRecScreenStop_Text_Str
                        ToolTip1.SetToolTip(ButtonRecScreen, MainForm_ButtonRecScreenStop_Tip_Str & _
                                            vbNewLine & MainForm_ButtonRec_Tip_InputVideoDevice_Str & _
                                            MainForm_ButtonRec_Tip_AS_InputVideoDevice_Str & vbNewLine & MainForm_ButtonRec_Tip_InputAudioDevice_Str & _
                                            WMEncoderModule.InputDevice.AudioDevice_String.Substring(9) & vbNewLine & MainForm_ButtonRec_Tip_OutFormat_Str & _
                                            WMEncoderModule.RecFormat.Rec_AS_Format_String & vbNewLine & MainForm_ButtonRec_Tip_HotKey_Str & myHotKey_String)

                End Select
            Case "Cam"
                Select Case i_UShort
                    Case 0
                        ButtonRecTVCam.Text = MainForm_ButtonRecTVCamStart_Text_Str
                        ToolTip1.SetToolTip(ButtonRecTVCam, MainForm_ButtonRecTVCamStart_Tip_Str & _
                                            vbNewLine & MainForm_ButtonRec_Tip_InputVideoDevice_Str & _
                                            WMEncoderModule.InputDevice.CameraDevice_String.Substring(9) & vbNewLine & MainForm_ButtonRec_Tip_InputAudioDevice_Str & _
                                            WMEncoderModule.InputDevice.AudioDevice_String.Substring(9) & vbNewLine & MainForm_ButtonRec_Tip_OutFormat_Str & _
                                            WMEncoderModule.RecFormat.Rec_AC_Format_String)
                    Case 1
                        ButtonRecTVCam.Text = MainForm_ButtonRecTVCamStop_Text_Str
                        ToolTip1.SetToolTip(ButtonRecTVCam, MainForm_ButtonRecTVCamStop_Tip_Str & _
                                            vbNewLine & MainForm_ButtonRec_Tip_InputVideoDevice_Str & _
                                            WMEncoderModule.InputDevice.CameraDevice_String.Substring(9) & vbNewLine & MainForm_ButtonRec_Tip_InputAudioDevice_Str & _
                                           WMEncoderModule.InputDevice.AudioDevice_String.Substring(9) & vbNewLine & MainForm_ButtonRec_Tip_OutFormat_Str & _
                                            WMEncoderModule.RecFormat.Rec_AC_Format_String)
                End Select
        End Select


    End Sub

    Private Sub WebBrowserAdsCheck_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowserAdsCheck.DocumentCompleted
        On Error GoTo L0

        Dim htmlSource As String
        Dim pos As Integer
        Dim timer_String As String
        ' With ads turned off, the handler leaves the timer untouched and returns.
        If Ads_IncludeAds_Boolean = False Then
            Exit Sub
        End If

        htmlSource = WebBrowserAdsCheck.DocumentText
        timer_String = ""

        ' Defaults are set before parsing, so a page without the marker, or with bad digits,
        ' leaves ads switched off.
        Show_Ads_L_Boolean = False
        Show_Ads_Interval_Int32 = 999999

        timer_String = "MelleRix_Show_Ads_Set_01"
        pos = htmlSource.IndexOf(timer_String)
        If pos >= 0 Then
            ' The marker is 24 characters long; the next two characters are skipped and seven are
            ' taken. The first of the seven is the on flag, Y, and the other six are an interval
            ' in seconds. Example: Y000060 gives an interval of 60 with ads on. If CInt fails, L0
            ' is reached and the timer keeps its earlier state.
            timer_String = htmlSource.Substring(pos + 26, 7)
            Show_Ads_Interval_Int32 = CInt(timer_String.Substring(1, 6))
            If timer_String.Substring(0, 1) = "Y" Then
                Show_Ads_L_Boolean = True
            Else
                Show_Ads_L_Boolean = False
            End If
        End If

        ' The timer runs only when the flag is set and the interval is positive. The tick handler
        ' turns the seconds into milliseconds.
        If Show_Ads_L_Boolean And (Show_Ads_Interval_Int32 > 0) Then
            TimerAdsShow.Enabled = True
        Else
            TimerAdsShow.Enabled = False
        End If
        Exit Sub
L0:
    End Sub

    Private Sub TimerAdsShow_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerAdsShow.Tick
        On Error GoTo L0

        ' The guards run in order: ads off stops the timer for good; paused, hidden or minimized
        ' only skips this tick.
        If Ads_IncludeAds_Boolean = False Then
            TimerAdsShow.Enabled = False

            Exit Sub
        End If

        If isPauseAds_Boolean Then
            Exit Sub
        End If


        If Not Me.Visible Then
            Exit Sub
        End If

        If Me.WindowState = FormWindowState.Minimized Then
            Exit Sub
        End If

        If Show_Ads_L_Boolean = False Then
            Exit Sub
        End If

        ' The queue position is kept within 0 to 5, so six pages, Def0 to Def5, rotate in turn.
        If Ads_Queue_Position_UShort > 5 Then
            Ads_Queue_Position_UShort = 0
        End If

        If Show_Ads_Interval_Int32 > 0 Then
            ' Six digits allow at most 999999 seconds. Times 1000 that is 999,999,000 ms, which
            ' still fits in an Int32. The first tick runs at whatever interval the timer already
            ' had.
            TimerAdsShow.Interval = Show_Ads_Interval_Int32 * 1000
        End If

        ' Str puts a leading space before a positive number, and Trim removes it. Example:
        ' position 3 gives Def3.html.
        AdsCurrentUrl_String = Ads_URLHeader_Str & "01/Def" & Trim(Str(Ads_Queue_Position_UShort)) & ".html"

        ' The browser stays hidden, with the picture shown in its place, until
        ' WebBrowserAds_DocumentCompleted confirms a real page has loaded.
        WebBrowserAds.Visible = False
        PictureBoxOS.Visible = True

        WebBrowserAds.Navigate(AdsCurrentUrl_String)

        Ads_Queue_Position_UShort = Ads_Queue_Position_UShort + 1
        If Ads_Queue_Position_UShort > 5 Then
            Ads_Queue_Position_UShort = 0
        End If

        Exit Sub
L0:
    End Sub

    Private Sub WebBrowserAds_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowserAds.DocumentCompleted

        ' The browser is revealed only for real pages. Blank documents and URLs of 10 characters
        ' or fewer are ignored, and the length test also keeps the 8-character Substring below in
        ' range.
        If LCase(e.Url.ToString) = "about:blank" Then
            Exit Sub
        End If
        If e.Url.ToString().Length <= 10 Then
            Exit Sub
        End If

        Select Case LCase(e.Url.ToString().Substring(0, 8))
            Case "res://a:"
                Exit Sub
            Case "res://b:"
                Exit Sub
            Case "res://c:"
                Exit Sub
            Case "res://d:"
                Exit Sub
            Case "res://e:"
                Exit Sub
            Case "res://f:"
                Exit Sub
            Case "res://g:"
                Exit Sub
            Case "res://h:"
                Exit Sub
            Case "res://i:"
                Exit Sub
            Case "res://j:"
                Exit Sub
            Case "res://k:"
                Exit Sub
            Case "res://l:"
                Exit Sub
            Case "res://m:"
                Exit Sub
            Case "res://n:"
                Exit Sub
            Case "res://o:"
                Exit Sub
            Case "res://p:"
                Exit Sub
            Case "res://q:"
                Exit Sub
            Case "res://r:"
                Exit Sub
            Case "res://s:"
                Exit Sub
            Case "res://t:"
                Exit Sub
            Case "res://u:"
                Exit Sub
            Case "res://v:"
                Exit Sub
        End Select

        WebBrowserAds.Visible = True
        PictureBoxOS.Visible = False

    End Sub

End Class
