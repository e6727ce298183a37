Partial Module Module_Ton2Dokushu
    ''' <summary>
    ''' Writes one WAVE file per Latin letter, digit and mark, in ten groups, and reports progress
    ''' to the form named by strForm. intQuality and intVolume reach only Wave_Dot and Wave_Dash.
    ''' Every Make_ call gets just the speed, frequency and sampling rate.
    ''' </summary>
    Public Sub PlMakeWaveSoundFiles(ByVal intQuality As Integer, ByVal intVolume As Integer, _
                                    ByVal intDot As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long, ByVal strForm As String)
        Dim J As Integer            '文字記憶整理番号
        Dim T As Integer            '速度
        '... 点, 短点, 長点
        Call Wave_Dot(intQuality, intVolume, intDot, intFrequency, intDot, lngSampling)
        ' Wave_Dot and Wave_Dash run once, before the loop, so both have finished before
        ' Make_Start or any letter is made.
        Call Wave_Dash(intQuality, intVolume, intDot, intFrequency, intDot, lngSampling)
        ' The speed is read once from the main window whatever strForm is, so a change made while
        ' DoEvents runs does not reach later groups. The Decimal value is narrowed to Integer
        ' here.
        T = frmMain.NumericUpDownSpeed.Value
        ' strForm is matched exactly against "frmMain", "DialogMakeWave" and "OTHER". Any other
        ' value shows no progress, but all files are still written.
        If strForm = "frmMain" Then
        ElseIf strForm = "DialogMakeWave" Then
        ElseIf strForm = "OTHER" Then
            DialogProgress.Show()
        End If
        'J = j番目
        For J = 0 To 10
            ' Pumps pending window messages so the bar and label repaint between groups. Any other
            ' queued UI event, such as a click, also runs here, in the middle of generation.
            System.Windows.Forms.Application.DoEvents()
            '**************************
            'J = 0
            If J = 0 Then
                If strForm = "frmMain" Then
                    frmMain.ToolStripProgressBarMain.Visible = True
                    frmMain.ToolStripStatusLabelMain.Visible = True
                ElseIf strForm = "DialogMakeWave" Then
                    DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Visible = True
                    DialogMakeWaveFileOption.ToolStripStatusLabelMakeWave.Visible = True
                ElseIf strForm = "OTHER" Then
                    DialogProgress.Show()
                End If
                '**************************
                'J = 1
            ElseIf J = 1 Then
                ' Make_Start is made first, ahead of every letter.
                Call Make_Start(T, intFrequency, lngSampling)
                Call Make_A(T, intFrequency, lngSampling)
                Call Make_B(T, intFrequency, lngSampling)
                Call Make_C(T, intFrequency, lngSampling)
                Call Make_D(T, intFrequency, lngSampling)
                Call Make_E(T, intFrequency, lngSampling)
                Call Make_F(T, intFrequency, lngSampling)
                '**************************
                'J = 2
            ElseIf J = 2 Then
                Call Make_G(T, intFrequency, lngSampling)
                Call Make_H(T, intFrequency, lngSampling)
                Call Make_I(T, intFrequency, lngSampling)
                Call Make_J(T, intFrequency, lngSampling)
                Call Make_K(T, intFrequency, lngSampling)
                Call Make_L(T, intFrequency, lngSampling)
                '**************************
                'J = 3
            ElseIf J = 3 Then
                Call Make_M(T, intFrequency, lngSampling)
                Call Make_N(T, intFrequency, lngSampling)
                Call Make_O(T, intFrequency, lngSampling)
                Call Make_P(T, intFrequency, lngSampling)
                Call Make_Q(T, intFrequency, lngSampling)
                Call Make_R(T, intFrequency, lngSampling)
                '**************************
                'J = 4
            ElseIf J = 4 Then
                Call Make_S(T, intFrequency, lngSampling)
                Call Make_T(T, intFrequency, lngSampling)
                Call Make_U(T, intFrequency, lngSampling)
                Call Make_V(T, intFrequency, lngSampling)
                Call Make_W(T, intFrequency, lngSampling)
                Call Make_X(T, intFrequency, lngSampling)
                '**************************
                'J = 5
            ElseIf J = 5 Then
                Call Make_Y(T, intFrequency, lngSampling)
                Call Make_Z(T, intFrequency, lngSampling)
                Call Make_1(T, intFrequency, lngSampling)
                Call Make_2(T, intFrequency, lngSampling)
                Call Make_3(T, intFrequency, lngSampling)
                Call Make_4(T, intFrequency, lngSampling)
                '**************************
                'J = 6
            ElseIf J = 6 Then
                Call Make_5(T, intFrequency, lngSampling)
                Call Make_6(T, intFrequency, lngSampling)
                Call Make_7(T, intFrequency, lngSampling)
                Call Make_8(T, intFrequency, lngSampling)
                Call Make_9(T, intFrequency, lngSampling)
                Call Make_0(T, intFrequency, lngSampling)
                '**************************
                'J = 7
            ElseIf J = 7 Then
                '...	句読点 記号
                Call Make_Period(T, intFrequency, lngSampling)
                Call Make_Comma(T, intFrequency, lngSampling)
                Call Make_Question(T, intFrequency, lngSampling)
                '**************************
                'J = 8
            ElseIf J = 8 Then
                Call Make_Slash(T, intFrequency, lngSampling)
                Call Make_Left_Parenthesis(T, intFrequency, lngSampling)
                Call Make_Right_Parenthesis(T, intFrequency, lngSampling)
                '**************************
                'J = 9
            ElseIf J = 9 Then
                Call Make_Equal(T, intFrequency, lngSampling)
                Call Make_Pluss(T, intFrequency, lngSampling)
                Call Make_Minus(T, intFrequency, lngSampling)
                '**************************
                'J = 10
            ElseIf J = 10 Then
                Call Make_Suspension_Points(T, intFrequency, lngSampling)
                Call Make_Quotation_Mark(T, intFrequency, lngSampling)
                Call Make_At_Marker(T, intFrequency, lngSampling)
                Call Make_Correction(T, intFrequency, lngSampling)

                frmMain.ToolStripStatusLabelMain.Text = "再生用WAVEファイル作成完了."
            End If
            'プログレスバーの進捗状況
            If strForm = "frmMain" Then
                ' The bar takes J directly, so its Maximum must be at least 10, or setting Value
                ' throws ArgumentOutOfRangeException.
                frmMain.ToolStripProgressBarMain.Value = J
                ' The percentage is J followed by a literal "0": J = 3 reads "30%", J = 10 reads
                ' "100%", and J = 0 reads "00%".
                frmMain.ToolStripStatusLabelMain.Text = "再生用WAVEファイル作成中(" & CStr(J) & "0%)..."
            ElseIf strForm = "DialogMakeWave" Then
                DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Value = J
                DialogMakeWaveFileOption.ToolStripStatusLabelMakeWave.Text = "再生用WAVEファイル作成中(" & CStr(J) & "0%)..."
            ElseIf strForm = "OTHER" Then
                ' Same range rule: ProgressBarTaskWave needs a Maximum of at least 10.
                DialogProgress.ProgressBarTaskWave.Value = J
            End If
        Next J
        'プログレスバーの使用終了
        If strForm = "frmMain" Then
            frmMain.ToolStripProgressBarMain.Visible = False
            frmMain.ToolStripStatusLabelMain.Visible = False
        ElseIf strForm = "DialogMakeWave" Then
            DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Visible = False
            DialogMakeWaveFileOption.ToolStripStatusLabelMakeWave.Visible = False
        ElseIf strForm = "OTHER" Then
            ' Closing the shown default instance disposes it, and the next reference to
            ' DialogProgress creates a new form.
            DialogProgress.Close()
        End If
    End Sub
    '###### ******************************************************************** ######
    Public Sub PlMakeWaveSoundFilesJpn(ByVal intQuality As Integer, ByVal intVolume As Integer, _
                                       ByVal intDot As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long, ByVal strForm As String)
        ' Same flow as PlMakeWaveSoundFiles, but for the kana, voiced kana, kana digits and
        ' Japanese marks. Each group holds ten files except J = 9 (seven) and J = 10 (six), and
        ' each still counts as 10%.
        Dim J As Integer            '文字記憶整理番号
        Dim T As Integer            '速度
        '... 点, 短点, 長点
        Call Wave_Dot(intQuality, intVolume, intDot, intFrequency, intDot, lngSampling)
        Call Wave_Dash(intQuality, intVolume, intDot, intFrequency, intDot, lngSampling)
        ' The speed is read once here too, so changes during the loop are ignored.
        T = frmMain.NumericUpDownSpeed.Value
        If strForm = "frmMain" Then
        ElseIf strForm = "DialogMakeWave" Then
        ElseIf strForm = "OTHER" Then
            DialogProgress.Show()
        End If
        'J = j番目
        For J = 0 To 10
            ' Lets the progress controls repaint between groups; other queued UI events also run
            ' at this point.
            System.Windows.Forms.Application.DoEvents()
            '**************************
            'J = 0
            If J = 0 Then
                If strForm = "frmMain" Then
                    frmMain.ToolStripProgressBarMain.Visible = True
                    frmMain.ToolStripStatusLabelMain.Visible = True
                ElseIf strForm = "DialogMakeWave" Then
                    DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Visible = True
                    DialogMakeWaveFileOption.ToolStripStatusLabelMakeWave.Visible = True
                ElseIf strForm = "OTHER" Then
                    DialogProgress.Show()
                End If
                '**************************
                'J = 1
            ElseIf J = 1 Then
                ' Make_Start is made first here as well, ahead of every kana.
                Call Make_Start(T, intFrequency, lngSampling)
                Call Make_Jp_A(T, intFrequency, lngSampling)
                Call Make_Jp_I(T, intFrequency, lngSampling)
                Call Make_Jp_U(T, intFrequency, lngSampling)
                Call Make_Jp_E(T, intFrequency, lngSampling)
                Call Make_Jp_O(T, intFrequency, lngSampling)
                Call Make_Jp_KA(T, intFrequency, lngSampling)
                Call Make_Jp_KI(T, intFrequency, lngSampling)
                Call Make_Jp_KU(T, intFrequency, lngSampling)
                Call Make_Jp_KE(T, intFrequency, lngSampling)
                Call Make_Jp_KO(T, intFrequency, lngSampling)
                '**************************
                'J = 2
            ElseIf J = 2 Then
                Call Make_Jp_SA(T, intFrequency, lngSampling)
                Call Make_Jp_SHI(T, intFrequency, lngSampling)
                Call Make_Jp_SU(T, intFrequency, lngSampling)
                Call Make_Jp_SE(T, intFrequency, lngSampling)
                Call Make_Jp_SO(T, intFrequency, lngSampling)
                Call Make_Jp_TA(T, intFrequency, lngSampling)
                Call Make_Jp_CHI(T, intFrequency, lngSampling)
                Call Make_Jp_TSU(T, intFrequency, lngSampling)
                Call Make_Jp_TE(T, intFrequency, lngSampling)
                Call Make_Jp_TO(T, intFrequency, lngSampling)
                '**************************
                'J = 3
            ElseIf J = 3 Then
                Call Make_Jp_NA(T, intFrequency, lngSampling)
                Call Make_Jp_NI(T, intFrequency, lngSampling)
                Call Make_Jp_NU(T, intFrequency, lngSampling)
                Call Make_Jp_NE(T, intFrequency, lngSampling)
                Call Make_Jp_NO(T, intFrequency, lngSampling)
                Call Make_Jp_HA(T, intFrequency, lngSampling)
                Call Make_Jp_HI(T, intFrequency, lngSampling)
                Call Make_Jp_HU(T, intFrequency, lngSampling)
                Call Make_Jp_HE(T, intFrequency, lngSampling)
                Call Make_Jp_HO(T, intFrequency, lngSampling)
                '**************************
                'J = 4
            ElseIf J = 4 Then
                Call Make_Jp_MA(T, intFrequency, lngSampling)
                Call Make_Jp_MI(T, intFrequency, lngSampling)
                Call Make_Jp_MU(T, intFrequency, lngSampling)
                Call Make_Jp_ME(T, intFrequency, lngSampling)
                Call Make_Jp_MO(T, intFrequency, lngSampling)
                Call Make_Jp_YA(T, intFrequency, lngSampling)
                Call Make_Jp_YI(T, intFrequency, lngSampling)
                Call Make_Jp_YU(T, intFrequency, lngSampling)
                Call Make_Jp_YE(T, intFrequency, lngSampling)
                Call Make_Jp_YO(T, intFrequency, lngSampling)
                '**************************
                'J = 5
            ElseIf J = 5 Then
                Call Make_Jp_RA(T, intFrequency, lngSampling)
                Call Make_Jp_RI(T, intFrequency, lngSampling)
                Call Make_Jp_RU(T, intFrequency, lngSampling)
                Call Make_Jp_RE(T, intFrequency, lngSampling)
                Call Make_Jp_RO(T, intFrequency, lngSampling)
                Call Make_Jp_WA(T, intFrequency, lngSampling)
                Call Make_Jp_WO(T, intFrequency, lngSampling)
                Call Make_Jp_N(T, intFrequency, lngSampling)
                Call Make_Jp_DAKUTEN(T, intFrequency, lngSampling)
                Call Make_Jp_HANDAKUTEN(T, intFrequency, lngSampling)
                '**************************
                'J = 6
            ElseIf J = 6 Then
                Call Make_Jp_1(T, intFrequency, lngSampling)
                Call Make_Jp_2(T, intFrequency, lngSampling)
                Call Make_Jp_3(T, intFrequency, lngSampling)
                Call Make_Jp_4(T, intFrequency, lngSampling)
                Call Make_Jp_5(T, intFrequency, lngSampling)
                Call Make_Jp_6(T, intFrequency, lngSampling)
                Call Make_Jp_7(T, intFrequency, lngSampling)
                Call Make_Jp_8(T, intFrequency, lngSampling)
                Call Make_Jp_9(T, intFrequency, lngSampling)
                Call Make_Jp_0(T, intFrequency, lngSampling)
                '**************************
                'J = 7
            ElseIf J = 7 Then
                '...	句読点 記号
                Call Make_Jp_CHOUON(T, intFrequency, lngSampling)
                Call Make_Jp_KUGIRITEN(T, intFrequency, lngSampling)
                Call Make_Jp_DANRAKU(T, intFrequency, lngSampling)
                Call Make_Jp_HAJIMEKAKKO(T, intFrequency, lngSampling)
                Call Make_Jp_OWARIKAKKO(T, intFrequency, lngSampling)
                Call Make_Jp_GIMONHU(T, intFrequency, lngSampling)
                Call Make_Jp_HORE(T, intFrequency, lngSampling)
                Call Make_Jp_RATA(T, intFrequency, lngSampling)
                ' This step also writes GA and GI, so the voiced kana are spread over J = 7 to J =
                ' 10.
                Call Make_Jp_GA(T, intFrequency, lngSampling)
                Call Make_Jp_GI(T, intFrequency, lngSampling)
                '**************************
                'J = 8
            ElseIf J = 8 Then
                '...	濁音 半濁音
                Call Make_Jp_GU(T, intFrequency, lngSampling)
                Call Make_Jp_GE(T, intFrequency, lngSampling)
                Call Make_Jp_GO(T, intFrequency, lngSampling)
                Call Make_Jp_ZA(T, intFrequency, lngSampling)
                Call Make_Jp_ZI(T, intFrequency, lngSampling)
                Call Make_Jp_ZU(T, intFrequency, lngSampling)
                Call Make_Jp_ZE(T, intFrequency, lngSampling)
                Call Make_Jp_ZO(T, intFrequency, lngSampling)
                Call Make_Jp_DA(T, intFrequency, lngSampling)
                Call Make_Jp_DI(T, intFrequency, lngSampling)
                '**************************
                'J = 9
            ElseIf J = 9 Then
                Call Make_Jp_DU(T, intFrequency, lngSampling)
                Call Make_Jp_DE(T, intFrequency, lngSampling)
                Call Make_Jp_DO(T, intFrequency, lngSampling)
                Call Make_Jp_BA(T, intFrequency, lngSampling)
                Call Make_Jp_BI(T, intFrequency, lngSampling)
                Call Make_Jp_BU(T, intFrequency, lngSampling)
                Call Make_Jp_BE(T, intFrequency, lngSampling)
                '**************************
                'J = 10
            ElseIf J = 10 Then
                Call Make_Jp_BO(T, intFrequency, lngSampling)
                Call Make_Jp_PA(T, intFrequency, lngSampling)
                Call Make_Jp_PI(T, intFrequency, lngSampling)
                Call Make_Jp_PU(T, intFrequency, lngSampling)
                Call Make_Jp_PE(T, intFrequency, lngSampling)
                Call Make_Jp_PO(T, intFrequency, lngSampling)

                frmMain.ToolStripStatusLabelMain.Text = "再生用WAVEファイル作成完了."
            End If
            'プログレスバーの進捗状況
            If strForm = "frmMain" Then
                ' The bar takes J directly, so its Maximum must be at least 10, or setting Value
                ' throws ArgumentOutOfRangeException.
                frmMain.ToolStripProgressBarMain.Value = J
                ' J = 3 reads "30%" and J = 10 reads "100%", because a literal "0" follows J.
                frmMain.ToolStripStatusLabelMain.Text = "再生用WAVEファイル作成中(" & CStr(J) & "0%)..."
            ElseIf strForm = "DialogMakeWave" Then
                DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Value = J
                DialogMakeWaveFileOption.ToolStripStatusLabelMakeWave.Text = "再生用WAVEファイル作成中(" & CStr(J) & "0%)..."
            ElseIf strForm = "OTHER" Then
                ' ProgressBarTaskWave also needs a Maximum of at least 10.
                DialogProgress.ProgressBarTaskWave.Value = J
            End If
        Next J
        'プログレスバーの使用終了
        If strForm = "frmMain" Then
            frmMain.ToolStripProgressBarMain.Visible = False
            frmMain.ToolStripStatusLabelMain.Visible = False
        ElseIf strForm = "DialogMakeWave" Then
            DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Visible = False
            DialogMakeWaveFileOption.ToolStripStatusLabelMakeWave.Visible = False
        ElseIf strForm = "OTHER" Then
            ' Disposes the default instance; a later reference to DialogProgress gets a new form.
            DialogProgress.Close()
        End If
    End Sub
End Module
