''' <summary>
''' Lets the user choose how many mock-exam WAVE files of each kind to make (5Moji, Huteicyou, and
''' Gijieibun or Gijiwabun by language, plus one slot for checked texts), capped at MAX_MAKE_FILES
''' in total, and the speed, tone, quality, volume, bounds and exam time to make them with. The
''' ValueChanged and CheckedChanged handlers keep the private counters in step with their controls
''' and enable OK and Reset while the total is above zero. OK either confirms and calls
''' PlMakeWaveFilesFmMultiText(1) directly or, when a text is wanted, sets the flags and opens
''' DialogOptionMogishiken with its OK relabelled, ending the run with PvAbortMakeWaveFiles once
''' that modal dialog returns. The making routine swaps this dialog's settings into the shared wave
''' data and bounds, writes the files, then puts the shared values back. Esc sets
''' BlAbortMakeWaveFiles, which the file loops check before each file.
''' </summary>
Public Class DialogMakeWaveFileOption

    '------------- Private consts
    Const MAX_MAKE_FILES As Integer = 5

    '------------- Private variables
    Dim PvIntCountMakeFiles As Integer
    ''' <summary>
    ''' Each counter mirrors one control, and the handlers keep their sum, with PvIntCountText, at
    ''' or below MAX_MAKE_FILES.
    ''' </summary>
    Dim PvIntCount5Moji As Integer
    Dim PvIntCountHuteicyou As Integer
    ''' <summary>
    ''' Used only when BlOptionSelectedEnglishCw is True; NumericUpDownGijiEibun feeds this counter
    ''' or PvIntCountGijiwabun depending on the language.
    ''' </summary>
    Dim PvIntCountGijieibun As Integer
    ''' <summary>
    ''' The Japanese counterpart of PvIntCountGijieibun, fed from the same NumericUpDownGijiEibun
    ''' control when the language is not English.
    ''' </summary>
    Dim PvIntCountGijiwabun As Integer
    ''' <summary>
    ''' Only 0 or 1, set from CheckBoxText, so all checked texts together take one slot toward the
    ''' limit, however many files mode 2 later writes.
    ''' </summary>
    Dim PvIntCountText As Integer

    ''' <summary>
    ''' This puts the main window's controls back so a new run can start: the mode selectors, menu,
    ''' Start and Pass are enabled, and Stop is disabled. The WAVE flags and counters are cleared, and
    ''' DialogOptionMogishiken's OK gets its "OK" back.
    ''' </summary>
    Sub PvAbortMakeWaveFiles()

        '-------------------------------------------------------------------
        ' ----- For abort  SUB PlMakeWaveFilesFmMultiText   ------
        '-------------------------------------------------------------------

        ' ---- Enable CLick 'WAVE作成' button ---
        frmMain.RadioButtonHugoulkakunin.Enabled = True
        frmMain.RadioButton1Mojijushin.Enabled = True
        frmMain.RadioButtonKikinagashi.Enabled = True
        frmMain.RadioButtonMogishiken.Enabled = True
        frmMain.ComboBoxMogishikenMenu.Enabled = True
        frmMain.ButtonStart.Enabled = True
        frmMain.ButtonStop.Enabled = False
        frmMain.ButtonPass.Enabled = True
        ' Both the English and the Japanese flags are cleared whichever language ran, because
        ' PlMakeWaveFilesFmMultiText sets the English multi flag in both languages.
        BlMakeMogishikenWaveFile = False
        BlMakeMogishikenMultiWaveFile = False
        BlMakeJapaneseMogishikenWaveFile = False
        BlMakeJapaneseMogishikenMultiWaveFile = False
        ' Zeroing the counters lets the next run's n/total progress start from zero.
        IntCountMakingWave = 0
        IntCountTotalMakeWave = 0
        IntCountMakingJapaneseWave = 0
        IntCountTotalMakeJapaneseWave = 0
        ' Undoes the relabelling that OK_Button_Click applies before it shows
        ' DialogOptionMogishiken.
        DialogOptionMogishiken.OK_Button.Text = "OK"

    End Sub

    ''' <summary>
    ''' The language flag picks the counters: Japanese totals use Gijiwabun and English totals use
    ''' Gijieibun. The total never includes PvIntCountText, so 2 5Moji, 1 Huteicyou, 1 Giji and a
    ''' checked text give a total of 4.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click


        '*********************************
        ' 模擬試験波形を作成する
        ' ----- 903FM ------
        '*********************************

        '-----------------------  Make wave files ----------------------
        If Module_Ton2Dokushu.BlOptionSelectedEnglishCw = False Then

            'check if text file is made

            If PvIntCountText = 0 Then
                ' Only a Yes answer starts the run. No leaves the flags and counters untouched, so
                ' OK can be pressed again.
                If MsgBox("WAVEファイルを作成してよろしいですか？", _
                   MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "確認") = MsgBoxResult.Yes Then

                    ' Enable to abort timer.
                    BlAbortMakeWaveFiles = False

                    'total counts
                    IntCountTotalMakeJapaneseWave = _
                       PvIntCount5Moji + PvIntCountHuteicyou + PvIntCountGijiwabun

                    'blJapaneseMogishiken flag
                    BlMakeJapaneseMogishikenWaveFile = True

                    'blMakeJapaneseMogishikenMultiWaveFile flag
                    BlMakeJapaneseMogishikenMultiWaveFile = True

                    ' Because PvIntCountText is 0 here, this mode 1 call also ends the run itself
                    ' through PvAbortMakeWaveFiles.
                    PlMakeWaveFilesFmMultiText(1)
                End If
            ElseIf PvIntCountText > 0 Then
                ' This path asks for no confirmation in this dialog; the flags and the total are
                ' set before DialogOptionMogishiken opens.
                IntCountTotalMakeJapaneseWave = _
                                   PvIntCount5Moji + PvIntCountHuteicyou + PvIntCountGijiwabun

                'blJapaneseMogishiken flag
                BlMakeJapaneseMogishikenWaveFile = True

                'blMakeJapaneseMogishikenMultiWaveFile flag
                BlMakeJapaneseMogishikenMultiWaveFile = True

                ' The info label is made visible and TimerBlinkTask is started on
                ' DialogOptionMogishiken before it is shown.
                DialogOptionMogishiken. _
                     LabelInfoMogishiken.Visible = True

                DialogOptionMogishiken. _
                   TimerBlinkTask.Enabled = True

                ' The OK label is changed to the make label here, and PvAbortMakeWaveFiles puts
                ' "OK" back.
                DialogOptionMogishiken.OK_Button.Text = "作成"
                ' ShowDialog blocks until DialogOptionMogishiken closes, so PvAbortMakeWaveFiles
                ' below runs only after that.
                DialogOptionMogishiken.ShowDialog()
                ' Closed with no file made (No, or no checked text), the run ends here as well.
                PvAbortMakeWaveFiles()

            End If
        ElseIf Module_Ton2Dokushu.BlOptionSelectedEnglishCw = True Then

            'check if text file is made

            If PvIntCountText = 0 Then
                ' This English branch mirrors the Japanese branch but fills IntCountTotalMakeWave
                ' and the non-Japanese flags.
                If MsgBox("WAVEファイルを作成してよろしいですか？", _
                   MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "確認") = MsgBoxResult.Yes Then

                    BlAbortMakeWaveFiles = False

                    'total counts
                    IntCountTotalMakeWave = _
                       PvIntCount5Moji + PvIntCountHuteicyou + PvIntCountGijieibun

                    'blMogishiken flag
                    BlMakeMogishikenWaveFile = True

                    'blMakeMogishikenMultiWaveFile flag
                    BlMakeMogishikenMultiWaveFile = True

                    PlMakeWaveFilesFmMultiText(1)
                End If
            ElseIf PvIntCountText > 0 Then
                ' As in the Japanese branch, the text slot is left out of the total.
                IntCountTotalMakeWave = _
                                   PvIntCount5Moji + PvIntCountHuteicyou + PvIntCountGijieibun

                'blMogishiken flag
                BlMakeMogishikenWaveFile = True

                'blMakeMogishikenMultiWaveFile flag
                BlMakeMogishikenMultiWaveFile = True

                DialogOptionMogishiken. _
                     LabelInfoMogishiken.Visible = True

                DialogOptionMogishiken. _
                   TimerBlinkTask.Enabled = True

                DialogOptionMogishiken.OK_Button.Text = "作成"
                DialogOptionMogishiken.ShowDialog()
                ' Closed with no file made (No, or no checked text), the run ends here as well.
                PvAbortMakeWaveFiles()

            End If

        End If

    End Sub

    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter

    End Sub

    ''' <summary>
    ''' Every close, including Cancel, unchecks the main window's option box. The exam time is
    ''' copied back only when it differs and the main window's value is at most 15. For example,
    ''' main 10 and dialog 12 make main 12, while main 20 is left as it is.
    ''' </summary>
    Private Sub DialogMakeWaveFileOption_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'Uncheck CheckBoxMakeWaveOption
        frmMain.CheckBoxMakeWaveOption.Checked = False

        If NumericUpDownExamTime.Value = frmMain.NumericUpDownMogishikenJushin.Value Then


        ElseIf NumericUpDownExamTime.Value <> frmMain.NumericUpDownMogishikenJushin.Value And _
                                      frmMain.NumericUpDownMogishikenJushin.Value <= 15 Then

            frmMain.NumericUpDownMogishikenJushin.Value = NumericUpDownExamTime.Value



        End If


    End Sub

    ''' <summary>
    ''' Esc only sets the shared abort flag. The loops in PlMakeWaveFilesFmMultiText see it before
    ''' the next file, so a file already being made is finished.
    ''' </summary>
    Private Sub DialogMakeWaveFileOption_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then

            ' ---- abort making wave files
            Module_Ton2Dokushu.BlAbortMakeWaveFiles = True


        End If

    End Sub

    Private Sub DialogMakeWaveFileOption_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress


    End Sub

    ''' <summary>
    ''' Each setting takes the module option when it equals the main window's or DialogOption's
    ''' control, and that control's value otherwise, so either way the dialog starts from the
    ''' control's value. Setting these values fires the ValueChanged handlers, which enable Save, so
    ''' Save is disabled only after them.
    ''' </summary>
    Private Sub DialogMakeWaveFileOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '-------------------------------------
        ' ----- Set default values  ------
        '-------------------------------------

        'Tone frequency
        If Module_Ton2Dokushu.IntOptionTone = frmMain.NumericUpDownToneFreq.Value Then

            Me.NumericUpDownToneFreq.Value = Module_Ton2Dokushu.IntOptionTone


        Else

            Me.NumericUpDownToneFreq.Value = _
                                               frmMain.NumericUpDownToneFreq.Value

        End If


        If Module_Ton2Dokushu.IntOptionSpeed = frmMain.NumericUpDownSpeed.Value Then

            Me.NumericUpDownSpeed.Value = Module_Ton2Dokushu.IntOptionSpeed


        Else

            Me.NumericUpDownSpeed.Value = _
                                               frmMain.NumericUpDownSpeed.Value

        End If


        ' Sound Quality (音質)
        If Module_Ton2Dokushu.IntOptionQuality = DialogOption.TrackBarSoundQuality.Value Then
            Me.TrackBarSoundQuality.Value = Module_Ton2Dokushu.IntOptionQuality
        Else
            Me.TrackBarSoundQuality.Value = DialogOption.TrackBarSoundQuality.Value
        End If


        ' Sound Volume (音量)
        If Module_Ton2Dokushu.IntOptionVolume = DialogOption.TrackBarSoundVolume.Value Then

            Me.TrackBarSoundVolume.Value = Module_Ton2Dokushu.IntOptionVolume
        Else
            Me.TrackBarSoundVolume.Value = DialogOption.TrackBarSoundVolume.Value
        End If


        'Gifieibun lower and upper bound
        If Module_Ton2Dokushu.IntOptionLower = DialogOption.NumericUpDownLowerBound.Value Then

            Me.NumericUpDownLowerBound.Value = Module_Ton2Dokushu.IntOptionLower


        Else

            Me.NumericUpDownLowerBound.Value = _
                                               DialogOption.NumericUpDownLowerBound.Value

        End If


        If Module_Ton2Dokushu.IntOptionUpper = DialogOption.NumericUpDownUpperBound.Value Then

            Me.NumericUpDownUpperBound.Value = Module_Ton2Dokushu.IntOptionUpper


        Else

            Me.NumericUpDownUpperBound.Value = _
                                               DialogOption.NumericUpDownUpperBound.Value

        End If


        ' Exam time 試験時間
        If Module_Ton2Dokushu.IntOptionExamTime = frmMain.NumericUpDownMogishikenJushin.Value And _
                              frmMain.NumericUpDownMogishikenJushin.Value <= 15 Then

            ' The first two branches together cover every main-window exam time of 15 or less and
            ' copy that value.
            Me.NumericUpDownExamTime.Value = Module_Ton2Dokushu.IntOptionExamTime


        ElseIf Module_Ton2Dokushu.IntOptionExamTime <> frmMain.NumericUpDownMogishikenJushin.Value And _
                       frmMain.NumericUpDownMogishikenJushin.Value <= 15 Then

            Me.NumericUpDownExamTime.Value = frmMain.NumericUpDownMogishikenJushin.Value

        ElseIf Module_Ton2Dokushu.IntOptionExamTime > 15 Or _
frmMain.NumericUpDownMogishikenJushin.Value > 15 Then

            ' This branch is reached only when the main window's exam time is above 15; for
            ' example, 20 becomes 15 here.
            NumericUpDownExamTime.Value = 15

        End If


        'make Button_SaveOptons disabled
        Button_SaveOptions.Enabled = False

    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click

        ' Closing raises FormClosing, which syncs the exam time back to the main window.
        Me.Close()


    End Sub


    Private Sub ButtonSoundCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSoundCheck.Click

        ' --- Sound freq check
        frmMain.IntCountPlayingCwRepeats = 1
        ' Sets one repeat starting from index 0 before frmMain.PlLoadSecondBuffer is called with
        ' "V".
        frmMain.IntCountPlayingCwIndex = 0

        frmMain.PlLoadSecondBuffer("V")

    End Sub

    ''' <summary>
    ''' The dialog's name is passed to frmMain.PlChangedOptions so the save covers this form and
    ''' frmMain.
    ''' </summary>
    Private Sub Button_SaveOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SaveOptions.Click

        ' ---- Save new option values for  both form DialogMakeWaveFileOption and frmMain 
        frmMain.PlChangedOptions("DialogMakeWaveFileOption")

    End Sub

    ''' <summary>
    ''' Any change to speed, tone, quality, volume or bounds enables Save, but the file counts do
    ''' not.
    ''' </summary>
    Private Sub NumericUpDownSpeed_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownSpeed.ValueChanged
        ' make save button enabled
        Button_SaveOptions.Enabled = True

    End Sub

    Private Sub NumericUpDownToneFreq_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownToneFreq.ValueChanged

        ' make save button enabled
        Button_SaveOptions.Enabled = True

    End Sub

    Private Sub TrackBarSoundQuality_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarSoundQuality.Scroll


    End Sub

    Private Sub TrackBarSoundQuality_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarSoundQuality.ValueChanged

        ' make save button enabled
        Button_SaveOptions.Enabled = True

    End Sub

    Private Sub TrackBarSoundVolume_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarSoundVolume.Scroll

    End Sub

    Private Sub TrackBarSoundVolume_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarSoundVolume.ValueChanged

        ' make save button enabled
        Button_SaveOptions.Enabled = True

    End Sub

    Private Sub NumericUpDown5Moji_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown5Moji.ValueChanged


        ' The Decimal value of the control is converted to Integer before the limit check.
        PvIntCount5Moji = Convert. _
           ToInt32(NumericUpDown5Moji.Value)

        ' A spin step or a count typed in can take the total over the limit. The count is set
        ' back to what the others leave. For example, 2+2+1+0 = 5, then 5Moji goes to 3 (or 5),
        ' the total is 6 (or 8), and it returns to 2.
        If PvIntCount5Moji + PvIntCountHuteicyou + If(BlOptionSelectedEnglishCw, PvIntCountGijieibun, PvIntCountGijiwabun) + PvIntCountText > MAX_MAKE_FILES Then
            MsgBox("最大作成ファイル数の制限に達しました。", MsgBoxStyle.Exclamation, "確認")
            PvIntCount5Moji = MAX_MAKE_FILES - PvIntCountHuteicyou - If(BlOptionSelectedEnglishCw, PvIntCountGijieibun, PvIntCountGijiwabun) - PvIntCountText
            ' Setting Value runs this handler again. On that pass the total equals the limit, so
            ' no second message appears.
            NumericUpDown5Moji.Value = PvIntCount5Moji
        End If

        ' OK and Reset are enabled while at least one file of any kind is wanted, and both are
        ' disabled at zero.
        If PvIntCount5Moji + PvIntCountHuteicyou + If(BlOptionSelectedEnglishCw, PvIntCountGijieibun, PvIntCountGijiwabun) + PvIntCountText > 0 Then
            OK_Button.Enabled = True
            ButtonReset.Enabled = True
        ElseIf PvIntCount5Moji + PvIntCountHuteicyou + If(BlOptionSelectedEnglishCw, PvIntCountGijieibun, PvIntCountGijiwabun) + PvIntCountText = 0 Then
            OK_Button.Enabled = False
            ButtonReset.Enabled = False
        End If


    End Sub

    ''' <summary>
    ''' Follows the same limit rule as the 5Moji handler, with the Huteicyou count absorbing the
    ''' excess.
    ''' </summary>
    Private Sub NumericUpDownHuteichou_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownHuteichou.ValueChanged

        PvIntCountHuteicyou = Convert.ToInt32(NumericUpDownHuteichou.Value)

        If PvIntCount5Moji + PvIntCountHuteicyou + If(BlOptionSelectedEnglishCw, PvIntCountGijieibun, PvIntCountGijiwabun) + PvIntCountText > MAX_MAKE_FILES Then
            MsgBox("最大作成ファイル数の制限に達しました。", MsgBoxStyle.Exclamation, "確認")
            ' For example, with 5Moji 3, Giji 1 and text 1, raising Huteicyou to 2 gives 7, and
            ' the count drops back to 5-3-1-1 = 0.
            PvIntCountHuteicyou = MAX_MAKE_FILES - PvIntCount5Moji - If(BlOptionSelectedEnglishCw, PvIntCountGijieibun, PvIntCountGijiwabun) - PvIntCountText
            ' Writing the clamped value back runs this handler again, and it finds the total
            ' within the limit.
            NumericUpDownHuteichou.Value = PvIntCountHuteicyou
        End If

        If PvIntCount5Moji + PvIntCountHuteicyou + If(BlOptionSelectedEnglishCw, PvIntCountGijieibun, PvIntCountGijiwabun) + PvIntCountText > 0 Then
            OK_Button.Enabled = True
            ButtonReset.Enabled = True
        ElseIf PvIntCount5Moji + PvIntCountHuteicyou + If(BlOptionSelectedEnglishCw, PvIntCountGijieibun, PvIntCountGijiwabun) + PvIntCountText = 0 Then
            OK_Button.Enabled = False
        End If

    End Sub

    Private Sub NumericUpDownLowerBound_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownLowerBound.ValueChanged
        ' make save button enabled
        Button_SaveOptions.Enabled = True

    End Sub

    Private Sub NumericUpDownUpperBound_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownUpperBound.ValueChanged
        ' make save button enabled
        Button_SaveOptions.Enabled = True

    End Sub

    ''' <summary>
    ''' One control serves both languages, and the language flag decides which counter it writes.
    ''' </summary>
    Private Sub NumericUpDownGijiEibun_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownGijiEibun.ValueChanged

        If Module_Ton2Dokushu.BlOptionSelectedEnglishCw = False Then
            'Japanese mogishiken

            PvIntCountGijiwabun = Convert.ToInt32(NumericUpDownGijiEibun.Value)

            If (PvIntCount5Moji + PvIntCountHuteicyou + PvIntCountGijiwabun + PvIntCountText) > MAX_MAKE_FILES Then
                MsgBox("最大作成ファイル数の制限に達しました。", MsgBoxStyle.Exclamation, "確認")
                ' For example, 5Moji 2, Huteicyou 2 and text 0 with Giji 3 give 7, so Giji is set
                ' back to 5-2-2-0 = 1.
                PvIntCountGijiwabun = MAX_MAKE_FILES - PvIntCount5Moji - PvIntCountHuteicyou - PvIntCountText
                NumericUpDownGijiEibun.Value = PvIntCountGijiwabun
            End If


            If PvIntCount5Moji + PvIntCountHuteicyou + PvIntCountGijiwabun + PvIntCountText > 0 Then
                OK_Button.Enabled = True
                ButtonReset.Enabled = True
            ElseIf PvIntCount5Moji + PvIntCountHuteicyou + PvIntCountGijiwabun + PvIntCountText = 0 Then
                OK_Button.Enabled = False

            End If

        ElseIf Module_Ton2Dokushu.BlOptionSelectedEnglishCw = True Then

            ' English mogishiken

            PvIntCountGijieibun = Convert.ToInt32(NumericUpDownGijiEibun.Value)

            If (PvIntCount5Moji + PvIntCountHuteicyou + PvIntCountGijieibun + PvIntCountText) > MAX_MAKE_FILES Then
                MsgBox("最大作成ファイル数の制限に達しました。", MsgBoxStyle.Exclamation, "確認")
                ' The English counter is clamped the same way, to what the other three counts
                ' leave.
                PvIntCountGijieibun = MAX_MAKE_FILES - PvIntCount5Moji - PvIntCountHuteicyou - PvIntCountText
                NumericUpDownGijiEibun.Value = PvIntCountGijieibun
            End If


            If PvIntCount5Moji + PvIntCountHuteicyou + PvIntCountGijieibun + PvIntCountText > 0 Then
                OK_Button.Enabled = True
                ButtonReset.Enabled = True
            ElseIf PvIntCount5Moji + PvIntCountHuteicyou + PvIntCountGijieibun + PvIntCountText = 0 Then
                OK_Button.Enabled = False

            End If


        End If

    End Sub

    ''' <summary>
    ''' Opens DialogOption modally; its sound and bounds controls are what Load compares against and
    ''' what PlMakeWaveFilesFmMultiText restores from.
    ''' </summary>
    Private Sub ButtonOptionGijiEibun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOptionGijiEibun.Click

        ' Shows option dialog.
        DialogOption.ShowDialog()


    End Sub

    ''' <summary>
    ''' Opens DialogOptionMogishiken modally, where the text list that mode 2 reads from is kept.
    ''' </summary>
    Private Sub ButtonOptionMogiText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOptionMogiText.Click

        ' Shows option dialog.
        DialogOptionMogishiken.ShowDialog()

    End Sub

    ''' <summary>
    ''' Clears the abort flag and stops this timer before it starts mode 1, so the timer does not
    ''' tick again while the run is going.
    ''' </summary>
    Private Sub TimerWaitShowDialog_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerWaitShowDialog.Tick



        Module_Ton2Dokushu.BlAbortMakeWaveFiles = False


        ' ---- Stop the timer
        TimerWaitShowDialog.Enabled = False
        PlMakeWaveFilesFmMultiText(1)


    End Sub

    Private Sub DialogMakeWaveFileOption_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles Me.PreviewKeyDown


    End Sub

    ''' <summary>
    ''' Each assignment goes through its control's ValueChanged or CheckedChanged handler, which
    ''' zeroes the counter and updates OK. Reset is disabled last because those handlers may enable
    ''' it again.
    ''' </summary>
    Private Sub ButtonReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonReset.Click

        NumericUpDown5Moji.Value = 0
        NumericUpDownHuteichou.Value = 0
        NumericUpDownGijiEibun.Value = 0
        CheckBoxText.Checked = False
        ButtonReset.Enabled = False


    End Sub

    Private Sub CheckBoxText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxText.CheckedChanged

        ' Indeterminate leaves PvIntCountText unchanged.
        If Me.CheckBoxText.CheckState = CheckState.Checked Then
            PvIntCountText = 1
        ElseIf CheckBoxText.CheckState = CheckState.Unchecked Then
            PvIntCountText = 0
        End If

        ' The other handlers keep the counts at or below 5 while the text slot is 0, so checking
        ' can only overshoot to exactly 6. For example, 3+1+1 plus a checked text gives 6, and the
        ' box is unchecked again.
        If PvIntCount5Moji + PvIntCountHuteicyou + If(BlOptionSelectedEnglishCw, PvIntCountGijieibun, PvIntCountGijiwabun) + PvIntCountText = MAX_MAKE_FILES + 1 Then
            MsgBox("最大作成ファイル数の制限に達しました。", MsgBoxStyle.Exclamation, "確認")
            PvIntCountText = 0
            ' Unchecking runs this handler again, which sets the count to 0 and leaves OK enabled
            ' for the other 5 files.
            CheckBoxText.Checked = False
            Exit Sub
        End If

        If PvIntCount5Moji + PvIntCountHuteicyou + If(BlOptionSelectedEnglishCw, PvIntCountGijieibun, PvIntCountGijiwabun) + PvIntCountText > 0 Then
            OK_Button.Enabled = True
            ButtonReset.Enabled = True
        ElseIf PvIntCount5Moji + PvIntCountHuteicyou + If(BlOptionSelectedEnglishCw, PvIntCountGijieibun, PvIntCountGijiwabun) + PvIntCountText = 0 Then
            OK_Button.Enabled = False
        End If


    End Sub

    Private Sub NumericUpDownExamTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownExamTime.ValueChanged


    End Sub

    ''' <summary>
    ''' Makes several mock-exam WAVE files, each with its .txt transcript, with this dialog's own
    ''' speed, tone, quality, volume, bounds and exam time: mode 1 the generated exams counted here,
    ''' mode 2 one file per checked text of DialogOptionMogishiken's list. The files go to the wave
    ''' folder of the language beside the program. Esc stops the run; the last call of a run gives
    ''' the main window back and clears the flags and counters.
    ''' </summary>
    Public Sub PlMakeWaveFilesFmMultiText(ByVal intMode As Integer)
        ' The language is read once, so one call keeps to one language even if the option changes
        ' during the run.
        Dim blEnglish As Boolean = BlOptionSelectedEnglishCw
        ' The folder is the program's folder joined to the language's wave path, and each file
        ' name is appended to it directly.
        Dim strFolder As String = Application.StartupPath & If(blEnglish, StrSaveMogishikenEnglishMekeWavePath, StrSaveMogishikenJapaneseMekeWavePath)
        ' One stamp is shared by every file of this call, and kind and index keep the names apart,
        ' for example 5moji_<stamp>_2.wav.
        Dim strStamp As String = Format(Now, "yyyyMMdd_HHmmss")
        ' The dialog's values are read once here, and later edits to the dialog do not affect this
        ' call.
        Dim intSpeed As Integer = NumericUpDownSpeed.Value
        Dim intTone As Integer = NumericUpDownToneFreq.Value
        Dim intTime As Integer = NumericUpDownExamTime.Value
        ' The range string is passed only for mode 1 files; mode 2 passes an empty string.
        Dim strRange As String = If(blEnglish, StrOptionRange, StrJpOptionRange)
        ' The shared dot length and all four bounds are kept so the main window's sound and bounds
        ' can be put back after the files are made.
        Dim intDotKept As Integer = IntDot
        Dim intBoundsKept() As Integer = {IntOptionLower, IntOptionUpper, IntJpOptionLower, IntJpOptionUpper}

        ' Mode 1 starts a run and clears any earlier Esc. A later mode 2 call stops at once if Esc
        ' was pressed during mode 1.
        If intMode = 1 Then
            BlAbortMakeWaveFiles = False
        ElseIf BlAbortMakeWaveFiles Then
            Exit Sub
        End If
        ' CreateDirectory does nothing when the folder already exists and also creates any missing
        ' parent folders.
        System.IO.Directory.CreateDirectory(strFolder)
        ' PlMakeWaveFileTotalSound shows n/total from the English counters in both languages.
        BlMakeMogishikenMultiWaveFile = True
        ' The Japanese total is copied into the English counter so the shared progress shows the
        ' right n/total.
        If Not blEnglish Then IntCountTotalMakeWave = IntCountTotalMakeJapaneseWave
        ' The main window's controls stay locked until PvAbortMakeWaveFiles enables them again.
        frmMain.RadioButtonHugoulkakunin.Enabled = False
        frmMain.RadioButton1Mojijushin.Enabled = False
        frmMain.RadioButtonKikinagashi.Enabled = False
        frmMain.RadioButtonMogishiken.Enabled = False
        frmMain.ComboBoxMogishikenMenu.Enabled = False
        frmMain.ButtonStart.Enabled = False
        frmMain.ButtonStop.Enabled = True
        frmMain.ButtonPass.Enabled = False

        ' The dot and dash waves are rebuilt from this dialog's speed, tone, quality and volume,
        ' so every file is made with the dialog's sound.
        IntDot = ConvCwSpeedToDotLength(intSpeed)
        Wave_Dot(TrackBarSoundQuality.Value, TrackBarSoundVolume.Value, IntDot, intTone, IntDot, LngSampling)
        Wave_Dash(TrackBarSoundQuality.Value, TrackBarSoundVolume.Value, IntDot, intTone, IntDot, LngSampling)
        ' English and Japanese bounds both take the dialog's single pair of bounds, whichever
        ' language runs.
        IntOptionLower = NumericUpDownLowerBound.Value
        IntOptionUpper = NumericUpDownUpperBound.Value
        IntJpOptionLower = NumericUpDownLowerBound.Value
        IntJpOptionUpper = NumericUpDownUpperBound.Value

        ' intMenu 0 to 2 is passed as the kind to PlMakeWaveMogishiken, and text files pass 3.
        If intMode = 1 Then
            Dim strKinds() As String = {"5moji", "huteichou", "giji"}
            Dim intCounts() As Integer = {PvIntCount5Moji, PvIntCountHuteicyou, If(blEnglish, PvIntCountGijieibun, PvIntCountGijiwabun)}
            For intMenu As Integer = 0 To 2
                ' The word list is loaded only when Giji files are wanted, because AndAlso skips
                ' the call otherwise. If loading fails, the loop ends, and Giji is the last kind
                ' anyway.
                If intMenu = 2 And intCounts(2) > 0 AndAlso Not frmMain.PlLoadExamWords() Then Exit For
                ' For example, counts {2, 0, 1} give 5moji_<stamp>_1.wav, 5moji_<stamp>_2.wav and
                ' giji_<stamp>_1.wav, and a zero count runs no iteration.
                For intFile As Integer = 1 To intCounts(intMenu)
                    ' Exit For leaves only the inner loop. Each later kind then stops at its first
                    ' check, though the Giji word list may still be loaded.
                    If BlAbortMakeWaveFiles Then Exit For
                    PlMakeWaveMogishiken(strFolder & strKinds(intMenu) & "_" & strStamp & "_" & intFile & ".wav", intSpeed, intTone, intMenu, intTime, strRange)
                Next
            Next
        Else
            ' The path and checked arrays are indexed in step with the items of
            ' CheckedListBoxText.
            Dim strPaths() As String = If(blEnglish, StrOptionMogishikenEnglishTextModeLoadPath, StrOptionMogishikenJapaneseTextModeLoadPath)
            Dim blChecked() As Boolean = If(blEnglish, BlOptionMogishikenEnglishTextModeLoadChecked, BlOptionMogishikenJapaneseTextModeLoadChecked)
            For intText As Integer = 0 To DialogOptionMogishiken.CheckedListBoxText.Items.Count - 1
                If BlAbortMakeWaveFiles Then Exit For
                If Not blChecked(intText) Then Continue For
                ' Read and framed as DialogOptionMogishiken's double-click does.
                Dim strLines() As String
                If blEnglish Then
                    ' English texts are read with ReadAllLines' default encoding, and Japanese
                    ' texts are read as Shift_JIS.
                    strLines = System.IO.File.ReadAllLines(strPaths(intText))
                    If BlOptionAutoAddStartEndCode Then
                        ' With auto start/end on, the prefix is added to the first line, and the
                        ' suffix is added to the trimmed last line.
                        strLines(0) = "HR HR = " & strLines(0)
                        strLines(UBound(strLines)) = Trim(strLines(UBound(strLines))) & " +"
                    End If
                    StrExamSelectedTextFile = strLines
                Else
                    strLines = System.IO.File.ReadAllLines(strPaths(intText), System.Text.Encoding.GetEncoding("shift_jis"))
                    If BlOptionJpAutoAddStartEndCode Then
                        strLines(0) = "HR HR [ﾎﾚ] " & strLines(0)
                        strLines(UBound(strLines)) = Trim(strLines(UBound(strLines))) & " [ﾗﾀ]"
                    End If
                    StrExamSelectedJapaneseTextFile = strLines
                End If
                ' Each text file gives one WAVE named after it plus the stamp, for example
                ' exam1_<stamp>.wav.
                PlMakeWaveMogishiken(strFolder & System.IO.Path.GetFileNameWithoutExtension(strPaths(intText)) & "_" & strStamp & ".wav", intSpeed, intTone, 3, intTime, "")
            Next
        End If

        ' The dot and dash waves are rebuilt from DialogOption's quality and volume and the main
        ' window's tone, so normal playback uses the main settings again.
        IntDot = intDotKept
        Wave_Dot(DialogOption.TrackBarSoundQuality.Value, DialogOption.TrackBarSoundVolume.Value, IntDot, frmMain.NumericUpDownToneFreq.Value, IntDot, LngSampling)
        Wave_Dash(DialogOption.TrackBarSoundQuality.Value, DialogOption.TrackBarSoundVolume.Value, IntDot, frmMain.NumericUpDownToneFreq.Value, IntDot, LngSampling)
        IntOptionLower = intBoundsKept(0)
        IntOptionUpper = intBoundsKept(1)
        IntJpOptionLower = intBoundsKept(2)
        IntJpOptionUpper = intBoundsKept(3)

        ' Mode 1 is followed by mode 2 when texts are wanted too; the run ends after the last.
        If intMode = 2 Or PvIntCountText = 0 Or BlAbortMakeWaveFiles Then
            ' After mode 1 with a text wanted, the flags and the lock are left in place for the
            ' mode 2 call that follows.
            PvAbortMakeWaveFiles()
        End If
    End Sub
End Class
