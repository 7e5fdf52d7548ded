' Sets up Windows Media Encoder sessions for four recorders: audio only (A), screen video with
' audio (AV and AS), and camera with audio plus a live preview (AC). Each recorder's objects live
' in module-level fields, so the setup functions and the rest of the program share one encoder per
' recorder. Each setup function builds or reuses a source group, feeds it the device strings from
' InputDevice, and loads profiles from a folder under the application path. In list mode (9999) it
' fills a format combo box and selects the profile whose name matches RecFormat. In other modes it
' reapplies the profile at the stored index and saves that profile's name.
Imports WMEncoderLib
Imports AxWMPLib

Module WMEncoderModule

    ''' <summary>
    ''' Chosen profile name per recorder. In list mode the setup functions compare it with each
    ''' profile's Name, and in index mode they write the applied profile's name back into it.
    ''' </summary>
    Public Structure RecFormats
        Public Rec_A_Format_String As String
        Public Rec_AV_Format_String As String
        Public Rec_AS_Format_String As String
        Public Rec_AC_Format_String As String
    End Structure
    Public RecFormat As RecFormats
    Public Rec_A_FormatDefault_String As String = "128kbps"
    Public Rec_AV_FormatDefault_String As String = "Same Size of Source 768Kbps"
    Public Rec_AS_FormatDefault_String As String = "Same Size of Source 768Kbps"
    Public Rec_AC_FormatDefault_String As String = "Same Size of Source 384Kbps"

    ''' <summary>
    ''' Source strings handed unchanged to SetInput. AV and AS each read their own video field, AC
    ''' reads the camera field, and all four recorders share AudioDevice_String.
    ''' </summary>
    Public Structure InputDevices
        Public AudioDevice_String As String
        Public AV_VideoDevice_String As String
        Public AS_VideoDevice_String As String
        Public CameraDevice_String As String
    End Structure
    Public InputDevice As InputDevices
    Public DefaultAudioDevice_String As String = "DEVICE://Default_Audio_Device"
    Public Default_AV_VideoDevice_String As String = "ScreenCap://ScreenCapture1"
    Public Default_AS_VideoDevice_String As String = "ScreenCap://ScreenCapture1"
    Public DefaultCameraDevice_String As String = "DEVICE://Default_Video_Device"

    Public A_Encoder As WMEncoder
    Public A_SrcGrpColl As IWMEncSourceGroupCollection
    Public A_SrcGrp As IWMEncSourceGroup2
    Public A_SrcAud As IWMEncAudioSource
    Public A_ProColl As IWMEncProfileCollection
    Public A_Pro As IWMEncProfile
    Public A_File As IWMEncFile
    ''' <summary>
    ''' Amount is the profile count after the last Refresh. Index is the position of the chosen
    ''' profile and is kept between calls so index mode can pick the same profile again.
    ''' </summary>
    Public A_Amount_Integer As Integer
    Public A_Index_Integer As Integer

    Public AS_Encoder As WMEncoder
    Public AS_SrcGrpColl As IWMEncSourceGroupCollection
    Public AS_SrcGrp As IWMEncSourceGroup2
    Public AS_SrcVid As IWMEncVideoSource2
    Public AS_SrcAud As IWMEncAudioSource
    Public AS_ProColl As IWMEncProfileCollection
    Public AS_Pro As IWMEncProfile
    Public AS_Pro2 As WMEncProfile2
    Public AS_Audnc As IWMEncAudienceObj
    Public AS_File As IWMEncFile
    Public AS_Amount_Integer As Integer
    Public AS_Index_Integer As Integer

    Public AV_Encoder As WMEncoder
    Public AV_SrcGrpColl As IWMEncSourceGroupCollection
    Public AV_SrcGrp As IWMEncSourceGroup2
    Public AV_SrcVid As IWMEncVideoSource2
    Public AV_SrcAud As IWMEncAudioSource
    Public AV_ProColl As IWMEncProfileCollection
    Public AV_Pro As IWMEncProfile
    Public AV_Pro2 As WMEncProfile2
    Public AV_Audnc As IWMEncAudienceObj
    Public AV_File As IWMEncFile
    Public AV_Amount_Integer As Integer
    Public AV_Index_Integer As Integer

    Public AC_Encoder As WMEncoder
    Public AC_SrcGrpColl As IWMEncSourceGroupCollection
    Public AC_SrcGrp As IWMEncSourceGroup2
    Public AC_SrcVid As IWMEncVideoSource2
    Public AC_SrcAud As IWMEncAudioSource
    Public AC_ProColl As IWMEncProfileCollection
    Public AC_Pro As IWMEncProfile
    Public AC_File As IWMEncFile
    Public AC_Amount_Integer As Integer
    Public AC_Index_Integer As Integer


    ''' <summary>
    ''' Filled only by the AC list-mode setup, which attaches a data view to the camera source so
    ''' its picture can be previewed.
    ''' </summary>
    Public DVColl_Preview As WMEncoderLib.IWMEncDataViewCollection
    Public PreView As WMPREVIEWLib.WMEncDataView
    Public PreviewStream_Integer As Integer

    ''' <summary>
    ''' Returns False if any encoder call raises an error. Passing 9999 lists and matches profiles;
    ''' any other value reuses A_Index_Integer, so the argument only chooses the mode.
    ''' </summary>
    Function ini_A_Encoder_Boolean(ByVal index_UShort As UShort) As Boolean
        On Error GoTo BadError
        ' Each call starts from a new encoder with a fresh source group named SG_1, dropping the
        ' previous encoder reference.
        A_Encoder = Nothing
        A_Encoder = New WMEncoder
        A_SrcGrpColl = A_Encoder.SourceGroupCollection
        A_SrcGrp = A_SrcGrpColl.Add("SG_1")
        A_SrcAud = A_SrcGrp.AddSource(WMENC_SOURCE_TYPE.WMENC_AUDIO)
        A_SrcAud.ContentMode = WMENC_CONTENT_MODE.WMENC_CONTENT_MODE_LIVE
        A_SrcAud.SetInput(InputDevice.AudioDevice_String)


        A_ProColl = A_Encoder.ProfileCollection
        '载入工作目录Profiles里的所有声音的profile 
        A_ProColl.ProfileDirectory = MyApp.MainAppPath_String & "\ProFiles\A"

        ' Refresh reloads the collection from the folder just set, so Count and Item reflect the A
        ' profiles.
        A_ProColl.Refresh()
        A_Amount_Integer = A_ProColl.Count
        If index_UShort = 9999 Then
            Dim ii As Integer
            For ii = 0 To A_Amount_Integer - 1
                A_Pro = A_ProColl.Item(ii)
                Rec_FormatForm.ComboBox_A_ALL.Items.Add(A_Pro.Name)
                ' If no name matches, the group gets no profile here and A_Index_Integer keeps its
                ' old value, which is 0 on first use. If several profiles match, the last match
                ' wins.
                If A_Pro.Name = RecFormat.Rec_A_Format_String Then
                    A_SrcGrp.Profile = A_Pro
                    A_Index_Integer = ii
                End If
            Next

        Else
            ' The stored index picks the profile, and its name is saved so a later list-mode call
            ' will select the same one.
            A_Pro = A_ProColl.Item(A_Index_Integer)
            A_SrcGrp.Profile = A_Pro
            RecFormat.Rec_A_Format_String = A_Pro.Name
        End If
        Return True
