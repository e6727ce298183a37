Imports System.Reflection
Imports sybetro
Imports sybetro.My.MyProject

''' <summary>
''' Faults once found in the program, each run as a user meets it; every test fails with the
''' mend of its fault taken back.
''' </summary>
Public Class MendedFaultTests
    Inherits ProgramTest

    ''' <summary>Registers text files in ton2kh_e3.ini or ton2kh_j3.ini, all checked.</summary>
    Private Sub WriteTextList(iniName As String, ParamArray paths() As String)
        ' Each path at index i adds three keys numbered i + 1, flattened in order: two paths give
        ' TEFNAME1, TEFPATH1, CHECKED1, TEFNAME2, TEFPATH2 and CHECKED2. The file is overwritten,
        ' and the paths need not exist.
        File.WriteAllLines(Path.Combine(Dir, iniName), paths.SelectMany(Function(p, i) {"TEFNAME" & i + 1 & "=" & Path.GetFileName(p), "TEFPATH" & i + 1 & "=" & p, "CHECKED" & i + 1 & "=True"}))
    End Sub

    ''' <summary>Answers Mono's open or save dialog with a full path.</summary>
    Private Shared Function PickFile(fullPath As String) As DialogWatcher
        ' The dialog is matched by its runtime type name. Callers hold the returned watcher in a
        ' Using block around the action that opens the dialog.
        Return WhenOpen(Function(f) f.GetType().Name = "DialogForm",
                        Sub(f)
                            ' The editable combo box is the file name box, so the folder and the
                            ' name go in together as one full path.
                            f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fullPath
                            ' The first button captioned Open or Save is pressed, so one helper
                            ' answers both the open dialog and the save dialog.
                            f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open" Or b.Text = "Save").PerformClick()
                        End Sub)
    End Function

    ''' <summary>A click or double-click of the mouse on a control: its protected On… method.</summary>
    Private Shared Sub Raise(c As Control, method As String, e As EventArgs)
        ' GetMethod looks the method up by the exact runtime type of e. MouseEventArgs therefore
        ' finds OnMouseDoubleClick, and EventArgs.Empty finds OnClick. Calling the protected
        ' method runs the control's handlers as a real click would, with no input reaching a
        ' window.
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
    End Sub

    '--- The option files

    <Theory, InlineData(True), InlineData(False)>
    Public Sub ChosenLastCharacterAndPortsComeBackAndALoadCountsTheChoiceOnce(english As Boolean)
        Dim main = Start()
        ' Switching to 和文 first makes the Japanese panel and ton2kh_j1.ini the ones in use.
        If Not english Then main.和文JToolStripMenuItem.PerformClick()
        ' 訂 is slot 49, line 70 of ton2kh_e1.ini; ラタ is slot 68, line 91 of ton2kh_j1.ini.
        Dim chosen = {1, If(english, 49, 68)}
        ' A box ends checked only if its Tag is in chosen, and every other box is cleared. In
        ' English only tags 1 and 49 stay checked.
        For Each b In If(english, main.PanelEnglish, main.PanelJapanese).Controls.OfType(Of CheckBox)()
            b.Checked = chosen.Contains(CInt(b.Tag))
        Next
        ' The options are saved only after TimerUserChoseLetters has stopped, so they hold the
        ' settled choice.
        WaitFor(Function() Not main.TimerUserChoseLetters.Enabled)
        Using WhenOpen(Function(f) TypeOf f Is DialogOption,
                       Sub(f)
                           ' Forms.DialogOption is the default instance, which is the same form as
                           ' f.
                           Forms.DialogOption.ComboBoxA1aCom.SelectedItem = "COM3"
                           Forms.DialogOption.ComboBoxF2aCom.SelectedItem = "COM4"
                           ClickButton(f, "OK")
                       End Sub)
            main.オプションOToolStripMenuItem.PerformClick()
        End Using
        ' Restart reads the option files back, so the assertions see only what was saved.
        main = Restart()
        ' Assert.Equal compares the two sequences in order, so the panel must list tag 1 before
        ' tag 49 or tag 68.
        Assert.Equal(chosen, If(english, main.PanelEnglish, main.PanelJapanese).Controls.OfType(Of CheckBox)().Where(Function(b) b.Checked).Select(Function(b) CInt(b.Tag)))
        Assert.Equal({"COM3", "COM4"}, {Forms.DialogOption.ComboBoxA1aCom.Text, Forms.DialogOption.ComboBoxF2aCom.Text})
        ' The 欧文/和文 switch loads the set again as here; through the menu, TimerUserChoseLetters
        ' recounts the panel while the tone files are made and would hide the count.
        If english Then PlLoadAllOptions(False, 1) Else PlLoadJapaneseAllOptions(False, 1)
        ' The two chosen letters, counted once by the reload.
        Assert.Equal(2, If(english, IntCountUserChoseLetters, IntCountUserChoseJpLetters))
    End Sub

    '--- DialogOptionMogishiken's list of exam texts

    <Fact>
    Public Sub TextTypedIntoANewFileIsRegisteredAndSavedOnOK()
        Start()
        ' The file does not exist yet; the save below creates it.
        Dim newFile = Path.Combine(Dir, "new.txt")
        Using WhenOpen(Function(f) TypeOf f Is DialogOptionMogishiken,
                       Sub(f)
                           Dim d = DirectCast(f, DialogOptionMogishiken)
                           ' 登録/作成 of a missing file leaves it so: created empty, open in the editor. (Mono's
                           ' RichTextBox.LoadFile wraps FileNotFoundException in an IOException, so that
                           ' branch cannot be reached here.)
                           d.RichTextBoxEditText.SaveFile(newFile, RichTextBoxStreamType.PlainText)
                           ' The private fields are set by reflection. If a field name does not
                           ' match, GetField returns Nothing and SetValue throws.
                           d.GetType().GetField("strFilePath", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(d, newFile)
                           d.GetType().GetField("strFileName", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(d, "new.txt")
                           ' The caption and the enabled state are the ones the OK handler finds
                           ' after a new file is created.
                           d.ButtonSaveOptions.Text = "保存・登録"
                           d.ButtonSaveOptions.Enabled = True
                           ' The list panel is moved far off the form and the editor placed at x
                           ' 14, matching the edit state described above.
                           d.PanelCheckedListBox.Left = -20000
                           d.RichTextBoxEditText.Left = 14
                           d.RichTextBoxEditText.Text = "CQ CQ DE JA1ZZZ"
                           ClickButton(f, "OK")
                       End Sub)
            ' ShowDialog blocks until the watcher's action presses OK.
            Forms.DialogOptionMogishiken.ShowDialog()
        End Using
        ' Trim lets a line break that the plain-text save may add pass.
        Assert.Equal("CQ CQ DE JA1ZZZ", File.ReadAllText(newFile).Trim())
        ' The new file becomes entry 1 of ton2kh_e3.ini, checked.
        Assert.Equal({"new.txt", newFile, "True"}, {"TEFNAME1", "TEFPATH1", "CHECKED1"}.Select(Function(k) ReadOption("ton2kh_e3.ini", k)))
    End Sub

    <Theory, InlineData(True), InlineData(False)>
    Public Sub OpeningTheListAfterRegisteredFilesWereDeletedShowsTheOthers(english As Boolean)
        Dim main = Start()
        If Not english Then main.和文JToolStripMenuItem.PerformClick()
        ' a.txt and b.txt are never written, c.txt and d.txt are, and e.txt sits in a folder that
        ' is never made.
        Dim files = {"a.txt", "b.txt", "c.txt", "d.txt", Path.Combine("gone", "e.txt")}.Select(Function(n) Path.Combine(Dir, n)).ToArray()
        WriteTextList(If(english, "ton2kh_e3.ini", "ton2kh_j3.ini"), files)
        File.WriteAllText(files(2), "ABC")
        File.WriteAllText(files(3), "DEF")
        Dim shown() As String = Nothing
        Using WhenOpen(Function(f) TypeOf f Is DialogOptionMogishiken,
                       Sub(f)
                           ' The items are read while the dialog is open. Close then lets
                           ' ShowDialog return.
                           shown = Forms.DialogOptionMogishiken.CheckedListBoxText.Items.Cast(Of String)().ToArray()
                           f.Close()
                       End Sub)
            Forms.DialogOptionMogishiken.ShowDialog()
        End Using
        ' A text whose folder is gone (a drive not plugged in) stays listed.
        Assert.Equal({"c.txt", "d.txt", "e.txt"}, shown)
    End Sub

    <Fact>
    Public Sub RegisteringAFileKeepsTheChecksOfTheOthers()
        Start()
        ' All three files exist on disk, but only the first two are registered.
        Dim files = {"a.txt", "b.txt", "c.txt"}.Select(Function(n) Path.Combine(Dir, n)).ToArray()
        For Each f In files
            File.WriteAllText(f, "ABC")
        Next
        WriteTextList("ton2kh_e3.ini", files(0), files(1))
        Forms.DialogOptionMogishiken.OpenFileDialogTextFile.InitialDirectory = Dir
        Using WhenOpen(Function(f) TypeOf f Is DialogOptionMogishiken,
                       Sub(f)
                           ' Row 1 is selected before the registration, which is the state in
                           ' which the other rows' checks were lost.
                           Forms.DialogOptionMogishiken.CheckedListBoxText.SelectedIndex = 1
                           ' PickFile answers the open dialog with c.txt, and the second watcher
                           ' answers the 確認 box with Yes.
                           Using p = PickFile(files(2)), w = WhenOpen(IsMsgBox("確認"), Sub(m) ClickButton(m, "Yes"))
                               ClickButton(f, "登録/作成")
                           End Using
                           ClickButton(f, "OK")
                       End Sub)
            Forms.DialogOptionMogishiken.ShowDialog()
        End Using
        ' The new entry and both earlier ones are all checked.
        Assert.Equal({"True", "True", "True"}, {"CHECKED1", "CHECKED2", "CHECKED3"}.Select(Function(k) ReadOption("ton2kh_e3.ini", k)))
    End Sub

    '--- Exam texts in Japanese

    <Fact>
    Public Sub JapaneseExamTextsUseTheJapaneseTextFlagsModeAndEncoding()
        Dim main = Start()
        main.和文JToolStripMenuItem.PerformClick()
        ' Japanese texts are written as Shift_JIS because the program reads them in that encoding.
        Dim sjis = Text.Encoding.GetEncoding("shift_jis")
        Dim text1 = Path.Combine(Dir, "wabun.txt"), text2 = Path.Combine(Dir, "wabun2.txt")
        File.WriteAllText(text1, "ホレ アイウ エオ", sjis)
        File.WriteAllText(text2, "カキ", sjis)
        ' Only text1 is registered; text2 is added later through the list.
        WriteTextList("ton2kh_j3.ini", text1)
        Using WhenOpen(Function(f) TypeOf f Is DialogOption,
                       Sub(f)
                           ' 自己選択 makes Start open the text list so the user can pick the text.
                           Forms.DialogOption.RadioButtonSelfSelect.Checked = True
                           ClickButton(f, "OK")
                       End Sub)
            main.オプションOToolStripMenuItem.PerformClick()
        End Using
        main.RadioButtonMogishiken.Checked = True
        ' Index 3 is the text exam.
        main.ComboBoxMogishikenMenu.SelectedIndex = 3
        Dim d = Forms.DialogOptionMogishiken
        Dim isD As Func(Of Form, Boolean) = Function(f) TypeOf f Is DialogOptionMogishiken
        ' Closed while the text is to be chosen (出題時選択), nothing is saved.
        Using WhenOpen(isD,
                       Sub(f)
                           ' The check is cleared, and the dialog is then closed without OK.
                           d.CheckedListBoxText.SetItemChecked(0, False)
                           f.Close()
                       End Sub)
            main.ButtonStart.PerformClick()
        End Using
        ' The unchecked state was not saved, so CHECKED1 is still True.
        Assert.Equal("True", ReadOption("ton2kh_j3.ini", "CHECKED1"))
        ' A click on the text plays it, read as Shift_JIS.
        Using WhenOpen(isD,
                       Sub(f)
                           d.CheckedListBoxText.SelectedIndex = 0
                           Raise(d.CheckedListBoxText, "OnClick", EventArgs.Empty)
                           ' IntCountStrMogiLen grows above zero once the exam text has been
                           ' loaded.
                           WaitFor(Function() main.IntCountStrMogiLen > 0)
                           ' 出題中止 stops the exam before the list closes, so the test leaves
                           ' nothing playing.
                           ClickButton(f, "出題中止")
                           f.Close()
                       End Sub)
            main.ButtonStart.PerformClick()
        End Using
        Assert.StartsWith("ホレ アイウ エオ", main.StrAnswerMogi)
        ' The WAVE file of one text, asked for in Japanese.
        Dim wave = Path.Combine(Dir, "exam.wav")
        ' The label is read before and after the registration, and it must not change.
        Dim prompts As New List(Of String)
        d.OpenFileDialogTextFile.InitialDirectory = Dir
        main.SaveFileDialogWave.InitialDirectory = Dir
        Using WhenOpen(isD,
                       Sub(f)
                           prompts.Add(d.LabelInfoMogishiken.Text)
                           ' Registering text2 asks 確認, answered with Yes.
                           Using p = PickFile(text2), w = WhenOpen(IsMsgBox("確認"), Sub(m) ClickButton(m, "Yes"))
                               ClickButton(f, "登録/作成")
                           End Using
                           prompts.Add(d.LabelInfoMogishiken.Text)
                           d.CheckedListBoxText.SelectedIndex = 0
                           ' The save dialog that the double-click opens is answered with the path
                           ' of the WAVE file.
                           Using PickFile(wave)
                               ' The click count of 2 makes this a double-click on row 0, which is
                               ' text1.
                               Raise(d.CheckedListBoxText, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
                           End Using
                           ' The double-click may already have closed the list, so Close is called
                           ' only while it is still visible.
                           If f.Visible Then f.Close()
                       End Sub)
            main.WAVEファイル作成VToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal({"下のリストから作成したいファイルを選択（クリック）して下さい。", "下のリストから作成したいファイルを選択（クリック）して下さい。"}, prompts)
        ' CheckWave fails the test if the file is not a valid WAVE.
        StartAndCloseTests.CheckWave(wave)
    End Sub

    '--- The other dialogs

    <Fact>
    Public Sub ResultsListShowsNoOldListAfterCancel()
        Dim main = Start()
        Counter_A = 0 : Counter_K = 0 ' as a new process has them
        For Each n In {"Perfect", "Good", "Soso", "Bad"}
            ' Empty .gaz files are created only where none exist; files already there are kept.
            If Not File.Exists(Path.Combine(Dir, n & ".gaz")) Then File.WriteAllBytes(Path.Combine(Dir, n & ".gaz"), {})
        Next
        main.ユーザー指定文字ZToolStripMenuItem.PerformClick()
        For Each b In main.PanelEnglish.Controls.OfType(Of CheckBox)()
            ' K is the only letter checked, so every question asks K.
            b.Checked = b.Text = "K"
        Next
        WaitFor(Function() Not main.TimerUserChoseLetters.Enabled)
        main.RadioButton1Mojijushin.Checked = True
        ' With a limit of 1, each run ends after one letter. Pass then counts that letter as
        ' missed, and the list of wrong answers opens.
        main.NumericUpDown1MojijushinLimit.Value = 1
        Dim lists As New List(Of String)
        ' Both runs keep their watcher open until after Pass, because that is when
        ' DialogListUpWrongAnswer appears.
        For run = 1 To 2
            Using WhenOpen(Function(f) TypeOf f Is DialogListUpWrongAnswer,
                           Sub(f)
                               lists.Add(Forms.DialogListUpWrongAnswer.TextBoxWrongLettersList.Text)
                               ClickButton(f, "キャンセル")
                           End Sub)
                main.ButtonStart.PerformClick()
                WaitFor(Function() main.LabelShutsudaisuu.Text = "1")
                main.ButtonPass.PerformClick()
            End Using
        Next
        ' Cancel keeps the counts, so K is listed once, missed twice.
        Assert.Equal({1, 1}, lists.Select(Function(l) l.Split({"K:"}, StringSplitOptions.None).Length - 1))
        Assert.Contains("K:2回", lists(1))
    End Sub

    <Fact>
    Public Sub AnswerListsStartLocksTheJapanesePanelAndStopFreesTheKeyBox()
        Dim main = Start()
        main.和文JToolStripMenuItem.PerformClick()
        main.RadioButtonKikinagashi.Checked = True
        ' With the answer shown, Start opens DialogAnswer in 聞き流し.
        main.CheckBoxShowAnswer.Checked = True
        main.ButtonStart.PerformClick()
        Dim da = Forms.DialogAnswer
        Assert.True(da.Visible)
        ClickButton(da, "ストップ")
        ' The list stays open; the user turns to 符号確認 and starts again from the list.
        main.RadioButtonHugoulkakunin.Checked = True
        ClickButton(da, "スタート")
        Assert.False(main.PanelJapanese.Enabled)
        Assert.False(main.CheckBoxHugoukakuninKeyOn.Enabled)
        ClickButton(da, "ストップ")
        Assert.True(main.PanelJapanese.Enabled)
        Assert.True(main.CheckBoxHugoukakuninKeyOn.Enabled)
    End Sub

    <Fact>
    Public Sub WaveDialogCountsTheJapaneseFilesAndHearsEsc()
        Dim main = Start()
        main.和文JToolStripMenuItem.PerformClick()
        Dim okAfterChange As Boolean, aborted As Boolean
        Using WhenOpen(Function(f) TypeOf f Is DialogMakeWaveFileOption,
                       Sub(f)
                           Dim d = Forms.DialogMakeWaveFileOption
                           ' Two 疑似和文 files asked; a change of another count keeps OK usable.
                           d.NumericUpDownGijiEibun.Value = 2
                           ' Raising another count to 1 and dropping it back to 0 must leave OK
                           ' enabled.
                           d.NumericUpDown5Moji.Value = 1
                           d.NumericUpDown5Moji.Value = 0
                           okAfterChange = d.OK_Button.Enabled
                           ' Esc pressed on a control of the dialog reaches the dialog.
                           Dim c As Control = d.NumericUpDownHuteichou
                           c.Focus()
                           ' The message carries Keys.Escape as its wParam and is addressed to the
                           ' focused control's handle.
                           Dim m = Message.Create(c.Handle, &H100, New IntPtr(Keys.Escape), IntPtr.Zero)
                           ' A message that PreProcessMessage does not take is passed on to the
                           ' protected WndProc, as the message loop would do.
                           If Not c.PreProcessMessage(m) Then GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {m})
                           ' The flag is read while the dialog is still open, before Close can
                           ' change anything.
                           aborted = BlAbortMakeWaveFiles
                           f.Close()
                       End Sub)
            main.CheckBoxMakeWaveOption.Checked = True
        End Using
        Assert.True(okAfterChange)
        Assert.True(aborted)
    End Sub

    '--- Sound and code

    <Fact>
    Public Sub UnknownCharacterAddsNoTone()
        Start()
        ' Each string becomes its own WAVE file, and CheckWave reports the size of each.
        Dim sizes = {"E", "E!", "!E", "E:E"}.Select(
            Function(s, i)
                Dim wave = Path.Combine(Dir, "t" & i & ".wav")
                PlMakeWaveFileTotalSound(wave, s, IntDot, 800, LngSampling, False)
                Return StartAndCloseTests.CheckWave(wave)
            End Function).ToArray()
        ' With "!" after or before the E, the file is the same size as E alone, so "!" adds no
        ' tone and no gap.
        Assert.Equal({sizes(0), sizes(0), sizes(0)}, sizes.Take(3))
        Dim twoE = Path.Combine(Dir, "ee.wav")
        PlMakeWaveFileTotalSound(twoE, "EE", IntDot, 800, LngSampling, False)
        ' E:E is the same size as EE, so the colon adds no tone and no word gap either.
        Assert.Equal(StartAndCloseTests.CheckWave(twoE), sizes(3))
    End Sub

    <Fact>
    Public Sub KeHasTheCodeOfY()
        ' True selects the Japanese table. Katakana and hiragana ke share one code, the same as ヤ,
        ' and each letter closes with +.
        Assert.Equal("/.//+/.//+", PlLetterToDotDash("ケけ", True))
        Assert.Equal(".//+", PlLetterToDotDash("ヤ", True))
    End Sub
End Class
