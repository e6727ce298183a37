Imports sybetro
Imports sybetro.My.MyProject

''' <summary>符号確認, 1文字受信 and 聞き流し on the main window, with Start, Stop and Pass.</summary>
Public Class PracticeModeTests
    Inherits ProgramTest

    ''' <summary>Three characters of each set; typed as the user types them (lower case, hiragana).</summary>
    Private Shared ReadOnly Letters As New Dictionary(Of Boolean, String()) From {{True, {"K", "M", "R"}}, {False, {"ア", "カ", "サ"}}}
    ''' <summary>
    ''' Maps each character to the key the user presses for it: lower case for Latin letters,
    ''' hiragana for katakana.
    ''' </summary>
    Private Shared ReadOnly Typed As New Dictionary(Of String, String) From {{"K", "k"}, {"M", "m"}, {"R", "r"}, {"ア", "あ"}, {"カ", "か"}, {"サ", "さ"}}

    ''' <summary>Starts the program at speed 190 in the language given, with the three characters (or those chosen) as the user's own range.</summary>
    Private Function StartWithLetters(english As Boolean, Optional chosen() As String = Nothing) As frmMain
        Dim main = Start()
        ' The language is switched before the user-range menu item is clicked, since that item
        ' differs between the two languages.
        main.NumericUpDownSpeed.Value = 190
        If Not english Then main.和文JToolStripMenuItem.PerformClick()
        If english Then main.ユーザー指定文字ZToolStripMenuItem.PerformClick() Else main.ユーザー指定文字8ToolStripMenuItem.PerformClick()
        For Each box As CheckBox In If(english, main.PanelEnglish, main.PanelJapanese).Controls
            ' A box is checked only when its Text is in chosen, or in the three Letters when
            ' chosen is Nothing. Every other box is unchecked.
            box.Checked = If(chosen, Letters(english)).Contains(box.Text)
        Next
        ' The main window is returned only once TimerUserChoseLetters has stopped, so no test
        ' starts a mode while that timer is pending.
        WaitFor(Function() Not main.TimerUserChoseLetters.Enabled)
        Return main
    End Function

    ''' <summary>Calls a protected method of a control, as Windows does: WndProc for a key, OnClick for a click.</summary>
    Private Shared Sub CallProtected(type As Type, name As String, target As Control, arg As Object)
        ' Finds a non-public instance method by name and calls it with the one argument. GetMethod
        ' returns Nothing when no such method exists, and the call then throws.
        type.GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(target, {arg})
    End Sub

    ''' <summary>A key typed on the main window: WM_CHAR to the control that has the focus.</summary>
    Private Shared Sub TypeKey(main As frmMain, key As String)
        ' Falls back to the main window itself when no control has the focus.
        Dim target As Control = If(main.ActiveControl, main)
        ' wParam is the UTF-16 code of the key's first character, from AscW, and lParam is zero.
        CallProtected(GetType(Control), "WndProc", target, Message.Create(target.Handle, &H102, New IntPtr(AscW(key)), IntPtr.Zero))
    End Sub

    ''' <summary>The tone files the stand-in plays while act runs ("play &lt;file&gt; &lt;ms&gt; ms" on standard error).</summary>
    Private Shared Function Plays(act As Action) As List(Of String)
        Dim log As New StringWriter
        Dim old = Console.Error
        ' Standard error is captured only for the duration of act. Finally restores it even when
        ' act, or an assert inside it, throws.
        Console.SetError(log)
        Try
            act()
        Finally
            Console.SetError(old)
        End Try
        ' Lines are split on LF, so a trailing CR stays at the end of the line without touching
        ' the second field. That field is the path, and its backslashes become slashes so that
        ' GetFileNameWithoutExtension splits it on any platform: "play Sound\K.wav 300 ms" gives
        ' "K".
        Return log.ToString().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Where(Function(l) l.StartsWith("play ")) _
            .Select(Function(l) Path.GetFileNameWithoutExtension(l.Split(" "c)(1).Replace("\", "/"))).ToList()
    End Function

    Private Shared Sub Pause(ms As Integer)
        Dim sw = Stopwatch.StartNew()
        ' Waits until ms milliseconds have passed on the stopwatch.
        WaitFor(Function() sw.ElapsedMilliseconds >= ms)
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub HugoukakuninPlaysEachCharacterOfTheRangeAndShowsItsCode(english As Boolean)
        Dim main = StartWithLetters(english)
        ' Two plays of each character with no space between them: hence the doubled list below.
        Forms.DialogOption.NumericUpDownCwPlayTimes.Value = 2
        Forms.DialogOption.NumericUpDownCwSpace.Value = 0
        main.RadioButtonHugoulkakunin.Checked = True
        Dim shown As New List(Of String)
        ' Every text the label takes is recorded. Blanks between characters are filtered out and
        ' Distinct keeps one entry per character.
        AddHandler main.LabelAnswer.TextChanged, Sub() shown.Add(main.LabelAnswer.Text)
        Dim played = Plays(Sub()
                               main.ButtonStart.PerformClick()
                               ' ButtonStart is enabled again only when the run is over.
                               WaitFor(Function() main.ButtonStart.Enabled)
                           End Sub)
        If english Then
            Assert.Equal({"K", "K", "M", "M", "R", "R"}, played)
            ' Each entry is the character, a space, and its code in － and ・.
            Assert.Equal({"K －・－", "M －－", "R ・－・"}, shown.Where(Function(s) s <> "").Distinct())
        Else
            Assert.Equal({"Jp_A", "Jp_A", "Jp_KA", "Jp_KA", "Jp_SA", "Jp_SA"}, played)
            Assert.Equal({"ア －－・－－", "カ ・－・・", "サ －・－・－"}, shown.Where(Function(s) s <> "").Distinct())
        End If
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub HugoukakuninWithTheKeyBoxPlaysTheCharacterTyped(english As Boolean)
        Dim main = StartWithLetters(english)
        Forms.DialogOption.NumericUpDownCwPlayTimes.Value = 1
        main.RadioButtonHugoulkakunin.Checked = True
        ' With the key box on, nothing plays until a key is typed; the 300 ms pause below checks
        ' that.
        main.CheckBoxHugoukakuninKeyOn.Checked = True
        Dim letter = Letters(english)(1)
        Dim played = Plays(Sub()
                               main.ButtonStart.PerformClick()
                               Pause(300)
                               Assert.Equal("", main.LabelAnswer.Text)
                               TypeKey(main, Typed(letter))
                               ' All three timers idle means the typed character has finished
                               ' playing.
                               WaitFor(Function() Not (main.TimerRundomizeCw.Enabled Or main.TimerPlayingCw.Enabled Or main.TimerWaitPlayingCw.Enabled))
                           End Sub)
        ' Exactly one play: Letters(english)(1), which is M or カ.
        Assert.Equal({If(english, "M", "Jp_KA")}, played)
        Assert.Equal(If(english, "M －－", "カ ・－・・"), main.LabelAnswer.Text)
        ' Stop stays enabled, so the mode keeps waiting for further keys.
        Assert.True(main.ButtonStop.Enabled)
    End Sub

    ''' <summary>The score icons that DialogListUpWrongAnswer loads from beside the program.</summary>
    Private Sub CopyScoreIcons()
        Dim programDir = Path.GetDirectoryName(GetType(frmMain).Assembly.Location)
        For Each name In {"Perfect", "Good", "Soso", "Bad"}
            ' File.Copy throws if the target already exists, so this runs once per RunMojijushin
            ' call.
            File.Copy(Path.Combine(programDir, name & ".gaz"), Path.Combine(Dir, name & ".gaz"))
        Next
    End Sub

    ''' <summary>
    ''' A 1文字受信 run of five questions: the questions in wrongTyped are answered with another
    ''' character, those in passed with Pass (clicked twice); the rest are typed right. Returns the
    ''' missed characters and the result dialog's 出題数, 正解数 and list.
    ''' </summary>
    Private Function RunMojijushin(main As frmMain, english As Boolean, wrongTyped As Integer(), passed As Integer()) As Tuple(Of List(Of String), String, String, String)
        CopyScoreIcons()
        main.RadioButton1Mojijushin.Checked = True
        main.NumericUpDown1MojijushinLimit.Value = 5
        Dim missed As New List(Of String)
        Dim result As Tuple(Of List(Of String), String, String, String) = Nothing
        ' The dialog's figures are taken when it opens, before OK closes it. result stays Nothing
        ' if the dialog never appears.
        Using WhenOpen(Function(f) TypeOf f Is DialogListUpWrongAnswer,
                       Sub(f)
                           Dim d = DirectCast(f, DialogListUpWrongAnswer)
                           result = Tuple.Create(missed, d.LabelShutsudaisuu.Text, d.LabelSeikaisuu.Text, d.TextBoxWrongLettersList.Text)
                           ClickButton(f, "OK")
                       End Sub)
            main.ButtonStart.PerformClick()
            For q = 1 To 5
                Dim asked = CStr(q)
                ' The 出題数 label shows q once question q has been asked, so each answer is typed
                ' only after its own question.
                WaitFor(Function() main.LabelShutsudaisuu.Text = asked)
                Dim token = StrCorrectAnswer
                If wrongTyped.Contains(q) Then
                    missed.Add(token)
                    ' A wrong answer is the first character of the set that is not the token: for
                    ' K it types M, for any other character it types K.
                    TypeKey(main, Typed(Letters(english).First(Function(l) l <> token)))
                ElseIf passed.Contains(q) Then
                    missed.Add(token)
                    main.ButtonPass.PerformClick()
                    main.ButtonPass.PerformClick()
                Else
                    TypeKey(main, Typed(token))
                End If
            Next
        End Using
        Assert.NotNull(result)
        Return result
    End Function

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub MojijushinOfFiveWithTwoMissedShowsThreeRightAndTheMissedCharacters(english As Boolean)
        Dim main = StartWithLetters(english)
        ' Question 2 answered wrong and question 4 passed: 5 asked, 3 right.
        Dim r = RunMojijushin(main, english, {2}, {4})
        Assert.Equal("5", r.Item2)
        Assert.Equal("3", r.Item3)
        For Each g In r.Item1.GroupBy(Function(t) t)
            ' Each missed character is listed as character, colon, count and 回.
            Assert.Contains(g.Key & ":" & g.Count() & "回", r.Item4)
        Next
        ' Splitting on 回 gives one part more than the number of entries, so the count must equal
        ' the distinct missed characters, with no extra entries.
        Assert.Equal(r.Item1.Distinct().Count(), r.Item4.Split("回"c).Length - 1)
        ' Closing the result dialog leaves both counters at 0 and Start usable again.
        Assert.Equal("0", main.LabelShutsudaisuu.Text)
        Assert.Equal("0", main.LabelSeikaisuu.Text)
        Assert.True(main.ButtonStart.Enabled)
    End Sub

    ''' <summary>Each score band opens the result dialog with its own icon file: 5/5 Perfect, 4/5 Good, 1/5 Bad.</summary>
    <Theory>
    <InlineData(0, "5")>
    <InlineData(1, "4")>
    <InlineData(4, "1")>
    Public Sub TheResultDialogOpensForEveryScore(wrong As Integer, right As String)
        Dim main = StartWithLetters(True)
        ' The first wrong questions are answered wrongly, giving 5/5, 4/5 or 1/5.
        Dim r = RunMojijushin(main, True, Enumerable.Range(1, wrong).ToArray(), {})
        Assert.Equal("5", r.Item2)
        Assert.Equal(right, r.Item3)
        If wrong = 0 Then Assert.Equal("不正解の符号なし。", r.Item4)
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub KikinagashiSendsUntilStopAndTheListShowsWhatWasSent(english As Boolean)
        Dim main = StartWithLetters(english)
        main.RadioButtonKikinagashi.Checked = True
        main.CheckBoxShowAnswer.Checked = True
        main.ButtonStart.PerformClick()
        Assert.True(Forms.DialogAnswer.Visible)
        ' Starting with CheckBoxShowAnswer ticked opens DialogAnswer with this title.
        Assert.Equal("再生符号リスト", Forms.DialogAnswer.Text)
        WaitFor(Function() Forms.DialogAnswer.RichTextBoxAnswer.Text.Length >= 4)
        main.ButtonStop.PerformClick()
        Dim shown = Forms.DialogAnswer.RichTextBoxAnswer.Text
        Dim sent = main.StrBufferCorrectAnswer
        ' The list is a prefix of what was sent, at most one character behind: the token sounding
        ' at Stop.
        Assert.True(sent.StartsWith(shown) And sent.Length - shown.Length <= 1, sent & " / " & shown)
        Assert.Equal(sent.Length, IntCountCorrectAnswer)
        Assert.All(sent.ToCharArray(), Sub(c) Assert.Contains(CStr(c), Letters(english)))
        ' Nothing may be sent or shown in the 500 ms after Stop.
        Pause(500)
        Assert.Equal(shown, Forms.DialogAnswer.RichTextBoxAnswer.Text)
        Assert.Equal(sent, main.StrBufferCorrectAnswer)
    End Sub

    <Fact>
    Public Sub TheListsStopAndStartPauseAndResumeTheSending()
        Dim main = StartWithLetters(True)
        main.RadioButtonKikinagashi.Checked = True
        main.CheckBoxShowAnswer.Checked = True
        main.ButtonStart.PerformClick()
        WaitFor(Function() Forms.DialogAnswer.RichTextBoxAnswer.Text.Length >= 2)
        ' The list's own Stop ends sending, and the 出題数 count stays the same during the pause
        ' below.
        Forms.DialogAnswer.ButtonStop.PerformClick()
        Assert.True(main.ButtonStart.Enabled)
        Dim count = CInt(main.LabelShutsudaisuu.Text)
        Pause(500)
        Assert.Equal(count, CInt(main.LabelShutsudaisuu.Text))
        Forms.DialogAnswer.ButtonStart.PerformClick()
        Assert.False(main.ButtonStart.Enabled)
        ' The list's Start resumes sending and first clears the text.
        Assert.Equal("", Forms.DialogAnswer.RichTextBoxAnswer.Text)
        WaitFor(Function() Forms.DialogAnswer.RichTextBoxAnswer.Text.Length >= 2)
        Forms.DialogAnswer.ButtonClose.PerformClick()
        Assert.True(main.ButtonStart.Enabled)
        ' Close stops sending and leaves all three timers off.
        Assert.False(main.TimerRundomizeCw.Enabled Or main.TimerPlayingCw.Enabled Or main.TimerWaitPlayingCw.Enabled)
    End Sub

    ''' <summary>
    ''' Ticking the list box while 聞き流し sends opens the list with what was sent: between two
    ''' tokens all of it, while one sounds all but that one (two-character ﾎﾚ, ﾗﾀ too), which is
    ''' added when it ends.
    ''' </summary>
    <Theory>
    <InlineData(True, False)>
    <InlineData(False, True)>
    Public Sub TheListOpenedWhileSendingShowsWhatWasSent(english As Boolean, sounding As Boolean)
        ' ﾎﾚ and ﾗﾀ are two-character tokens, so Len(StrCorrectAnswer) is 2 when trimming below.
        Dim main = StartWithLetters(english, If(english, Nothing, {"ﾎﾚ", "ﾗﾀ"}))
        main.RadioButtonKikinagashi.Checked = True
        main.ButtonStart.PerformClick()
        ' TimerPlayingCw marks a token sounding and TimerWaitPlayingCw the gap between tokens; the
        ' case wanted is chosen by sounding.
        WaitFor(Function() CInt(main.LabelShutsudaisuu.Text) >= 3 And If(sounding, main.TimerPlayingCw.Enabled, main.TimerWaitPlayingCw.Enabled))
        Dim sentBefore = main.StrBufferCorrectAnswer
        ' CheckBox has no PerformClick, so its protected OnClick is called as a user's click
        ' would.
        CallProtected(GetType(CheckBox), "OnClick", main.CheckBoxShowAnswer, EventArgs.Empty)
        Assert.True(Forms.DialogAnswer.Visible)
        ' While a token sounds, it is cut off. For sentBefore ﾎﾚﾗﾀﾎﾚ with ﾎﾚ sounding, the list
        ' shows ﾎﾚﾗﾀ.
        Assert.Equal(If(sounding, sentBefore.Substring(0, sentBefore.Length - Len(StrCorrectAnswer)), sentBefore), Forms.DialogAnswer.RichTextBoxAnswer.Text)
        WaitFor(Function() Forms.DialogAnswer.RichTextBoxAnswer.Text.Length > sentBefore.Length)
        main.ButtonStop.PerformClick()
        Dim shown = Forms.DialogAnswer.RichTextBoxAnswer.Text
        ' The buffer is added to sentBefore, not compared alone. The test thus takes it to hold
        ' only what was sent after the list opened.
        Dim sent = sentBefore & main.StrBufferCorrectAnswer
        ' The list may lag what was sent by at most the length of the token in play.
        Assert.True(shown.StartsWith(sentBefore) And sent.StartsWith(shown) And sent.Length - shown.Length <= Len(StrCorrectAnswer), sent & " / " & shown)
    End Sub

    <Theory>
    <InlineData(1)>
    <InlineData(2)>
    <InlineData(3)>
    Public Sub StopEndsTheModeAndGivesTheControlsBack(mode As Integer)
        Dim main = StartWithLetters(True)
        ' mode 1, 2 and 3 pick 符号確認, 1文字受信 and 聞き流し.
        Dim radio = {main.RadioButtonHugoulkakunin, main.RadioButton1Mojijushin, main.RadioButtonKikinagashi}(mode - 1)
        radio.Checked = True
        main.ButtonStart.PerformClick()
        Assert.False(main.ButtonStart.Enabled)
        Assert.False(radio.Enabled)
        ' Waits until a sound buffer exists and is playing, so Stop interrupts real playback.
        WaitFor(Function() main._buffer IsNot Nothing AndAlso main._buffer.Status.Playing)
        Dim shown = main.LabelAnswer.Text
        main.ButtonStop.PerformClick()
        ' After Stop the buffer is silent, the timers are off, the controls are usable again and
        ' the three chosen boxes are still checked.
        Assert.False(main._buffer.Status.Playing)
        Assert.False(main.TimerRundomizeCw.Enabled Or main.TimerPlayingCw.Enabled Or main.TimerWaitPlayingCw.Enabled)
        Assert.True(main.ButtonStart.Enabled And Not main.ButtonStop.Enabled And main.NumericUpDownToneFreq.Enabled And main.PanelEnglish.Enabled)
        Assert.True(main.RadioButtonHugoulkakunin.Enabled And main.RadioButton1Mojijushin.Enabled And main.RadioButtonKikinagashi.Enabled And main.RadioButtonMogishiken.Enabled)
        Assert.Equal(3, main.PanelEnglish.Controls.OfType(Of CheckBox)().Count(Function(b) b.Checked))
        ' A key typed after Stop is neither an answer nor a character to play.
        Dim played = Plays(Sub()
                               TypeKey(main, "k")
                               Pause(400)
                           End Sub)
        Assert.Empty(played)
        Assert.Equal(shown, main.LabelAnswer.Text)
        ' The typed k neither played nor counted, and the label kept its text.
        Assert.Equal("0", main.LabelSeikaisuu.Text)
        ' Only the panel in use was locked: the other set's panel is usable after a switch.
        main.和文JToolStripMenuItem.PerformClick()
        ' Switching to 和文 shows a panel that Start never locked.
        Assert.True(main.PanelJapanese.Enabled)
    End Sub
End Class
