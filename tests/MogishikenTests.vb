Imports sybetro
Imports sybetro.My.MyProject

''' <summary>
''' 模擬試験 from the main window: exams played word by word, one exam as a WAVE file, and the jobs
''' of DialogOptionMogishiken's text list.
''' </summary>
Public Class MogishikenTests
    Inherits ProgramTest
    Implements IDisposable

    Private Shared ReadOnly ShiftJis As Text.Encoding = Text.Encoding.GetEncoding("shift_jis")

    Public Sub New()
        ResetExamFields()
    End Sub

    Public Shadows Sub Dispose() Implements IDisposable.Dispose
        MyBase.Dispose()
        ResetExamFields()
    End Sub

    ''' <summary>The module fields of the exams and the text list, as a new process has them.</summary>
    Private Shared Sub ResetExamFields()
        StrOptionMogishikenEnglishTextModeLoadName = Nothing : StrOptionMogishikenEnglishTextModeLoadPath = Nothing : BlOptionMogishikenEnglishTextModeLoadChecked = Nothing
        StrOptionMogishikenJapaneseTextModeLoadName = Nothing : StrOptionMogishikenJapaneseTextModeLoadPath = Nothing : BlOptionMogishikenJapaneseTextModeLoadChecked = Nothing
        IntOptionEnglishTextSelectMode = 0 : IntOptionJapaneseTextSelectMode = 0
        BlOptionAutoAddStartEndCode = False : BlOptionJpAutoAddStartEndCode = False
        BlMakeMogishikenWaveFile = False : BlMakeJapaneseMogishikenWaveFile = False
        BlMakeMogishikenMultiWaveFile = False : BlMakeJapaneseMogishikenMultiWaveFile = False
        StrExamSelectedTextFile = Nothing : StrExamSelectedJapaneseTextFile = Nothing
    End Sub

    '--------------------------------------------------------------------
    ' Helpers
    '--------------------------------------------------------------------

    ''' <summary>Mono's file dialog is a CommonDialog+DialogForm.</summary>
    Private Shared Function IsFileDialog(f As Form) As Boolean
        Return f.GetType().Name = "DialogForm"
    End Function

    ''' <summary>
    ''' Types a full path into Mono's file dialog and presses Save or Open. The dialog opens in a
    ''' folder that does not exist here (~/Desktop) and refuses any name there, so the path goes in
    ''' through its own SetFileAndDirectory, as a path typed with its folder.
    ''' </summary>
    Private Shared Sub AnswerFileDialog(f As Form, fileName As String)
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Dim dialog = f.GetType().GetField("owner", flags).GetValue(f)
        GetType(FileDialog).GetMethod("SetFileAndDirectory", flags).Invoke(dialog, New Object() {fileName})
        f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
    End Sub

    ''' <summary>Answers the file dialog with fileName and the 確認 MsgBox that follows with Yes.</summary>
    Private Shared Sub PickFile(fileName As String, click As Action)
        Using fileDialog = WhenOpen(AddressOf IsFileDialog, Sub(f) AnswerFileDialog(f, fileName)),
              msgBox = WhenOpen(IsMsgBox("確認"), Sub(f) ClickButton(f, "Yes"))
            click()
        End Using
    End Sub

    ''' <summary>A click (or a double-click) on a row of a list, as the mouse gives it.</summary>
    Private Shared Sub ClickRow(list As ListBox, index As Integer, Optional doubleClick As Boolean = False)
        list.SelectedIndex = index
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        If doubleClick Then
            GetType(Control).GetMethod("OnMouseDoubleClick", flags).Invoke(list, New Object() {New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)})
        Else
            GetType(Control).GetMethod("OnClick", flags).Invoke(list, New Object() {EventArgs.Empty})
        End If
    End Sub

    ''' <summary>
    ''' Starts the program, switches to 和文 through the menu if asked, and picks 模擬試験. Texts given
    ''' (path, checked) are in the text list of that language, as a program closed before saved it.
    ''' </summary>
    Private Function StartIn(english As Boolean, Optional speed As Integer = 25, Optional texts() As Tuple(Of String, Boolean) = Nothing) As frmMain
        Dim main = Start()
        If texts IsNot Nothing Then
            main.Close()
            ResetProgram()
            Dim lines As New List(Of String)
            For i = 0 To texts.Length - 1
                lines.Add("TEFNAME" & (i + 1) & "=" & Path.GetFileName(texts(i).Item1))
                lines.Add("TEFPATH" & (i + 1) & "=" & texts(i).Item1)
                lines.Add("CHECKED" & (i + 1) & "=" & texts(i).Item2)
            Next
            File.WriteAllText(Path.Combine(Dir, If(english, "ton2kh_e3.ini", "ton2kh_j3.ini")), String.Join(vbCrLf, lines))
            main = Start()
        End If
        If Not english Then main.和文JToolStripMenuItem.PerformClick()
        main.NumericUpDownSpeed.Value = speed
        main.RadioButtonMogishiken.Checked = True
        Return main
    End Function

    ''' <summary>Writes a text file beside the program, Shift_JIS for 和文.</summary>
    Private Function WriteText(name As String, text As String, Optional english As Boolean = True) As String
        Dim fileName = Path.Combine(Dir, name)
        File.WriteAllText(fileName, text, If(english, System.Text.Encoding.ASCII, ShiftJis))
        Return fileName
    End Function

    ''' <summary>
    ''' Opens the text list from the main window with テキスト chosen: through Start with 自己選択 (the
    ''' list waits for the text of the exam), or through the WAVE file menu (the list waits for the
    ''' text of the file). act works in the list while it is open and closes it.
    ''' </summary>
    Private Sub InTheTextList(main As frmMain, fromStart As Boolean, act As Action(Of DialogOptionMogishiken))
        If fromStart Then
            Using WhenOpen(Function(f) TypeOf f Is DialogOption,
                           Sub(f)
                               Forms.DialogOption.RadioButtonSelfSelect.Checked = True
                               ClickButton(f, "OK")
                           End Sub)
                main.オプションOToolStripMenuItem.PerformClick()
            End Using
        End If
        main.ComboBoxMogishikenMenu.SelectedIndex = 3
        Using watcher = WhenOpen(Function(f) TypeOf f Is DialogOptionMogishiken, Sub(f) act(DirectCast(f, DialogOptionMogishiken)), 60000)
            If fromStart Then
                main.ButtonStart.PerformClick()
            Else
                main.WAVEファイル作成VToolStripMenuItem.PerformClick()
            End If
            Assert.True(watcher.Fired)
        End Using
    End Sub

    ''' <summary>A command of the editor's context menu, opened on the editor as a right click does.</summary>
    Private Shared Sub EditorMenu(dialog As DialogOptionMogishiken, item As ToolStripMenuItem)
        dialog.AutoVerbMenu.Show(dialog.RichTextBoxEditText, New Drawing.Point(5, 5))
        item.PerformClick()
        dialog.AutoVerbMenu.Close()
    End Sub

    ''' <summary>The list's names with their checks, and the registered paths with theirs: "a.txt+ b.txt-".</summary>
    Private Shared Function ListedTexts(english As Boolean) As String()
        Dim list = Forms.DialogOptionMogishiken.CheckedListBoxText
        Dim paths = If(english, StrOptionMogishikenEnglishTextModeLoadPath, StrOptionMogishikenJapaneseTextModeLoadPath)
        Dim checks = If(english, BlOptionMogishikenEnglishTextModeLoadChecked, BlOptionMogishikenJapaneseTextModeLoadChecked)
        Return {String.Join(" ", Enumerable.Range(0, list.Items.Count).Select(Function(i) CStr(list.Items(i)) & If(list.GetItemChecked(i), "+", "-"))),
                String.Join(" ", Enumerable.Range(0, paths.Length).Where(Function(i) paths(i) <> "").Select(Function(i) Path.GetFileName(paths(i)) & If(checks(i), "+", "-")))}
    End Function

    ''' <summary>Length in ms of a text in Morse at the speed in use: dot 1, dash 3, gaps 1, 3 and 7 dots.</summary>
    Private Shared Function MorseMs(text As String, english As Boolean) As Integer
        Dim units As Integer
        For Each c In PlLetterToDotDash(text.Replace(vbCrLf, ""), Not english)
            units += If(c = "/"c OrElse c = " "c, 4, 2)
        Next
        Return units * IntDot
    End Function

    ''' <summary>Length in ms of a valid WAVE file.</summary>
    Private Shared Function WaveMs(fileName As String) As Integer
        Return CInt(StartAndCloseTests.CheckWave(fileName) * 1000L \ BitConverter.ToInt32(File.ReadAllBytes(fileName), 28))
    End Function

    ''' <summary>Closes the program and starts it again as a new process would.</summary>
    Private Function RestartAfresh() As frmMain
        Forms.frmMain.Close()
        ResetProgram()
        ResetExamFields()
        Return Start()
    End Function

    Private Shared Sub LetTimersRun(ms As Integer)
        Dim until = Date.UtcNow.AddMilliseconds(ms)
        WaitFor(Function() Date.UtcNow > until)
    End Sub

    '--------------------------------------------------------------------
    ' Exams played
    '--------------------------------------------------------------------

    <Fact>
    Public Sub AOneMinuteFiveLetterExamPlaysAndEndsWithTheModelAnswer()
        Dim main = StartIn(True)
        main.ComboBoxMogishikenMenu.SelectedIndex = 0
        main.NumericUpDownMogishikenJushin.Value = 1
        Dim sw = Stopwatch.StartNew()
        main.ButtonStart.PerformClick()
        Assert.False(main.ButtonStart.Enabled)
        Assert.False(main.ComboBoxMogishikenMenu.Enabled)
        WaitFor(Function() Forms.DialogAnswer.Visible, 150000)
        Dim answer = Forms.DialogAnswer.RichTextBoxAnswer.Text
        Assert.Equal("模範解答", Forms.DialogAnswer.Text)
        Assert.Matches("^HR HR = (\S{5} ){3,}\+$", answer)
        ' Played word by word in real time: as long as the exam in Morse.
        Assert.InRange(sw.ElapsedMilliseconds, MorseMs(answer, True), MorseMs(answer, True) + 20000)
        Forms.DialogAnswer.ButtonClose.PerformClick()
        Assert.True(main.ButtonStart.Enabled)
        Assert.True(main.ComboBoxMogishikenMenu.Enabled)
    End Sub

    <Fact>
    Public Sub StopEndsAnExam()
        Dim main = StartIn(False)
        main.ComboBoxMogishikenMenu.SelectedIndex = 0
        main.NumericUpDownMogishikenJushin.Value = 1
        main.ButtonStart.PerformClick()
        WaitFor(Function() main.IntCountPlayingCwIndex = 2)
        Assert.Matches("^HR HR \[ﾎﾚ\] (\S+ ){3,}\[ﾗﾀ\]$", main.StrAnswerMogi)
        main.ButtonStop.PerformClick()
        Assert.False(main._buffer.Status.Playing)
        Assert.True(main.ButtonStart.Enabled)
        Assert.True(main.ComboBoxMogishikenMenu.Enabled)
        LetTimersRun(2000)
        Assert.Equal(2, main.IntCountPlayingCwIndex)
        Assert.False(Forms.DialogAnswer.Visible)
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub ARegisteredTextPlaysAsAnExamWhenTextsAreTakenAtRandom(english As Boolean)
        Dim text = If(english, "CQ DE JA1ABC K", "ホレ イロハ ラタ")
        Dim main = StartIn(english, 190, {Tuple.Create(WriteText("a.txt", "VVV", english), False), Tuple.Create(WriteText("b.txt", text, english), True)})
        main.ComboBoxMogishikenMenu.SelectedIndex = 3
        main.ButtonStart.PerformClick()
        WaitFor(Function() Forms.DialogAnswer.Visible)
        Assert.Equal(text, Forms.DialogAnswer.RichTextBoxAnswer.Text)
        Forms.DialogAnswer.ButtonClose.PerformClick()
        Assert.True(main.ButtonStart.Enabled)
    End Sub

    <Fact>
    Public Sub ATextClickedInTheListPlaysAsAnExam()
        Dim main = StartIn(True, 190, {Tuple.Create(WriteText("a.txt", "VVV"), True), Tuple.Create(WriteText("b.txt", "CQ DE JA1ABC K"), True)})
        BlAbortMakeWaveFiles = True ' as an Esc in the WAVE dialogs leaves it
        Dim answer As String = Nothing
        InTheTextList(main, True,
                      Sub(dialog)
                          ClickRow(dialog.CheckedListBoxText, 1)
                          WaitFor(Function() Forms.DialogAnswer.Visible)
                          answer = Forms.DialogAnswer.RichTextBoxAnswer.Text
                          Forms.DialogAnswer.ButtonClose.PerformClick()
                          dialog.OK_Button.PerformClick()
                      End Sub)
        Assert.Equal("CQ DE JA1ABC K", answer)
        Assert.True(main.ButtonStart.Enabled)
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub ATextDeletedFromTheDiskAndClickedIsRemovedFromTheList(english As Boolean)
        Dim a = WriteText("a.txt", "VVV", english)
        Dim main = StartIn(english, 190, {Tuple.Create(a, True), Tuple.Create(WriteText("b.txt", "CQ", english), False)})
        Dim listed() As String = Nothing
        InTheTextList(main, True,
                      Sub(dialog)
                          File.Delete(a)
                          Using WhenOpen(IsMsgBox("確認"), Sub(m) ClickButton(m, "OK"))
                              ClickRow(dialog.CheckedListBoxText, 0)
                          End Using
                          listed = ListedTexts(english)
                          dialog.OK_Button.PerformClick()
                      End Sub)
        Assert.Equal({"b.txt-", "b.txt-"}, listed)
    End Sub

    <Theory>
    <InlineData(1)>
    <InlineData(4)>
    Public Sub TheListsStopButtonEndsTheExamItStarted(wordsPlaying As Integer)
        ' Four words: 出題中止 while the first one or the last one sounds.
        Dim main = StartIn(True, 190, {Tuple.Create(WriteText("a.txt", "CQ DE JA1ABC K"), True)})
        Dim captions As New List(Of String), stoppedAt As Integer
        InTheTextList(main, True,
                      Sub(dialog)
                          ClickRow(dialog.CheckedListBoxText, 0)
                          WaitFor(Function() main.IntCountPlayingCwIndex = wordsPlaying)
                          captions.Add(dialog.ButtonCancelMogishiken.Text)
                          dialog.ButtonCancelMogishiken.PerformClick()
                          captions.Add(dialog.ButtonCancelMogishiken.Text)
                          WaitFor(Function() Not main.TimerPlayingMogishiken.Enabled)
                          LetTimersRun(1000)
                          stoppedAt = main.IntCountPlayingCwIndex
                          dialog.ButtonCancelMogishiken.PerformClick()
                      End Sub)
        ' No word is played after it, and the list waits for another text.
        Assert.Equal({"出題中止", "出題キャンセル"}, captions)
        Assert.Equal(wordsPlaying, stoppedAt)
        Assert.True(main.ButtonStart.Enabled)
        Assert.False(Forms.DialogAnswer.Visible)
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub APseudoTextExamDrawsItsWordsFromTheRegisteredWordFile(english As Boolean)
        Dim words = If(english, {"CQ", "DE", "JA1ABC"}, {"ホレ", "イロハ", "ラタ"})
        Dim wordFile = WriteText("words.txt", String.Join(vbCrLf, words), english)
        Dim main = StartIn(english)
        Using fileDialog = WhenOpen(AddressOf IsFileDialog, Sub(f) AnswerFileDialog(f, wordFile)),
              options = WhenOpen(Function(f) TypeOf f Is DialogOption,
                       Sub(f)
                           ClickButton(f, "追加...")
                           ClickButton(f, "OK")
                       End Sub)
            main.オプションOToolStripMenuItem.PerformClick()
        End Using
        main.ComboBoxMogishikenMenu.SelectedIndex = 2
        main.NumericUpDownMogishikenJushin.Value = 1
        main.ButtonStart.PerformClick()
        Dim answer = main.StrAnswerMogi
        main.ButtonStop.PerformClick()
        Dim head = If(english, "HR HR = ", "HR HR [ﾎﾚ] "), tail = If(english, " +", " [ﾗﾀ]")
        Assert.StartsWith(head, answer)
        Assert.EndsWith(tail, answer)
        Dim drawn = answer.Substring(head.Length, answer.Length - head.Length - tail.Length).Split(" "c)
        Assert.True(drawn.Length >= 5, answer)
        Assert.All(drawn, Sub(w) Assert.Contains(w, words))
    End Sub

    '--------------------------------------------------------------------
    ' One exam as a WAVE file
    '--------------------------------------------------------------------

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub AWaveFileOfAnExamIsAsLongAsItsTranscript(english As Boolean)
        Dim main = StartIn(english)
        main.ComboBoxMogishikenMenu.SelectedIndex = 1
        main.NumericUpDownMogishikenJushin.Value = 1
        Dim wav = Path.Combine(Dir, "exam.wav")
        Using WhenOpen(AddressOf IsFileDialog, Sub(f) AnswerFileDialog(f, wav))
            main.WAVEファイル作成VToolStripMenuItem.PerformClick()
        End Using
        Dim transcript = File.ReadAllText(Path.ChangeExtension(wav, "txt"), ShiftJis)
        Assert.Matches(If(english, "^HR HR = (\S+ )+\+$", "^HR HR \[ﾎﾚ\] (\S+ )+\[ﾗﾀ\]$"), transcript)
        Dim ms = MorseMs(transcript, english)
        Assert.InRange(WaveMs(wav), ms, ms + 5)
        Assert.InRange(ms, 45000, 150000)
        Assert.True(main.ButtonStart.Enabled)
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub AWaveFileOfATextIsMadeByADoubleClickInTheList(english As Boolean)
        ' 和文 brackets and ル have codes of their own: （ －・－－・－, ） ・－・・－・, ル －・－－・.
        Dim text = If(english, "CQ DE JA1ABC K", "イロハ ル （ニホヘ")
        Dim main = StartIn(english, 190, {Tuple.Create(WriteText("a.txt", text, english), True)})
        BlAbortMakeWaveFiles = True ' as an Esc in the WAVE dialogs leaves it
        Dim wav = Path.Combine(Dir, "text.wav")
        Using WhenOpen(AddressOf IsFileDialog, Sub(f) AnswerFileDialog(f, wav))
            InTheTextList(main, False,
                          Sub(dialog)
                              dialog.CheckBoxAutoAddStartEndCode.Checked = True
                              ClickRow(dialog.CheckedListBoxText, 0, True)
                          End Sub)
        End Using
        Dim transcript = File.ReadAllText(Path.ChangeExtension(wav, "txt"), ShiftJis)
        Assert.Equal(If(english, "HR HR = " & text & " +", "HR HR [ﾎﾚ] " & text & " [ﾗﾀ]"), transcript)
        Dim ms = MorseMs(transcript, english)
        Assert.InRange(WaveMs(wav), ms, ms + 5)
        Assert.False(Forms.DialogOptionMogishiken.Visible)
        Assert.True(main.ButtonStart.Enabled)
    End Sub

    <Fact>
    Public Sub AnEmptyTextDoubleClickedForAWaveFileIsReportedAndMakesNoFile()
        Dim main = StartIn(True, 190, {Tuple.Create(WriteText("empty.txt", ""), True)})
        Dim err As Exception = Nothing
        Using box = WhenOpen(IsMsgBox("エラー"), Sub(m) ClickButton(m, "OK"))
            InTheTextList(main, False,
                          Sub(dialog)
                              err = Record.Exception(Sub() ClickRow(dialog.CheckedListBoxText, 0, True))
                              dialog.Close()
                          End Sub)
            Assert.True(box.Fired)
        End Using
        Assert.Null(err)
        Assert.Empty(Directory.GetFiles(Dir, "*.wav"))
        Assert.True(main.ButtonStart.Enabled)
    End Sub

    '--------------------------------------------------------------------
    ' The text list's own jobs
    '--------------------------------------------------------------------

    ''' <summary>In English through Start with 自己選択, in Japanese through the WAVE file menu.</summary>
    <Theory>
    <InlineData(True, True)>
    <InlineData(False, False)>
    Public Sub TextsRegisteredOrTypedInTheListAreKeptAfterARestart(english As Boolean, fromStart As Boolean)
        Dim existing = WriteText("old.txt", If(english, "CQ DE JA1ABC", "ホレ イロハ"), english)
        Dim typed = Path.Combine(Dir, "new.txt")
        Dim again As Exception = Nothing
        Dim main = StartIn(english)
        InTheTextList(main, fromStart,
                      Sub(dialog)
                          PickFile(existing, AddressOf dialog.ButtonRegistry.PerformClick)
                          PickFile(typed, AddressOf dialog.ButtonRegistry.PerformClick)
                          dialog.RichTextBoxEditText.AppendText("VVV TEST")
                          dialog.ButtonSaveOptions.PerformClick()
                          dialog.CheckedListBoxText.SetItemChecked(0, False)
                          ' The check makes the button usable again, now as 設定保存.
                          again = Record.Exception(AddressOf dialog.ButtonSaveOptions.PerformClick)
                          dialog.OK_Button.PerformClick()
                      End Sub)
        Assert.Null(again)
        RestartAfresh()
        Assert.Equal({"old.txt- new.txt+", "old.txt- new.txt+"}, ListedTexts(english))
        Assert.Equal("VVV TEST", File.ReadAllText(typed).Trim())
    End Sub

    <Fact>
    Public Sub TheEditorsContextMenuCutsPastesDeletesAndUndoes()
        Dim typed = Path.Combine(Dir, "new.txt")
        Dim main = StartIn(True)
        Dim texts As New List(Of String)
        InTheTextList(main, False,
                      Sub(dialog)
                          PickFile(typed, AddressOf dialog.ButtonRegistry.PerformClick)
                          Dim editor = dialog.RichTextBoxEditText
                          editor.AppendText("CQ DE JA1ABC")
                          editor.Select(0, 3)
                          EditorMenu(dialog, dialog.Cut)
                          texts.Add(editor.Text.TrimEnd())
                          editor.Select(editor.TextLength, 0)
                          EditorMenu(dialog, dialog.Paste)
                          texts.Add(editor.Text.TrimEnd())
                          editor.Select(0, 3)
                          EditorMenu(dialog, dialog.Delete)
                          texts.Add(editor.Text.TrimEnd())
                          EditorMenu(dialog, dialog.Undo)
                          texts.Add(editor.Text.TrimEnd())
                          dialog.ButtonSaveOptions.PerformClick()
                          dialog.OK_Button.PerformClick()
                      End Sub)
        Assert.Equal({"DE JA1ABC", "DE JA1ABCCQ", "JA1ABCCQ"}, texts.Take(3))
        ' Mono's RichTextBox gives the deleted "DE " back without its space.
        Assert.StartsWith("DE", texts(3))
        Assert.Equal(texts(3), File.ReadAllText(typed).TrimEnd())
    End Sub

    ''' <summary>In English through Start with 自己選択, in Japanese through the WAVE file menu.</summary>
    <Theory>
    <InlineData(True, True)>
    <InlineData(False, False)>
    Public Sub RemovingOneTextOrAllOfThemIsKeptAfterARestart(english As Boolean, fromStart As Boolean)
        Dim main = StartIn(english, 25, {Tuple.Create(WriteText("a.txt", "A", english), True), Tuple.Create(WriteText("b.txt", "B", english), False),
                                         Tuple.Create(WriteText("c.txt", "C", english), True)})
        InTheTextList(main, fromStart,
                      Sub(dialog)
                          ' Selected with the arrow keys: a click starts the exam in 自己選択.
                          dialog.CheckedListBoxText.SelectedIndex = 1
                          Using WhenOpen(IsMsgBox("確認"), Sub(f) ClickButton(f, "Yes"))
                              dialog.ButtonRemoveOne.PerformClick()
                          End Using
                          dialog.OK_Button.PerformClick()
                      End Sub)
        main = RestartAfresh()
        Assert.Equal({"a.txt+ c.txt+", "a.txt+ c.txt+"}, ListedTexts(english))
        InTheTextList(main, fromStart,
                      Sub(dialog)
                          Using WhenOpen(IsMsgBox("確認"), Sub(f) ClickButton(f, "Yes"))
                              dialog.ButtonRemoveAll.PerformClick()
                          End Using
                          dialog.OK_Button.PerformClick()
                      End Sub)
        main = RestartAfresh()
        Assert.Equal({"", ""}, ListedTexts(english))
    End Sub

End Class
