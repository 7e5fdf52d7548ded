Imports LivePlayRecorder32
Imports LivePlayRecorder32.ModuleFirst
Imports LivePlayRecorder32.ModuleLanguage

Public Class ListAndOptionTests

    <Fact>
    Public Sub RecordingIsSizedPlayedRenamedAndDeletedButNotWhilePlaying()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   Dim folder As String = RecordingTests.NewRecordingsFolder(form)
                   TestMedia.Write(Path.Combine(folder, "take.wmv"), 30)
                   Dim list = form.FileListBoxRecFileList
                   ' The recording was written after the list was filled, so the list is refreshed
                   ' before its first entry is selected.
                   list.Refresh()
                   list.SelectedIndex = 0
                   Ui.Fire(list, "OnClick", EventArgs.Empty)
                   ' The expected label uses the same rule as MediaFileSize: whole kilobytes plus
                   ' one.
                   Assert.Equal(CInt(New FileInfo(Path.Combine(folder, "take.wmv")).Length \ 1024 + 1) & "KB", form.LabelRecFileSize.Text)
                   Ui.Fire(list, "OnDoubleClick", EventArgs.Empty)
                   Ui.WaitFor(Function() form.AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsPlaying)
                   ' While the file plays, both rename and delete must answer with a message
                   ' instead of acting. The file's existence afterwards confirms that delete did
                   ' nothing.
                   For Each refuse As ToolStripMenuItem In {form.m_RecFileList_Rename, form.m_RecFileList_Delete}
                       Dim message = Ui.AnswerMessage()
                       refuse.PerformClick()
                       Assert.NotNull(message())
                   Next
                   Assert.True(File.Exists(Path.Combine(folder, "take.wmv")))
                   form.ButtonStop.PerformClick()

                   Ui.Answer(Sub(dialog)
                                 Dim rename As RenameRecFileForm = CType(dialog, RenameRecFileForm)
                                 Assert.Equal("take.wmv", rename.TextBoxOldName.Text)
                                 ' An empty new name is rejected, so the dialog stays visible.
                                 ' Only the non-empty name closes it, renames the file on disk and
                                 ' updates the selected list entry.
                                 rename.TextBoxNewName.Text = ""
                                 rename.ButtonOK.PerformClick()
                                 Assert.True(rename.Visible)
                                 rename.TextBoxNewName.Text = "kept.wmv"
                                 rename.ButtonOK.PerformClick()
                             End Sub)
                   form.m_RecFileList_Rename.PerformClick()
                   Assert.True(File.Exists(Path.Combine(folder, "kept.wmv")))
                   Assert.Equal("kept.wmv", list.FileName)

                   ' The Delete key asks for confirmation. With yes, the file and its list entry
                   ' are both removed, leaving the folder and the list empty.
                   Ui.AnswerYes()
                   Ui.Fire(list, "OnKeyDown", New KeyEventArgs(Keys.Delete))
                   Assert.Empty(Directory.GetFiles(folder))
                   Assert.Equal(0, list.Items.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub HidingAListNarrowsTheWindowAndShowingItWidensItAgain()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   Dim width As Integer = form.Width
                   form.m_M_HideChannels.PerformClick()
                   ' A hidden panel keeps a width of 1 pixel, so the window shrinks by the list
                   ' width minus 1. For example, a list width of 200 narrows the window by 199.
                   ' Showing the panel again restores the exact original width.
                   Assert.Equal(width - (ListControlWith_UInteger - 1), form.Width)
                   Assert.Equal(1, form.PanelChannel.Width)
                   form.m_M_HideChannels.PerformClick()
                   Assert.Equal(width, form.Width)
                   form.m_M_HideRecFiles.PerformClick()
                   Assert.Equal(1, form.PanelRecFile.Width)
                   form.m_M_HideRecFiles.PerformClick()
                   Assert.Equal(width, form.Width)
               End Sub)
    End Sub

    <Fact>
    Public Sub OptionsAndWindowPlaceAreSavedOnExitAndRestoredAtTheNextStart()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   ' Each option is flipped, saved when the window closes, and checked for the
                   ' inverted value after the reopen. The final loop flips them back, so the
                   ' stored settings end where they began.
                   Dim items = {form.m_M_TopMost, form.m_M_HideRecFiles, form.m_M_AutoReconnect, form.m_M_RestrictMouseAreaOnScreen, form.m_M_LivePlaybackRecScreen}
                   Dim before = items.Select(Function(i) i.Checked).ToArray()
                   For Each item In items
                       item.PerformClick()
                   Next
                   Assert.Equal(Not before(0), form.TopMost)
                   form.Bounds = New Rectangle(120, 90, 700, 430)
                   Dim bounds As Rectangle = form.Bounds
                   Dim knob As Integer = form.PictureBoxVolumeTop.Left, volume As Integer = form.AxWindowsMediaPlayer1.settings.volume
                   form.Close()
                   form = Ui.MainWindow()
                   ' The saved state is applied through TimerLoadMainFormState, so the checks wait
                   ' until that timer has turned itself off.
                   Ui.WaitFor(Function() Not form.TimerLoadMainFormState.Enabled)
                   items = {form.m_M_TopMost, form.m_M_HideRecFiles, form.m_M_AutoReconnect, form.m_M_RestrictMouseAreaOnScreen, form.m_M_LivePlaybackRecScreen}
                   Assert.Equal(before.Select(Function(b) Not b).ToArray(), items.Select(Function(i) i.Checked).ToArray())
                   Assert.Equal(bounds, form.Bounds)
                   ' The volume knob position and the player volume are saved and restored along
                   ' with the menu options.
                   Assert.Equal(knob, form.PictureBoxVolumeTop.Left)
                   Assert.Equal(volume, form.AxWindowsMediaPlayer1.settings.volume)
                   For Each item In items
                       item.PerformClick()
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub SidePanelsMirrorWhenTheWindowCrossesTheMiddleOfTheScreen()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   Dim middle As Integer = Screen.PrimaryScreen.Bounds.Width \ 2
                   ' MonitorWindowPosition lays the window out by its side of the screen's middle.
                   ' To the right, the player starts at 0 and the channel panel sits right of the
                   ' recordings panel. To the left, the channel panel starts at 0 and the player
                   ' follows both panels.
                   form.Left = middle + 10
                   Ui.CallPrivate(form, "MonitorWindowPosition")
                   Assert.Equal(0, form.AxWindowsMediaPlayer1.Left)
                   Assert.True(form.PanelChannel.Left > form.PanelRecFile.Left)
                   form.Left = middle - form.Width - 10
                   Ui.CallPrivate(form, "MonitorWindowPosition")
                   Assert.Equal(0, form.PanelChannel.Left)
                   Assert.Equal(form.PanelChannel.Width + form.PanelRecFile.Width, form.AxWindowsMediaPlayer1.Left)
               End Sub)
    End Sub

    <Fact>
    Public Sub RestrictedMousePointerIsPushedOutOfTheRecordedArea()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   ' The restricted area spans x 100 to 300 and y 100 to 200. The pointer starts
                   ' inside it at (150,150), and one timer tick must push it to (302,202), two
                   ' pixels past the right and bottom edges.
                   Restrict_Left_Integer = 100 : Restrict_Left_Plus_Width_Integer = 300
                   Restrict_Top_Integer = 100 : Restrict_Top_Plus_Height_Integer = 200
                   Cursor.Position = New Point(150, 150)
                   Ui.Fire(form.TimerRestricMouse, "OnTick", EventArgs.Empty)
                   Ui.WaitFor(Function() Cursor.Position = New Point(302, 202), 3)
               End Sub)
    End Sub

    <Fact>
    Public Sub AboutAndHowToWorkWindowsShowTheProgramsDetails()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   Ui.Answer(Sub(dialog)
                                 Dim about As AboutForm = CType(dialog, AboutForm)
                                 ' The About window must show the program's version and e-mail,
                                 ' and a read-only site box with its tooltip. It is closed through
                                 ' its own button.
                                 Assert.Contains(MyApp.AppVersion_String, about.LabelVersion.Text)
                                 Assert.Equal(MyApp.AppEmail_String, about.TextBoxAppEmail.Text)
                                 Assert.True(about.TextBoxAppSite.ReadOnly)
                                 Assert.Equal(AboutForm_TextBoxAppSite_Tip_Str, about.ToolTip1.GetToolTip(about.TextBoxAppSite))
                                 about.ButtonClose.PerformClick()
                             End Sub)
                   form.m_M_About.PerformClick()
                   Dim shown As Boolean
                   Ui.Answer(Sub(dialog)
                                 ' For How To Work, only the type of the window that opens is
                                 ' checked before it is closed.
                                 shown = TypeOf dialog Is HowToWork
                                 dialog.Close()
                             End Sub)
                   form.m_M_HowToWork.PerformClick()
                   Assert.True(shown)
               End Sub)
    End Sub

    <Fact>
    Public Sub SelectedOutputFolderBecomesTheRecordingsFolder()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   Dim folder As String = TestMedia.NewFolder()
                   TestMedia.Write(Path.Combine(folder, "there.wma"), 1)
                   Ui.Answer(Sub(dialog)
                                 ' The window passed in keeps its FolderBrowserDialog in a private
                                 ' field named "owner". Reflection reaches it so the folder can be
                                 ' set before OK is clicked.
                                 Dim browser = CType(dialog.GetType().GetField("owner", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(dialog), FolderBrowserDialog)
                                 browser.SelectedPath = folder
                                 dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                             End Sub)
                   form.m_RecFileList_SelectOutFolder.PerformClick()
                   ' The chosen folder becomes the recordings path, and the list is refilled with
                   ' that folder's only file.
                   Assert.Equal(folder, MainFormSet.RecFilePath_String)
                   Assert.Equal({"there.wma"}, form.FileListBoxRecFileList.Items.Cast(Of String)().ToArray())
               End Sub)
    End Sub

End Class
