Partial Module Module_Ton2Dokushu

    '----------------------------------------------------------------------------------------------
    '----------------------------------------------------------------------------------------------

    ''' <summary>
    ''' Builds the same kinds of practice text as PlMakeMogishiken, records it through
    ''' PlMakeWaveFileTotalSound to strPath, then writes a Shift-JIS transcript with 70 characters
    ''' per line. strPath must end in a three-letter extension, which is swapped for txt.
    ''' </summary>
    Public Function PlMakeWaveMogishiken(ByVal strPath As String, ByVal intSpeed As Integer, ByVal intToneFreq As Integer, ByVal intMode As Integer, ByVal intReceiveTime As Integer, ByVal strWordsRange As String) As String
        '連続モード用トーン音ファイルを作る。（mogishiken）

        Dim IntWait As Integer
        Dim i2 As Integer
        Dim StrTemp As String

        Dim StrWork As String

        Dim IntRandomCount2 As Integer 'ランダムな数
        Dim IntRandomCount As Integer 'ランダムな数
        Dim n As Integer

        Dim IntNumberTemp As Integer

        Dim IntTextAddCount As Integer
        Dim i3 As Integer
        Dim IntCharCount As Integer '改行までの文字数
        Dim StrTempAdd As String

        ' Character budget for the run, e.g. speed 25 and receive time 3 give 75. Spaces also use
        ' up part of this budget.
        IntWait = intSpeed * intReceiveTime
        '===========================================================================================
        '英語の場合
        '===========================================================================================

        If BlOptionSelectedEnglishCw = True Then
            '連続モード用トーン音ファイルを作成する場合

            If (intMode = 0) Xor (intMode = 1) Xor (intMode = 2) Xor ((intMode = 3) And (BlAutoStartEndAdd = True)) Then
                ' The four tests cannot be true together, so Xor acts as Or here. Modes 0 to 2
                ' always get the start code; mode 3 gets it only when BlAutoStartEndAdd is set.
                StrTempAdd = "HR HR = "
            End If

            Select Case intMode

                Case 0 'if 終了条件が（時間終了）なら
                    ' Budget 75 gives 60 characters in 12 groups of five. The budget drops 74, 73,
                    ' 71 ... 59 and the loop ends at n = 60.
                    Do
                        StrTemp = StrTemp + frmMain.PlRandomCW(strWordsRange, intSpeed, intToneFreq)
                        n = n + 1
                        ' The budget is compared only at a group boundary or on an exact hit, so a
                        ' run normally ends on a whole group of five.
                        If n = IntWait Or n Mod 5 = 0 Or Module_Ton2Dokushu.FlagStopButton_On = True Then
                            If Module_Ton2Dokushu.FlagStopButton_On = True Then
                                Exit Function
                            End If
                            If n Mod 5 = 0 Then
                                StrTemp = StrTemp + " "
                                ' Each group space uses one unit of the budget, and every third
                                ' group uses one more.
                                IntWait -= 1
                                i2 += 1
                                If i2 = 3 Then
                                    IntWait -= 1
                                    i2 = 0
                                End If
                            End If
                            If n >= IntWait Then
                                Exit Do
                            End If
                        End If
                    Loop
                    If n Mod 5 <> 0 Then
                        StrTemp = StrTemp + " "
                    End If
                    StrTemp = Trim(StrTemp)
                    ' The end code is added after Trim, so exactly one space comes before it.
                    StrTempAdd = StrTempAdd + StrTemp + " +"
                    ' The recording is made first, while strPath still has its original extension.
                    Call PlMakeWaveFileTotalSound(strPath, StrTempAdd, IntDot, intToneFreq, Module_Ton2Dokushu.LngSampling, False)

                    IntNumberTemp = Len(strPath)
                    ' For example, "exam.wav" becomes "exam." and then "exam.txt" when the txt
                    ' extension is added below.
                    strPath = Left(strPath, IntNumberTemp - 3)
                    IntNumberTemp = Len(StrTempAdd)

                    ' A newline goes in after every 70th character. The last line may be shorter,
                    ' and a length that is an exact multiple of 70 ends with a newline.
                    For IntTextAddCount = 1 To IntNumberTemp
                        StrWork = StrWork + Mid(StrTempAdd, IntTextAddCount, 1)
                        IntCharCount = IntCharCount + 1
                        If IntCharCount Mod 70 = 0 Then
                            StrWork = StrWork + Environment.NewLine
                            IntCharCount = 0
                        End If
                    Next IntTextAddCount
                    ' This is read only after the recording call has returned, so it can stop only
                    ' the transcript.
                    If Module_Ton2Dokushu.BlAbortMakeWaveFiles = True Then Exit Function
                    ' Shift-JIS is used so that the half-width kana markers of the Japanese mode
                    ' can be stored in the same way.
                    System.IO.File.WriteAllText(strPath & "txt", StrWork, System.Text.Encoding.GetEncoding("Shift-jis"))

                Case 1 'elseif 終了条件が（文字数）なら

                    Do
                        Randomize() 'ランダムシードをいったんリセットする
                        ' The seed is taken from the timer and then replaced by a drawn value from
                        ' 1 to 1000.
                        IntRandomCount2 = CInt(Int(1000 * Rnd() + 1))
                        Randomize(IntRandomCount2)  'ランダムシードをもう一度セットする
                        ' Gives a length from Lower to Upper inclusive, e.g. Lower 3 and Upper 5
                        ' give 3, 4 or 5.
                        IntRandomCount = CInt(Int((IntOptionUpper - IntOptionLower + 1) * Rnd() + IntOptionLower))
                        ' This loop also stops when the budget is reached, so the last group may
                        ' be shorter than the drawn length.
                        Do
                            StrTemp = StrTemp + frmMain.PlRandomCW(strWordsRange, intSpeed, intToneFreq)
                            i2 = i2 + 1
                            n = n + 1
                        Loop Until i2 = IntRandomCount Or n >= IntWait Or Module_Ton2Dokushu.FlagStopButton_On = True
                        If Module_Ton2Dokushu.FlagStopButton_On = True Then
                            Exit Function
                        End If
                        ' Only a completed group gets a space. The space counts as one character,
                        ' and every third group counts one more.
                        If i2 = IntRandomCount Then
                            StrTemp = StrTemp + " "
                            n = n + 1
                            i2 = 0
                            i3 = i3 + 1
                            If i3 = 3 Then
                                n = n + 1
                                i3 = 0
                            End If
                        End If
                    Loop Until n >= IntWait
                    StrTemp = Trim(StrTemp)
                    StrTempAdd = StrTempAdd + StrTemp + " +"
                    Call PlMakeWaveFileTotalSound(strPath, StrTempAdd, IntDot, intToneFreq, Module_Ton2Dokushu.LngSampling, False)

                    IntNumberTemp = Len(strPath)
                    strPath = Left(strPath, IntNumberTemp - 3)
                    IntNumberTemp = Len(StrTempAdd)

                    For IntTextAddCount = 1 To IntNumberTemp
                        StrWork = StrWork + Mid(StrTempAdd, IntTextAddCount, 1)
                        IntCharCount = IntCharCount + 1
                        If IntCharCount Mod 70 = 0 Then
                            StrWork = StrWork + Environment.NewLine
                            IntCharCount = 0
                        End If
                    Next IntTextAddCount
                    If Module_Ton2Dokushu.BlAbortMakeWaveFiles = True Then Exit Function
                    System.IO.File.WriteAllText(strPath & "txt", StrWork, System.Text.Encoding.GetEncoding("Shift-jis"))

                Case 2 'elseif 終了条件が（ワード数）なら

                    Do
                        Randomize() 'ランダムシードをいったんリセットする
                        IntRandomCount2 = CInt(Int(1000 * Rnd() + 1))
                        Randomize(IntRandomCount2)  'ランダムシードをもう一度セットする
                        ' The index runs from 0 to IntMaxInputLines - 1. With a count of 0, index
                        ' 0 is always used.
                        IntRandomCount = CInt(Int(Module_Ton2Dokushu.IntMaxInputLines * Rnd() + 0))
                        StrTemp = StrTemp & Module_Ton2Dokushu.StrExamWord(IntRandomCount)
                        i3 = i3 + 1
                        If i3 = 3 Then
                            ' Every third word takes one unit from the budget, which stands in for
                            ' the spaces.
                            IntWait = IntWait - 1
                            i3 = 0
                        End If
                        StrTemp = StrTemp & " "
                        ' Only the letters of a word are counted, and words are added whole, so
                        ' the total can go past the budget. For example, with budget 20 and
                        ' 8-letter words, three words give n = 24 against a budget of 19.
                        n = n + Len(Module_Ton2Dokushu.StrExamWord(IntRandomCount))
                    Loop Until n >= IntWait Or Module_Ton2Dokushu.FlagStopButton_On = True
                    If Module_Ton2Dokushu.FlagStopButton_On = True Then
                        Exit Function
                    End If
                    StrTemp = Trim(StrTemp)
                    StrTempAdd = StrTempAdd + StrTemp + " +"
                    Call PlMakeWaveFileTotalSound(strPath, StrTempAdd, IntDot, intToneFreq, Module_Ton2Dokushu.LngSampling, False)

                    IntNumberTemp = Len(strPath)
                    strPath = Left(strPath, IntNumberTemp - 3)
                    IntNumberTemp = Len(StrTempAdd)

                    For IntTextAddCount = 1 To IntNumberTemp
                        StrWork = StrWork + Mid(StrTempAdd, IntTextAddCount, 1)
                        IntCharCount = IntCharCount + 1
                        If IntCharCount Mod 70 = 0 Then
                            StrWork = StrWork + Environment.NewLine
                            IntCharCount = 0
                        End If
                    Next IntTextAddCount
                    If Module_Ton2Dokushu.BlAbortMakeWaveFiles = True Then Exit Function
                    System.IO.File.WriteAllText(strPath & "txt", StrWork, System.Text.Encoding.GetEncoding("Shift-jis"))

                Case 3 'elseif 終了条件が（テキストファイル終了）なら

                    ' Only selection modes 1 and 2 produce output here. Any other value leaves
                    ' this case doing nothing.
                    If (IntOptionEnglishTextSelectMode = 1 Or IntOptionEnglishTextSelectMode = 2) Then
                        '自動ピックアップ（連続）もしくはフォルダー内ランダムピックアップならループ

                        Dim IntTextMaxAdd, IntTextAdd As Integer
                        ' The array must be assigned before text-file mode runs.
                        IntTextMaxAdd = UBound(StrExamSelectedTextFile, 1)
                        For IntTextAdd = 0 To IntTextMaxAdd
                            StrTemp = StrTemp & StrExamSelectedTextFile(IntTextAdd)
                        Next
                        If Module_Ton2Dokushu.FlagStopButton_On = True Then
                            Exit Function
                        End If
                        ' Text mode records the joined file text exactly as stored. No end code is
                        ' added at this point.
                        StrTempAdd = StrTemp
                        Call PlMakeWaveFileTotalSound(strPath, StrTempAdd, IntDot, intToneFreq, Module_Ton2Dokushu.LngSampling, False)

                        IntNumberTemp = Len(strPath)
                        strPath = Left(strPath, IntNumberTemp - 3)
                        IntNumberTemp = Len(StrTempAdd)

                        ' The 70-character count does not reset at line breaks that are already in
                        ' the file text.
                        For IntTextAdd = 1 To IntNumberTemp
                            StrWork = StrWork + Mid(StrTempAdd, IntTextAdd, 1)
                            IntCharCount = IntCharCount + 1
                            If IntCharCount Mod 70 = 0 Then
                                StrWork = StrWork + Environment.NewLine
                                IntCharCount = 0
                            End If
                        Next

                        ' The abort flag has the same effect as in the other modes, tested the
                        ' other way round: it skips only the transcript.
                        If Module_Ton2Dokushu.BlAbortMakeWaveFiles = False Then
                            System.IO.File.WriteAllText(strPath & "txt", StrWork, System.Text.Encoding.GetEncoding("Shift-jis"))
                        End If

                    End If

            End Select

        End If
        '===========================================================================================
        '和文の場合
        '===========================================================================================

        If Module_Ton2Dokushu.BlOptionSelectedEnglishCw = False Then
            '連続モード用トーン音ファイルを作成する場合

            If (intMode = 0) Xor (intMode = 1) Xor (intMode = 2) Xor ((intMode = 3) And (BlAutoStartEndAddWabun = True)) Then
                ' Japanese start code. The bracketed kana are passed to the sound builder exactly
                ' as written.
                StrTempAdd = "HR HR [ﾎﾚ] "
            End If

            Select Case intMode

                ' This follows the English time mode step for step. Only the markers differ.
                Case 0 'if 終了条件が（時間終了）なら
                    Do
                        StrTemp = StrTemp + frmMain.PlRandomCW(strWordsRange, intSpeed, intToneFreq)
                        n = n + 1
                        If n = IntWait Or n Mod 5 = 0 Or Module_Ton2Dokushu.FlagStopButton_On = True Then
                            If Module_Ton2Dokushu.FlagStopButton_On = True Then
                                Exit Function
                            End If
                            If n Mod 5 = 0 Then
                                StrTemp = StrTemp + " "
                                IntWait -= 1
                                i2 += 1
                                If i2 = 3 Then
                                    IntWait -= 1
                                    i2 = 0
                                End If
                            End If
                            If n >= IntWait Then
                                Exit Do
                            End If
                        End If
                    Loop
                    If n Mod 5 <> 0 Then
                        StrTemp = StrTemp + " "
                    End If
                    StrTemp = Trim(StrTemp)
                    ' Japanese end code, with one space before it after the Trim.
                    StrTempAdd = StrTempAdd + StrTemp + " [ﾗﾀ]"

                    Call PlMakeWaveFileTotalSound(strPath, StrTempAdd, IntDot, intToneFreq, Module_Ton2Dokushu.LngSampling, False)

                    IntNumberTemp = Len(strPath)
                    strPath = Left(strPath, IntNumberTemp - 3)
                    IntNumberTemp = Len(StrTempAdd)

                    For IntTextAddCount = 1 To IntNumberTemp
                        StrWork = StrWork + Mid(StrTempAdd, IntTextAddCount, 1)
                        IntCharCount = IntCharCount + 1
                        If IntCharCount Mod 70 = 0 Then
                            StrWork = StrWork + Environment.NewLine
                            IntCharCount = 0
                        End If
                    Next IntTextAddCount
                    If Module_Ton2Dokushu.BlAbortMakeWaveFiles = True Then Exit Function
                    System.IO.File.WriteAllText(strPath & "txt", StrWork, System.Text.Encoding.GetEncoding("Shift-jis"))

                Case 1 'elseif 終了条件が（文字数）なら

                    Do
                        Randomize() 'ランダムシードをいったんリセットする
                        IntRandomCount2 = CInt(Int(1000 * Rnd() + 1))
                        Randomize(IntRandomCount2)  'ランダムシードをもう一度セットする
                        ' Uses the Japanese range IntJpOptionLower to IntJpOptionUpper, both
                        ' inclusive.
                        IntRandomCount = CInt(Int((IntJpOptionUpper - IntJpOptionLower + 1) * Rnd() + IntJpOptionLower))

                        Do
                            StrTemp = StrTemp + frmMain.PlRandomCW(strWordsRange, intSpeed, intToneFreq)
                            i2 = i2 + 1
                            n = n + 1
                        Loop Until i2 = IntRandomCount Or n >= IntWait Or Module_Ton2Dokushu.FlagStopButton_On = True
                        If Module_Ton2Dokushu.FlagStopButton_On = True Then
                            Exit Function
                        End If
                        If i2 = IntRandomCount Then
                            StrTemp = StrTemp + " "
                            n = n + 1
                            i2 = 0
                            i3 = i3 + 1
                            If i3 = 3 Then
                                n = n + 1
                                i3 = 0
                            End If
                        End If
                    Loop Until n >= IntWait
                    StrTemp = Trim(StrTemp)
                    StrTempAdd = StrTempAdd + StrTemp + " [ﾗﾀ]"

                    Call PlMakeWaveFileTotalSound(strPath, StrTempAdd, IntDot, intToneFreq, Module_Ton2Dokushu.LngSampling, False)

                    IntNumberTemp = Len(strPath)
                    strPath = Left(strPath, IntNumberTemp - 3)
                    IntNumberTemp = Len(StrTempAdd)

                    For IntTextAddCount = 1 To IntNumberTemp
                        StrWork = StrWork + Mid(StrTempAdd, IntTextAddCount, 1)
                        IntCharCount = IntCharCount + 1
                        If IntCharCount Mod 70 = 0 Then
                            StrWork = StrWork + Environment.NewLine
                            IntCharCount = 0
                        End If
                    Next IntTextAddCount

                    If Module_Ton2Dokushu.BlAbortMakeWaveFiles = True Then Exit Function
                    System.IO.File.WriteAllText(strPath & "txt", StrWork, System.Text.Encoding.GetEncoding("Shift-jis"))

                Case 2 'elseif 終了条件が（ワード数）なら

                    Do
                        Randomize() 'ランダムシードをいったんリセットする
                        IntRandomCount2 = CInt(Int(1000 * Rnd() + 1))
                        Randomize(IntRandomCount2)  'ランダムシードをもう一度セットする
                        ' The index runs from 0 to IntMaxInputLinesWabun - 1.
                        IntRandomCount = CInt(Int(Module_Ton2Dokushu.IntMaxInputLinesWabun * Rnd() + 0))
                        StrTemp = StrTemp & Module_Ton2Dokushu.StrExamWordWabun(IntRandomCount)
                        i3 = i3 + 1
                        If i3 = 3 Then
                            IntWait = IntWait - 1
                            i3 = 0
                        End If
                        StrTemp = StrTemp & " "
                        n = n + Len(Module_Ton2Dokushu.StrExamWordWabun(IntRandomCount))
                    Loop Until n >= IntWait Or Module_Ton2Dokushu.FlagStopButton_On = True
                    If Module_Ton2Dokushu.FlagStopButton_On = True Then
                        Exit Function
                    End If
                    StrTemp = Trim(StrTemp)
                    StrTempAdd = StrTempAdd + StrTemp + " [ﾗﾀ]"

                    Call PlMakeWaveFileTotalSound(strPath, StrTempAdd, IntDot, intToneFreq, Module_Ton2Dokushu.LngSampling, False)

                    IntNumberTemp = Len(strPath)
                    strPath = Left(strPath, IntNumberTemp - 3)
                    IntNumberTemp = Len(StrTempAdd)

                    For IntTextAddCount = 1 To IntNumberTemp
                        StrWork = StrWork + Mid(StrTempAdd, IntTextAddCount, 1)
                        IntCharCount = IntCharCount + 1
                        If IntCharCount Mod 70 = 0 Then
                            StrWork = StrWork + Environment.NewLine
                            IntCharCount = 0
                        End If
                    Next IntTextAddCount
                    If Module_Ton2Dokushu.BlAbortMakeWaveFiles = True Then Exit Function
                    System.IO.File.WriteAllText(strPath & "txt", StrWork, System.Text.Encoding.GetEncoding("Shift-jis"))

                Case 3 'elseif 終了条件が（テキストファイル終了）なら

                    ' Same selection rule as the English text mode. Modes other than 1 and 2 write
                    ' nothing.
                    If (IntOptionJapaneseTextSelectMode = 1 Or IntOptionJapaneseTextSelectMode = 2) Then
                        '自動ピックアップ（連続）もしくはフォルダー内ランダムピックアップならループ
                        Dim IntTextMaxAdd, IntTextAdd As Integer

                        ' The Japanese text array must be assigned before this mode runs.
                        IntTextMaxAdd = UBound(StrExamSelectedJapaneseTextFile, 1)
                        For IntTextAdd = 0 To IntTextMaxAdd
                            StrTemp = StrTemp & StrExamSelectedJapaneseTextFile(IntTextAdd)
                        Next
                        If Module_Ton2Dokushu.FlagStopButton_On = True Then
                            Exit Function
                        End If

                        StrTempAdd = StrTemp
                        Call PlMakeWaveFileTotalSound(strPath, StrTempAdd, IntDot, intToneFreq, Module_Ton2Dokushu.LngSampling, False)

                        IntNumberTemp = Len(strPath)
                        strPath = Left(strPath, IntNumberTemp - 3)
                        IntNumberTemp = Len(StrTempAdd)

                        For IntTextAdd = 1 To IntNumberTemp
                            StrWork = StrWork + Mid(StrTempAdd, IntTextAdd, 1)
                            IntCharCount = IntCharCount + 1
                            If IntCharCount Mod 70 = 0 Then
                                StrWork = StrWork + Environment.NewLine
                                IntCharCount = 0
                            End If
                        Next

                        If Module_Ton2Dokushu.BlAbortMakeWaveFiles = False Then
                            System.IO.File.WriteAllText(strPath & "txt", StrWork, System.Text.Encoding.GetEncoding("Shift-jis"))
                        End If

                    End If

            End Select
        End If
    End Function

    ''' <summary>
    ''' Returns the practice text only and makes no recording. If the stop flag ends the run,
    ''' nothing is assigned and the result is Nothing.
    ''' </summary>
    Public Function PlMakeMogishiken(ByVal intSpeed As Integer, ByVal intToneFreq As Integer, ByVal intMode As Integer, ByVal intReceiveTime As Integer, ByVal strWordsRange As String) As String

        Dim IntWait As Integer
        Dim i2 As Integer
        Dim i3 As Integer
        Dim s, t, z As String
        Dim IntRandomCount As Integer 'ランダムな数
        Dim IntRandomCount2 As Integer 'ランダムな数
        Dim n As Integer

        Dim IntTextMaxAdd, IntTextAdd As Integer
        Dim StrTextAdd As String

        ' Same character budget as the recording version: speed times receive time.
        IntWait = intSpeed * intReceiveTime
        '===========================================================================================
        '英語の場合
        '===========================================================================================
        If Module_Ton2Dokushu.BlOptionSelectedEnglishCw = True Then

            ' The Xor chain acts as Or because only one test can be true. Mode 3 adds the start
            ' code only when BlOptionAutoAddStartEndCode is set.
            If (intMode = 0) Xor (intMode = 1) Xor (intMode = 2) Xor ((intMode = 3) And (BlOptionAutoAddStartEndCode = True)) Then
                s = "HR HR = "
            End If

            Select Case intMode
                Case 0 'if 終了条件が（時間終了）なら
                    ' The group and budget rules match PlMakeWaveMogishiken, e.g. a budget of 75
                    ' gives 60 characters.
                    Do
                        t = t + frmMain.PlRandomCW(strWordsRange, intSpeed, intToneFreq)
                        n = n + 1
                        If n = IntWait Or n Mod 5 = 0 Or Module_Ton2Dokushu.FlagStopButton_On = True Then
                            If Module_Ton2Dokushu.FlagStopButton_On = True Then
                                Exit Function
                            End If
                            If n Mod 5 = 0 Then
                                t = t + " "
                                IntWait -= 1
                                i2 += 1
                                If i2 = 3 Then
                                    IntWait -= 1
                                    i2 = 0
                                End If
                            End If
                            If n >= IntWait Then
                                Exit Do
                            End If
                        End If
                    Loop
                    If n Mod 5 <> 0 Then
                        t = t + " "
                    End If
                    t = Trim(t)
                    s = s + t + " +"
                    PlMakeMogishiken = s

                Case 1 'elseif 終了条件が（文字数）なら
                    Do
                        Randomize() 'ランダムシードをいったんリセットする
                        ' This version draws the reseed value from 1 to 10000.
                        IntRandomCount2 = CInt(Int(10000 * Rnd() + 1))
                        Randomize(IntRandomCount2)  'ランダムシードをもう一度セットする
                        IntRandomCount = CInt(Int((IntOptionUpper - IntOptionLower + 1) * Rnd() + IntOptionLower))
                        Do
                            t = t + frmMain.PlRandomCW(strWordsRange, intSpeed, intToneFreq)
                            i2 = i2 + 1
                            n = n + 1
                        Loop Until i2 = IntRandomCount Or n >= IntWait Or Module_Ton2Dokushu.FlagStopButton_On = True
                        If Module_Ton2Dokushu.FlagStopButton_On = True Then
                            Exit Function
                        End If
                        If i2 = IntRandomCount Then
                            t = t + " "
                            n = n + 1
                            i2 = 0
                            i3 = i3 + 1
                            If i3 = 3 Then
                                n = n + 1
                                i3 = 0
                            End If
                        End If
                    Loop Until n >= IntWait
                    t = Trim(t)
                    s = s + t + " +"
                    PlMakeMogishiken = s

                Case 2 'elseif 終了条件が（ワード数）なら
                    Do
                        Randomize() 'ランダムシードをいったんリセットする
                        IntRandomCount2 = CInt(Int(10000 * Rnd() + 1))
                        Randomize(IntRandomCount2)  'ランダムシードをもう一度セットする
                        IntRandomCount = CInt(Int(Module_Ton2Dokushu.IntMaxInputLines * Rnd() + 0))
                        t = t & Module_Ton2Dokushu.StrExamWord(IntRandomCount)
                        i3 = i3 + 1
                        If i3 = 3 Then
                            IntWait = IntWait - 1
                            i3 = 0
                        End If
                        t = t & " "
                        n = n + Len(Module_Ton2Dokushu.StrExamWord(IntRandomCount))
                    Loop Until n >= IntWait Or Module_Ton2Dokushu.FlagStopButton_On = True
                    If Module_Ton2Dokushu.FlagStopButton_On = True Then
                        Exit Function
                    End If
                    t = Trim(t)
                    s = s + t + " +"
                    PlMakeMogishiken = s

                Case 3 'elseif 終了条件が（テキストファイル終了）なら

                    IntTextMaxAdd = UBound(Module_Ton2Dokushu.StrExamSelectedTextFile, 1)
                    For IntTextAdd = 0 To IntTextMaxAdd
                        StrTextAdd = StrTextAdd & Module_Ton2Dokushu.StrExamSelectedTextFile(IntTextAdd)
                    Next IntTextAdd

                    ' Inside Case 3 only the flag matters. Only the end code is added, because the
                    ' start code built into s is not used in this mode.
                    If ((intMode = 0) Xor (intMode = 1) Xor (intMode = 2) Xor ((intMode = 3) And (BlOptionAutoAddStartEndCode = True))) Then
                        StrTextAdd = StrTextAdd & " +"
                    End If
                    ' Element 0 now holds the whole joined text, while the other elements keep
                    ' their lines, so the array no longer matches the file line by line.
                    Module_Ton2Dokushu.StrExamSelectedTextFile(0) = StrTextAdd
                    PlMakeMogishiken = Module_Ton2Dokushu.StrExamSelectedTextFile(0)

            End Select

        End If
        '===========================================================================================
        '和文の場合
        '===========================================================================================

        If Module_Ton2Dokushu.BlOptionSelectedEnglishCw = False Then

            If (intMode = 0) Xor (intMode = 1) Xor (intMode = 2) Xor ((intMode = 3) And (BlOptionJpAutoAddStartEndCode = True)) Then
                ' Japanese start code, added under the same Or rule with
                ' BlOptionJpAutoAddStartEndCode.
                s = "HR HR [ﾎﾚ] "
            End If

            Select Case intMode

                Case 0 'if 終了条件が（時間終了）なら
                    Do
                        t = t + frmMain.PlRandomCW(strWordsRange, intSpeed, intToneFreq)
                        n = n + 1
                        If n = IntWait Or n Mod 5 = 0 Or Module_Ton2Dokushu.FlagStopButton_On = True Then
                            If Module_Ton2Dokushu.FlagStopButton_On = True Then
                                Exit Function
                            End If
                            If n Mod 5 = 0 Then
                                t = t + " "
                                IntWait -= 1
                                i2 += 1
                                If i2 = 3 Then
                                    IntWait -= 1
                                    i2 = 0
                                End If
                            End If
                            If n >= IntWait Then
                                Exit Do
                            End If
                        End If
                    Loop
                    If n Mod 5 <> 0 Then
                        t = t + " "
                    End If
                    t = Trim(t)
                    s = s + t + " [ﾗﾀ]"
                    PlMakeMogishiken = s

                Case 1 'elseif 終了条件が（文字数）なら

                    Do
                        Randomize() 'ランダムシードをいったんリセットする
                        IntRandomCount2 = CInt(Int(10000 * Rnd() + 1))
                        Randomize(IntRandomCount2)  'ランダムシードをもう一度セットする
                        ' Gives a length from IntJpOptionLower to IntJpOptionUpper inclusive.
                        IntRandomCount = CInt(Int((IntJpOptionUpper - IntJpOptionLower + 1) * Rnd() + IntJpOptionLower))
                        Do
                            t = t + frmMain.PlRandomCW(strWordsRange, intSpeed, intToneFreq)
                            i2 = i2 + 1
                            n = n + 1
                        Loop Until i2 = IntRandomCount Or n >= IntWait Or Module_Ton2Dokushu.FlagStopButton_On = True
                        If Module_Ton2Dokushu.FlagStopButton_On = True Then
                            Exit Function
                        End If
                        If i2 = IntRandomCount Then
                            t = t + " "
                            n = n + 1
                            i2 = 0
                            i3 = i3 + 1
                            If i3 = 3 Then
                                n = n + 1
                                i3 = 0
                            End If
                        End If
                    Loop Until n >= IntWait

                    t = Trim(t)
                    s = s + t + " [ﾗﾀ]"
                    PlMakeMogishiken = s

                Case 2 'elseif 終了条件が（ワード数）なら

                    Do
                        Randomize() 'ランダムシードをいったんリセットする
                        IntRandomCount2 = CInt(Int(10000 * Rnd() + 1))
                        Randomize(IntRandomCount2)  'ランダムシードをもう一度セットする
                        ' The index runs from 0 to IntMaxInputLinesWabun - 1.
                        IntRandomCount = CInt(Int(Module_Ton2Dokushu.IntMaxInputLinesWabun * Rnd() + 0))
                        t = t & Module_Ton2Dokushu.StrExamWordWabun(IntRandomCount)
                        i3 = i3 + 1
                        If i3 = 3 Then
                            IntWait = IntWait - 1
                            i3 = 0
                        End If
                        t = t & " "
                        n = n + Len(Module_Ton2Dokushu.StrExamWordWabun(IntRandomCount))
                    Loop Until n >= IntWait Or Module_Ton2Dokushu.FlagStopButton_On = True
                    If Module_Ton2Dokushu.FlagStopButton_On = True Then
                        Exit Function
                    End If

                    t = Trim(t)
                    s = s + t + " [ﾗﾀ]"
                    PlMakeMogishiken = s

                Case 3 'elseif 終了条件が（テキストファイル終了）なら

                    IntTextMaxAdd = UBound(Module_Ton2Dokushu.StrExamSelectedJapaneseTextFile, 1)
                    For IntTextAdd = 0 To IntTextMaxAdd
                        z = z & Module_Ton2Dokushu.StrExamSelectedJapaneseTextFile(IntTextAdd)
                    Next IntTextAdd

                    ' Only the flag matters here, and only the Japanese end code is added.
                    If ((intMode = 0) Xor (intMode = 1) Xor (intMode = 2) Xor ((intMode = 3) And (BlOptionJpAutoAddStartEndCode = True))) Then
                        z = z & " [ﾗﾀ]"
                    End If
                    ' Overwrites element 0 in the same way as the English text mode does.
                    Module_Ton2Dokushu.StrExamSelectedJapaneseTextFile(0) = z
                    PlMakeMogishiken = Module_Ton2Dokushu.StrExamSelectedJapaneseTextFile(0)

            End Select

        End If
    End Function

End Module
