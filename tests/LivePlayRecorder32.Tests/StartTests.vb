Public Class StartTests

    <Fact>
    Public Sub MainWindowLoadsWithSeededChannelsAndSavesItsSettingsOnClose()
        Ui.Run(Sub()
                   Registry.CurrentUser.DeleteSubKeyTree("Software\LivePlayRecorder", False)
                   Dim form = Ui.MainWindow()
                   Assert.Equal(15, form.ListBoxChannels.Items.Count)
                   Assert.Equal(Global.LivePlayRecorder32.ModuleLanguage.MainForm_ButtonRecVoiceStart_Text_Str, form.ButtonRecVoice.Text)
                   Assert.Equal(Global.LivePlayRecorder32.ModuleLanguage.MainForm_ButtonRecTVCamStart_Text_Str, form.ButtonRecTVCam.Text)
                   Assert.Equal(Global.LivePlayRecorder32.ModuleLanguage.MainForm_ButtonRecScreenStart_Text_Str, form.ButtonRecScreen.Text)
                   form.Close()
                   Assert.NotNull(Registry.CurrentUser.OpenSubKey("Software\LivePlayRecorder\MainFormSet"))
                   Assert.NotNull(Registry.CurrentUser.OpenSubKey("Software\LivePlayRecorder\Options"))
               End Sub)
    End Sub

End Class
