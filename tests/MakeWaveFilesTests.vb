Imports sybetro
Imports sybetro.My.MyProject

''' <summary>Several mock-exam WAVE files at once: DialogMakeWaveFileOption and PlMakeWaveFilesFmMultiText.</summary>
Public Class MakeWaveFilesTests
    Inherits ProgramTest

    ''' <summary>Checks CheckBoxMakeWaveOption, lets act work in the dialog, then closes it.</summary>
    Private Shared Sub InDialog(main As frmMain, act As Action(Of DialogMakeWaveFileOption))
        ' The watcher is in place before the box is checked, because checking
        ' CheckBoxMakeWaveOption is what opens the dialog that act works in.
        Using WhenOpen(Function(f) TypeOf f Is DialogMakeWaveFileOption,
            Sub(f)
                act(DirectCast(f, DialogMakeWaveFileOption))
                ' act may already have closed the dialog, for example with キャンセル, so Close is
                ' called only if it is still showing.
                If f.Visible Then f.Close()
            End Sub)
            main.CheckBoxMakeWaveOption.Checked = True
        End Using
    End Sub

    ''' <summary>Clicks 作成 and answers 確認 with answer.</summary>
    Private Shared Sub MakeFiles(f As Form, Optional answer As String = "Yes")
        ' The handler for the 確認 box is set up before 作成 is clicked. answer names the button to
        ' click, "Yes" unless a caller passes another.
        Using WhenOpen(IsMsgBox("確認"), Sub(m) ClickButton(m, answer))
            ClickButton(f, "作成")
        End Using
    End Sub

    ''' <summary>A modal dialog disables the main window, and Enabled reads False on it; Mono's own flag tells what the program set.</summary>
    Friend Shared Function OwnEnabled(c As Control) As Boolean
        ' Reads the control's private is_enabled field by reflection, so the result is what was
        ' set on this control even while a modal dialog has disabled the window around it.
        Return CBool(GetType(Control).GetField("is_enabled", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(c))
    End Function

    ''' <summary>Every text of the status strip, with whether the main window was locked then.</summary>
    Private Shared Function WatchStatus(main As frmMain, locked As List(Of Boolean)) As List(Of String)
        Dim texts As New List(Of String)
        ' The handler is never removed. Each new label text is stored together with whether
        ' ButtonStart and RadioButtonHugoulkakunin were both disabled by their own flags at that
        ' moment.
        AddHandler main.ToolStripStatusLabelMain.TextChanged,
            Sub()
                texts.Add(main.ToolStripStatusLabelMain.Text)
                locked.Add(Not OwnEnabled(main.ButtonStart) And Not OwnEnabled(main.RadioButtonHugoulkakunin))
            End Sub
        ' The list starts empty and fills as the label changes during the run; callers read it
        ' afterwards.
        Return texts
    End Function

    Private Shared Sub AssertProgress(status As List(Of String), total As Integer)
        ' Only texts containing "/total" are kept, and repeats are dropped. For total 3 they must
        ' read 1/3, 2/3 and 3/3 ファイル作成中, in that order.
        Assert.Equal(Enumerable.Range(1, total).Select(Function(n) n & "/" & total & "ファイル作成中"), status.Where(Function(t) t.Contains("/" & total)).Distinct())
        ' The very last text, after all progress, must be the completion message.
        Assert.Equal("WAVEファイル作成完了.", status.Last())
    End Sub

    ''' <summary>The main window given back; flags, counters and DialogOptionMogishiken's OK as before.</summary>
    Private Shared Sub AssertRunEnded(main As frmMain)
        ' After a run, these controls must be enabled by their own flags again, and ButtonStop
        ' must not be.
        Assert.True(OwnEnabled(main.ButtonStart) And OwnEnabled(main.RadioButtonHugoulkakunin) And OwnEnabled(main.ComboBoxMogishikenMenu))
        Assert.False(OwnEnabled(main.ButtonStop))
        ' Every making flag must be back to False and the counters back to zero.
        Assert.False(BlMakeMogishikenWaveFile Or BlMakeMogishikenMultiWaveFile Or BlMakeJapaneseMogishikenWaveFile Or BlMakeJapaneseMogishikenMultiWaveFile)
        Assert.Equal(0, IntCountMakingWave + IntCountTotalMakeWave + IntCountTotalMakeJapaneseWave)
        ' The text-list run captions DialogOptionMogishiken's OK button 作成, so it must read "OK"
        ' again afterwards.
        Assert.Equal("OK", Forms.DialogOptionMogishiken.OK_Button.Text)
    End Sub

    Friend Shared Function Samples(wave As String) As Short()
        Dim bytes = File.ReadAllBytes(wave)
        ' The 44-byte header is skipped and the rest is read as 16-bit samples. An odd last byte
        ' is dropped: for example 1045 bytes give 500 samples.
        Dim s((bytes.Length - 44) \ 2 - 1) As Short
        Buffer.BlockCopy(bytes, 44, s, 0, s.Length * 2)
        Return s
    End Function

    Friend Shared Function Transcript(wave As String) As String
        ' The transcript is the .txt beside the WAVE file, read as shift_jis and with line breaks
        ' removed so it compares as one string.
        Return File.ReadAllText(Path.ChangeExtension(wave, "txt"), Text.Encoding.GetEncoding("shift_jis")).Replace(Environment.NewLine, "")
    End Function

    ''' <summary>Registers t1..t3.txt in DialogOptionMogishiken's list (the first two checked) as a saved list.</summary>
    Private Sub RegisterTexts(english As Boolean, texts() As String)
        Dim ini As New List(Of String)
        For i = 1 To texts.Length
            ' English texts are written as UTF-8 and Japanese ones as shift_jis. Entries are
            ' numbered from 1, and CHECKED is True only while i < 3, so t1 and t2 are checked and
            ' t3 is not.
            File.WriteAllText(Path.Combine(Dir, "t" & i & ".txt"), texts(i - 1), If(english, Text.Encoding.UTF8, Text.Encoding.GetEncoding("shift_jis")))
            ini.AddRange({"TEFNAME" & i & "=t" & i & ".txt", "TEFPATH" & i & "=" & Path.Combine(Dir, "t" & i & ".txt"), "CHECKED" & i & "=" & (i < 3)})
        Next
        ' Callers run this before Start, so the list file is there when the program starts.
        File.WriteAllLines(Path.Combine(Dir, If(english, "ton2kh_e3.ini", "ton2kh_j3.ini")), ini)
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub TwoFiveLetterAndOneIrregularExamMakeThreeWaveFilesWithTranscripts(english As Boolean)
        Dim main = Start()
        If Not english Then main.和文JToolStripMenuItem.PerformClick()
        Dim locked As New List(Of Boolean)
        Dim status = WatchStatus(main, locked)
        InDialog(main,
            Sub(f)
                ' Two 5moji files plus one huteichou file make three in all, which AssertProgress
                ' expects as 1/3 to 3/3.
                f.NumericUpDown5Moji.Value = 2
                f.NumericUpDownHuteichou.Value = 1
                MakeFiles(f)
                ' Checked inside the dialog, right after the run and while the dialog is still
                ' open.
                AssertRunEnded(main)
            End Sub)
        ' English files go to "wave" and Japanese ones to "wave_Jpn".
        Dim folder = Path.Combine(Dir, If(english, "wave", "wave_Jpn"))
        Assert.Equal(2, Directory.GetFiles(folder, "5moji_*.wav").Length)
        Assert.Single(Directory.GetFiles(folder, "huteichou_*.wav"))
        Assert.Equal(3, Directory.GetFiles(folder, "*.txt").Length)
        For Each wave In Directory.GetFiles(folder, "*.wav")
            StartAndCloseTests.CheckWave(wave)
            ' Each transcript is one line that begins with "HR HR" and ends with its language's
            ' closing mark.
            Assert.Matches(If(english, "^HR HR = .* \+$", "^HR HR \[ﾎﾚ\] .* \[ﾗﾀ\]$"), Transcript(wave))
        Next
        AssertProgress(status, 3)
        ' No status change happened while the main window was unlocked.
        Assert.DoesNotContain(False, locked)
    End Sub

    <Fact>
    Public Sub TheDialogsOwnSpeedToneQualityVolumeBoundsAndTimeAreUsed()
        Dim main = Start()
        InDialog(main,
            Sub(f)
                f.NumericUpDownSpeed.Value = 50
                f.NumericUpDownToneFreq.Value = 1000
                f.TrackBarSoundQuality.Value = 2
                f.TrackBarSoundVolume.Value = 3
                f.NumericUpDownLowerBound.Value = 2
                f.NumericUpDownUpperBound.Value = 3
                f.NumericUpDownExamTime.Value = 2
                f.NumericUpDownHuteichou.Value = 1
                MakeFiles(f)
            End Sub)
        Dim wave = Directory.GetFiles(Path.Combine(Dir, "wave"), "*.wav").Single()
        ' This drops the first three words, reverses the rest and drops the closing mark. For
        ' example "HR HR = AB CDE FG +" gives FG, CDE, AB, so the first entry is the last group
        ' sent.
        Dim groups = Transcript(wave).Split(" "c).Skip(3).Reverse().Skip(1).ToArray()
        ' Groups of 2 or 3 (the last one sent may be cut short); about 2/3 of speed 50 x 2 minutes are letters.
        Assert.All(groups.Skip(1), Sub(g) Assert.InRange(g.Length, 2, 3))
        ' Letters counted over all groups must come to between 50 and 75.
        Assert.InRange(groups.Sum(Function(g) g.Length), 50, 75)
        Dim s = Samples(wave)
        ' The first dot of "HR" lasts 120 ms at speed 50 (8000 samples a second).
        Dim dotEnd = Enumerable.Range(100, 2000).First(Function(i) s.Skip(i).Take(20).All(Function(x) x = 0))
        ' 120 ms at 8000 samples a second is 960 samples, and the range allows a little either
        ' side.
        Assert.InRange(dotEnd, 900, 980)
        ' Volume 3 is 5 dB over 10000 (sampled at sin(3pi/8) at 1000 Hz); quality 2 rises in 35 ms.
        Dim peak = s.Take(dotEnd).Max(Function(x) Math.Abs(CInt(x)))
        ' 10000 × 10^(5/20) is about 17780, and times sin(3pi/8) ≈ 0.924 it gives about 16430,
        ' inside the range.
        Assert.InRange(peak, 15000, 19000)
        ' The first 40 samples (5 ms) stay under a quarter of the peak, which shows the slow rise.
        Assert.True(s.Take(40).Max(Function(x) Math.Abs(CInt(x))) < peak / 4)
        ' 1000 Hz: 125 sign changes in 500 samples.
        Assert.InRange(Enumerable.Range(300, 500).Count(Function(i) Math.Sign(s(i)) * Math.Sign(s(i + 1)) < 0), 120, 130)
        ' The main window keeps its own.
        Assert.Equal({25, 240, 1, 6}, {CInt(main.NumericUpDownSpeed.Value), IntDot, IntOptionLower, IntOptionUpper})
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub WithTheTextBoxTwoCheckedTextsMakeTwoMoreFiles(english As Boolean)
        Dim texts() As String = If(english, {"CQ CQ DE JA1ZZZ K", "ABC DEF", "QRZ"}, {"イロハ ニホヘト", "チリヌル", "ヲワカ"})
        ' The texts and their list are written before Start, so the program finds them when it
        ' starts.
        RegisterTexts(english, texts)
        Dim main = Start()
        If Not english Then main.和文JToolStripMenuItem.PerformClick()
        Dim status = WatchStatus(main, New List(Of Boolean))
        Dim caption As String = Nothing
        InDialog(main,
            Sub(f)
                f.NumericUpDown5Moji.Value = 1
                f.CheckBoxText.Checked = True
                ' With CheckBoxText checked, OK opens DialogOptionMogishiken. Its caption is read
                ' before MakeFiles clicks 作成 in it.
                Using WhenOpen(Function(d) TypeOf d Is DialogOptionMogishiken,
                    Sub(d)
                        caption = DirectCast(d, DialogOptionMogishiken).OK_Button.Text
                        MakeFiles(d)
                    End Sub)
                    f.OK_Button.PerformClick()
                End Using
            End Sub)
        Assert.Equal("作成", caption)
        Dim folder = Path.Combine(Dir, If(english, "wave", "wave_Jpn"))
        ' One 5moji file plus t1 and t2 make three; t3 is unchecked and makes no file.
        Assert.Equal(3, Directory.GetFiles(folder, "*.wav").Length)
        Assert.Single(Directory.GetFiles(folder, "5moji_*.wav"))
        For i = 1 To 2
            Dim wave = Directory.GetFiles(folder, "t" & i & "_*.wav").Single()
            StartAndCloseTests.CheckWave(wave)
            ' The transcript must equal the registered text exactly.
            Assert.Equal(texts(i - 1), Transcript(wave))
        Next
        AssertProgress(status, 3)
        ' Checked after InDialog has closed the dialog.
        AssertRunEnded(main)
    End Sub

    <Fact>
    Public Sub NoToTheTextListsQuestionMakesNothingAndLeavesNothingSet()
        RegisterTexts(True, {"QRZ"})
        Dim main = Start()
        InDialog(main,
            Sub(f)
                f.NumericUpDown5Moji.Value = 1
                f.CheckBoxText.Checked = True
                ' Answering "No" to 確認 drops the whole run.
                Using WhenOpen(Function(d) TypeOf d Is DialogOptionMogishiken, Sub(d) MakeFiles(d, "No"))
                    f.OK_Button.PerformClick()
                End Using
            End Sub)
        ' Not even the wave folder is made.
        Assert.False(Directory.Exists(Path.Combine(Dir, "wave")))
        AssertRunEnded(main)
    End Sub

    <Fact>
    Public Sub EscDuringARunStopsIt()
        Dim main = Start()
        Dim status = WatchStatus(main, New List(Of Boolean))
        Dim stopped As String = Nothing
        ' Esc as the window system hands it to the focused button (WM_KEYDOWN).
        Dim wndProc = GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        InDialog(main,
            Sub(f)
                f.NumericUpDown5Moji.Value = 2
                ' Fires on the dialog itself once the status shows the first of two files, which
                ' is part way through the run.
                Using WhenOpen(Function(d) d Is f AndAlso main.ToolStripStatusLabelMain.Text.StartsWith("1/2"),
                               Sub(d) wndProc.Invoke(f.OK_Button, {Message.Create(f.OK_Button.Handle, &H100, New IntPtr(Keys.Escape), IntPtr.Zero)}))
                    MakeFiles(f)
                End Using
                ' Read right after the stop, before the next run changes it.
                stopped = main.ToolStripStatusLabelMain.Text
                AssertRunEnded(main)
                ' The folder exists, but the stopped run left no files in it.
                Assert.Empty(Directory.GetFiles(Path.Combine(Dir, "wave")))
                ' A run after the stop makes its files.
                MakeFiles(f)
            End Sub)
        Assert.Contains("中止", stopped)
        ' Both files come from the second run.
        Assert.Equal(2, Directory.GetFiles(Path.Combine(Dir, "wave"), "*.wav").Length)
        ' Distinct makes the 1/2 shown by both runs count once, and the second run adds 2/2.
        AssertProgress(status, 2)
    End Sub

    <Fact>
    Public Sub SaveSettingsGivesTheDialogsValuesToTheMainWindowAndTheOptions()
        Dim main = Start()
        Dim tone = Path.Combine(Dir, "Sound", "E.wav")
        ' CheckWave's result for E.wav is kept, to compare after the save.
        Dim before = StartAndCloseTests.CheckWave(tone)
        InDialog(main,
            Sub(f)
                f.NumericUpDownSpeed.Value = 50
                f.NumericUpDownToneFreq.Value = 600
                f.TrackBarSoundQuality.Value = 3
                f.TrackBarSoundVolume.Value = 2
                f.NumericUpDownLowerBound.Value = 2
                f.NumericUpDownUpperBound.Value = 4
                f.NumericUpDownExamTime.Value = 3
                ' 設定保存 passes the values on without making any WAVE file.
                ClickButton(f, "設定保存")
            End Sub)
        ' The exam time goes to NumericUpDownMogishikenJushin.
        Assert.Equal({50D, 600D, 3D}, {main.NumericUpDownSpeed.Value, main.NumericUpDownToneFreq.Value, main.NumericUpDownMogishikenJushin.Value})
        ' The same values are saved as text in ton2kh_e1.ini, including quality 3 and volume 2.
        Assert.Equal({"50", "600", "3", "3", "2", "2", "4"}, {"SPEED", "TONE", "EXAMTIME", "QUALITY", "VOLUME", "LOWER", "UPPER"}.Select(Function(k) ReadOption("ton2kh_e1.ini", k)))
        ' The tone files are made again at speed 50.
        Assert.True(StartAndCloseTests.CheckWave(tone) < before)
        main = Restart()
        ' After a restart, DialogOption's track bars read back the saved quality and volume.
        Assert.Equal({3, 2}, {Forms.DialogOption.TrackBarSoundQuality.Value, Forms.DialogOption.TrackBarSoundVolume.Value})
        Assert.Equal(50D, main.NumericUpDownSpeed.Value)
    End Sub

    <Fact>
    Public Sub ResetSetsTheCountsBack()
        InDialog(Start(),
            Sub(f)
                f.NumericUpDown5Moji.Value = 2
                f.NumericUpDownHuteichou.Value = 1
                f.NumericUpDownGijiEibun.Value = 1
                f.CheckBoxText.Checked = True
                ' リセット must zero all three counts and uncheck CheckBoxText; with nothing asked
                ' for, OK and ButtonReset are then disabled.
                ClickButton(f, "リセット")
                Assert.Equal({0D, 0D, 0D}, {f.NumericUpDown5Moji.Value, f.NumericUpDownHuteichou.Value, f.NumericUpDownGijiEibun.Value})
                Assert.False(f.CheckBoxText.Checked Or f.OK_Button.Enabled Or f.ButtonReset.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub CancelClosesTheDialogAndMakesNothing()
        Dim main = Start()
        InDialog(main,
            Sub(f)
                f.NumericUpDown5Moji.Value = 1
                f.NumericUpDownSpeed.Value = 60
                ' キャンセル closes the dialog itself, so InDialog's own Close is skipped.
                ClickButton(f, "キャンセル")
                Assert.False(f.Visible)
            End Sub)
        ' Cancel also unchecks the main window's box, and the dialog's speed 60 is not taken.
        Assert.False(main.CheckBoxMakeWaveOption.Checked)
        Assert.False(Directory.Exists(Path.Combine(Dir, "wave")))
        Assert.Equal(25D, main.NumericUpDownSpeed.Value)
    End Sub

    <Theory>
    <InlineData("NumericUpDown5Moji", True)>
    <InlineData("NumericUpDownHuteichou", True)>
    <InlineData("NumericUpDownGijiEibun", True)>
    <InlineData("CheckBoxText", True)>
    <InlineData("NumericUpDownHuteichou", False)>
    <InlineData("CheckBoxText", False)>
    Public Sub NoMoreThanFiveFilesAreAskedFor(last As String, english As Boolean)
        Dim main = Start()
        If Not english Then main.和文JToolStripMenuItem.PerformClick()
        InDialog(main,
            Sub(f)
                ' The counts, in a fixed order; the others are the ones not named by last.
                Dim counts = {f.NumericUpDown5Moji, f.NumericUpDownHuteichou, f.NumericUpDownGijiEibun}
                Dim others = counts.Where(Function(x) x.Name <> last).ToArray()
                ' Five files asked for, then three more, as typed into a count.
                others(0).Value = 2
                ' 2 + 2 plus either a third count of 1 or the text box makes five, the most
                ' allowed.
                others(1).Value = 2
                If last = "CheckBoxText" Then others(2).Value = 1 Else f.CheckBoxText.Checked = True
                Using w = WhenOpen(IsMsgBox("確認"), Sub(m) ClickButton(m, "OK"))
                    ' Raising the named count by 3, or checking the box when the counts already
                    ' total five, goes over five and must bring up 確認.
                    If last = "CheckBoxText" Then f.CheckBoxText.Checked = True Else counts.Single(Function(x) x.Name = last).Value += 3
                    ' Fired shows that the box came up during that change.
                    Assert.True(w.Fired)
                End Using
                ' After OK the counts plus the text box total exactly five again.
                Assert.Equal(5D, counts.Sum(Function(x) x.Value) + If(f.CheckBoxText.Checked, 1, 0))
                Assert.True(f.OK_Button.Enabled)
            End Sub)
    End Sub
End Class