' Any failed step jumps here. Objects already assigned stay in the module fields.
BadError:
        Return False
    End Function

    ''' <summary>
    ''' Same flow as the audio setup plus a video source and a resize step. The chosen profile is
    ''' copied into an editable WMEncProfile2, and its first audience is given the requested output
    ''' size before being applied.
    ''' </summary>
    Function ini_AV_Encoder_Boolean(ByVal index_UShort As UShort, ByVal VideoW_UShort As UShort, ByVal VideoH_UShort As UShort) As Boolean
        On Error GoTo BadError
        AV_Encoder = Nothing
        AV_Encoder = New WMEncoder
        AV_SrcGrpColl = AV_Encoder.SourceGroupCollection
        AV_SrcGrp = AV_SrcGrpColl.Add("SG_1")
        AV_SrcVid = AV_SrcGrp.AddSource(WMENC_SOURCE_TYPE.WMENC_VIDEO)
        AV_SrcAud = AV_SrcGrp.AddSource(WMENC_SOURCE_TYPE.WMENC_AUDIO)
        AV_SrcAud.ContentMode = WMENC_CONTENT_MODE.WMENC_CONTENT_MODE_LIVE
        AV_SrcVid.SetInput(InputDevice.AV_VideoDevice_String)
        AV_SrcAud.SetInput(InputDevice.AudioDevice_String)
        ' The capture area is the whole primary screen; the encoded size is set separately in the
        ' profile copy below.
        AV_SrcVid.Height = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height
        AV_SrcVid.Width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width


        '工作目录Profiles里的所有声音＋视频的profile
        AV_ProColl = AV_Encoder.ProfileCollection
        AV_ProColl.ProfileDirectory = MyApp.MainAppPath_String & "\ProFiles\AV"
        AV_ProColl.Refresh()
        AV_Amount_Integer = AV_ProColl.Count
        If index_UShort = 9999 Then
            Dim ii As Integer
            For ii = 0 To AV_Amount_Integer - 1
                AV_Pro = AV_ProColl.Item(ii)
                Rec_FormatForm.ComboBox_AV_ALL.Items.Add(AV_Pro.Name)
                If AV_Pro.Name = RecFormat.Rec_AV_Format_String Then
                    AV_SrcGrp.Profile = AV_Pro
                    AV_Index_Integer = ii
                End If
            Next
            ' The resized copy below is made from the chosen profile, not the last one listed.
            AV_Pro = AV_ProColl.Item(AV_Index_Integer)
        Else
            AV_Pro = AV_ProColl.Item(AV_Index_Integer)
            AV_SrcGrp.Profile = AV_Pro
            RecFormat.Rec_AV_Format_String = AV_Pro.Name
        End If
        ' The copy is applied in place of the listed profile, so edits to its audience affect only
        ' this source group.
        AV_Pro2 = Nothing
        AV_Pro2 = New WMEncProfile2
        AV_Pro2.LoadFromIWMProfile(AV_Pro)
        AV_Audnc = AV_Pro2.Audience(0)
        ' Sizes are rounded up to even, then clamped to 16..2000. For example, 1023 x 767 becomes
        ' 1024 x 768, 9 becomes 10 and then 16, and 2001 becomes 2002 and then 2000.
        If VideoW_UShort Mod 2 <> 0 Then VideoW_UShort = VideoW_UShort + 1
        If VideoH_UShort Mod 2 <> 0 Then VideoH_UShort = VideoH_UShort + 1
        If VideoW_UShort < 16 Then VideoW_UShort = 16
        If VideoW_UShort > 2000 Then VideoW_UShort = 2000
        If VideoH_UShort < 16 Then VideoH_UShort = 16
        If VideoH_UShort > 2000 Then VideoH_UShort = 2000

        ' Only audience 0, stream 0 is resized; any other audiences in the profile keep their own
        ' sizes.
        AV_Audnc.VideoWidth(0) = VideoW_UShort
        AV_Audnc.VideoHeight(0) = VideoH_UShort
        ' This replaces the profile set earlier in the function, so the group ends up with the
        ' resized copy.
        AV_SrcGrp.Profile = AV_Pro2

        Return True
BadError:
        Return False
    End Function

    ''' <summary>
    ''' Mirrors the AV setup using the AS device string and AS fields. It reads profiles from the
    ''' same AV folder. Unlike AV, it does not clear the old encoder reference before making a new
    ''' one.
    ''' </summary>
    Function ini_AS_Encoder_Boolean(ByVal index_UShort As UShort, ByVal VideoW_UShort As UShort, ByVal VideoH_UShort As UShort) As Boolean
        On Error GoTo BadError
        AS_Encoder = New WMEncoder
        AS_SrcGrpColl = AS_Encoder.SourceGroupCollection
        AS_SrcGrp = AS_SrcGrpColl.Add("SG_1")
        AS_SrcVid = AS_SrcGrp.AddSource(WMENC_SOURCE_TYPE.WMENC_VIDEO)
        AS_SrcAud = AS_SrcGrp.AddSource(WMENC_SOURCE_TYPE.WMENC_AUDIO)
        AS_SrcAud.ContentMode = WMENC_CONTENT_MODE.WMENC_CONTENT_MODE_LIVE
        AS_SrcVid.SetInput(InputDevice.AS_VideoDevice_String)
        AS_SrcAud.SetInput(InputDevice.AudioDevice_String)
        AS_SrcVid.Height = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height
        AS_SrcVid.Width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width


        '工作目录Profiles里的所有声音＋视频的profile
        AS_ProColl = AS_Encoder.ProfileCollection
        AS_ProColl.ProfileDirectory = MyApp.MainAppPath_String & "\ProFiles\AV"
        AS_ProColl.Refresh()
        If index_UShort = 9999 Then
            ' AS_Amount_Integer is updated only in list mode; index mode leaves the count from the
            ' previous listing.
            AS_Amount_Integer = AS_ProColl.Count
            Dim ii As Integer
            For ii = 0 To AS_Amount_Integer - 1
                AS_Pro = AS_ProColl.Item(ii)
                Rec_FormatForm.ComboBox_AS_ALL.Items.Add(AS_Pro.Name)
                If AS_Pro.Name = RecFormat.Rec_AS_Format_String Then
                    AS_SrcGrp.Profile = AS_Pro
                    AS_Index_Integer = ii
                End If
            Next
            ' The resized copy below is made from the chosen profile, not the last one listed.
            AS_Pro = AS_ProColl.Item(AS_Index_Integer)
        Else
            AS_Pro = AS_ProColl.Item(AS_Index_Integer)
            AS_SrcGrp.Profile = AS_Pro
            RecFormat.Rec_AS_Format_String = AS_Pro.Name
        End If
        AS_Pro2 = Nothing
        AS_Pro2 = New WMEncProfile2
        AS_Pro2.LoadFromIWMProfile(AS_Pro)
        AS_Audnc = AS_Pro2.Audience(0)
        If VideoW_UShort Mod 2 <> 0 Then VideoW_UShort = VideoW_UShort + 1
        If VideoH_UShort Mod 2 <> 0 Then VideoH_UShort = VideoH_UShort + 1
        If VideoW_UShort < 16 Then VideoW_UShort = 16
        If VideoW_UShort > 2000 Then VideoW_UShort = 2000
        If VideoH_UShort < 16 Then VideoH_UShort = 16
        If VideoH_UShort > 2000 Then VideoH_UShort = 2000
        AS_Audnc.VideoWidth(0) = VideoW_UShort
        AS_Audnc.VideoHeight(0) = VideoH_UShort
        AS_SrcGrp.Profile = AS_Pro2
        Return True
