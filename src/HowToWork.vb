''' <summary>
''' Fills the form's captions and some label positions from localized string and offset values,
''' places the form relative to MainForm, and deletes two installer executables from the application
''' folder each time the form loads; its link label opens the FAQ page under the application's base
''' URL.
''' </summary>
Public Class HowToWork

    Private Sub HowToWork_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Any error in the later steps, such as a locked file, is skipped and the next statement
        ' runs, so the form still opens.
        On Error Resume Next

        Language()

        ' For example, with MainForm at Top 100 this form opens at Top 180, sharing the same left
        ' edge.
        Left = MainForm.Left
        Top = MainForm.Top + 80

        ' File.Delete raises no error when the file is already absent, so later loads repeat
        ' harmlessly.
        System.IO.File.Delete(MyApp.MainAppPath_String & "\WMEncoder90_en.exe")
        System.IO.File.Delete(MyApp.MainAppPath_String & "\dotnetfx2.exe")
    End Sub

    Private Sub Language()
        Text = HowToWorkForm_Title_Str

        LabelYouTube.Text = HowToWorkForm_LabelYouTube_Text_Str
        LabelYouTube01.Text = HowToWorkForm_LabelYouTube01_Text_Str
        LabelYouTubeButton.Text = HowToWorkForm_LabelYouTubeButton_Text_Str
        ' Each Left offset is set together with its caption, so a translation of different length
        ' can be repositioned with it.
        LabelYouTubeButton.Left = HowToWorkForm_LabelYouTubeButton_Left_int
        LabelYouTube02.Text = HowToWorkForm_LabelYouTube02_Text_Str
        LabelYouTube02.Left = HowToWorkForm_LabelYouTube02_Left_int

        LabelTV.Text = HowToWorkForm_LabelTV_Text_Str
        LabelTV01.Text = HowToWorkForm_LabelTV01_Text_Str
        LabelTVButton.Text = HowToWorkForm_LabelTVButton_Text_Str
        LabelTVButton.Left = HowToWorkForm_LabelTVButton_Left_int
        LabelTV02.Text = HowToWorkForm_LabelTV02_Text_Str
        LabelTV02.Left = HowToWorkForm_LabelTV02_Left_int

        LabelVoice.Text = HowToWorkForm_LabelVoice_Text_Str
        LabelVoice01.Text = HowToWorkForm_LabelAudio01_Text_Str
        LabelVoiceButton.Text = HowToWorkForm_LabelVoiceButton_Text_Str
        LabelVoiceButton.Left = HowToWorkForm_LabelVoiceButton_Left_int
        LabelVoice02.Text = HowToWorkForm_LabelVoice02_Text_Str
        LabelVoice02.Left = HowToWorkForm_LabelVoice02_Left_int

        LabelCamVideo.Text = HowToWorkForm_LabelCamVideo_Text_Str
        LabelCamVideo01.Text = HowToWorkForm_LabelCamVideo01_Text_Str
        LabelCamVideoButton.Text = HowToWorkForm_LabelCamVideoButton_Text_Str
        LabelCamVideoButton.Left = HowToWorkForm_LabelCamVideoButton_Left_int
        LabelCamVideo02.Text = HowToWorkForm_LabelCamVideo02_Text_Str
        LabelCamVideo02.Left = HowToWorkForm_LabelCamVideo02_Left_int

        LabelWhyBlackScreen.Text = HowToWorkForm_LabelWhyBlackScreen_Text_Str
        LabelNoSound.Text = HowToWorkForm_LabelNoSound_Text_Str
        LinkLabelWhyBlackScreen.Text = HowToWorkForm_LinkLabelWhyBlackScreen_Text_Str
    End Sub

    Private Sub LinkLabelWhyBlackScreen_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelWhyBlackScreen.LinkClicked
        ' The URL is passed to the shell, which opens it with the default handler.
        System.Diagnostics.Process.Start(MyApp.AppURL_String & "/faq.htm")
    End Sub
End Class
