Imports LivePlayRecorder32
Imports LivePlayRecorder32.ModuleFirst

Public Class SplitTests

    ''' <summary>Puts a stand-in recording of the given seconds in a new recordings folder and right-clicks it.</summary>
    Private Shared Function SelectRecording(ByVal form As MainForm, ByVal seconds As Integer) As String
        Dim folder As String = RecordingTests.NewRecordingsFolder(form)
        ' The new folder holds only this file, so index 0 selects it.
        TestMedia.Write(Path.Combine(folder, "show.wmv"), seconds)
        ' Refresh makes the list pick up the new file before it is selected.
        form.FileListBoxRecFileList.Refresh()
        form.FileListBoxRecFileList.SelectedIndex = 0
        ' The right-click enables the split menu items and puts the file name in their text, which
        ' the tests check.
        Ui.Fire(form.FileListBoxRecFileList, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        Return folder
    End Function

    Private Shared Function Seconds(ByVal file As String) As Integer
        Dim header() As String = Nothing
        ' One sample stands for one second: the 10-second file splits into clips whose counts add
        ' up to 10.
        Return TestMedia.Read(file, header).Count
    End Function

    ''' <summary>Splits in clips of the given seconds; with whileSplitting, splits again in clips of again seconds.</summary>
    Private Shared Sub AverageSplit(ByVal form As MainForm, ByVal second As String, Optional ByVal whileSplitting As Action(Of AverageSplitForm) = Nothing, Optional ByVal again As String = Nothing)
        Ui.Answer(Sub(dialog)
                      Dim split As AverageSplitForm = CType(dialog, AverageSplitForm)
                      split.ComboBoxSplitHour.Text = "0"
                      split.ComboBoxSplitMinute.Text = "0"
                      split.ComboBoxSplitSecond.Text = second
                      If whileSplitting IsNot Nothing Then
                          ' The timer ticks while the Split click is still running, so
                          ' whileSplitting can watch the dialog or press Stop in the middle of a
                          ' split. The second split runs with again seconds and no watcher.
                          Dim watch As New Timer With {.Interval = 10}
                          AddHandler watch.Tick, Sub() whileSplitting(split)
                          watch.Start()
                          split.ButtonSplit.PerformClick()
                          watch.Dispose()
                          split.ComboBoxSplitSecond.Text = again
                          split.ButtonSplit.PerformClick()
                      Else
                          split.ButtonSplit.PerformClick()
                      End If
                      split.ButtonClose.PerformClick()
                  End Sub)
        form.m_RecFileList_AverageSplit.PerformClick()
    End Sub

    ''' <summary>Cuts each start/end pair of seconds in one dialog; gives whether Split was on while a cut ran.</summary>
    Private Shared Function GetPartOf(ByVal form As MainForm, ParamArray spans() As String) As List(Of Boolean)
        ' Stop being enabled marks a cut in progress, and only then does each tick record whether
        ' Split is enabled.
        Dim splitOnWhileCutting As New List(Of Boolean)
        Ui.Answer(Sub(dialog)
                      Dim part As GetPartOfForm = CType(dialog, GetPartOfForm)
                      Dim watch As New Timer With {.Interval = 10}
                      AddHandler watch.Tick, Sub() If part.ButtonStop.Enabled Then splitOnWhileCutting.Add(part.ButtonSplit.Enabled)
                      watch.Start()
                      ' spans holds start/end pairs, so its length must be even, because an odd
                      ' count reads past the end of the array.
                      For i As Integer = 0 To spans.Length - 1 Step 2
                          part.ComboBoxStartSecond.Text = spans(i)
                          part.ComboBoxEndSecond.Text = spans(i + 1)
                          part.ButtonSplit.PerformClick()
                      Next
                      watch.Dispose()
                      part.ButtonClose.PerformClick()
                  End Sub)
        form.m_RecFileList_GetPartOf.PerformClick()
        Return splitOnWhileCutting
    End Function

    <Fact>
    Public Sub AverageSplitWritesClipsOfTheChosenLengthAndTheRest()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   Dim folder As String = SelectRecording(form, 10)
                   Assert.True(form.m_RecFileList_AverageSplit.Enabled)
                   Assert.EndsWith("show.wmv", form.m_RecFileList_AverageSplit.Text)
                   AverageSplit(form, "3")
                   ' A 10-second file in 3-second clips gives 3 + 3 + 3 and a 1-second rest,
                   ' numbered from 001 with three digits.
                   Assert.Equal({3, 3, 3, 1}, {1, 2, 3, 4}.Select(Function(i) Seconds(Path.Combine(folder, "show_00" & i & ".wmv"))).ToArray())
                   Assert.False(File.Exists(Path.Combine(folder, "show_005.wmv")))
                   Assert.Contains("show_004.wmv", form.FileListBoxRecFileList.Items.Cast(Of String)())
                   ' The chosen split length is saved in the registry.
                   Assert.Equal(3, CInt(Registry.CurrentUser.OpenSubKey("Software\LivePlayRecorder\SplitMediaFile").GetValue("Second_UShort")))
               End Sub)
    End Sub

    <Fact>
    Public Sub GetPartOfWritesTheSpanToTheFirstFreeName()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   Dim folder As String = SelectRecording(form, 10)
                   Assert.True(form.m_RecFileList_GetPartOf.Enabled)
                   ' A file already named show_001 pushes the first cut to show_002.
                   File.WriteAllText(Path.Combine(folder, "show_001.wmv"), "taken")
                   ' The span 2 to 5 gives 3 samples starting at sample 2. Start 7 with end 0 runs
                   ' to the end of the 10-second file, which is 3 seconds, and goes to the next
                   ' free name, show_003.
                   Dim splitOnWhileCutting = GetPartOf(form, "2", "5", "7", "0")
                   Dim header() As String = Nothing
                   Dim source = TestMedia.Read(Path.Combine(folder, "show.wmv"), header)
                   Dim part = TestMedia.Read(Path.Combine(folder, "show_002.wmv"), header)
                   Assert.Equal(3, part.Count)
                   Assert.Equal(source(2), part(0))
                   Assert.Equal(3, Seconds(Path.Combine(folder, "show_003.wmv")))
                   Assert.NotEmpty(splitOnWhileCutting)
                   Assert.DoesNotContain(True, splitOnWhileCutting)
               End Sub)
    End Sub

    <Fact>
    Public Sub SplitAndCutRefuseEmptyLengthsAndSpansAndStopEndsEarlyThenSplitRunsAgain()
        Ui.Run(Sub()
                   Dim form = Ui.MainWindow()
                   Dim folder As String = SelectRecording(form, 10)
                   ' A length of 0, a 0-to-0 span and a span that ends before it starts are all
                   ' refused, so only show.wmv remains.
                   AverageSplit(form, "0")
                   GetPartOf(form, "0", "0")
                   GetPartOf(form, "5", "3")
                   Assert.Single(Directory.GetFiles(folder))
                   Dim splitOnWhileSplitting As New List(Of Boolean)
                   ' One-second clips are split until show_002 exists, then Stop is pressed. The
                   ' watcher also records whether Split is enabled during the split.
                   AverageSplit(form, "1", Sub(split)
                                               If split.ButtonStop.Enabled Then splitOnWhileSplitting.Add(split.ButtonSplit.Enabled)
                                               If File.Exists(Path.Combine(folder, "show_002.wmv")) AndAlso split.ButtonStop.Enabled Then split.ButtonStop.PerformClick()
                                           End Sub, "5")
                   ' After the rerun the folder holds show.wmv, show_001 and show_002, plus
                   ' show_003 if the stopped run wrote it first.
                   Assert.InRange(Directory.GetFiles(folder).Length, 3, 4)
                   Assert.NotEmpty(splitOnWhileSplitting)
                   Assert.DoesNotContain(True, splitOnWhileSplitting)
                   ' The 5-second rerun overwrites show_001 and show_002, splitting the 10 seconds
                   ' into two 5-second clips.
                   Assert.Equal({5, 5}, {1, 2}.Select(Function(i) Seconds(Path.Combine(folder, "show_00" & i & ".wmv"))).ToArray())
               End Sub)
    End Sub

End Class
