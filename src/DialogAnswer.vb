''' <summary>
''' Dialog that lists the codes already played, or shows the model answer when frmMain is in
''' mock-exam mode (RadioButtonMogishiken checked), and also drives frmMain's playback. Load takes
''' the played text from frmMain.StrBufferCorrectAnswer and then empties that buffer. ButtonStart
''' locks frmMain's mode controls and restarts sending. PvStop halts the sound buffer and the three
''' playback timers, then re-enables those controls. Closing always runs PvStop, so playback never
''' outlives the dialog, and in mock-exam mode it also re-arms frmMain's exam controls.
''' </summary>
Public Class DialogAnswer

    Private Sub ButtonClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonClose.Click
        ' PvStop runs here and again in FormClosing, which Me.Close() triggers, so it is executed
        ' twice on this path.
        PvStop()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub ButtonStop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonStop.Click
        PvStop()
    End Sub


    Private Sub DialogAnswer_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Focus moves to Stop on every activation, not only the first.
        ButtonStop.Focus()
    End Sub

    Private Sub DialogAnswer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        PvStop()
        ' Only mock-exam mode needs frmMain's exam controls restored; in the other modes PvStop
        ' has already re-enabled what this dialog disabled.
        If frmMain.RadioButtonMogishiken.Checked = True Then
            frmMain.ButtonStart.Enabled = True
            frmMain.ButtonPass.Enabled = True
            frmMain.ComboBoxMogishikenMenu.Enabled = True
            frmMain.LabelMakeWaveOptionLeftParenthesus.Visible = True
            frmMain.LabelMakeWaveOptionRightParenthesus.Visible = True
            frmMain.CheckBoxMakeWaveOption.Visible = True
            ' Text holds a single value and cannot equal both strings, so Xor acts as Or: the
            ' English panel is enabled for either of these two menu entries.
            If frmMain.ComboBoxMogishikenMenu.Text = "5文字暗文" Xor _
                frmMain.ComboBoxMogishikenMenu.Text = "不定長暗文" Then
                frmMain.PanelEnglish.Enabled = True
            End If
            ' Clears the model answer so it is not left in the box when the dialog is reused.
            RichTextBoxAnswer.Text = ""
        End If

    End Sub

    Private Sub DialogAnswer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '共通の設定
        RichTextBoxAnswer.Text = ""
        If frmMain.RadioButtonMogishiken.Checked = False Then
            '模試を受けないとき
            Me.Text = "再生符号リスト"
            ButtonStart.Enabled = False
            ButtonStop.Enabled = True
            ' With nothing played yet, playback starts and the list stays empty; Start is disabled
            ' and Stop is enabled, matching a running state.
            If frmMain.StrBufferCorrectAnswer = "" Then
                frmMain.PlTaskCWStart()
                Exit Sub
            End If
            If frmMain.StrBufferCorrectAnswer <> "" Then
                Dim _Len As Integer = Len(frmMain.StrBufferCorrectAnswer)
                If frmMain.TimerPlayingCw.Enabled Then
                    ' The token still sounding (StrCorrectAnswer, last in the buffer) is dropped
                    ' before display; TimerPlayingCw adds it to the list when it ends.
                    frmMain.StrBufferCorrectAnswer = Mid(frmMain.StrBufferCorrectAnswer, 1, _Len - Len(StrCorrectAnswer))
                    RichTextBoxAnswer.Text = frmMain.StrBufferCorrectAnswer
                Else
                    RichTextBoxAnswer.Text = frmMain.StrBufferCorrectAnswer
                End If
                ' The buffer and its counter are reset after display, so the next opening lists
                ' only codes played since this one.
                frmMain.StrBufferCorrectAnswer = ""
                IntCountCorrectAnswer = 0
            End If
        ElseIf frmMain.RadioButtonMogishiken.Checked = True Then
            '模試を受ける時
            Me.Text = "模範解答"
            RichTextBoxAnswer.Text = frmMain.StrAnswerMogi
            ButtonStart.Enabled = False
            ButtonStop.Enabled = False
            ' Prepares DialogOptionMogishiken's prompt and cancel caption for choosing the next
            ' exam file.
            DialogOptionMogishiken.LabelInfoMogishiken.Text = "下のリストから出題したいファイルを選択（クリック）して下さい。"
            DialogOptionMogishiken.ButtonCancelMogishiken.Text = "出題キャンセル"
        End If

    End Sub

    Private Sub ButtonStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonStart.Click
        'ボタン、ラジオボタンなどのチェックを変更するプロシージャ
        '各ボタンの設定を喋り中は聞かないようにする
        '1.メニューのラジオボタン
        frmMain.RadioButtonHugoulkakunin.Enabled = False
        frmMain.CheckBoxHugoukakuninKeyOn.Enabled = False
        frmMain.RadioButton1Mojijushin.Enabled = False
        frmMain.RadioButtonMogishiken.Enabled = False
        'ボタン
        ButtonStart.Enabled = False
        ButtonStop.Enabled = True
        ButtonStop.Focus()
        'メニュー
        frmMain.ButtonStart.Enabled = False
        frmMain.ButtonStop.Enabled = True
        ' Repeat and index counters and the question-count label restart from zero, so the new run
        ' begins from the start of its sequence.
        frmMain.IntCountPlayingCwRepeats = 0
        frmMain.IntCountPlayingCwIndex = 0
        frmMain.LabelShutsudaisuu.Text = "0"
        '送信を再開
        If frmMain.RadioButtonKikinagashi.Checked = True Then
            frmMain.PlTaskCWStart()
        ElseIf frmMain.RadioButtonMogishiken.Checked = True Then
        End If
        frmMain.NumericUpDownToneFreq.Enabled = False
        ' Only the panel for the active language (English or Japanese) is locked while sending.
        If BlOptionSelectedEnglishCw Then frmMain.PanelEnglish.Enabled = False Else frmMain.PanelJapanese.Enabled = False
        LabelAnswer.Text = ""
        RichTextBoxAnswer.Text = ""
    End Sub

    ''' <summary>
    ''' Public because the close path and the stop paths all share it. It is also written to break
    ''' out of a send that does not end on its own.
    ''' </summary>
    Public Sub PvStop()
        '第１、第２文字列を聞いても送信が終わらない時にその状態を脱却するために使用
        If frmMain._buffer IsNot Nothing Then
            frmMain._buffer.Stop()
        End If
        '　コールバックタイマーをDisableへ変更
        frmMain.TimerPlayingCw.Enabled = False
        frmMain.TimerRundomizeCw.Enabled = False
        frmMain.TimerWaitPlayingCw.Enabled = False
        '各ボタン等を有効に
        frmMain.RadioButtonHugoulkakunin.Enabled = True
        frmMain.CheckBoxHugoukakuninKeyOn.Enabled = True
        frmMain.RadioButton1Mojijushin.Enabled = True
        frmMain.RadioButtonKikinagashi.Enabled = True
        frmMain.RadioButtonMogishiken.Enabled = True
        ButtonStart.Enabled = True
        ButtonStop.Enabled = False
        ButtonStart.Focus()
        'メニュー
        frmMain.ButtonStart.Enabled = True
        frmMain.ButtonStop.Enabled = False
        frmMain.NumericUpDownToneFreq.Enabled = True
        'アルファベットの範囲を元に戻す
        '後述のポイント２でエラー対策をしているのでパスする
        'パネル設定
        frmMain.PanelSpeed.Enabled = True

        'ラジオボタンの設定により
        If BlOptionSelectedEnglishCw = True Then
            frmMain.PanelEnglish.Enabled = True
            ' In this mode the letter buttons are restored as either the full set or the user's
            ' chosen set, depending on the user-selected-letters menu item.
            If frmMain.RadioButtonKikinagashi.Checked = True And frmMain.ユーザー指定文字ZToolStripMenuItem.Checked = False Then
                'ポイント２
                frmMain.PlButtonOnOff("ENGLISH_ALL_ON")
            ElseIf frmMain.RadioButtonKikinagashi.Checked = True And _
                frmMain.ユーザー指定文字ZToolStripMenuItem.Checked = True Then
                frmMain.PlButtonOnOff("ENGLISH_USER_SELECTED")
            End If
            ' When the range-setting menu is available and user-selected letters are chosen, the
            ' panel is kept enabled and TimerUserChoseLetters is started again.
            If frmMain.出題文字範囲設定MToolStripMenuItem.Enabled = True And _
               frmMain.ユーザー指定文字ZToolStripMenuItem.Checked = True _
               Then
                frmMain.PanelEnglish.Enabled = True
                frmMain.TimerUserChoseLetters.Enabled = True
            End If
        ElseIf BlOptionSelectedEnglishCw = False Then
            frmMain.PanelJapanese.Enabled = True
            ' Mirrors the English branch above, using the Japanese panel and its own user-selected
            ' menu item.
            If frmMain.RadioButtonKikinagashi.Checked = True And frmMain.ユーザー指定文字8ToolStripMenuItem.Checked = False Then
                'ポイント２
                frmMain.PlButtonOnOff("JAPANESE_ALL_ON")
            ElseIf frmMain.RadioButtonKikinagashi.Checked = True And _
                frmMain.ユーザー指定文字8ToolStripMenuItem.Checked = True Then
                frmMain.PlButtonOnOff("JAPANESE_USER_SELECTED")
            End If
            If frmMain.出題文字範囲設定MToolStripMenuItem.Enabled = True And _
               frmMain.ユーザー指定文字8ToolStripMenuItem.Checked = True _
               Then
                frmMain.PanelJapanese.Enabled = True
                frmMain.TimerUserChoseLetters.Enabled = True
            End If
        End If
    End Sub

End Class
