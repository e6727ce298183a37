Imports System.IO

Partial Module Module_Ton2Dokushu
    '方式変換

    '設定を保存するファイル名
    '和文オプション項目

    '設定を保存するファイル名
    '疑似和文オプション項目

    '設定を保存するファイル名
    '模擬試験(和文テキスト)オプション項目

    '内部制御関連
    '短点の長さ
    'ユーザ選択数
    ''' <summary>
    ''' Loads one of three settings files from the startup folder: 1 for the main options, 2 for the
    ''' pseudo-text file list, 3 for the mock-exam text list. Any other value does nothing. Values
    ''' go into frmMain and the option dialogs as they are read.
    ''' </summary>
    Sub PlLoadJapaneseAllOptions(ByVal bl1stboot As Boolean, ByVal intLoadingOption As Integer)
        Dim i As Integer, j As Integer, xd As Integer, ud As Integer, kd As Integer, bb As Integer
        Dim FM1() As String, FM2() As String
        Dim LF1() As String, LF2() As String
        Dim LT1() As String, LT2() As String

        'α版　デバッグ用_Ver1.23b以前設定データ互換用の
        'エラー回避!!
        Select Case intLoadingOption
            Case 1
                If BlOptionSelectedEnglishCw Then Exit Sub
                'ファイルを存在チェック
                Try
                    FM1 = File.ReadAllLines(Application.StartupPath & StrSaveJpnMainOptionsPath)
                Catch exNf As FileNotFoundException
                    '最初起動
                    My.Computer.FileSystem.WriteAllText(Application.StartupPath & StrSaveJpnMainOptionsPath, "", False)
                    ' A first boot leaves an empty file and skips everything below, including the
                    ' steps after the loop, so the controls keep their current values.
                    Exit Select
                End Try
                ' Slots 0 to 90 receive lines, and slot 91 is never filled.
                ReDim FM2(91)
                For Each strLine As String In FM1
                    FM2(i) = strLine
                    ' Only the position of a line matters, and the key before the first "=" is
                    ' ignored. "key=25" yields "25", and a value containing another "=" keeps it.
                    ' A line without "=" is taken whole because InStr returns 0.
                    bb = InStr(FM2(i), "=")
                    FM2(i) = Mid(FM2(i), bb + 1)
                    Select Case i
                        Case 0
                            ' The saved English or Japanese choice is applied only at first boot.
                            ' Later loads leave the current choice alone.
                            If bl1stboot Then
                                BlOptionSelectedEnglishCw = CBool(FM2(i))
                                frmMain.PlEnglishJapaneseFormItemsChange(BlOptionSelectedEnglishCw, True)
                            End If
                        Case 1
                            StrJpOptionRange = FM2(i)
                        Case 2
                            IntJpOptionPmode = CInt(FM2(i))
                            ' A value outside 1 to 4 leaves the radio buttons as they are. Cases 7
                            ' and 20 behave the same way for their own ranges.
                            Select Case IntJpOptionPmode
                                Case 1
                                    frmMain.RadioButtonHugoulkakunin.Checked = True
                                Case 2
                                    frmMain.RadioButton1Mojijushin.Checked = True
                                Case 3
                                    frmMain.RadioButtonKikinagashi.Checked = True
                                Case 4
                                    frmMain.RadioButtonMogishiken.Checked = True
                            End Select
                        Case 3
                            BlJpOptionIKey = CBool(FM2(i))
                        Case 4
                            IntJpOptionLimit = CInt(FM2(i))
                            ' Setting a NumericUpDown, TrackBar or SelectedIndex outside the
                            ' control's range throws. CInt or CBool also throws on text that isn't
                            ' a number or boolean, so the file must hold values the controls
                            ' accept.
                            frmMain.NumericUpDown1MojijushinLimit.Value = IntJpOptionLimit
                        Case 5
                            BlJpOptionList = CBool(FM2(i))
                        Case 6
                            IntJpOptionExamMode = CInt(FM2(i))
                            frmMain.ComboBoxMogishikenMenu.SelectedIndex = IntJpOptionExamMode
                        Case 7
                            IntJpOptionTxMode = CInt(FM2(i))
                            Select Case IntJpOptionTxMode
                                Case 1
                                    frmMain.RadioButtonA1A.Checked = True
                                Case 2
                                    frmMain.RadioButtonF2A.Checked = True
                                Case 3
                                    frmMain.RadioButtonVoip.Checked = True
                            End Select
                        Case 8
                            IntJpOptionTone = CInt(FM2(i))
                            frmMain.NumericUpDownToneFreq.Value = IntJpOptionTone
                        Case 9
                            IntJpOptionSpeed = CInt(FM2(i))
                            frmMain.NumericUpDownSpeed.Value = IntJpOptionSpeed
                            ' This is recomputed here so the dot length always follows the loaded
                            ' speed.
                            IntDot = CInt(ConvCwSpeedToDotLength(CStr(IntJpOptionSpeed)))
                        Case 10
                            IntJpOptionExamTime = CInt(FM2(i))
                            frmMain.NumericUpDownMogishikenJushin.Value = IntJpOptionExamTime
                        Case 11
                            IntJpOptionQuality = CInt(FM2(i))
                            DialogOption.TrackBarSoundQuality.Value = IntJpOptionQuality
                        Case 12
                            IntJpOptionVolume = CInt(FM2(i))
                            DialogOption.TrackBarSoundVolume.Value = IntJpOptionVolume
                        Case 13
                            IntJpOptionLower = CInt(FM2(i))
                            DialogOption.NumericUpDownLowerBound.Value = IntJpOptionLower
                        Case 14
                            IntJpOptionUpper = CInt(FM2(i))
                            DialogOption.NumericUpDownUpperBound.Value = IntJpOptionUpper
                        Case 15
                            IntJpOptionRepeat = CInt(FM2(i))
                            DialogOption.NumericUpDownCwPlayTimes.Value = IntJpOptionRepeat
                        Case 16
                            IntJpOptionSpace = CInt(FM2(i))
                            DialogOption.NumericUpDownCwSpace.Value = IntJpOptionSpace
                        Case 17
                            StrJpOptionA1aPort = CStr(FM2(i))
                            DialogOption.ComboBoxA1aCom.Text = StrJpOptionA1aPort
                        Case 18
                            StrJpOptionF2aPort = CStr(FM2(i))
                            DialogOption.ComboBoxF2aCom.Text = StrJpOptionF2aPort
                        Case 19
                            BlJpOptionMiniSizeWindow = CBool(FM2(i))
                            frmMain.ミニサイズウィンドウWToolStripMenuItem.Checked = BlJpOptionMiniSizeWindow
                        Case 20
                            IntOptionJapaneseTextSelectMode = CInt(FM2(i))
                            Select Case IntOptionJapaneseTextSelectMode
                                Case 1
                                    DialogOption.RadioButtonRandomText.Checked = True
                                Case 2
                                    DialogOption.RadioButtonSelfSelect.Checked = True
                            End Select
                        Case 21
                            BlOptionJpAutoAddStartEndCode = CBool(FM2(i))
                            DialogOptionMogishiken.CheckBoxAutoAddStartEndCode.Checked = BlOptionJpAutoAddStartEndCode
                        Case 22
                            BlJpOptionPracticeDakutenHandakuten = CBool(FM2(i))
                            frmMain.CheckBoxPracticeDakutenHandakuten.Checked = BlJpOptionPracticeDakutenHandakuten
                        Case 23
                            BlJpOptionPracticeYiYe = CBool(FM2(i))
                            frmMain.CheckBoxPracticeYiYe.Checked = BlJpOptionPracticeYiYe
                        Case Else
                            BlOptionJapanese(i - 23) = CBool(FM2(i))
                            '選択された文字を数える
                            If BlOptionJapanese(i - 23) Then
                                ' Each chosen letter stores its own slot number and an unchosen
                                ' one stores 0, which is why slot 0 can't stand for a letter. The
                                ' count is added to whatever value it already holds.
                                IntNumberUserChoseLetterJpn(i - 23) = i - 23
                                IntCountUserChoseJpLetters += 1
                            ElseIf BlOptionJapanese(i - 23) = False Then
                                IntNumberUserChoseLetterJpn(i - 23) = 0
                            End If
                    End Select
                    i += 1
                    ' Lines after the 91st are ignored.
                    If i = 91 Then Exit For
                Next

                ' These are applied once after the loop, so they run with every value in the file
                ' already read.
                frmMain.CheckBoxHugoukakuninKeyOn.Checked = BlJpOptionIKey
                frmMain.PlButtonOnOff(StrJpOptionRange)
                frmMain.CheckBoxShowAnswer.Checked = BlJpOptionList

                ' Only this range starts the user-chosen letter timer, and the string must match
                ' exactly.
                If StrJpOptionRange = "JAPANESE_USER_SELECTED" Then
                    frmMain.TimerUserChoseLetters.Enabled = True
                End If

            Case 2
                '疑似和文読み込み
                'ファイルを存在チェック
                Try
                    ' Only a missing file is handled here. The empty file it creates is read
                    ' normally next time.
                    LF1 = File.ReadAllLines(Application.StartupPath & StrSaveGijiWabunOptionsPath)
                Catch exNf As FileNotFoundException
                    '最初起動
                    My.Computer.FileSystem.WriteAllText(Application.StartupPath & StrSaveGijiWabunOptionsPath, "", False)
                End Try

                i = 0
                j = 0
                xd = 1
                ReDim LF2(i)
                ReDim Preserve StrOptionGijiWabunLoadName(j)
                ReDim Preserve StrOptionGijiWabunLoadPath(j)
                ReDim Preserve BlOptionGijiWabunLoadChecked(j)

                Try
                    ' A missing file leaves LF1 as Nothing, so UBound throws and the arrays stay
                    ' as reset above. An empty file gives -1 and the loop does not run.
                    ud = UBound(LF1)

                Catch
                    Exit Select
                End Try

                'データ読込
                For i = 0 To ud
                    If LF1(i) Like "FNAME" & xd & "=*" Then
                        kd = InStr(LF1(i), "=", CompareMethod.Text)
                        StrOptionGijiWabunLoadName(j) = Mid(LF1(i), kd + 1)
                        '複数のファイルを追加
                        DialogOption.CheckedListBoxGijiWabun.Items.Add(StrOptionGijiWabunLoadName(j))

                    ElseIf LF1(i) Like "FPATH" & xd & "=*" Then
                        kd = InStr(LF1(i), "=", CompareMethod.Text)
                        StrOptionGijiWabunLoadPath(j) = Mid(LF1(i), kd + 1)

                    ElseIf LF1(i) Like "CHECKED" & xd & "=*" Then
                        kd = InStr(LF1(i), "=", CompareMethod.Text)
                        BlOptionGijiWabunLoadChecked(j) = CBool(Mid(LF1(i), kd + 1))
                        ' The check index is j, which equals the list position only because
                        ' dropped records never stay in the list.
                        If BlOptionGijiWabunLoadChecked(j) Then
                            'チェックを入れる
                            DialogOption.CheckedListBoxGijiWabun.SetItemChecked(j, True)
                        End If

                        ' This looks back two lines and one line, so each record must be written
                        ' as name, path, checked in that order, and a CHECKED line can never be
                        ' among the first two lines. A record whose name or path is empty after
                        ' "=" is dropped from the list and the arrays.
                        If LF1(i - 2) Like "FNAME" & xd & "=" Or LF1(i - 1) Like "FPATH" & xd & "=" Then
                            'アイテムが空白であれば除去
                            DialogOption.CheckedListBoxGijiWabun.Items.Remove(StrOptionGijiWabunLoadName(j))
                            StrOptionGijiWabunLoadName(j) = Nothing
                            StrOptionGijiWabunLoadPath(j) = Nothing
                            BlOptionGijiWabunLoadChecked(j) = Nothing
                            ' The step at the end of this pass moves j forward again, so the next
                            ' record reuses the dropped slot. xd still advances, so the record
                            ' numbers in the file keep counting.
                            j -= 1
                        End If
                    End If

                    ' Every third line closes a record. Skipping the growth on the last line keeps
                    ' the arrays at one slot per record, so six lines give upper bound 1 and xd 2.
                    If ((i + 1) Mod 3 = 0) And i <> ud Then
                        j += 1
                        xd += 1
                        ReDim LF2(j)
                        ReDim Preserve StrOptionGijiWabunLoadName(j)
                        ReDim Preserve StrOptionGijiWabunLoadPath(j)
                        ReDim Preserve BlOptionGijiWabunLoadChecked(j)
                    End If
                Next


            Case 3
                '模擬試験
                '必要なファイルの存在チェック
                Try
                    LT1 = File.ReadAllLines(Application.StartupPath & StrSaveMogishikenJapaneseTextModeOptionsPath)
                Catch exNf As FileNotFoundException
                    '最初起動
                    My.Computer.FileSystem.WriteAllText(Application.StartupPath & StrSaveMogishikenJapaneseTextModeOptionsPath, "", False)
                End Try

                i = 0
                j = 0
                xd = 1
                ReDim LT2(i)
                ReDim Preserve StrOptionMogishikenJapaneseTextModeLoadName(j)
                ReDim Preserve StrOptionMogishikenJapaneseTextModeLoadPath(j)
                ReDim Preserve BlOptionMogishikenJapaneseTextModeLoadChecked(j)

                Try
                    ud = UBound(LT1)

                Catch
                    Exit Select
                End Try

                'データ読込
                For i = 0 To ud
                    ' This uses the same three-line record layout and rules as the pseudo-text
                    ' list, with TEFNAME and TEFPATH keys.
                    If LT1(i) Like "TEFNAME" & xd & "=*" Then
                        kd = InStr(LT1(i), "=", CompareMethod.Text)
                        StrOptionMogishikenJapaneseTextModeLoadName(j) = Mid(LT1(i), kd + 1)
                        '複数のファイルを追加
                        DialogOptionMogishiken.CheckedListBoxText.Items.Add(StrOptionMogishikenJapaneseTextModeLoadName(j))

                    ElseIf LT1(i) Like "TEFPATH" & xd & "=*" Then
                        kd = InStr(LT1(i), "=", CompareMethod.Text)
                        StrOptionMogishikenJapaneseTextModeLoadPath(j) = Mid(LT1(i), kd + 1)

                    ElseIf LT1(i) Like "CHECKED" & xd & "=*" Then
                        kd = InStr(LT1(i), "=", CompareMethod.Text)
                        BlOptionMogishikenJapaneseTextModeLoadChecked(j) = CBool(Mid(LT1(i), kd + 1))
                        If BlOptionMogishikenJapaneseTextModeLoadChecked(j) Then
                            'チェックを入れる
                            DialogOptionMogishiken.CheckedListBoxText.SetItemChecked(j, True)
                        End If

                        If LT1(i - 2) Like "TEFNAME" & xd & "=" Or LT1(i - 1) Like "TEFPATH" & xd & "=" Then
                            'アイテムが空白であれば除去
                            DialogOptionMogishiken.CheckedListBoxText.Items.Remove(StrOptionMogishikenJapaneseTextModeLoadName(j))
                            StrOptionMogishikenJapaneseTextModeLoadName(j) = Nothing
                            StrOptionMogishikenJapaneseTextModeLoadPath(j) = Nothing
                            BlOptionMogishikenJapaneseTextModeLoadChecked(j) = Nothing
                            j -= 1
                        End If
                    End If

                    If ((i + 1) Mod 3 = 0) And i <> ud Then
                        j += 1
                        xd += 1
                        ReDim LT2(j)
                        ReDim Preserve StrOptionMogishikenJapaneseTextModeLoadName(j)
                        ReDim Preserve StrOptionMogishikenJapaneseTextModeLoadPath(j)
                        ReDim Preserve BlOptionMogishikenJapaneseTextModeLoadChecked(j)
                    End If
                Next


        End Select
    End Sub


End Module
