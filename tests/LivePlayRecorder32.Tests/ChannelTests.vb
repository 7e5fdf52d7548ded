Imports LivePlayRecorder32
Imports LivePlayRecorder32.ModuleFirst
Imports LivePlayRecorder32.ModuleLanguage

Public Class ChannelTests

    ''' <summary>
    ''' Opens the per-user registry key that holds the channels, creating it if it is absent. Each
    ''' value is named by its listed entry (a kind prefix plus the name, such as T_Loop) and holds
    ''' that channel's address.
    ''' </summary>
    Private Shared Function Channels() As RegistryKey
        Return Registry.CurrentUser.CreateSubKey("Software\LivePlayRecorder\Channels")
    End Function

    ''' <summary>
    ''' Selects the entry, then raises a right-button mouse-down on the list. The edit and delete
    ''' steps below run after this to act on that channel.
    ''' </summary>
    Private Shared Sub RightClick(ByVal form As MainForm, ByVal name As String)
        form.ListBoxChannels.SelectedItem = name
        Ui.Fire(form.ListBoxChannels, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
    End Sub

    <Fact>
    Public Sub AddAsksForNameUrlAndKindThenStoresTheChannelAtTheTop()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   ' The dialog keeps its texts between uses: this one starts as at the program's start.
                   Global.LivePlayRecorder32.My.MyProject.Forms.AddChannelForm = Nothing
                   Dim messages As New List(Of String)
                   Ui.Answer(Sub(dialog)
                                 Dim add As AddChannelForm = CType(dialog, AddChannelForm)
                                 ' Each pass arms a message answer, clicks Save, records the
                                 ' refusal, then fills one more field. Save gives message 01 with
                                 ' all three fields empty, 02 once the name is filled and 03 once
                                 ' the address is filled too. The click after the loop, with the
                                 ' kind set as well, is accepted.
                                 For Each fill As Action In {Sub() add.TextBoxChannelName.Text = "Loop", Sub() add.TextBoxChannelURL.Text = "http://127.0.0.1/loop", Sub() add.RadioButtonTV.Checked = True}
                                     Dim message = Ui.AnswerMessage()
                                     add.ButtonSave.PerformClick()
                                     messages.Add(message())
                                     fill()
                                 Next
                                 add.ButtonSave.PerformClick()
                             End Sub)
                   form.m_ListBoxChannels_Add.PerformClick()
                   Assert.Contains(AddChannelForm_Msg_ButtonSave_Click_01_Str, messages(0))
                   Assert.Contains(AddChannelForm_Msg_ButtonSave_Click_02_Str, messages(1))
                   Assert.Contains(AddChannelForm_Msg_ButtonSave_Click_03_Str, messages(2))
                   ' The TV kind gives the T_ prefix, and a new channel is put at the top of the
                   ' list.
                   Assert.Equal("T_Loop", form.ListBoxChannels.Items(0))
                   Assert.Equal("http://127.0.0.1/loop", Channels().GetValue("T_Loop"))
               End Sub)
    End Sub

    <Fact>
    Public Sub ReAddedChannelIsListedOnceWithItsNewAddressAndExitKeepsEveryChannel()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   For Each url As String In {"http://127.0.0.1/first", "http://127.0.0.1/second"}
                       Ui.Answer(Sub(dialog)
                                     Dim add As AddChannelForm = CType(dialog, AddChannelForm)
                                     add.TextBoxChannelName.Text = "Twice"
                                     add.TextBoxChannelURL.Text = url
                                     add.RadioButtonTV.Checked = True
                                     ' Both adds use the name Twice, so the second one must
                                     ' replace the listed entry rather than add another.
                                     add.ButtonApply.PerformClick()
                                     add.ButtonSave.PerformClick()
                                 End Sub)
                       form.m_ListBoxChannels_Add.PerformClick()
                   Next
                   ' Taken before the rename below, so the check after the exit covers every
                   ' channel that was listed at this point.
                   Dim names() As String = form.ListBoxChannels.Items.Cast(Of String)().ToArray()
                   Assert.Equal(names.Distinct().Count(), names.Length)
                   Assert.Equal("T_Twice", names(0))
                   ' A channel renamed to a name already listed is listed twice until the exit.
                   Channels().SetValue("T_Other", "http://127.0.0.1/other")
                   form.ListBoxChannels.Items.Insert(1, "T_Other")
                   RightClick(form, "T_Other")
                   Ui.Answer(Sub(dialog)
                                 Dim edit As EditChannelForm = CType(dialog, EditChannelForm)
                                 edit.TextBoxChannelName.Text = "Twice"
                                 edit.ButtonSave.PerformClick()
                             End Sub)
                   form.m_ListBoxChannels_Edit.PerformClick()
                   form.Close()
                   Assert.All(names, Sub(name) Assert.NotNull(Channels().GetValue(name)))
                   ' Of the two T_Twice entries, the address kept after the exit is the renamed
                   ' channel's.
                   Assert.Equal("http://127.0.0.1/other", Channels().GetValue("T_Twice"))
               End Sub)
    End Sub

    <Fact>
    Public Sub EditRenamesTheChannelInPlaceAndDeleteRemovesItAfterConfirmation()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   Channels().SetValue("T_Old", "http://127.0.0.1/old")
                   form.ListBoxChannels.Items.Insert(1, "T_Old")
                   RightClick(form, "T_Old")
                   ' AnswerMessage returns a function that yields the text only after the box has
                   ' been shown, so refused is read once the dialog has closed.
                   Dim refused As Func(Of String) = Nothing
                   Dim keptOpen As Boolean
                   Ui.Answer(Sub(dialog)
                                 Dim edit As EditChannelForm = CType(dialog, EditChannelForm)
                                 Assert.Equal("http://127.0.0.1/old", edit.TextBoxChannelURL.Text)
                                 edit.TextBoxChannelName.Text = " "
                                 refused = Ui.AnswerMessage()
                                 edit.ButtonApply.PerformClick()
                                 ' A blank name is refused on Apply and again on Save. After the
                                 ' refused Save, the dialog must still be shown with Apply
                                 ' enabled.
                                 Ui.AnswerMessage()
                                 edit.ButtonSave.PerformClick()
                                 keptOpen = edit.Visible AndAlso edit.ButtonApply.Enabled
                                 edit.TextBoxChannelName.Text = "New"
                                 edit.RadioButtonRadio.Checked = True
                                 edit.ButtonSave.PerformClick()
                             End Sub)
                   form.m_ListBoxChannels_Edit.PerformClick()
                   Assert.Contains(EditChannelForm_Msg_ButtonSave_Click_01_Str, refused())
                   Assert.True(keptOpen)
                   ' Renaming keeps the entry at index 1 with the radio prefix R_, moves the
                   ' address to the new value name and removes the old value.
                   Assert.Equal("R_New", form.ListBoxChannels.Items(1))
                   Assert.Null(Channels().GetValue("T_Old"))
                   Assert.Equal("http://127.0.0.1/old", Channels().GetValue("R_New"))

                   RightClick(form, "R_New")
                   ' The confirmation is answered Yes before Delete is pressed, because the key
                   ' handler asks for it during that press.
                   Ui.AnswerYes()
                   Ui.Fire(form.ListBoxChannels, "OnKeyDown", New KeyEventArgs(Keys.Delete))
                   Assert.DoesNotContain("R_New", form.ListBoxChannels.Items.Cast(Of String)())
                   Assert.Null(Channels().GetValue("R_New"))
                   ' After the deletion, the selection stays at index 1, where the deleted entry
                   ' was.
                   Assert.Equal(1, form.ListBoxChannels.SelectedIndex)
               End Sub)
    End Sub

    <Fact>
    Public Sub ExportedChannelsImportBackAndOtherFilesAreRefused()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   Dim file As String = Path.Combine(TestMedia.NewFolder(), "channels.ini")
                   Ui.Answer(Sub(dialog) Ui.ChooseFile(dialog, file))
                   form.m_ListBoxChannels_ExportChannels.PerformClick()
                   Dim lines() As String = IO.File.ReadAllLines(file)
                   Assert.Equal("LPRChannelList", lines(0))
                   Assert.Equal(1 + 2 * form.ListBoxChannels.Items.Count, lines.Length)
                   Assert.Equal(Channels().GetValue(lines(1)), lines(2))

                   ' A blank line between channels is passed over; a last name without its address is left out.
                   IO.File.WriteAllLines(file, {"LPRChannelList", "T_Imported", "http://127.0.0.1/imported", "", "T_Next", "http://127.0.0.1/next", "T_NoAddress"})
                   Ui.Answer(Sub(dialog) Ui.ChooseFile(dialog, file))
                   form.m_ListBoxChannels_ImportChannels.PerformClick()
                   Assert.Contains("T_Imported", form.ListBoxChannels.Items.Cast(Of String)())
                   Assert.Equal("http://127.0.0.1/imported", Channels().GetValue("T_Imported"))
                   Assert.Equal("http://127.0.0.1/next", Channels().GetValue("T_Next"))
                   ' No value name may start with http. Such a name would mean the blank line had
                   ' shifted the pairing, so that an address was read as a name.
                   Assert.DoesNotContain(Channels().GetValueNames(), Function(name) name = "T_NoAddress" OrElse name.StartsWith("http"))

                   IO.File.WriteAllLines(file, {"SomethingElse", "T_Bad", "http://127.0.0.1/bad"})
                   ' A file without the header line is refused with a message box. The box is
                   ' answered here before the file is chosen because it appears after the choice,
                   ' and none of the file's channels is stored.
                   Ui.Answer(Sub(dialog)
                                 Dim message = Ui.AnswerMessage()
                                 Ui.ChooseFile(dialog, file)
                             End Sub)
                   form.m_ListBoxChannels_ImportChannels.PerformClick()
                   Assert.Null(Channels().GetValue("T_Bad"))
               End Sub)
    End Sub

End Class
