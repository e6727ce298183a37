Partial Module Module_Ton2Dokushu

    ''' <summary>各オプションの有効！</summary>
    Public BlOptionEnglish(49) As Boolean
    Public BlOptionJapanese(68) As Boolean

    Public LngSampling As Long = 8000
    ''' <summary>
    ''' Built from the startup folder when the module is first used.
    ''' </summary>
    Public StrWaveFilePath As String = System.Windows.Forms.Application.StartupPath & "\Sound\CompletedSound.wav"

    Public IntNumberUserChoseLetter(49) As Integer
    Public StrHisMessageSecondBuffer(19) As String
    Public StrHisMessageCodeBuffer(19) As String
    Public DateHisMessageTimeSecondBuffer(19) As Date
    Public StrGetPrevMessage(19) As String

    '模擬試験モード用_英文
    Public StrFilePathMogisiken(9) As String
    Public BlMogisikenTextCheckOn(9) As Boolean
    Public IntPrevPlayedText(9) As Integer
    Public BlOptionSelectText(9) As Boolean
    Public BlMogisikenTextCwStartEndAdd(9) As Boolean

    Public IntMogisikenTextCwTone(9) As Object
    Public IntMogisikenTextCwSpeed(9) As Object

    Public IntNumberUserChoseLetterJpn(68) As Object

    '模擬試験モード用_和文
    Public StrFilePathMogisikenWabun(9) As String
    Public BlMogisikenTextCheckOnWabun(9) As Boolean
    Public IntPrevPlayedTextWabun(9) As Integer
    Public BlOptionSelectTextWabun(9) As Boolean
    Public BlMogisikenTextCwStartEndAddWabun(9) As Boolean
    Public IntMogisikenTextCwToneWabun(9) As Object
    Public IntMogisikenTextCwSpeedWabun(9) As Object

    ''' <summary>
    ''' Writes only the language choice; the other options are stored in their own files.
    ''' </summary>
    Sub PlSaveBootOption()
        Dim BlStart As Boolean = True
        Dim IntSetting As Integer

        Try
            ' A missing file throws, which is ignored so the write below still runs.
            My.Computer.FileSystem.DeleteFile(System.Windows.Forms.Application.StartupPath & StrBootOptionPath)
        Catch
        End Try

        Select Case BlOptionSelectedEnglishCw
            Case False
                IntSetting = 2
            Case BlStart
                IntSetting = 1
        End Select

        ' The file is deleted first because this call appends. After the delete it holds one line:
        ' "BOOT=1" when English CW is selected and "BOOT=2" otherwise.
        My.Computer.FileSystem.WriteAllText(System.Windows.Forms.Application.StartupPath & StrBootOptionPath, "BOOT=" & IntSetting, True)
    End Sub

    ''' <summary>
    ''' Reads the language choice and loads the matching set of options.
    ''' </summary>
    Sub PlLoadBootOption()
        Dim StrOptionBuffer() As String
        Try
            StrOptionBuffer = IO.File.ReadAllLines(System.Windows.Forms.Application.StartupPath & StrBootOptionPath)
        Catch IOEx As System.IO.FileNotFoundException
            ' On first run an empty file is created and nothing is loaded, so BlSwitch keeps its
            ' default False.
            My.Computer.FileSystem.WriteAllText(System.Windows.Forms.Application.StartupPath & StrBootOptionPath, "", False)
            Return
        End Try

        ' An empty file gives a zero-length array. Resizing to one element makes index 0 exist and
        ' keeps only the first line, and the empty case then exits below with nothing loaded.
        ReDim Preserve StrOptionBuffer(0)
        If StrOptionBuffer(0) = "" Then Exit Sub

        ' Only the first line counts. "BOOT=" loads English like "BOOT=1". Any other text loads
        ' nothing and leaves BlSwitch unchanged.
        Select Case StrOptionBuffer(0)
            Case "BOOT=1"
                BlSwitch = True
                ' Sections load in order 1, 2, 3. Section 1 with bl1stboot True also applies the
                ' language choice to the main form.
                PlLoadAllOptions(True, 1)
                PlLoadAllOptions(True, 2)
                PlLoadAllOptions(True, 3)
                ' Runs only after all three sections are loaded.
                frmMain.PlChangedOptions("OTHER_FORM")
            Case "BOOT=2"
                BlSwitch = False
                PlLoadJapaneseAllOptions(True, 1)
                PlLoadJapaneseAllOptions(True, 2)
                PlLoadJapaneseAllOptions(True, 3)
                frmMain.PlChangedOptions("OTHER_FORM")
            Case "BOOT=", ""
                BlSwitch = True
                PlLoadAllOptions(True, 1)
                PlLoadAllOptions(True, 2)
                PlLoadAllOptions(True, 3)
                frmMain.PlChangedOptions("OTHER_FORM")
        End Select
    End Sub

    ''' <summary>
    ''' 保存されているオプションをロードします。
    ''' </summary>
    Sub PlLoadAllOptions(ByVal bl1stboot As Boolean, ByVal intLoadingOption As Integer)
        ' intLoadingOption picks the file: 1 the main options, 2 the 疑似英文 list, 3 the 模擬試験 English
        ' text list. Other values do nothing.
        Dim IntElement As Integer
        Dim IntSampCounter As Integer
        Dim IntSampCounter1 As Integer
        Dim IntSampCounter2 As Integer

        Dim StrOptionData As String
        Dim IntSamp As Integer
        Dim StrOptionBuffer() As String, StrOptionBuffer2() As String

        Select Case intLoadingOption
            Case 1
                Try
                    StrOptionBuffer = System.IO.File.ReadAllLines(System.Windows.Forms.Application.StartupPath & StrSaveEgMainOptionsPath)
                Catch IOEx As System.IO.FileNotFoundException
                    ' A missing file is created empty and the whole section is skipped, including
                    ' the control updates after the loop.
                    My.Computer.FileSystem.WriteAllText(System.Windows.Forms.Application.StartupPath & StrSaveEgMainOptionsPath, "", False)
                    Exit Select
                End Try

                StrOptionBuffer2 = New String(OPTION_JPN_N - 1) {} '==項目数を設定。
                For Each StrOptionData In StrOptionBuffer
                    StrOptionBuffer2(IntElement) = StrOptionData
                    IntSampCounter1 = InStr(StrOptionBuffer2(IntElement), "=")
                    ' The value is the text after the first "=". For example, "X=25" gives "25". A
                    ' line without "=" is kept whole, since InStr returns 0.
                    StrOptionBuffer2(IntElement) = Mid(StrOptionBuffer2(IntElement), IntSampCounter1 + 1)
                    Select Case IntElement
                        Case 0 '日本語・英語選択
                            ' The language line is applied only on first boot; otherwise the
                            ' current language is kept.
                            If bl1stboot = True Then
                                ' CBool and CInt here and below throw on text they cannot convert,
                                ' and this method does not catch it.
                                BlOptionSelectedEnglishCw = CBool(StrOptionBuffer2(IntElement))
                                frmMain.PlEnglishJapaneseFormItemsChange(BlOptionSelectedEnglishCw, True)
                            End If
                        Case 1 '範囲
                            StrOptionRange = StrOptionBuffer2(IntElement)
                        Case 2 'Pモード
                            IntOptionPmode = CInt(StrOptionBuffer2(IntElement))
                            ' A value outside 1 to 4 leaves the radio buttons as they are. The
                            ' same holds for the send mode and the text select mode below.
                            Select Case IntOptionPmode
                                Case 1 '符号確認
                                    frmMain.RadioButtonHugoulkakunin.Checked = True
                                Case 2 '一文字受信
                                    frmMain.RadioButton1Mojijushin.Checked = True
                                Case 3 '聞き流し
                                    frmMain.RadioButtonKikinagashi.Checked = True
                                Case 4 '模擬試験モード
                                    frmMain.RadioButtonMogishiken.Checked = True
                            End Select
                        Case 3 'i押下時に答え表示
                            BlOptionIKey = CBool(StrOptionBuffer2(IntElement))
                        Case 4 '一文字受信の制限
                            IntOptionLimit = CInt(StrOptionBuffer2(IntElement))
                            ' NumericUpDown, TrackBar and ComboBox values outside the control's
                            ' range throw. The saved values must lie within the ranges set on
                            ' those controls.
                            frmMain.NumericUpDown1MojijushinLimit.Value = IntOptionLimit
                        Case 5 'リスト表示
                            BlOptionList = CBool(StrOptionBuffer2(IntElement))
                        Case 6 '模擬試験メニュー
                            IntOptionExamMode = CInt(StrOptionBuffer2(IntElement))
                            frmMain.ComboBoxMogishikenMenu.SelectedIndex = IntOptionExamMode
                        Case 7 '送信方式
                            IntOptionTxMode = CInt(StrOptionBuffer2(IntElement))
                            Select Case IntOptionTxMode
                                Case 1 'A1A
                                    frmMain.RadioButtonA1A.Checked = True
                                Case 2 'F2A
                                    frmMain.RadioButtonF2A.Checked = True
                                Case 3 'VOIP
                                    frmMain.RadioButtonVoip.Checked = True
                            End Select
                        Case 8 'トーン周波数
                            IntOptionTone = CInt(StrOptionBuffer2(IntElement))
                            frmMain.NumericUpDownToneFreq.Value = IntOptionTone
                        Case 9 '速度
                            IntOptionSpeed = CInt(StrOptionBuffer2(IntElement))
                            frmMain.NumericUpDownSpeed.Value = IntOptionSpeed
                            ' IntDot is derived from the loaded speed so the dot length matches
                            ' it.
                            IntDot = CInt(ConvCwSpeedToDotLength(IntOptionSpeed))
                        Case 10 '模擬試験の受信時間
                            IntOptionExamTime = CInt(StrOptionBuffer2(IntElement))
                            frmMain.NumericUpDownMogishikenJushin.Value = IntOptionExamTime
                        Case 11 '再生品質
                            IntOptionQuality = CInt(StrOptionBuffer2(IntElement))
                            DialogOption.TrackBarSoundQuality.Value = IntOptionQuality
                        Case 12 '音量
                            IntOptionVolume = CInt(StrOptionBuffer2(IntElement))
                            DialogOption.TrackBarSoundVolume.Value = IntOptionVolume
                        Case 13 '範囲下限
                            IntOptionLower = CInt(StrOptionBuffer2(IntElement))
                            DialogOption.NumericUpDownLowerBound.Value = IntOptionLower
                        Case 14 '範囲上限
                            IntOptionUpper = CInt(StrOptionBuffer2(IntElement))
                            DialogOption.NumericUpDownUpperBound.Value = IntOptionUpper
                        Case 15 '反復回数
                            IntOptionRepeat = CInt(StrOptionBuffer2(IntElement))
                            DialogOption.NumericUpDownCwPlayTimes.Value = IntOptionRepeat
                        Case 16 '間隔
                            IntOptionSpace = CInt(StrOptionBuffer2(IntElement))
                            DialogOption.NumericUpDownCwSpace.Value = IntOptionSpace
                        Case 17 'A1AのCOMポート
                            StrOptionA1aPort = StrOptionBuffer2(IntElement)
                            DialogOption.ComboBoxA1aCom.Text = StrOptionA1aPort
                        Case 18 'F2AのCOMポート
                            StrOptionF2aPort = StrOptionBuffer2(IntElement)
                            DialogOption.ComboBoxF2aCom.Text = StrOptionF2aPort
                        Case 19 'ミニサイズウィンドウ
                            BlOptionMiniSizeWindow = CBool(StrOptionBuffer2(IntElement))
                            frmMain.ミニサイズウィンドウWToolStripMenuItem.Checked = BlOptionMiniSizeWindow
                        Case 20 '英文選択モード
                            IntOptionEnglishTextSelectMode = CInt(StrOptionBuffer2(IntElement))
                            Select Case IntOptionEnglishTextSelectMode
                                Case 1 'ランダム
                                    DialogOption.RadioButtonRandomText.Checked = True
                                Case 2 '自己選択
                                    DialogOption.RadioButtonSelfSelect.Checked = True
                            End Select
                        Case 21 'スタート・エンド符号の自動付加
                            BlOptionAutoAddStartEndCode = CBool(StrOptionBuffer2(IntElement))
                            DialogOptionMogishiken.CheckBoxAutoAddStartEndCode.Checked = BlOptionAutoAddStartEndCode
                        Case Else '各オプションの有効！
                            BlOptionEnglish(IntElement - 21) = CBool(StrOptionBuffer2(IntElement))
                            If BlOptionEnglish(IntElement - 21) = True Then
                                ' An enabled item stores its own index and a disabled one stores
                                ' 0.
                                IntNumberUserChoseLetter(IntElement - 21) = IntElement - 21
                                ' The count is only incremented here and never reset in this
                                ' method, so it adds up enabled items over every call.
                                IntCountUserChoseLetters += 1
                            ElseIf BlOptionEnglish(IntElement - 21) = False Then
                                IntNumberUserChoseLetter(IntElement - 21) = 0
                            End If
                    End Select
                    IntElement += 1 '==項目数を設定。
                    If IntElement = 70 Then Exit For '==項目数を設定。
                Next StrOptionData

                frmMain.CheckBoxHugoukakuninKeyOn.Checked = BlOptionIKey
                frmMain.PlButtonOnOff(StrOptionRange)
                frmMain.CheckBoxShowAnswer.Checked = BlOptionList
                ' The timer is only switched on here, never off.
                If StrOptionRange = "ENGLISH_USER_SELECTED" Then
                    frmMain.TimerUserChoseLetters.Enabled = True
                End If

            Case 2 '疑似英文
                Try
                    StrOptionBuffer = System.IO.File.ReadAllLines(System.Windows.Forms.Application.StartupPath & StrSaveGijiEibunOptionsPath)
                Catch IOEx As System.IO.FileNotFoundException
                    My.Computer.FileSystem.WriteAllText(System.Windows.Forms.Application.StartupPath & StrSaveGijiEibunOptionsPath, "", False)
                End Try

                IntElement = 0
                IntSampCounter = 0
                IntSampCounter1 = 1
                ReDim StrOptionBuffer2(IntElement)
                ' ReDim Preserve down to one element keeps slot 0 and drops slots left from an
                ' earlier load.
                ReDim Preserve StrOptionGijiEibunLoadName(IntSampCounter)
                ReDim Preserve StrOptionGijiEibunLoadPath(IntSampCounter)
                ReDim Preserve BlOptionGijiEibunLoadChecked(IntSampCounter)

                Try
                    ' A missing file leaves StrOptionBuffer unset, so UBound throws and this exits
                    ' with only slot 0 allocated. An empty file gives -1 here and the loop does
                    ' not run.
                    IntSamp = UBound(StrOptionBuffer)
                Catch
                    Exit Select
                End Try

                For IntElement = 0 To IntSamp
                    ' The number in the key must match the running entry number. Entries must
                    ' therefore appear as FNAME, FPATH, CHECKED in that order, numbered 1, 2, 3
                    ' without gaps. A line that does not match is skipped without error.
                    If StrOptionBuffer(IntElement) Like "FNAME" & IntSampCounter1 & "=*" Then
                        IntSampCounter2 = InStr(StrOptionBuffer(IntElement), "=", CompareMethod.Text)
                        StrOptionGijiEibunLoadName(IntSampCounter) = Mid(StrOptionBuffer(IntElement), IntSampCounter2 + 1)
                        DialogOption.CheckedListBoxGijiEibun.Items.Add(StrOptionGijiEibunLoadName(IntSampCounter))
                    ElseIf StrOptionBuffer(IntElement) Like "FPATH" & IntSampCounter1 & "=*" Then
                        IntSampCounter2 = InStr(StrOptionBuffer(IntElement), "=", CompareMethod.Text)
                        StrOptionGijiEibunLoadPath(IntSampCounter) = Mid(StrOptionBuffer(IntElement), IntSampCounter2 + 1)
                    ElseIf StrOptionBuffer(IntElement) Like "CHECKED" & IntSampCounter1 & "=*" Then
                        IntSampCounter2 = InStr(StrOptionBuffer(IntElement), "=", CompareMethod.Text)
                        BlOptionGijiEibunLoadChecked(IntSampCounter) = CBool(Mid(StrOptionBuffer(IntElement), IntSampCounter2 + 1))
                        If BlOptionGijiEibunLoadChecked(IntSampCounter) = True Then
                            ' The list position is taken to equal the slot index. That holds only
                            ' if the list started empty and every earlier entry was added, since
                            ' items are appended and the list is not cleared here.
                            DialogOption.CheckedListBoxGijiEibun.SetItemChecked(IntSampCounter, True)
                        End If

                        ' An entry with an empty name or path is taken out again after its check
                        ' state was applied. The slot counter steps back so the next entry reuses
                        ' the slot, while the file number keeps counting.
                        If StrOptionBuffer(IntElement - 2) Like "FNAME" & IntSampCounter1 & "=" Or StrOptionBuffer(IntElement - 1) Like "FPATH" & IntSampCounter1 & "=" Then
                            DialogOption.CheckedListBoxGijiEibun.Items.Remove(StrOptionGijiEibunLoadName(IntSampCounter))
                            StrOptionGijiEibunLoadName(IntSampCounter) = Nothing
                            StrOptionGijiEibunLoadPath(IntSampCounter) = Nothing
                            BlOptionGijiEibunLoadChecked(IntSampCounter) = False
                            IntSampCounter -= 1
                        End If
                    End If

                    If (IntElement + 1) Mod 3 = 0 And IntElement <> IntSamp Then '==項目数を設定。
                        IntSampCounter += 1
                        IntSampCounter1 += 1
                        ReDim StrOptionBuffer2(IntSampCounter)
                        ReDim Preserve StrOptionGijiEibunLoadName(IntSampCounter)
                        ReDim Preserve StrOptionGijiEibunLoadPath(IntSampCounter)
                        ReDim Preserve BlOptionGijiEibunLoadChecked(IntSampCounter)
                    End If
                Next

            ' Same three-line format as the section above, with keys TEFNAME, TEFPATH and CHECKED
            ' and the list in DialogOptionMogishiken.
            Case 3 '模擬試験モードの英文
                Try
                    StrOptionBuffer = System.IO.File.ReadAllLines(System.Windows.Forms.Application.StartupPath & StrSaveMogishikenEnglishTextModeOptionsPath)
                Catch IOEx As System.IO.FileNotFoundException
                    My.Computer.FileSystem.WriteAllText(System.Windows.Forms.Application.StartupPath & StrSaveMogishikenEnglishTextModeOptionsPath, "", False)
                End Try

                IntElement = 0
                IntSampCounter = 0
                IntSampCounter1 = 1
                ReDim StrOptionBuffer2(IntElement)
                ReDim Preserve StrOptionMogishikenEnglishTextModeLoadName(IntSampCounter)
                ReDim Preserve StrOptionMogishikenEnglishTextModeLoadPath(IntSampCounter)
                ReDim Preserve BlOptionMogishikenEnglishTextModeLoadChecked(IntSampCounter)

                Try
                    IntSamp = UBound(StrOptionBuffer)
                Catch
                    Exit Select
                End Try

                For IntElement = 0 To IntSamp
                    If StrOptionBuffer(IntElement) Like "TEFNAME" & IntSampCounter1 & "=*" Then
                        IntSampCounter2 = InStr(StrOptionBuffer(IntElement), "=", CompareMethod.Text)
                        StrOptionMogishikenEnglishTextModeLoadName(IntSampCounter) = Mid(StrOptionBuffer(IntElement), IntSampCounter2 + 1)
                        DialogOptionMogishiken.CheckedListBoxText.Items.Add(StrOptionMogishikenEnglishTextModeLoadName(IntSampCounter))
                    ElseIf StrOptionBuffer(IntElement) Like "TEFPATH" & IntSampCounter1 & "=*" Then
                        IntSampCounter2 = InStr(StrOptionBuffer(IntElement), "=", CompareMethod.Text)
                        StrOptionMogishikenEnglishTextModeLoadPath(IntSampCounter) = Mid(StrOptionBuffer(IntElement), IntSampCounter2 + 1)
                    ElseIf StrOptionBuffer(IntElement) Like "CHECKED" & IntSampCounter1 & "=*" Then
                        IntSampCounter2 = InStr(StrOptionBuffer(IntElement), "=", CompareMethod.Text)
                        BlOptionMogishikenEnglishTextModeLoadChecked(IntSampCounter) = CBool(Mid(StrOptionBuffer(IntElement), IntSampCounter2 + 1))
                        If BlOptionMogishikenEnglishTextModeLoadChecked(IntSampCounter) = True Then
                            DialogOptionMogishiken.CheckedListBoxText.SetItemChecked(IntSampCounter, True)
                        End If

                        If StrOptionBuffer(IntElement - 2) Like "TEFNAME" & IntSampCounter1 & "=" Or StrOptionBuffer(IntElement - 1) Like "TEFPATH" & IntSampCounter1 & "=" Then
                            DialogOptionMogishiken.CheckedListBoxText.Items.Remove(StrOptionMogishikenEnglishTextModeLoadName(IntSampCounter))
                            StrOptionMogishikenEnglishTextModeLoadName(IntSampCounter) = Nothing
                            StrOptionMogishikenEnglishTextModeLoadPath(IntSampCounter) = Nothing
                            BlOptionMogishikenEnglishTextModeLoadChecked(IntSampCounter) = False
                            IntSampCounter -= 1
                        End If
                    End If

                    If (IntElement + 1) Mod 3 = 0 And IntElement <> IntSamp Then '==項目数を設定。
                        IntSampCounter += 1
                        IntSampCounter1 += 1
                        ReDim StrOptionBuffer2(IntSampCounter)
                        ReDim Preserve StrOptionMogishikenEnglishTextModeLoadName(IntSampCounter)
                        ReDim Preserve StrOptionMogishikenEnglishTextModeLoadPath(IntSampCounter)
                        ReDim Preserve BlOptionMogishikenEnglishTextModeLoadChecked(IntSampCounter)
                    End If
                Next

        End Select
    End Sub

End Module
