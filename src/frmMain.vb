Imports Microsoft.DirectX.DirectSound

''' <summary>
''' The main window: the four practice modes, the character range, speed and tone, and the start
''' and end of the program (options loaded and saved, tone files made).
''' </summary>
Public Class frmMain

    ''' <summary>The sound now playing.</summary>
    Public _buffer As SecondaryBuffer
    Private device As Device

    ''' <summary>What 聞き流し has sent, one token after another, for DialogAnswer.</summary>
    Public StrBufferCorrectAnswer As String = ""
    ''' <summary>The mock exam text (model answer) and its length once its queue is built.</summary>
    Public StrAnswerMogi As String = ""
    Public IntCountStrMogiLen As Integer
    ''' <summary>
    ''' The queue a mode plays from: the words of an exam, or the characters of 符号確認.
    ''' IntCountPlayingCwIndex is the next index; IntCountPlayingCwRepeats counts the plays of one character.
    ''' </summary>
    Public StrPlayingCw() As String
    Public IntCountPlayingCwRepeats As Integer
    Public IntCountPlayingCwIndex As Integer

    ''' <summary>
    ''' True while options are put into the controls, from the start until Load is done, so their
    ''' handlers keep still.
    ''' </summary>
    Private BlLoadingOptions As Boolean = True
    Private BlLanguageShown As Boolean
    Private BlSettingLetters As Boolean
    Private BlWaitingAnswer As Boolean
    ''' <summary>The height of the full window, kept when it first becomes compact.</summary>
    Private IntFullClientHeight As Integer

    ''' <summary>The 49 English tokens in the order of BlOptionEnglish(1 to 49).</summary>
    Private ReadOnly StrEnglishLetters() As String = {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z", _
        "1", "2", "3", "4", "5", "6", "7", "8", "9", "0", ".", ",", "?", "/", "(", ")", "=", "+", "-", "'", """", "@", "訂"}
    ''' <summary>Tone file names of the English marks, from "." on.</summary>
    Private ReadOnly StrEnglishMarkSounds() As String = {"Period", "Comma", "Question", "Slash", "Left_Parenthesis", "Right_Parenthesis", _
        "Equal", "Pluss", "Minus", "Suspension_Points", "Quotation_Mark", "At_Marker", "Correction"}
    ''' <summary>The 68 Japanese tone keys in the order of BlOptionJapanese(1 to 68).</summary>
    Private ReadOnly StrJapaneseKeys() As String = {"Jp_A", "Jp_I", "Jp_U", "Jp_E", "Jp_O", "Jp_KA", "Jp_KI", "Jp_KU", "Jp_KE", "Jp_KO", _
        "Jp_SA", "Jp_SHI", "Jp_SU", "Jp_SE", "Jp_SO", "Jp_TA", "Jp_CHI", "Jp_TSU", "Jp_TE", "Jp_TO", "Jp_NA", "Jp_NI", "Jp_NU", "Jp_NE", "Jp_NO", _
        "Jp_HA", "Jp_HI", "Jp_HU", "Jp_HE", "Jp_HO", "Jp_MA", "Jp_MI", "Jp_MU", "Jp_ME", "Jp_MO", "Jp_YA", "Jp_YI", "Jp_YU", "Jp_YE", "Jp_YO", _
        "Jp_RA", "Jp_RI", "Jp_RU", "Jp_RE", "Jp_RO", "Jp_WA", "Jp_WO", "Jp_N", "Jp_DAKUTEN", "Jp_HANDAKUTEN", _
        "Jp_1", "Jp_2", "Jp_3", "Jp_4", "Jp_5", "Jp_6", "Jp_7", "Jp_8", "Jp_9", "Jp_0", _
        "Jp_CHOUON", "Jp_KUGIRITEN", "Jp_DANRAKU", "Jp_HAJIMEKAKKO", "Jp_OWARIKAKKO", "Jp_GIMONHU", "Jp_HORE", "Jp_RATA"}

    Public Sub New()
        InitializeComponent()
        PlMakeLetterBoxes(PanelEnglish, StrEnglishLetters)
        Dim StrJapaneseLetters(JAPANESE_MAX_LETTERS - 1) As String
        For i As Integer = 0 To JAPANESE_MAX_LETTERS - 1
            StrJapaneseLetters(i) = PlCovFileNameToChar(StrJapaneseKeys(i))
        Next
        PlMakeLetterBoxes(PanelJapanese, StrJapaneseLetters)
        ComboBoxMogishikenMenu.SelectedIndex = 0
    End Sub

    ''' <summary>One on/off box per character slot, Tag = its slot number from 1.</summary>
    Private Sub PlMakeLetterBoxes(ByVal panel As Panel, ByVal strLetters() As String)
        For i As Integer = 0 To strLetters.Length - 1
            Dim box As New CheckBox
            box.Appearance = Appearance.Button
            box.TextAlign = ContentAlignment.MiddleCenter
            box.Size = New Size(34, 26)
            box.Location = New Point((i Mod 17) * 36, (i \ 17) * 28)
            box.Text = strLetters(i)
            box.Tag = i + 1
            box.Checked = True
            AddHandler box.CheckedChanged, AddressOf LetterBox_CheckedChanged
            panel.Controls.Add(box)
        Next
    End Sub

    '--------------------------------------------------------------------
    ' Start and close
    '--------------------------------------------------------------------

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        device = New Device()
        device.SetCooperativeLevel(Me, CooperativeLevel.Priority)
        Randomize()
        PlLoadBootOption()
        BlLoadingOptions = False
        If Not BlLanguageShown Then
            ' First run: no option files yet, so English with the controls' defaults.
            BlOptionSelectedEnglishCw = True
            PlEnglishJapaneseFormItemsChange(True, True)
            PlButtonOnOff("ENGLISH_ALL_ON")
            PlChangedOptions("OTHER_FORM")
            PlSaveOptions()
        End If
        PlKeepControlOptions()
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        TimerPlayingMogishiken.Enabled = False
        DialogAnswer.PvStop()
        PlSaveOptions()
        PlSaveBootOption()
    End Sub

    ''' <summary>Keeps the controls' state in the option fields and saves the set of the language in use.</summary>
    Private Sub PlSaveOptions()
        PlKeepControlOptions()
        If BlOptionSelectedEnglishCw Then
            PlSaveAllOptions(SETTING_KIHON)
        Else
            PlSaveJapaneseAllOptions(SETTING_JP_KIHON)
        End If
    End Sub

    ''' <summary>
    ''' Writes the options that no saver reads from a control into the fields of the language in use.
    ''' </summary>
    Private Sub PlKeepControlOptions()
        If BlLoadingOptions Then Exit Sub
        Dim intPmode As Integer = 4
        If RadioButtonHugoulkakunin.Checked Then
            intPmode = 1
        ElseIf RadioButton1Mojijushin.Checked Then
            intPmode = 2
        ElseIf RadioButtonKikinagashi.Checked Then
            intPmode = 3
        End If
        Dim intTxMode As Integer = 3
        If RadioButtonA1A.Checked Then
            intTxMode = 1
        ElseIf RadioButtonF2A.Checked Then
            intTxMode = 2
        End If
        Dim intTextMode As Integer = If(DialogOption.RadioButtonSelfSelect.Checked, 2, 1)
        If BlOptionSelectedEnglishCw Then
            IntOptionPmode = intPmode
            IntOptionTxMode = intTxMode
            IntOptionExamMode = ComboBoxMogishikenMenu.SelectedIndex
            IntOptionLimit = NumericUpDown1MojijushinLimit.Value
            BlOptionIKey = CheckBoxHugoukakuninKeyOn.Checked
            BlOptionList = CheckBoxShowAnswer.Checked
            BlOptionMiniSizeWindow = ミニサイズウィンドウWToolStripMenuItem.Checked
            IntOptionEnglishTextSelectMode = intTextMode
        Else
            IntJpOptionPmode = intPmode
            IntJpOptionTxMode = intTxMode
            IntJpOptionExamMode = ComboBoxMogishikenMenu.SelectedIndex
            IntJpOptionLimit = NumericUpDown1MojijushinLimit.Value
            BlJpOptionIKey = CheckBoxHugoukakuninKeyOn.Checked
            BlJpOptionList = CheckBoxShowAnswer.Checked
            BlJpOptionMiniSizeWindow = ミニサイズウィンドウWToolStripMenuItem.Checked
            IntOptionJapaneseTextSelectMode = intTextMode
        End If
    End Sub

    Private Sub Options_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonHugoulkakunin.CheckedChanged, _
        RadioButton1Mojijushin.CheckedChanged, RadioButtonKikinagashi.CheckedChanged, RadioButtonMogishiken.CheckedChanged, _
        RadioButtonA1A.CheckedChanged, RadioButtonF2A.CheckedChanged, RadioButtonVoip.CheckedChanged, _
        ComboBoxMogishikenMenu.SelectedIndexChanged, NumericUpDown1MojijushinLimit.ValueChanged, _
        CheckBoxHugoukakuninKeyOn.CheckedChanged, CheckBoxShowAnswer.CheckedChanged
        PlKeepControlOptions()
    End Sub

    Private Sub ミニサイズウィンドウWToolStripMenuItem_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ミニサイズウィンドウWToolStripMenuItem.CheckedChanged
        ' The compact window keeps the modes, the buttons and the status strip. Its sizes follow the
        ' form's scaling to its font: the first call, always to compact, keeps the full height.
        If IntFullClientHeight = 0 Then IntFullClientHeight = Me.ClientSize.Height
        Me.ClientSize = New Size(Me.ClientSize.Width, If(ミニサイズウィンドウWToolStripMenuItem.Checked, PanelEnglish.Top, IntFullClientHeight))
        PlKeepControlOptions()
    End Sub

    Private Sub 終了XToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 終了XToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub オプションOToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles オプションOToolStripMenuItem.Click
        DialogOption.ShowDialog()
    End Sub

    Private Sub timerStatusLabelMain_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timerStatusLabelMain.Tick
        timerStatusLabelMain.Enabled = False
        ToolStripStatusLabelMain.Visible = False
        ToolStripProgressBarMain.Visible = False
    End Sub

    '--------------------------------------------------------------------
    ' Options, tone files and the two character sets
    '--------------------------------------------------------------------

    ''' <summary>
    ''' "OTHER_FORM" after loading; "DialogMakeWaveFileOption" takes that dialog's values first and
    ''' saves them. Every call recomputes the dot length and remakes the tone files.
    ''' </summary>
    Public Sub PlChangedOptions(ByVal strFrom As String)
        If strFrom = "DialogMakeWaveFileOption" Then
            BlLoadingOptions = True
            NumericUpDownSpeed.Value = DialogMakeWaveFileOption.NumericUpDownSpeed.Value
            NumericUpDownToneFreq.Value = DialogMakeWaveFileOption.NumericUpDownToneFreq.Value
            NumericUpDownMogishikenJushin.Value = DialogMakeWaveFileOption.NumericUpDownExamTime.Value
            BlLoadingOptions = False
            DialogOption.TrackBarSoundQuality.Value = DialogMakeWaveFileOption.TrackBarSoundQuality.Value
            DialogOption.TrackBarSoundVolume.Value = DialogMakeWaveFileOption.TrackBarSoundVolume.Value
            DialogOption.NumericUpDownLowerBound.Value = DialogMakeWaveFileOption.NumericUpDownLowerBound.Value
            DialogOption.NumericUpDownUpperBound.Value = DialogMakeWaveFileOption.NumericUpDownUpperBound.Value
            PlSaveOptions()
        End If
        IntDot = ConvCwSpeedToDotLength(NumericUpDownSpeed.Value)
        IO.Directory.CreateDirectory(Application.StartupPath & "\Sound")
        If BlOptionSelectedEnglishCw Then
            PlMakeWaveSoundFiles(DialogOption.TrackBarSoundQuality.Value, DialogOption.TrackBarSoundVolume.Value, IntDot, NumericUpDownToneFreq.Value, LngSampling, "frmMain")
        Else
            PlMakeWaveSoundFilesJpn(DialogOption.TrackBarSoundQuality.Value, DialogOption.TrackBarSoundVolume.Value, IntDot, NumericUpDownToneFreq.Value, LngSampling, "frmMain")
        End If
    End Sub

    Private Sub NumericUpDownSpeed_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDownSpeed.ValueChanged, NumericUpDownToneFreq.ValueChanged
        If BlLoadingOptions Then Exit Sub
        PlChangedOptions("frmMain")
    End Sub

    ''' <summary>Shows the items of the English (True) or the Japanese set. atLoad True is the loader's call.</summary>
    Public Sub PlEnglishJapaneseFormItemsChange(ByVal blEnglish As Boolean, ByVal blAtLoad As Boolean)
        BlLanguageShown = True
        PanelEnglish.Visible = blEnglish
        PanelJapanese.Visible = Not blEnglish
        ユーザー指定文字ZToolStripMenuItem.Visible = blEnglish
        ユーザー指定文字8ToolStripMenuItem.Visible = Not blEnglish
        CheckBoxPracticeDakutenHandakuten.Visible = Not blEnglish
        CheckBoxPracticeYiYe.Visible = Not blEnglish
        欧文EToolStripMenuItem.Checked = blEnglish
        和文JToolStripMenuItem.Checked = Not blEnglish
        Dim intMenu As Integer = ComboBoxMogishikenMenu.SelectedIndex
        ComboBoxMogishikenMenu.Items(2) = If(blEnglish, "疑似英文", "疑似和文")
        ComboBoxMogishikenMenu.SelectedIndex = intMenu
        DialogOption.CheckedListBoxGijiEibun.Visible = blEnglish
        DialogOption.CheckedListBoxGijiWabun.Visible = Not blEnglish
    End Sub

    Private Sub 欧文EToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 欧文EToolStripMenuItem.Click, 和文JToolStripMenuItem.Click
        PlSwitchLanguage(sender Is 欧文EToolStripMenuItem)
    End Sub

    ''' <summary>Saves the set in use, then loads the other one and makes its tone files.</summary>
    Private Sub PlSwitchLanguage(ByVal blEnglish As Boolean)
        If blEnglish = BlOptionSelectedEnglishCw Or ButtonStart.Enabled = False Then Exit Sub
        PlSaveOptions()
        BlOptionSelectedEnglishCw = blEnglish
        PlEnglishJapaneseFormItemsChange(blEnglish, False)
        BlLoadingOptions = True
        DialogOptionMogishiken.CheckedListBoxText.Items.Clear()
        If blEnglish Then
            DialogOption.CheckedListBoxGijiEibun.Items.Clear()
            PlLoadAllOptions(False, SETTING_KIHON)
            PlLoadAllOptions(False, SETTING_GIJIEIBUN)
            PlLoadAllOptions(False, SETTING_MOGISHIKEN)
            PlButtonOnOff(StrOptionRange)
        Else
            DialogOption.CheckedListBoxGijiWabun.Items.Clear()
            PlLoadJapaneseAllOptions(False, SETTING_JP_KIHON)
            PlLoadJapaneseAllOptions(False, SETTING_JP_GIJIWABUN)
            PlLoadJapaneseAllOptions(False, SETTING_JP_MOGISHIKEN)
            PlButtonOnOff(StrJpOptionRange)
        End If
        BlLoadingOptions = False
        PlSaveOptions()
        PlSaveBootOption()
        PlChangedOptions("OTHER_FORM")
    End Sub

    '--------------------------------------------------------------------
    ' The character range
    '--------------------------------------------------------------------

    ''' <summary>
    ''' Sets the character boxes and the range menu for a range: all characters or the user's own
    ''' choice, English or Japanese; "" or Nothing is all characters of the language in use.
    ''' </summary>
    Public Sub PlButtonOnOff(ByVal strRange As String)
        Dim blEnglish As Boolean
        Select Case strRange
            Case "ENGLISH_ALL_ON", "ENGLISH_USER_SELECTED"
                blEnglish = True
            Case "JAPANESE_ALL_ON", "JAPANESE_USER_SELECTED"
                blEnglish = False
            Case Else
                blEnglish = BlOptionSelectedEnglishCw
                strRange = If(blEnglish, "ENGLISH_ALL_ON", "JAPANESE_ALL_ON")
        End Select
        Dim blUser As Boolean = strRange.EndsWith("USER_SELECTED")
        BlSettingLetters = True
        For Each box As CheckBox In If(blEnglish, PanelEnglish, PanelJapanese).Controls
            box.Checked = Not blUser OrElse If(blEnglish, BlOptionEnglish(box.Tag), BlOptionJapanese(box.Tag))
        Next
        BlSettingLetters = False
        全ての文字AToolStripMenuItem.Checked = Not blUser
        If blEnglish Then
            ユーザー指定文字ZToolStripMenuItem.Checked = blUser
            StrOptionRange = strRange
        Else
            ユーザー指定文字8ToolStripMenuItem.Checked = blUser
            StrJpOptionRange = strRange
        End If
    End Sub

    Private Sub 全ての文字AToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 全ての文字AToolStripMenuItem.Click
        PlButtonOnOff(If(BlOptionSelectedEnglishCw, "ENGLISH_ALL_ON", "JAPANESE_ALL_ON"))
    End Sub

    Private Sub ユーザー指定文字ZToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ユーザー指定文字ZToolStripMenuItem.Click, ユーザー指定文字8ToolStripMenuItem.Click
        PlButtonOnOff(If(BlOptionSelectedEnglishCw, "ENGLISH_USER_SELECTED", "JAPANESE_USER_SELECTED"))
    End Sub

    ''' <summary>A click on a character makes the range the user's own choice.</summary>
    Private Sub LetterBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If BlSettingLetters Then Exit Sub
        全ての文字AToolStripMenuItem.Checked = False
        If BlOptionSelectedEnglishCw Then
            ユーザー指定文字ZToolStripMenuItem.Checked = True
            StrOptionRange = "ENGLISH_USER_SELECTED"
        Else
            ユーザー指定文字8ToolStripMenuItem.Checked = True
            StrJpOptionRange = "JAPANESE_USER_SELECTED"
        End If
        TimerUserChoseLetters.Enabled = True
    End Sub

    ''' <summary>Keeps the characters chosen on the panel as the user's own choice.</summary>
    Private Sub TimerUserChoseLetters_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerUserChoseLetters.Tick
        TimerUserChoseLetters.Enabled = False
        If BlOptionSelectedEnglishCw Then
            If StrOptionRange <> "ENGLISH_USER_SELECTED" Then Exit Sub
            IntCountUserChoseLetters = 0
            For Each box As CheckBox In PanelEnglish.Controls
                BlOptionEnglish(box.Tag) = box.Checked
                IntNumberUserChoseLetter(box.Tag) = If(box.Checked, box.Tag, 0)
                If box.Checked Then IntCountUserChoseLetters += 1
            Next
        Else
            If StrJpOptionRange <> "JAPANESE_USER_SELECTED" Then Exit Sub
            IntCountUserChoseJpLetters = 0
            For Each box As CheckBox In PanelJapanese.Controls
                BlOptionJapanese(box.Tag) = box.Checked
                IntNumberUserChoseLetterJpn(box.Tag) = If(box.Checked, box.Tag, 0)
                If box.Checked Then IntCountUserChoseJpLetters += 1
            Next
        End If
    End Sub

    ''' <summary>
    ''' The tokens of a range in order. Japanese leaves out 濁点・半濁点 and ヰ・ヱ unless their
    ''' practice boxes are checked. An empty choice of the user's counts as all characters.
    ''' </summary>
    Private Function PlRangeLetters(ByVal strRange As String) As List(Of String)
        Dim StrLetters As New List(Of String)
        Dim blUser As Boolean = strRange IsNot Nothing AndAlso strRange.EndsWith("USER_SELECTED")
        If BlOptionSelectedEnglishCw Then
            For i As Integer = 1 To ENGLISH_MAX_LETTERS
                If Not blUser OrElse BlOptionEnglish(i) Then StrLetters.Add(StrEnglishLetters(i - 1))
            Next
        Else
            For i As Integer = 1 To JAPANESE_MAX_LETTERS
                Select Case StrJapaneseKeys(i - 1)
                    Case "Jp_DAKUTEN", "Jp_HANDAKUTEN"
                        If Not CheckBoxPracticeDakutenHandakuten.Checked Then Continue For
                    Case "Jp_YI", "Jp_YE"
                        If Not CheckBoxPracticeYiYe.Checked Then Continue For
                End Select
                If Not blUser OrElse BlOptionJapanese(i) Then StrLetters.Add(PlCovFileNameToChar(StrJapaneseKeys(i - 1)))
            Next
        End If
        If StrLetters.Count = 0 And blUser Then Return PlRangeLetters("")
        Return StrLetters
    End Function

    ''' <summary>One random token of the range and language in use, returned at once, not played.</summary>
    Public Function PlRandomCW(ByVal strRange As String, ByVal intSpeed As Integer, ByVal intToneFreq As Integer) As String
        Dim StrLetters As List(Of String) = PlRangeLetters(strRange)
        Return StrLetters(CInt(Int(StrLetters.Count * Rnd())))
    End Function

    Private Function PlRange() As String
        Return If(BlOptionSelectedEnglishCw, StrOptionRange, StrJpOptionRange)
    End Function

    '--------------------------------------------------------------------
    ' Sound
    '--------------------------------------------------------------------

    ''' <summary>Plays Sound\&lt;key&gt;.wav through a new buffer.</summary>
    Public Sub PlLoadSecondBuffer(ByVal strKey As String)
        If _buffer IsNot Nothing Then _buffer.Dispose()
        _buffer = New SecondaryBuffer(Application.StartupPath & "\Sound\" & strKey & ".wav", device)
        _buffer.Play(0, BufferPlayFlags.Default)
    End Sub

    ''' <summary>The tone file name of a token: "V", "Period", "Jp_KA".</summary>
    Private Function PlSoundName(ByVal strLetter As String) As String
        If Not BlOptionSelectedEnglishCw Then Return PlCovFileNameToChar(strLetter)
        Dim intIndex As Integer = Array.IndexOf(StrEnglishLetters, strLetter)
        Return If(intIndex < 36, strLetter, StrEnglishMarkSounds(intIndex - 36))
    End Function

    '--------------------------------------------------------------------
    ' 符号確認, 1文字受信, 聞き流し
    '--------------------------------------------------------------------

    Private Sub ButtonStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonStart.Click
        FlagStopButton_On = False
        If RadioButtonMogishiken.Checked Then
            PlStartMogishiken()
            Exit Sub
        End If
        PlLockControls()
        LabelAnswer.ForeColor = Color.Black
        LabelAnswer.Text = ""
        LabelShutsudaisuu.Text = "0"
        LabelSeikaisuu.Text = "0"
        IntCountPlayingCwRepeats = 0
        IntCountPlayingCwIndex = 0
        If RadioButtonHugoulkakunin.Checked Then
            ' With the key box, the characters typed are played instead.
            StrPlayingCw = If(CheckBoxHugoukakuninKeyOn.Checked, New String() {}, PlRangeLetters(PlRange()).ToArray())
            TimerRundomizeCw.Enabled = True
        ElseIf RadioButton1Mojijushin.Checked Then
            TimerRundomizeCw.Enabled = True
        ElseIf RadioButtonKikinagashi.Checked Then
            StrBufferCorrectAnswer = ""
            IntCountCorrectAnswer = 0
            If CheckBoxShowAnswer.Checked And Not DialogAnswer.Visible Then
                DialogAnswer.Show()
            Else
                PlTaskCWStart()
            End If
        End If
    End Sub

    ''' <summary>The controls that may not change while a mode runs.</summary>
    Private Sub PlLockControls()
        RadioButtonHugoulkakunin.Enabled = False
        RadioButton1Mojijushin.Enabled = False
        RadioButtonKikinagashi.Enabled = False
        RadioButtonMogishiken.Enabled = False
        ButtonStart.Enabled = False
        ButtonStop.Enabled = True
        NumericUpDownToneFreq.Enabled = False
        If BlOptionSelectedEnglishCw Then PanelEnglish.Enabled = False Else PanelJapanese.Enabled = False
    End Sub

    ''' <summary>Starts 聞き流し sending, unless a token is already on its way.</summary>
    Public Sub PlTaskCWStart()
        PlLockControls()
        If Not (TimerPlayingCw.Enabled Or TimerWaitPlayingCw.Enabled) Then TimerRundomizeCw.Enabled = True
    End Sub

    ''' <summary>Takes the next token of the mode running and plays it.</summary>
    Private Sub TimerRundomizeCw_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerRundomizeCw.Tick
        TimerRundomizeCw.Enabled = False
        If RadioButtonHugoulkakunin.Checked Then
            If IntCountPlayingCwRepeats = 0 Then
                If IntCountPlayingCwIndex > UBound(StrPlayingCw) Then
                    If Not CheckBoxHugoukakuninKeyOn.Checked Then PlStop()
                    Exit Sub
                End If
                StrCorrectAnswer = StrPlayingCw(IntCountPlayingCwIndex)
                IntCountPlayingCwIndex += 1
            End If
            IntCountPlayingCwRepeats += 1
            LabelAnswer.Text = StrCorrectAnswer & " " & Trim(Replace(Replace(Replace(PlLetterToDotDash(StrCorrectAnswer, Not BlOptionSelectedEnglishCw), ".", "・"), "/", "－"), "+", " "))
        Else
            StrCorrectAnswer = PlRandomCW(PlRange(), NumericUpDownSpeed.Value, NumericUpDownToneFreq.Value)
            LabelShutsudaisuu.Text = CStr(CInt(LabelShutsudaisuu.Text) + 1)
            If RadioButtonKikinagashi.Checked Then
                StrBufferCorrectAnswer = StrBufferCorrectAnswer & StrCorrectAnswer
                IntCountCorrectAnswer += 1
            Else
                LabelAnswer.Text = ""
                BlWaitingAnswer = True
            End If
        End If
        PlLoadSecondBuffer(PlSoundName(StrCorrectAnswer))
        TimerPlayingCw.Enabled = True
    End Sub

    ''' <summary>Waits for the token to end, then for the gap before the next one.</summary>
    Private Sub TimerPlayingCw_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerPlayingCw.Tick
        If _buffer.Status.Playing Then Exit Sub
        TimerPlayingCw.Enabled = False
        If RadioButtonHugoulkakunin.Checked Then
            If IntCountPlayingCwRepeats >= DialogOption.NumericUpDownCwPlayTimes.Value Then IntCountPlayingCwRepeats = 0
            TimerWaitPlayingCw.Interval = Math.Max(1, CInt(DialogOption.NumericUpDownCwSpace.Value * 1000))
            TimerWaitPlayingCw.Enabled = True
        ElseIf RadioButtonKikinagashi.Checked Then
            If DialogAnswer.Visible Then DialogAnswer.RichTextBoxAnswer.AppendText(StrCorrectAnswer)
            TimerWaitPlayingCw.Interval = Math.Max(1, IntDot * CW_SPACE)
            TimerWaitPlayingCw.Enabled = True
        End If
    End Sub

    Private Sub TimerWaitPlayingCw_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerWaitPlayingCw.Tick
        TimerWaitPlayingCw.Enabled = False
        TimerRundomizeCw.Enabled = True
    End Sub

    Private Sub frmMain_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If ButtonStop.Enabled And (RadioButton1Mojijushin.Checked Or RadioButtonHugoulkakunin.Checked) Then
            PlKeyIn(e.KeyChar)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A character typed while a mode runs: the answer of 1文字受信, or the character that 符号確認
    ''' plays with the key box checked.
    ''' </summary>
    Public Sub PlKeyIn(ByVal strKey As String)
        If RadioButton1Mojijushin.Checked Then
            If Not BlWaitingAnswer Then Exit Sub
            If BlOptionSelectedEnglishCw Then
                PlJudgeAnswer(UCase(strKey) = StrCorrectAnswer)
            Else
                PlJudgeAnswer(PlCovFileNameToChar(strKey) = PlCovFileNameToChar(StrCorrectAnswer))
            End If
        ElseIf CheckBoxHugoukakuninKeyOn.Checked And Not (TimerRundomizeCw.Enabled Or TimerPlayingCw.Enabled Or TimerWaitPlayingCw.Enabled) Then
            Dim strLetter As String = UCase(strKey)
            If Not BlOptionSelectedEnglishCw Then strLetter = PlCovFileNameToChar(PlCovFileNameToChar(strKey))
            If Not PlRangeLetters("").Contains(strLetter) Then Exit Sub
            StrPlayingCw = New String() {strLetter}
            IntCountPlayingCwRepeats = 0
            IntCountPlayingCwIndex = 0
            TimerRundomizeCw.Enabled = True
        End If
    End Sub

    Private Sub ButtonPass_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPass.Click
        If RadioButton1Mojijushin.Checked And BlWaitingAnswer Then PlJudgeAnswer(False)
    End Sub

    ''' <summary>Counts one answer of 1文字受信 and goes on, or ends the run at the limit.</summary>
    Private Sub PlJudgeAnswer(ByVal blRight As Boolean)
        BlWaitingAnswer = False
        If blRight Then
            LabelSeikaisuu.Text = CStr(CInt(LabelSeikaisuu.Text) + 1)
        Else
            PlListUpWrongAnswer(StrCorrectAnswer)
        End If
        LabelAnswer.Text = StrCorrectAnswer
        If CInt(LabelShutsudaisuu.Text) >= NumericUpDown1MojijushinLimit.Value Then
            PlStop()
            DialogListUpWrongAnswer.ShowDialog()
            LabelShutsudaisuu.Text = "0"
            LabelSeikaisuu.Text = "0"
        Else
            TimerPlayingCw.Enabled = False
            TimerWaitPlayingCw.Interval = Math.Max(1, IntDot * CW_SPACE * 3)
            TimerWaitPlayingCw.Enabled = True
        End If
    End Sub

    Private Sub CheckBoxShowAnswer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxShowAnswer.Click
        ' Checked while 聞き流し sends: the list opens with what was sent so far.
        If CheckBoxShowAnswer.Checked And RadioButtonKikinagashi.Checked And ButtonStop.Enabled Then DialogAnswer.Show()
    End Sub

    Private Sub ButtonStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonStop.Click
        PlStop()
    End Sub

    ''' <summary>Ends whatever runs, as DialogAnswer.PvStop does, and gives the controls back.</summary>
    Private Sub PlStop()
        FlagStopButton_On = True
        BlWaitingAnswer = False
        TimerPlayingMogishiken.Enabled = False
        DialogAnswer.PvStop()
        ComboBoxMogishikenMenu.Enabled = True
        ButtonPass.Enabled = True
        LabelMakeWaveOptionLeftParenthesus.Visible = True
        LabelMakeWaveOptionRightParenthesus.Visible = True
        CheckBoxMakeWaveOption.Visible = True
        LabelAnswer.ForeColor = Color.Black
    End Sub

    '--------------------------------------------------------------------
    ' 模擬試験
    '--------------------------------------------------------------------

    ''' <summary>
    ''' Starts an exam of the menu chosen. Menu 3 takes a random checked text, or with 自己選択 lets
    ''' DialogOptionMogishiken start the exam with the text clicked there.
    ''' </summary>
    Private Sub PlStartMogishiken()
        Dim intMenu As Integer = ComboBoxMogishikenMenu.SelectedIndex
        BlAbortMakeWaveFiles = False
        If intMenu = 3 And If(BlOptionSelectedEnglishCw, IntOptionEnglishTextSelectMode, IntOptionJapaneseTextSelectMode) = 2 Then
            ButtonStart.Enabled = False
            DialogOptionMogishiken.ShowDialog()
            Exit Sub
        ElseIf intMenu = 3 Then
            If Not PlLoadRandomText() Then Exit Sub
        ElseIf intMenu = 2 AndAlso Not PlLoadExamWords() Then
            Exit Sub
        End If
        ' Locked as DialogOptionMogishiken's click does.
        ButtonStart.Enabled = False
        ButtonStop.Enabled = True
        RadioButtonHugoulkakunin.Enabled = False
        CheckBoxHugoukakuninKeyOn.Enabled = False
        RadioButton1Mojijushin.Enabled = False
        RadioButtonKikinagashi.Enabled = False
        ComboBoxMogishikenMenu.Enabled = False
        ButtonPass.Enabled = False
        LabelMakeWaveOptionLeftParenthesus.Visible = False
        LabelMakeWaveOptionRightParenthesus.Visible = False
        CheckBoxMakeWaveOption.Visible = False
        LabelAnswer.ForeColor = Color.White
        LabelShutsudaisuu.Text = "0"
        LabelSeikaisuu.Text = "0"
        IntCountStartEnd = 0
        PanelEnglish.Enabled = False
        StrAnswerMogi = PlMakeMogishiken(NumericUpDownSpeed.Value, NumericUpDownToneFreq.Value, intMenu, NumericUpDownMogishikenJushin.Value, PlRange())
        IntCountStrMogiLen = 0
        TimerPlayingMogishiken.Enabled = True
    End Sub

    ''' <summary>A random checked text of DialogOptionMogishiken's list becomes the exam text.</summary>
    Private Function PlLoadRandomText() As Boolean
        Dim strPaths() As String = If(BlOptionSelectedEnglishCw, StrOptionMogishikenEnglishTextModeLoadPath, StrOptionMogishikenJapaneseTextModeLoadPath)
        Dim blChecked() As Boolean = If(BlOptionSelectedEnglishCw, BlOptionMogishikenEnglishTextModeLoadChecked, BlOptionMogishikenJapaneseTextModeLoadChecked)
        Dim intChecked As New List(Of Integer)
        If strPaths IsNot Nothing Then
            For i As Integer = 0 To UBound(strPaths)
                If blChecked(i) And strPaths(i) <> "" Then intChecked.Add(i)
            Next
        End If
        If intChecked.Count = 0 Then
            MsgBox("出題するテキストファイルを登録し、チェックを付けて下さい。", MsgBoxStyle.Exclamation, "確認")
            Return False
        End If
        Dim strPath As String = strPaths(intChecked(CInt(Int(intChecked.Count * Rnd()))))
        If BlOptionSelectedEnglishCw Then
            StrSelectedMogishikenTextModeFile = strPath
            StrExamSelectedTextFile = IO.File.ReadAllLines(strPath)
        Else
            StrSelectedJapaneseMogishikenTextModeFile = strPath
            StrExamSelectedJapaneseTextFile = IO.File.ReadAllLines(strPath, System.Text.Encoding.GetEncoding("shift_jis"))
        End If
        Return True
    End Function

    ''' <summary>
    ''' The words of a 疑似英文/疑似和文 exam, from the first checked word file of DialogOption's list
    ''' into StrExamWord and IntMaxInputLines (the Wabun twins in Japanese).
    ''' </summary>
    Public Function PlLoadExamWords() As Boolean
        Dim blEnglish As Boolean = BlOptionSelectedEnglishCw
        Dim strPaths() As String = If(blEnglish, StrOptionGijiEibunLoadPath, StrOptionGijiWabunLoadPath)
        Dim blChecked() As Boolean = If(blEnglish, BlOptionGijiEibunLoadChecked, BlOptionGijiWabunLoadChecked)
        For i As Integer = 0 To If(blEnglish, DialogOption.CheckedListBoxGijiEibun, DialogOption.CheckedListBoxGijiWabun).Items.Count - 1
            If Not blChecked(i) OrElse Not IO.File.Exists(strPaths(i)) Then Continue For
            Dim strWords() As String = IO.File.ReadAllText(strPaths(i), If(blEnglish, System.Text.Encoding.UTF8, System.Text.Encoding.GetEncoding("shift_jis"))) _
                .Split(New Char() {" "c, "　"c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            If strWords.Length = 0 Then Continue For
            If blEnglish Then
                StrSelectedGijiEibunFile = strPaths(i)
                StrExamWord = strWords
                IntMaxInputLines = strWords.Length
            Else
                StrSelectedGijiWabunFile = strPaths(i)
                StrExamWordWabun = strWords
                IntMaxInputLinesWabun = strWords.Length
            End If
            Return True
        Next
        MsgBox(If(blEnglish, "疑似英文", "疑似和文") & "の単語ファイルをオプションで登録し、チェックを付けて下さい。", MsgBoxStyle.Exclamation, "確認")
        Return False
    End Function

    ''' <summary>
    ''' Plays the exam word by word from the StrPlayingCw queue, building the queue first (and the
    ''' text of a text exam started from DialogOptionMogishiken). At its end DialogAnswer shows the
    ''' model answer; Stop or "ABORT" in the queue ends it there.
    ''' </summary>
    Private Sub TimerPlayingMogishiken_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerPlayingMogishiken.Tick
        If _buffer IsNot Nothing AndAlso _buffer.Status.Playing Then Exit Sub
        If IntCountStrMogiLen = 0 Then
            If StrAnswerMogi = "" Then StrAnswerMogi = PlMakeMogishiken(NumericUpDownSpeed.Value, NumericUpDownToneFreq.Value, 3, NumericUpDownMogishikenJushin.Value, PlRange())
            ' The empty slot after the last word keeps the index inside the queue while the last
            ' word sounds, so that 出題中止 has a place for its "ABORT" then too.
            StrPlayingCw = Split(StrAnswerMogi & " ", " ")
            IntCountStrMogiLen = Len(StrAnswerMogi)
            IntCountPlayingCwIndex = 0
        End If
        If FlagStopButton_On OrElse IntCountPlayingCwIndex = UBound(StrPlayingCw) OrElse StrPlayingCw(IntCountPlayingCwIndex) = "ABORT" Then
            TimerPlayingMogishiken.Enabled = False
            If Not FlagStopButton_On And StrPlayingCw(IntCountPlayingCwIndex) <> "ABORT" Then DialogAnswer.Show()
            Exit Sub
        End If
        PlMakeWaveFileTotalSound(StrWaveFilePath, StrPlayingCw(IntCountPlayingCwIndex) & " ", IntDot, NumericUpDownToneFreq.Value, LngSampling, Not BlOptionSelectedEnglishCw)
        PlLoadSecondBuffer(IO.Path.GetFileNameWithoutExtension(StrWaveFilePath))
        IntCountPlayingCwIndex += 1
    End Sub

    ''' <summary>
    ''' One exam as a WAVE file with its .txt transcript. For menu 3, DialogOptionMogishiken's
    ''' double-click on a text makes the file.
    ''' </summary>
    Private Sub WAVEファイル作成VToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WAVEファイル作成VToolStripMenuItem.Click
        If Not ButtonStart.Enabled Then Exit Sub
        Dim intMenu As Integer = ComboBoxMogishikenMenu.SelectedIndex
        BlAbortMakeWaveFiles = False
        If intMenu = 3 Then
            BlMakeMogishikenWaveFile = BlOptionSelectedEnglishCw
            BlMakeJapaneseMogishikenWaveFile = Not BlOptionSelectedEnglishCw
            BlMakeMogishikenMultiWaveFile = False
            BlMakeJapaneseMogishikenMultiWaveFile = False
            ButtonStart.Enabled = False
            DialogOptionMogishiken.ShowDialog()
            BlMakeMogishikenWaveFile = False
            BlMakeJapaneseMogishikenWaveFile = False
            Exit Sub
        End If
        If intMenu = 2 AndAlso Not PlLoadExamWords() Then Exit Sub
        If SaveFileDialogWave.ShowDialog() <> DialogResult.OK Then Exit Sub
        FlagStopButton_On = False
        ToolStripStatusLabelMain.Visible = True
        ToolStripStatusLabelMain.Text = "WAVEファイル作成中..."
        PlMakeWaveMogishiken(SaveFileDialogWave.FileName, NumericUpDownSpeed.Value, NumericUpDownToneFreq.Value, intMenu, NumericUpDownMogishikenJushin.Value, PlRange())
    End Sub

    Private Sub CheckBoxMakeWaveOption_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxMakeWaveOption.CheckedChanged
        ' The dialog unchecks the box on closing.
        If CheckBoxMakeWaveOption.Checked Then DialogMakeWaveFileOption.ShowDialog()
    End Sub

End Class