BadError:
        Return False
    End Function

    ''' <summary>
    ''' Has no error handler, so encoder errors reach the caller; otherwise it always returns True.
    ''' 9999 builds everything, 9998 only reapplies the stored profile, and any other value also
    ''' resets the device inputs and saves the profile name.
    ''' </summary>
    Function ini_AC_Encoder_Boolean(ByVal index_UShort As UShort) As Boolean
        Select Case index_UShort

            Case 9999

                ' Only this branch creates the encoder, source group and preview. The other
                ' branches use those fields directly, so they need an earlier 9999 call.
                AC_Encoder = New WMEncoder
                AC_SrcGrpColl = AC_Encoder.SourceGroupCollection
                AC_SrcGrp = AC_SrcGrpColl.Add("SG_1")
                AC_SrcVid = AC_SrcGrp.AddSource(WMENC_SOURCE_TYPE.WMENC_VIDEO)
                AC_SrcAud = AC_SrcGrp.AddSource(WMENC_SOURCE_TYPE.WMENC_AUDIO)
                AC_SrcAud.ContentMode = WMENC_CONTENT_MODE.WMENC_CONTENT_MODE_LIVE

                AC_SrcVid.SetInput(InputDevice.CameraDevice_String)
                AC_SrcAud.SetInput(InputDevice.AudioDevice_String)

                AC_ProColl = AC_Encoder.ProfileCollection
                '工作目录Profiles里的摄影头＋声音的profile
                AC_ProColl.ProfileDirectory = MyApp.MainAppPath_String & "\ProFiles\AV"

                ' The camera recorder reads its profiles from the same AV folder as the screen
                ' recorders.
                AC_ProColl.Refresh()

                '(1) 先保存固定录影的选择项目
                AC_Amount_Integer = AC_ProColl.Count
                ' Each 9999 call appends every profile name to ComboBox_AC_ALL; nothing in this
                ' function removes earlier entries.
                Dim ii As Integer
                For ii = 0 To AC_Amount_Integer - 1
                    AC_Pro = AC_ProColl.Item(ii)
                    Rec_FormatForm.ComboBox_AC_ALL.Items.Add(AC_Pro.Name)
                    If AC_Pro.Name = RecFormat.Rec_AC_Format_String Then
                        AC_SrcGrp.Profile = AC_Pro
                        AC_Index_Integer = ii
                    End If
                Next

                '(2) DataView 
                DVColl_Preview = AC_SrcVid.PreviewCollection
                ' The data view is added to the camera source's preview collection.
                PreView = New WMPREVIEWLib.WMEncDataView
                ' Add returns the stream identifier, which is kept in PreviewStream_Integer.
                PreviewStream_Integer = DVColl_Preview.Add(PreView)

                AC_File = AC_Encoder.File
                ' Every branch resets the local output file name to Nothing after choosing the
                ' profile.
                AC_File.LocalFileName = Nothing

            Case 9998


                ' Reapplies the stored index without touching device inputs or RecFormat, and
                ' without refreshing the collection.
                AC_Pro = AC_ProColl.Item(AC_Index_Integer)
                AC_SrcGrp.Profile = AC_Pro
                AC_File.LocalFileName = Nothing
            Case Else



                ' Device strings are reapplied here, so changes made to InputDevice since the 9999
                ' call take effect.
                AC_SrcVid.SetInput(InputDevice.CameraDevice_String)
                AC_SrcAud.SetInput(InputDevice.AudioDevice_String)

                AC_ProColl = AC_Encoder.ProfileCollection
                ' The collection is fetched again but not refreshed, so AC_Index_Integer must
                ' refer to a position from the last listing.
                AC_Pro = AC_ProColl.Item(AC_Index_Integer)
                AC_SrcGrp.Profile = AC_Pro
                ' The saved name lets a later 9999 call reselect this profile by name.
                RecFormat.Rec_AC_Format_String = AC_Pro.Name

                AC_File.LocalFileName = Nothing

        End Select

        Return True
    End Function

End Module
