' Holds the program's shared state and Win32 bindings in one module: structures and module-level
' fields for recording lengths, file splitting, hot keys, window and capture geometry and options,
' plus declarations of user32 and kernel32 functions with their message constants. GetOSVersion
' probes the registry and Environment.OSVersion to fill the OS globals (bitness, a numeric OS
' code, the Vista flag and the access-key underline flag) and returns a display name.
' AppInfo_RegWrite reads OS_Bit_UInt16 and OS_UInt16 together with MyApp, so GetOSVersion and the
' filling of MyApp must come before it. IsURL is a standalone string test that touches no shared
' state.
Imports Microsoft.Win32

Module ModuleFirst

    ''' <summary>
    ''' Stores a duration both as day, hour, minute and second parts and as one seconds total;
    ''' nothing in this module keeps the two in step, so code that writes one must update the other,
    ''' e.g. 1 day 2 h 3 min 4 s matches 86400 + 7200 + 180 + 4 = 93784 seconds.
    ''' </summary>
    Public Structure RecordTimeLengthSet
        Public Day_UShort As UShort
        Public Hour_UShort As UShort
        Public Minute_UShort As UShort
        Public Second_UShort As UShort
        Public AccountedSeconds_UInteger As UInteger
    End Structure
    Public RecordTimeLength As RecordTimeLengthSet

    ''' <summary>
    ''' A length as hours, minutes and seconds; each UShort part holds 0 to 65535 and no 0 to 59
    ''' range is enforced here.
    ''' </summary>
    Public Structure SplitMediaFileSet
        Public Hour_UShort As UShort
        Public Minute_UShort As UShort
        Public Second_UShort As UShort
    End Structure
    Public SplitMediaFile As SplitMediaFileSet


    ''' <summary>
    ''' Two global hot keys, one for voice and one for screen recording, each with an on flag, its
    ''' modifiers both as text and as a UShort mask, the key as text and an Int32 id matching the id
    ''' parameter type of RegisterHotKey.
    ''' </summary>
    Public Structure SystemWideHotKeys
        Public RecVoice_Boolean As Boolean
        Public RecVoiceModifiers_String As String
        Public RecVoiceModifiers_UShort As UShort
        Public RecVoiceKey_String As String
        Public RecVoiceHotKeyID_Int32 As Int32
        Public RecScreen_Boolean As Boolean
        Public RecScreenModifiers_String As String
        Public RecScreenModifiers_UShort As UShort
        Public RecScreenKey_String As String
        Public RecScreenHotKeyID_Int32 As Int32
    End Structure
    Public HotKey As SystemWideHotKeys

    ''' <summary>
    ''' Windows posts this message to the window when a key combination registered with
    ''' RegisterHotKey is pressed, with the registration id in wParam.
    ''' </summary>
    Public Const WM_HOTKEY As Integer = &H312
    ''' <summary>
    ''' These are bit flags for fsModifiers and combine with Or, e.g. Ctrl+Shift is &amp;H2 Or
    ''' &amp;H4 = &amp;H6.
    ''' </summary>
    Public Const MOD_Alt As Integer = &H1
    Public Const MOD_Ctrl As Integer = &H2
    Public Const MOD_Shift As Integer = &H4
    ''' <summary>
    ''' RegisterHotKey returns nonzero on success and zero when the combination cannot be
    ''' registered, for example when it is already taken.
    ''' </summary>
    Public Declare Function RegisterHotKey Lib "user32" (ByVal hwnd As Integer, ByVal id As Integer, ByVal fsModifiers As Integer, ByVal vkey As Integer) As Integer
    Public Declare Function UnregisterHotKey Lib "user32" (ByVal hwnd As Integer, ByVal id As Integer) As Integer
    ''' <summary>
    ''' GlobalAddAtom returns the atom for the string, or zero on failure; each add raises a
    ''' reference count that one GlobalDeleteAtom call lowers.
    ''' </summary>
    Public Declare Function GlobalAddAtom Lib "kernel32.dll" Alias "GlobalAddAtomA" (ByVal lpString As String) As Short
    Public Declare Function GlobalDeleteAtom Lib "kernel32" (ByVal nAtom As Integer) As Integer

    ''' <summary>
    ''' OpenProcess returns zero on failure; a nonzero handle it returns has to be released with
    ''' CloseHandle.
    ''' </summary>
    Public Declare Function OpenProcess Lib "kernel32" (ByVal dwDesiredAccess As Integer, ByVal bInheritHandle As Integer, ByVal dwProcessId As Integer) As Integer
    Public Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Integer
    Public Const PROCESS_TERMINATE As Integer = &H1

    Public Declare Function SetCursorPos Lib "user32" (ByVal X As Integer, ByVal Y As Integer) As Long
    ''' <summary>
    ''' Calling ReleaseCapture and then sending WM_NCLBUTTONDOWN with HTCAPTION makes Windows move
    ''' the window as if its caption were being dragged, which lets a form without a title bar be
    ''' dragged.
    ''' </summary>
    Public Declare Function ReleaseCapture Lib "user32" () As Long
    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As System.IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Long
    ''' <summary>
    ''' With SM_CYCAPTION this gives the caption height in pixels; SM_CXDRAG and SM_CYDRAG give how
    ''' far the mouse must move before a drag begins.
    ''' </summary>
    Public Declare Function GetSystemMetrics Lib "user32" (ByVal nIndex As Integer) As Integer
    Public Const GWL_WNDPROC As Integer = (-4)
    Public Const WM_MOVE As Integer = &H3
    Public Const WM_SYSCOMMAND As Integer = &H112
    Public Const SC_MOVE As Long = &HF010
    Public Const WM_NCLBUTTONDOWN As Integer = &HA1
    Public Const HTCAPTION As Integer = &H2
    Public Const SM_CYCAPTION As Integer = 4
    Public Const SM_CXDRAG = 68
    Public Const SM_CYDRAG = 69

    Public Const SC_DragMove As Long = &HF012
    'Mouse In Which Area Is To Be confined In 
    Public CanMoveable_Boolean As Boolean
    'Is Main Form Top Most
    Public MainFormTopMostStatus_Boolean As Boolean

    ''' <summary>
    ''' Margins and edges of the screen-capture overlay, kept as module fields so every form reads
    ''' the same values.
    ''' </summary>
    Public RecScreenOverlayFormTopMargin_Integer As Integer
    Public RecScreenOverlayFormBottomMargin_Integer As Integer
    Public RecScreenOverlayFormLeftMargin_Integer As Integer
    Public RecScreenOverlayFormRightMargin_Integer As Integer

    Public RecScreenOverlayFormBottom_Integer As Integer
    Public RecScreenOverlayFormRight_Integer As Integer
    ''' <summary>
    ''' For each axis three positions are kept: start, middle and start plus size.
    ''' </summary>
    Public Restrict_Left_Integer As Integer
    Public Restrict_W_Middle_Integer As Integer
    Public Restrict_Left_Plus_Width_Integer As Integer
    Public Restrict_Top_Integer As Integer
    Public Restrict_H_Middle_Integer As Integer
    Public Restrict_Top_Plus_Height_Integer As Integer

    Public OptionsSet As SetOptions

    ''' <summary>
    ''' AppInfo_RegWrite copies seven of these into the registry, so they must be filled before it
    ''' runs.
    ''' </summary>
    Public Structure MyApps
        Public AppEmail_String As String
        Public AppName_String As String
        Public MainAppTitle_String As String
        Public AppSiteUrl_String As String
        Public AppURL_String As String
        Public AppVersion_String As String
        Public AppVersion_UInteger As UInteger
        Public Author_String As String
        Public CopyRight_String As String
        Public MainExeFile_String As String
        Public MainAppPath_String As String
        Public Msg_BoxTitle_String As String
    End Structure
    Public MyApp As MyApps

    Public AdsCurrentUrl_String As String
    ''' <summary>
    ''' A UShort queue position ranges from 0 to 65535.
    ''' </summary>
    Public Ads_Queue_Position_UShort As UShort
    Public isPauseAds_Boolean As Boolean
    Public Show_Ads_L_Boolean As Boolean
    Public Show_Ads_Interval_Int32 As Int32

    Public Function GetOSVersion() As String
        Dim strVer As String, objVer As System.OperatingSystem
        Dim strEdition As String

        Dim objView As RegistryKey
        ' A Wow6432Node key exists only on 64-bit Windows, so finding it sets 64 and missing it
        ' sets 32; this has to happen before the Major 5 branches read OS_Bit_UInt16.
        objView = Registry.LocalMachine.OpenSubKey("SOFTWaRE\Wow6432Node\Classes", False)
        If objView Is Nothing Then
            OS_Bit_UInt16 = 32
        Else
            OS_Bit_UInt16 = 64
            ' The key is opened only to test that it exists, so it is closed at once.
            objView.Close()
        End If

        ' Both flags are reset first, so a branch that does not set them leaves False and a
        ' repeated call does not keep old values.
        istoDrawaccessKeyUnderline_Boolean = False
        isOSVista = False

        ' When no case matches, strVer stays empty and OS_UInt16 keeps its previous value, e.g.
        ' for a Win32Windows version whose Major is not 4 or for a platform other than
        ' Win32Windows and Win32NT.
        strEdition = ""
        strVer = ""
        objVer = System.Environment.OSVersion
        Select Case objVer.Platform
            Case PlatformID.Win32Windows
                'Windows 95/98/Me                
                Select Case objVer.Version.Major
                    Case 4
                        Select Case objVer.Version.Minor
                            Case 0
                                strVer = "Windows 95"
                                OS_UInt16 = 1400
                            Case 10
                                strVer = "Windows 98"
                                istoDrawaccessKeyUnderline_Boolean = False
                                OS_UInt16 = 1410
                            Case 90
                                strVer = "Windows ME"
                                istoDrawaccessKeyUnderline_Boolean = False
                                OS_UInt16 = 1490
                            ' Any other 4.x minor is reported as ME with code 1490.
                            Case Else
                                strVer = "Windows ME"
                                istoDrawaccessKeyUnderline_Boolean = False
                                OS_UInt16 = 1490
                        End Select
                End Select
            Case PlatformID.Win32NT
                Select Case objVer.Version.Major
                    Case 3
                        strVer = "Windows NT3.51"
                        istoDrawaccessKeyUnderline_Boolean = False
                        OS_UInt16 = 2300
                    Case 4
                        strVer = "Windows NT4.0"
                        istoDrawaccessKeyUnderline_Boolean = False
                        OS_UInt16 = 2400
                    'Windows 2000/XP/2003
                    Case 5
                        Select Case objVer.Version.Minor
                            Case 0
                                strVer = "Windows 2000"
                                istoDrawaccessKeyUnderline_Boolean = True
                                OS_UInt16 = 2500
                            Case 1
                                strVer = "Windows XP Professional"
                                ' Minor 1 defaults to Professional and then checks the full OS
                                ' name; Starter is tested last, so it wins when both words appear,
                                ' and the code is 2501 in all three cases.
                                strEdition = My.Computer.Info.OSFullName.ToString
                                If strEdition.IndexOf("Home") > -1 Then
                                    strVer = "Windows XP Home Edition"
                                End If
                                If strEdition.IndexOf("Starter") > -1 Then
                                    strVer = "Windows XP Starter Edition"
                                End If
                                istoDrawaccessKeyUnderline_Boolean = True
                                OS_UInt16 = 2501
                            Case 2
                                ' Minor 2 can be XP or 2003, so the full name decides; e.g. a
                                ' 64-bit system whose name contains "Windows XP" gives "Windows XP
                                ' x64", underline True and code 2502.
                                strEdition = My.Computer.Info.OSFullName.ToString
                                If strEdition.IndexOf("Windows XP") > -1 Then
                                    If OS_Bit_UInt16 = 32 Then
                                        strVer = "Windows XP"
                                    Else
                                        strVer = "Windows XP x64"
                                    End If

                                    istoDrawaccessKeyUnderline_Boolean = True
                                Else
                                    strVer = "Windows 2003"
                                    istoDrawaccessKeyUnderline_Boolean = False
                                End If
                                OS_UInt16 = 2502
                            Case Else
                                ' Any other 5.x minor falls back to the XP naming with code 2501,
                                ' and here the underline flag follows the bitness.
                                strVer = "Windows XP Professional"
                                strEdition = My.Computer.Info.OSFullName.ToString
                                If strEdition.IndexOf("Home") > -1 Then
                                    strVer = "Windows XP Home Edition"
                                End If
                                If strEdition.IndexOf("Starter") > -1 Then
                                    strVer = "Windows XP Starter Edition"
                                End If
                                If OS_Bit_UInt16 = 32 Then
                                    istoDrawaccessKeyUnderline_Boolean = False
                                Else
                                    istoDrawaccessKeyUnderline_Boolean = True
                                End If
                                OS_UInt16 = 2501
                        End Select
                    'Windows Vista
                    Case 6
                        ' Major 6 and every major other than 3, 4 and 5 are reported as Vista with
                        ' code 2600 and isOSVista True, so later versions cannot be told apart
                        ' through these globals.
                        strVer = "Windows Vista"
                        istoDrawaccessKeyUnderline_Boolean = True
                        isOSVista = True
                        OS_UInt16 = 2600
                    Case Else
                        strVer = "Windows Vista"
                        istoDrawaccessKeyUnderline_Boolean = True
                        isOSVista = True
                        OS_UInt16 = 2600
                End Select
        End Select

        Return strVer
    End Function

    Public WinVersion_String As String
    ''' <summary>
    ''' GetOSVersion sets these four; until it runs they hold False and 0.
    ''' </summary>
    Public istoDrawaccessKeyUnderline_Boolean As Boolean
    Public isOSVista As Boolean
    Public OS_UInt16 As UInt16
    Public OS_Bit_UInt16 As UInt16

    Public CurrentFileURL_String As String
    Public toBeEditedChannelName_String As String
    Public toBeEditedChannelIndex_Integer As Integer
    Public toBeEditedChannelURL_String As String

    Public Function IsURL(ByRef strFileURL As String) As Boolean
        ' A failing step is skipped and IsURL keeps the value it had so far.
        On Error Resume Next
        ' The result starts as True, and each test can only clear it, so it stays True only when
        ' no test rejects the input.
        IsURL = True
        ' A UNC path starting with two backslashes is not treated as a URL.
        If Left(Trim(strFileURL), 2) = "\\" Then
            IsURL = False
        End If

        ' A drive root from A: to Z: is rejected, and the three If blocks act as one test; UCase
        ' makes it case-insensitive and Trim drops surrounding spaces, so " c:\x" is rejected too.
        If Left(UCase(Trim(strFileURL)), 3) = "A:\" Or
        Left(UCase(Trim(strFileURL)), 3) = "B:\" Or
        Left(UCase(Trim(strFileURL)), 3) = "C:\" Or
        Left(UCase(Trim(strFileURL)), 3) = "D:\" Or
        Left(UCase(Trim(strFileURL)), 3) = "E:\" Or
        Left(UCase(Trim(strFileURL)), 3) = "F:\" Or
        Left(UCase(Trim(strFileURL)), 3) = "G:\" Or
        Left(UCase(Trim(strFileURL)), 3) = "H:\" Or
        Left(UCase(Trim(strFileURL)), 3) = "I:\" Or
        Left(UCase(Trim(strFileURL)), 3) = "J:\" Then
            IsURL = False
        End If

        If Left(UCase(Trim(strFileURL)), 3) = "K:\" Or
        Left(UCase(Trim(strFileURL)), 3) = "L:\" Or
        Left(UCase(Trim(strFileURL)), 3) = "M:\" Or
        Left(UCase(Trim(strFileURL)), 3) = "N:\" Or
        Left(UCase(Trim(strFileURL)), 3) = "O:\" Or
        Left(UCase(Trim(strFileURL)), 3) = "P:\" Or
        Left(UCase(Trim(strFileURL)), 3) = "Q:\" Or
        Left(UCase(Trim(strFileURL)), 3) = "R:\" Or
        Left(UCase(Trim(strFileURL)), 3) = "S:\" Or
        Left(UCase(Trim(strFileURL)), 3) = "T:\" Then
            IsURL = False
        End If

        If Left(UCase(Trim(strFileURL)), 3) = "U:\" Or
        Left(UCase(Trim(strFileURL)), 3) = "V:\" Or
        Left(UCase(Trim(strFileURL)), 3) = "W:\" Or
        Left(UCase(Trim(strFileURL)), 3) = "X:\" Or
        Left(UCase(Trim(strFileURL)), 3) = "Y:\" Or
        Left(UCase(Trim(strFileURL)), 3) = "Z:\" Then
            IsURL = False
        End If

        If InStr(Trim(strFileURL), "//") <= 0 Then
            IsURL = False
        End If

    End Function

    Public WMRecFileName_String As String
    Public Sub AppInfo_RegWrite()
        ' Errors are skipped silently, so a failed create or write gives no sign to the caller.
        On Error Resume Next
        Dim RegSubTreeName_String As String
        RegSubTreeName_String = ""
        ' The path under HKEY_LOCAL_MACHINE depends on the bitness found by GetOSVersion; if
        ' OS_Bit_UInt16 is neither 32 nor 64, for example because GetOSVersion has not run, no
        ' path is chosen.
        Select Case OS_Bit_UInt16
            Case 32
                RegSubTreeName_String = "SOFTWaRE\LivePlayRecorder"
            Case 64
                RegSubTreeName_String = "SOFTWaRE\Wow6432Node\LivePlayRecorder"
        End Select

        Dim Regedit_HKEY_CURRENT_USER As RegistryKey
        ' The key is opened read-only under HKEY_LOCAL_MACHINE, whatever the variable name says,
        ' and only to test whether it exists.
        Regedit_HKEY_CURRENT_USER = Registry.LocalMachine.OpenSubKey(RegSubTreeName_String)
        If Regedit_HKEY_CURRENT_USER Is Nothing Then
            ' Values are written only when the key is missing, so they describe the first run; a
            ' later run with a new AppVersion leaves the stored values unchanged.
            Regedit_HKEY_CURRENT_USER = Registry.LocalMachine.CreateSubKey(RegSubTreeName_String)

            Regedit_HKEY_CURRENT_USER.SetValue("Author", MyApp.Author_String, RegistryValueKind.String)
            Regedit_HKEY_CURRENT_USER.SetValue("CopyRight", MyApp.CopyRight_String, RegistryValueKind.String)
            Regedit_HKEY_CURRENT_USER.SetValue("MainExeFile", MyApp.MainExeFile_String, RegistryValueKind.String)
            Regedit_HKEY_CURRENT_USER.SetValue("MainAppPath", MyApp.MainAppPath_String, RegistryValueKind.String)
            Regedit_HKEY_CURRENT_USER.SetValue("AppVersion", MyApp.AppVersion_String, RegistryValueKind.String)
            Regedit_HKEY_CURRENT_USER.SetValue("MainAppTitle", MyApp.MainAppTitle_String, RegistryValueKind.String)

            ' Numbers are stored as strings, e.g. OS code 2501 becomes "2501" and bitness 64
            ' becomes "64".
            Regedit_HKEY_CURRENT_USER.SetValue("OSVersion", CStr(OS_UInt16), RegistryValueKind.String)
            Regedit_HKEY_CURRENT_USER.SetValue("OSBit", CStr(OS_Bit_UInt16), RegistryValueKind.String)
            Regedit_HKEY_CURRENT_USER.SetValue("OSSystemDriver", Environment.GetEnvironmentVariable("SystemDrive"), RegistryValueKind.String)
            Regedit_HKEY_CURRENT_USER.SetValue("OSSystemDirectory", Environment.SystemDirectory, RegistryValueKind.String)
            Regedit_HKEY_CURRENT_USER.SetValue("OSwindir", Environment.GetEnvironmentVariable("windir"), RegistryValueKind.String)

            Regedit_HKEY_CURRENT_USER.SetValue("WebSite", MyApp.AppSiteUrl_String, RegistryValueKind.String)
        End If
        ' This closes whichever key was opened or created above.
        Regedit_HKEY_CURRENT_USER.Close()
    End Sub

    ''' <summary>
    ''' Starts at 135, while the other module fields start at their type defaults.
    ''' </summary>
    Public ListControlWith_UInteger As UInteger = 135

    Public isRecordFullScreen_Boolean As Boolean
    Public MainFormSet As SetMainForm

    ''' <summary>
    ''' Left and Top are signed and can hold positions left of or above the primary screen; Width,
    ''' Height and Volume are unsigned, so assigning a negative value to them raises an overflow.
    ''' </summary>
    Public Structure SetMainForm
        Public Left_Integer As Integer
        Public Top_Integer As Integer
        Public Width_UInteger As UInteger
        Public Height_UInteger As UInteger
        Public StayOnTray_Boolean As Boolean
        Public Volume_UInteger As UInteger
        Public RecFilePath_String As String
        Public OpenFilePath_String As String
        Public ChannelFilePath_String As String
        Public PreviewCamera_Boolean As Boolean
    End Structure


    Public RecScreenSet As SetRecScr

    ''' <summary>
    ''' Top and Height are signed, but Left and Width are unsigned, so a Left of -10 cannot be
    ''' stored and raises an overflow when it is converted.
    ''' </summary>
    Public Structure SetRecScr
        Public Top_Integer As Integer
        Public Height_Integer As Integer
        Public Left_Integer As UInteger
        Public Width_Integer As UInteger
    End Structure

    ''' <summary>
    ''' User options reached through OptionsSet; LastChannel_String is the only member that is not a
    ''' flag.
    ''' </summary>
    Public Structure SetOptions
        Public TopMost_Boolean As Boolean
        Public HideChannels_Boolean As Boolean
        Public HideRecFiles_Boolean As Boolean

        Public AutoReconnect_Boolean As Boolean
        Public AutoPlayLastChannel_Boolean As Boolean
        Public RestrictMouseAreaOnScreen_Boolean As Boolean

        Public LivePlaybackRecScreen_Boolean As Boolean
        Public LastChannel_String As String
        Public RecordingMute_Boolean As Boolean
    End Structure
End Module
