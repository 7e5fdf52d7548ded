''' <summary>
''' Checks a first start from an empty registry. The open window is closed before the program's
''' registry tree is deleted, so its own save cannot bring settings back. The reopened window then
''' loads defaults, seeds the channel list and shows help, and writes its settings keys when it
''' closes.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub MainWindowLoadsWithSeededChannelsShowsHelpAndSavesItsSettingsOnClose()
        Ui.Run(Sub()
                   Ui.MainWindow().Close()
                   ' The False argument lets the deletion go ahead quietly when the key tree is
                   ' missing.
                   Registry.CurrentUser.DeleteSubKeyTree("Software\LivePlayRecorder", False)
                   Dim form = Ui.MainWindow(firstStartHelp:=True)
                   Assert.Equal(15, form.ListBoxChannels.Items.Count)
                   Assert.Equal(Global.LivePlayRecorder32.ModuleLanguage.MainForm_ButtonRecVoiceStart_Text_Str, form.ButtonRecVoice.Text)
                   Assert.Equal(Global.LivePlayRecorder32.ModuleLanguage.MainForm_ButtonRecTVCamStart_Text_Str, form.ButtonRecTVCam.Text)
                   Assert.Equal(Global.LivePlayRecorder32.ModuleLanguage.MainForm_ButtonRecScreenStart_Text_Str, form.ButtonRecScreen.Text)
                   Dim help = Global.LivePlayRecorder32.My.MyProject.Forms.HowToWork
                   Ui.WaitFor(Function() help.Visible)
                   help.Close()
                   form.Close()
                   Assert.NotNull(Registry.CurrentUser.OpenSubKey("Software\LivePlayRecorder\MainFormSet"))
                   Assert.NotNull(Registry.CurrentUser.OpenSubKey("Software\LivePlayRecorder\Options"))
               End Sub)
    End Sub

End Class
