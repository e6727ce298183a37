Imports sybetro
Imports sybetro.My.MyProject

''' <summary>DialogOption, opened from the main window's menu: its options and its 疑似英文/疑似和文 word-file lists.</summary>
Public Class OptionsDialogTests
    Inherits ProgramTest

    Private Shared ReadOnly Keys() As String = {"QUALITY", "VOLUME", "LOWER", "UPPER", "REPEAT", "SPACE", "A1APORT", "F2APORT", "TMODE"}

    ''' <summary>Opens the dialog from the menu and lets act work in it.</summary>
    Private Shared Sub InOptions(main As frmMain, act As Action(Of DialogOption))
        ' The menu click is made inside the Using block, so the watch set up by WhenOpen is in
        ' place when the dialog opens and ends once the click returns.
        Using WhenOpen(Function(f) TypeOf f Is DialogOption,
            Sub(f)
                act(DirectCast(f, DialogOption))
                ' If act left the dialog open, with neither OK nor Cancel clicked, it is closed
                ' here so that the menu click returns and the test can go on.
                If f.Visible Then f.Close()
            End Sub)
            main.オプションOToolStripMenuItem.PerformClick()
        End Using
    End Sub

    ''' <summary>
    ''' Returns every control below c, depth first with each parent before its children, but not c
    ''' itself. AddWordFile uses it to find the file dialog's name box wherever that box sits.
    ''' </summary>
    Private Shared Function Flat(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(Flat(x)))
    End Function

    ''' <summary>
    ''' 追加...: Mono's file dialog is answered as a user does, the folder typed in and Open (it may
    ''' start in a folder that is gone, and then takes no file), then the file name and Open. If it
    ''' still refuses, it is cancelled, so that the test fails rather than waits.
    ''' </summary>
    Private Shared Sub AddWordFile(f As DialogOption, fileName As String)
        Using WhenOpen(Function(d) TypeOf d IsNot DialogOption AndAlso d.Text = "Open",
            Sub(d)
                ' The name box is the one control whose type is exactly ComboBox, not a subclass,
                ' and whose style is the editable DropDown. Single throws unless exactly one such
                ' box exists, so a changed dialog layout fails the test here instead of typing
                ' into the wrong box.
                Dim name = Flat(d).OfType(Of ComboBox)().Single(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                ' Any message box raised while typing, such as one for a name the dialog refuses,
                ' is closed at once so that the loop goes on to the next Open.
                Using WhenOpen(Function(m) m.GetType().Name = "MessageBoxForm", Sub(m) m.Close())
                    ' The folder comes first, then the full path. For Dir/words.txt, Open is
                    ' clicked once with Dir and once with Dir/words.txt.
                    For Each typed In {Path.GetDirectoryName(fileName), fileName}
                        name.Text = typed
                        ClickButton(d, "Open")
                    Next
                End Using
                ' DialogResult is OK only once a file has been taken. Otherwise Cancel ends the
                ' dialog, so ButtonAddGiji's click below returns.
                If d.DialogResult <> DialogResult.OK Then ClickButton(d, "Cancel")
            End Sub)
            f.ButtonAddGiji.PerformClick()
        End Using
    End Sub

    ''' <summary>The peak of a tone file's first dot, and that of its first 5 ms.</summary>
    Private Shared Function Peaks(wave As String) As Integer()
        ' The first 1000 samples of the tone. Peaks(…)(0) is the largest absolute value among them
        ' and (1) the largest among the first 40. Each sample goes through CInt before Math.Abs,
        ' so the absolute value is taken as an Integer.
        Dim s = MakeWaveFilesTests.Samples(wave).Take(1000)
        Return {s.Max(Function(x) Math.Abs(CInt(x))), s.Take(40).Max(Function(x) Math.Abs(CInt(x)))}
    End Function

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub OkKeepsTheOptionsOfTheLanguageInUseAndVolumeAndQualityMakeTheNextToneFiles(english As Boolean)
        Dim main = Start()
        ' After the switch, the options are written to ton2kh_j1.ini and the tone checked is
        ' Jp_HE.wav.
        If Not english Then main.和文JToolStripMenuItem.PerformClick()
        Dim tone = Path.Combine(Dir, "Sound", If(english, "E.wav", "Jp_HE.wav"))
        ' Before any change the tone peaks near full scale, so the drop after volume 3 can be told
        ' apart.
        Assert.InRange(Peaks(tone)(0), 30000, 32767)
        InOptions(main,
            Sub(f)
                f.TrackBarSoundQuality.Value = 2
                f.TrackBarSoundVolume.Value = 3
                f.NumericUpDownLowerBound.Value = 3
                f.NumericUpDownUpperBound.Value = 5
                f.NumericUpDownCwPlayTimes.Value = 4
                f.NumericUpDownCwSpace.Value = 2
                f.ComboBoxA1aCom.SelectedItem = "COM3"
                f.ComboBoxF2aCom.SelectedItem = "COM5"
                ' Self-select is saved as TMODE 2, the last entry of expected.
                f.RadioButtonSelfSelect.Checked = True
                f.OK_Button.PerformClick()
            End Sub)
        ' Listed in the order of Keys, so entry i is compared with the ini value of Keys(i).
        Dim expected() As String = {"2", "3", "3", "5", "4", "2", "COM3", "COM5", "2"}
        Assert.Equal(expected, Keys.Select(Function(k) ReadOption(If(english, "ton2kh_e1.ini", "ton2kh_j1.ini"), k)))
        ' Volume 3 is 5 dB over 10000; quality 2 rises in 35 ms, so the first 5 ms stay low.
        Dim p = Peaks(tone)
        ' 5 dB over 10000 is 10000 × 10^(5/20), about 17783, which lies inside this range.
        Assert.InRange(p(0), 16000, 19500)
        Assert.True(p(1) < p(0) / 4)
        ' The tone is deleted so that Restart has to build it again. Equal peaks show it is made
        ' from the saved options.
        File.Delete(tone)
        main = Restart()
        Assert.Equal(p, Peaks(tone))
        Dim shown() As Object = Nothing
        InOptions(main,
            Sub(f)
                shown = {f.TrackBarSoundQuality.Value, f.TrackBarSoundVolume.Value, f.NumericUpDownLowerBound.Value, f.NumericUpDownUpperBound.Value, f.NumericUpDownCwPlayTimes.Value,
                         f.NumericUpDownCwSpace.Value, f.ComboBoxA1aCom.SelectedItem, f.ComboBoxF2aCom.SelectedItem, If(f.RadioButtonSelfSelect.Checked, 2, 1)}
                ' Cancel, so reading the dialog back writes nothing.
                f.Cancel_Button.PerformClick()
            End Sub)
        Assert.Equal(expected, shown.Select(Function(x) CStr(x)))
    End Sub

    <Fact>
    Public Sub CancelChangesNothing()
        Dim main = Start()
        Dim tone = Path.Combine(Dir, "Sound", "E.wav")
        Dim before = File.ReadAllBytes(tone)
        Dim saved = Keys.Select(Function(k) ReadOption("ton2kh_e1.ini", k)).ToArray()
        InOptions(main,
            Sub(f)
                f.TrackBarSoundQuality.Value = 1
                f.TrackBarSoundVolume.Value = 1
                f.NumericUpDownLowerBound.Value = 4
                f.NumericUpDownUpperBound.Value = 9
                f.NumericUpDownCwPlayTimes.Value = 7
                f.NumericUpDownCwSpace.Value = 5
                f.ComboBoxA1aCom.SelectedItem = "COM2"
                f.ComboBoxF2aCom.SelectedItem = "COM4"
                f.RadioButtonSelfSelect.Checked = True
                f.Cancel_Button.PerformClick()
            End Sub)
        ' Both the tone file's bytes and every key are compared right after Cancel.
        Assert.Equal(before, File.ReadAllBytes(tone))
        Assert.Equal(saved, Keys.Select(Function(k) ReadOption("ton2kh_e1.ini", k)))
        ' The main window saves at closing what the dialog holds.
        Restart()
        ' Since closing saves what the dialog holds, unchanged values after Restart show that
        ' Cancel put the controls back to the saved options.
        Assert.Equal(saved, Keys.Select(Function(k) ReadOption("ton2kh_e1.ini", k)))
        Assert.Equal(before, File.ReadAllBytes(tone))
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub AWordFileAddedIsSavedAtOnceListedAfterARestartAndDrawnFromByTheExam(english As Boolean)
        Dim words() As String = If(english, {"ALPHA", "BRAVO", "CHARLIE"}, {"イロハ", "ニホヘト", "チリヌル"})
        Dim wordFile = Path.Combine(Dir, If(english, "words.txt", "単語.txt"))
        ' The English list is written as UTF-8 and the Japanese one as shift_jis, with the words
        ' separated by spaces.
        File.WriteAllText(wordFile, String.Join(" ", words), If(english, Text.Encoding.UTF8, Text.Encoding.GetEncoding("shift_jis")))
        Dim main = Start()
        If Not english Then main.和文JToolStripMenuItem.PerformClick()
        Dim saved As String = Nothing
        InOptions(main,
            Sub(f)
                AddWordFile(f, wordFile)
                ' The ini is read while the dialog is still open, before OK, so the assert shows
                ' the entry is written as soon as the file is added.
                saved = File.ReadAllText(Path.Combine(Dir, If(english, "ton2kh_e2.ini", "ton2kh_j2.ini")))
                f.OK_Button.PerformClick()
            End Sub)
        ' The single entry is numbered 1: the file name, the full path and its check, on
        ' CRLF-separated lines.
        Assert.Equal(String.Join(vbCrLf, {"FNAME1=" & Path.GetFileName(wordFile), "FPATH1=" & wordFile, "CHECKED1=True"}), saved.Trim())
        main = Restart()
        ' After Restart the list comes from the default DialogOption instance and must hold only
        ' the file added.
        Dim list = If(english, Forms.DialogOption.CheckedListBoxGijiEibun, Forms.DialogOption.CheckedListBoxGijiWabun)
        Assert.Equal({Path.GetFileName(wordFile)}, list.Items.Cast(Of String)())
        Assert.True(list.GetItemChecked(0))
        ' A 疑似英文/疑似和文 exam made as a WAVE file.
        Using WhenOpen(Function(f) TypeOf f Is DialogMakeWaveFileOption,
            Sub(f)
                DirectCast(f, DialogMakeWaveFileOption).NumericUpDownGijiEibun.Value = 1
                ' The 確認 box that 作成 raises is answered Yes, so the WAVE file is made.
                Using WhenOpen(IsMsgBox("確認"), Sub(m) ClickButton(m, "Yes"))
                    ClickButton(f, "作成")
                End Using
                f.Close()
            End Sub)
            ' Checking this box opens DialogMakeWaveFileOption, which the watch above fills in and
            ' closes.
            main.CheckBoxMakeWaveOption.Checked = True
        End Using
        ' Single fails unless exactly one giji_*.wav was made in the language's folder.
        Dim wave = Directory.GetFiles(Path.Combine(Dir, If(english, "wave", "wave_Jpn")), "giji_*.wav").Single()
        ' The first three tokens and the last token of the transcript are dropped, and only the
        ' tokens between them are checked. Reverse only changes the order, which Contains ignores.
        Dim drawn = MakeWaveFilesTests.Transcript(wave).Split(" "c).Skip(3).Reverse().Skip(1)
        Assert.NotEmpty(drawn)
        Assert.All(drawn, Sub(w) Assert.Contains(w, words))
    End Sub

    <Fact>
    Public Sub AWordFileRemovedOrUncheckedIsSavedAtOnceAndNotDrawnFrom()
        Dim main = Start()
        Dim saved As New List(Of String())
        InOptions(main,
            Sub(f)
                For Each name In {"a", "b", "c"}
                    File.WriteAllText(Path.Combine(Dir, name & ".txt"), name.ToUpper() & "WORD")
                    ' Three files, AWORD to CWORD, are added in turn and numbered 1 to 3.
                    AddWordFile(f, Path.Combine(Dir, name & ".txt"))
                Next
                ' Unchecking a.txt must be written at once, as CHECKED1=False in saved(0).
                f.CheckedListBoxGijiEibun.SetItemChecked(0, False)
                saved.Add(File.ReadAllLines(Path.Combine(Dir, "ton2kh_e2.ini")))
                f.CheckedListBoxGijiEibun.SelectedIndex = 1
                ' Removing b.txt renumbers the rest, so c.txt becomes entry 2 and keeps its check.
                f.ButtonRemoveGiji.PerformClick()
                saved.Add(File.ReadAllLines(Path.Combine(Dir, "ton2kh_e2.ini")))
                ' Cancel undoes none of it: the asserts and the Restart below show that the ini
                ' already held the changes.
                f.Cancel_Button.PerformClick()
            End Sub)
        Assert.Equal({"CHECKED1=False", "CHECKED2=True", "CHECKED3=True"}, saved(0).Where(Function(l) l.StartsWith("CHECKED")))
        Assert.Equal({"FNAME1=a.txt", "FNAME2=c.txt"}, saved(1).Where(Function(l) l.StartsWith("FNAME")))
        Assert.Equal({"CHECKED1=False", "CHECKED2=True"}, saved(1).Where(Function(l) l.StartsWith("CHECKED")))
        main = Restart()
        Assert.Equal({"a.txt", "c.txt"}, Forms.DialogOption.CheckedListBoxGijiEibun.Items.Cast(Of String)())
        Assert.Equal({1}, Forms.DialogOption.CheckedListBoxGijiEibun.CheckedIndices.Cast(Of Integer)())
        ' Only checked files are drawn from: a.txt is unchecked and b.txt removed, so the single
        ' word is CWORD.
        Assert.True(main.PlLoadExamWords())
        Assert.Equal({"CWORD"}, StrExamWord)
    End Sub
End Class
