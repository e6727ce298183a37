Option Strict Off
Option Explicit On
Imports System.IO


Partial Module Module_MakeToneFile


    ''' <summary>
    ''' Encodes str one character at a time into one Short sample array and adds silence after each
    ''' character. The result is written to strPath as a WAVE file, with lngSampling passed to the
    ''' header. The routine reads and changes shared module state: intArrayLength, the batch
    ''' counters and the abort flag. It sets controls on frmMain and DialogMakeWaveFileOption
    ''' directly, so it has to run on the UI thread. blWabun is read only by the Case that tests it.
    ''' </summary>
    Public Sub PlMakeWaveFileTotalSound(ByVal strPath As String, ByVal str As String, ByVal intDot As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long, ByVal blWabun As Boolean)

        ' '文字列より モールスふう　サウンド　にする。
        Make_Dot(intDot, intFrequency, lngSampling)
        Make_Dash(intDot, intFrequency, lngSampling)

        ' IntCountMakingWave counts the files made in the current batch and never goes past
        ' IntCountTotalMakeWave. With a total of 3, successive calls make it 1, 2, 3, and the
        ' check at the end of the third call reports completion and resets it to 0.
        If IntCountMakingWave < IntCountTotalMakeWave Then
            IntCountMakingWave = IntCountMakingWave + 1
        End If

        ' The "n/total" status text is shown only in the multi-file mode, e.g. "2/3ファイル作成中" for
        ' the second of three files.
        If BlMakeMogishikenMultiWaveFile Then
            frmMain.ToolStripStatusLabelMain.Visible = True
            frmMain.ToolStripStatusLabelMain.Text = CStr(IntCountMakingWave) & "/" & CStr(IntCountTotalMakeWave) & "ファイル作成中"
        End If
        Dim i, j As Integer
        ' Len counts UTF-16 characters. An empty str skips the loop entirely, so writeData
        ' receives pshtToneToMakeFile before it was ever allocated.
        Dim intLengthOfSerif As Integer = Len(str)
        Dim pintLengthOfOne As Integer
        ' ReDim Preserve copies the whole array each time it grows, so building the output takes
        ' time roughly proportional to the square of the text length.
        Dim pshtToneToMakeFile() As Short
        Dim pshtTempToneToMakeFile() As Short
        Dim chrOne As String
        For i = 1 To intLengthOfSerif
            ' DoEvents lets a cancel click set BlAbortMakeWaveFiles and lets the progress bars
            ' repaint. It also handles any other pending input while the export runs.
            System.Windows.Forms.Application.DoEvents()
            ' Cancellation is checked once per character, before that character is encoded. On
            ' abort, no file is written for this call. BlAbortMakeWaveFiles is left set, because
            ' this routine never clears it.
            If BlAbortMakeWaveFiles Then
                DialogMakeWaveFileOption.PvAbortMakeWaveFiles()
                frmMain.ToolStripProgressBarMain.Visible = False
                frmMain.ToolStripStatusLabelMain.Text = "WAVEファイルの作成を中止しました."
                DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Visible = False
                DialogMakeWaveFileOption.ToolStripStatusLabelMakeWave.Text = "WAVEファイルの作成を中止しました."
                frmMain.timerStatusLabelMain.Enabled = True
                ' intArrayLength is module-level. It must be 0 before a call's first character,
                ' because that is how the append step knows the output is empty.
                intArrayLength = 0
                ' Releases the partly built samples of the aborted file.
                Erase pshtToneToMakeFile
                Exit Sub
            End If
            ' Mid is 1-based, so i runs from 1 to the length. Some Cases advance i themselves to
            ' consume the characters that follow.
            chrOne = Mid(str, i, 1)
            ' Select Case runs only the first Case whose list holds chrOne. When a character
            ' appears in two lists, the earlier Case alone decides its code, so moving a Case can
            ' change what is heard.
            Select Case chrOne


                ' Each Case follows one pattern. It copies the first element of the code (Wav_Dot
                ' or Wav_Dash) into the buffer, then AddNData receives the remaining N-1 elements
                ' in order, so N is the total element count. A is a dot followed by Add2Data with
                ' a dash, which gives ・－. Latin letters share a Case with the kana that has the
                ' same Wabun code, here い and ぃ, and full-width and half-width forms are listed in
                ' the same Case.
                Case "A", "a", "Ａ", "ａ", "い", "ぃ", "イ", "ｲ"
                    ' pintLengthOfOne first bounds the copy of the first element. It must end each
                    ' Case equal to the buffer's UBound, because the append step after the Select
                    ' copies indices 0 to pintLengthOfOne.
                    pintLengthOfOne = UBound(Wav_Dot)
                    ' The temp buffer is reused for every character. ReDim Preserve down to the
                    ' size of one dot or dash drops whatever the previous character left past that
                    ' point, so each code starts from a single element. Element 0 is not copied
                    ' from Wav_Dot, because the copy loop starts at 1.
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j

                    Add2Data(pshtTempToneToMakeFile, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "B", "b", "Ｂ", "ｂ", "は", "ハ", "ﾊ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "C", "c", "Ｃ", "ｃ", "に", "ニ", "ﾆ" 'に
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "D", "d", "Ｄ", "ｄ", "ほ", "ホ", "ﾎ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "E", "e", "Ｅ", "ｅ", "へ", "ヘ", "ﾍ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    ' E is a single dot, so the buffer holds only the copied element.
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "F", "f", "Ｆ", "ｆ", "ち", "チ", "ﾁ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "G", "g", "Ｇ", "ｇ", "り", "リ", "ﾘ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add3Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "H", "h", "Ｈ", "ｈ", "ぬ", "ヌ", "ﾇ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "I", "i", "Ｉ", "ｉ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add2Data(pshtTempToneToMakeFile, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "J", "j", "Ｊ", "ｊ", "を", "ヲ", "ｦ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "K", "k", "Ｋ", "ｋ", "わ", "ワ", "ﾜ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "L", "l", "Ｌ", "ｌ", "か", "カ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' Small kana use the same code as their full-size form, so ょ and ョ sound like よ.
                Case "M", "m", "Ｍ", "ｍ", "よ", "ょ", "ヨ", "ョ", "ﾖ", "ｮ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add2Data(pshtTempToneToMakeFile, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "N", "n", "Ｎ", "ｎ", "た", "タ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add2Data(pshtTempToneToMakeFile, Wav_Dot) 'ー・
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "O", "o", "Ｏ", "ｏ", "れ", "レ", "ﾚ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add3Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "P", "p", "Ｐ", "ｐ", "つ", "っ", "ツ", "ッ", "ﾂ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "Q", "q", "Ｑ", "ｑ", "ね", "ネ", "ﾈ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "R", "r", "Ｒ", "ｒ", "な", "ナ", "ﾅ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add3Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "S", "s", "Ｓ", "ｓ", "ら", "ラ", "ﾗ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "T", "t", "Ｔ", "ｔ", "む", "ム", "ﾑ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    ' T is a single dash, with nothing appended.
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "U", "u", "Ｕ", "ｕ", "う", "ぅ", "ウ", "ｳ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "V", "v", "Ｖ", "ｖ", "く", "ク", "ｸ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash) '、・・・ー
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "W", "w", "Ｗ", "ｗ", "や", "ゃ", "ヤ", "ャ", "ｬ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add3Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "X", "x", "Ｘ", "ｘ", "ま", "マ", "ﾏ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "Y", "y", "Ｙ", "ｙ", "け", "ケ", "ｹ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "Z", "z", "Ｚ", "ｚ", "ふ", "フ", "ﾌ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' Kanji numerals 一 to 九 and 〇 are encoded like the digits. This Case gives a dot
                ' and four dashes.
                Case "1", "１", "一"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dash, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "2", "２", "二"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "3", "３", "三"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "4", "４", "四"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "5", "５", "五"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "6", "６", "六"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "7", "７", "七"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' A dash, then Add5Data with dash, dash, dot, dot, which gives －－－・・.
                Case "8", "８", "八"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "9", "９", "九"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "0", "０", "〇"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dash, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' The period and the Japanese comma share ・－・－・－.
                Case ".", "、", "､"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add6Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case ","
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add6Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "?", "？"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' The slash shares も's code, －・・－・.
                Case "/", "／", "も", "モ", "ﾓ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "(", "（"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case ")", "）"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "=", "＝", "め", "メ", "ﾒ" 'ー・・・ー
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' The plus sign shares ん's code, ・－・－・.
                Case "+", "＋", "ん", "ン", "ﾝ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "-", "－"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "'", "’" '・ーーーー・
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add6Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dash, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' Chr(34) is the double quotation mark. Its code is ・－・・－・.
                Case Chr(34)
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add6Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "@", "＠"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add6Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "訂"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    ' 訂 is eight dots: the copied dot plus the seven passed to Add8Data.
                    Add8Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "あ", "ア", "ｱ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "え", "エ", "ｴ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "お", "オ", "ｵ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "き", "キ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "こ", "コ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "さ", "サ" 'ー・ー・ー
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "し", "シ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "す", "ス"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "せ", "セ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "そ", "ソ" 'ーーー・
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "て", "テ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "と", "ト"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "の", "ノ", "ﾉ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "ひ", "ヒ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "み", "ミ", "ﾐ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "ゐ", "ヰ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "ゆ", "ゅ", "ユ", "ュ", "ﾕ", "ｭ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "ゑ", "ヱ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "ろ", "ロ", "ﾛ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "」", "｣"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add6Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "が", "ガ", "ｶ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dot)
                    ' A full-width voiced kana always gets the dakuten code after its base. A
                    ' half-width base gets it only when the next character is the half-width mark
                    ' ﾞ, and i = i + 1 then consumes that mark. At the end of str, Mid returns an
                    ' empty string, nothing matches, and the base is sent alone.
                    If chrOne = "ｶ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            ' The intDot * 2 silence keeps the base and the mark as two separate
                            ' characters to the ear. The mark itself is the two dots that follow.
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "ぎ", "ギ", "ｷ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dot)
                    If chrOne = "ｷ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)


                Case "ぐ", "グ", "ｸ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash)

                    If chrOne = "ｸ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "げ", "ゲ", "ｹ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dash)
                    If chrOne = "ｹ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "ご", "ゴ", "ｺ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dash)
                    If chrOne = "ｺ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "ざ", "ザ", "ｻ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dash)
                    If chrOne = "ｻ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "じ", "ジ", "ｼ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dot)
                    If chrOne = "ｼ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "ず", "ズ", "ｽ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dash)
                    If chrOne = "ｽ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "ぜ", "ゼ", "ｾ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dash, Wav_Dot)
                    If chrOne = "ｾ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "ぞ", "ゾ", "ｿ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dot)
                    If chrOne = "ｿ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "だ", "ダ", "ﾀ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add2Data(pshtTempToneToMakeFile, Wav_Dot)
                    If chrOne = "ﾀ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "ぢ", "ヂ", "ﾁ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dot)
                    If chrOne = "ﾁ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' Half-width ｯ shares this Case. ｯ followed by ﾞ becomes base plus dakuten, and ｯ
                ' alone is sent as the base code ・－－・ only.
                Case "づ", "ヅ", "ﾂ", "ｯ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dot)
                    If chrOne = "ﾂ" Or chrOne = "ｯ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "で", "デ", "ﾃ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dash)
                    If chrOne = "ﾃ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "ど", "ド", "ﾄ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dot)
                    If chrOne = "ﾄ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "ば", "バ", "ﾊ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dot)
                    If chrOne = "ﾊ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        ElseIf chrOne = "ﾟ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "び", "ビ", "ﾋ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dash)
                    If chrOne = "ﾋ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        ElseIf chrOne = "ﾟ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "ぶ", "ブ", "ﾌ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dot)
                    If chrOne = "ﾌ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        ElseIf chrOne = "ﾟ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "べ", "ベ", "ﾍ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    ' The base here is a single dot, so nothing is appended before the mark.
                    If chrOne = "ﾍ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        ElseIf chrOne = "ﾟ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "ぼ", "ボ", "ﾎ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    If chrOne = "ﾎ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        ElseIf chrOne = "ﾟ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' The full-width ぱ-row letters always carry the handakuten code, after the code of
                ' the matching は-row base and the gap.
                Case "ぱ", "パ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dot)
                    AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                    Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "ぴ", "ピ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dash)
                    AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                    Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "ぷ", "プ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dot)
                    AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                    Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' The base is one dot, followed directly by the gap and the handakuten code.
                Case "ぺ", "ペ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                    Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "ぽ", "ポ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                    Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' A space, half-width or full-width, produces only silence: one zero sample plus
                ' intDot * 2 here, then the same gap again after the Select. Words are therefore
                ' set further apart than characters.
                Case " ", "　"
                    ' ReDim without Preserve discards the previous character's samples, which
                    ' would otherwise stay in the buffer.
                    ReDim pshtTempToneToMakeFile(0)
                    AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "「", "["
                    ' Four characters are read so that whole tokens such as 「ほれ」 can be matched.
                    ' Near the end of str, Mid returns fewer characters and none of the tokens
                    ' matches.
                    chrOne = Mid(str, i, 4)
                    Select Case chrOne

                        ' Each token is sent as one continuous code, without the gap that
                        ' separates characters. 「ほれ」 becomes －・・－－－, six elements.
                        Case "「ほれ」", "「ホレ」", "[ﾎﾚ]"
                            pintLengthOfOne = UBound(Wav_Dash)
                            ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                            For j = 1 To pintLengthOfOne
                                pshtTempToneToMakeFile(j) = Wav_Dash(j)
                            Next j
                            Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dash)
                            pintLengthOfOne = UBound(pshtTempToneToMakeFile)
                            ' This skips the three remaining characters of the token. The For
                            ' loop's own step then moves past the closing bracket.
                            i = i + 3

                        ' 「らた」 is sent as one run, ・・・－・.
                        Case "「らた」", "「ラタ」", "[ﾗﾀ]"
                            pintLengthOfOne = UBound(Wav_Dot)
                            ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                            For j = 1 To pintLengthOfOne
                                pshtTempToneToMakeFile(j) = Wav_Dot(j)
                            Next j
                            Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dot)
                            pintLengthOfOne = UBound(pshtTempToneToMakeFile)
                            i = i + 3

                        ' Full-width, lower-case full-width and ASCII square-bracket forms are all
                        ' accepted. The code sent is ・・・－・－.
                        Case "「ＶＡ」", "「ｖａ」", "[VA]", "[va]"
                            pintLengthOfOne = UBound(Wav_Dot)
                            ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                            For j = 1 To pintLengthOfOne
                                pshtTempToneToMakeFile(j) = Wav_Dot(j)
                            Next j
                            Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dash)
                            pintLengthOfOne = UBound(pshtTempToneToMakeFile)
                            i = i + 3

                    End Select

                Case "(", "（", "る", "ル", "ﾙ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    ' With blWabun set, the six-element code is used. Otherwise the five-element
                    ' code is used.
                    If blWabun Then
                        Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dash)
                    Else
                        Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case ")", "）"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    If blWabun Then
                        Add6Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dot)
                    Else
                        Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dash)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' The long-vowel mark and its half-width form get their own code, ・－－・－.
                Case "ー", "ｰ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' 濁 is sent as two dots. i = i + 1 then skips the character that follows it
                ' without encoding that character.
                Case "濁"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add2Data(pshtTempToneToMakeFile, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)
                    i = i + 1

                ' The code sent is dot, dot, dash, dash, dot, the same five elements the ﾟ
                ' branches append.
                Case "゜" 'ー・・ー
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)
            End Select

            j = 0
            ' intArrayLength = 0 is the only sign that the output array is still empty. It is
            ' reset after every call and on abort.
            If intArrayLength = 0 Then
                ' This handles the first character of the file. ReDim Preserve on the unallocated
                ' array creates it with exactly pintLengthOfOne + 1 elements, indices 0 to
                ' pintLengthOfOne.
                ReDim Preserve pshtToneToMakeFile(pintLengthOfOne + intArrayLength)
                For j = 0 To pintLengthOfOne
                    pshtToneToMakeFile(j) = pshtTempToneToMakeFile(j)
                Next j
            Else
                ' The position is taken from the array itself, so it includes the silence added
                ' after the previous character.
                intArrayLength = UBound(pshtToneToMakeFile)
                ' Later characters go directly after the last sample. With UBound 999 and
                ' pintLengthOfOne 499, the array grows to 0..1499 and the 500 new samples fill
                ' 1000..1499.
                ReDim Preserve pshtToneToMakeFile(pintLengthOfOne + intArrayLength + 1)
                For j = 0 To pintLengthOfOne
                    pshtToneToMakeFile(intArrayLength + j + 1) = pshtTempToneToMakeFile(j)
                Next j
            End If

            ' Every character, spaces and the last character included, is followed by an intDot *
            ' 2 gap, so the file always ends in silence.
            AddSilence(pshtToneToMakeFile, lngSampling, 0, intDot * 2)


            ' This keeps intArrayLength at the current UBound. From here on it is nonzero, so the
            ' next character takes the append branch.
            intArrayLength = UBound(pshtToneToMakeFile)
            frmMain.ToolStripProgressBarMain.Visible = True
            ' The bar moves in tenths of the text. With 25 characters and i = 13, 25 * 0.5 = 12.5
            ' ≤ 13 but 25 * 0.6 = 15 > 13, so the value is 5. Below one tenth (i = 2 here, since
            ' 2.5 > 2) no branch matches and the value is left as it was. On the last character
            ' the value is set to 10 and the bar is hidden.
            If i = intLengthOfSerif Then
                frmMain.ToolStripProgressBarMain.Value = 10
                frmMain.ToolStripProgressBarMain.Visible = False
            ElseIf (intLengthOfSerif * 0.9) <= i Then

                frmMain.ToolStripProgressBarMain.Value = 9

            ElseIf (intLengthOfSerif * 0.8) <= i Then

                frmMain.ToolStripProgressBarMain.Value = 8

            ElseIf (intLengthOfSerif * 0.7) <= i Then

                frmMain.ToolStripProgressBarMain.Value = 7

            ElseIf (intLengthOfSerif * 0.6) <= i Then

                frmMain.ToolStripProgressBarMain.Value = 6

            ElseIf (intLengthOfSerif * 0.5) <= i Then

                frmMain.ToolStripProgressBarMain.Value = 5

            ElseIf (intLengthOfSerif * 0.4) <= i Then

                frmMain.ToolStripProgressBarMain.Value = 4

            ElseIf (intLengthOfSerif * 0.3) <= i Then

                frmMain.ToolStripProgressBarMain.Value = 3

            ElseIf (intLengthOfSerif * 0.2) <= i Then

                frmMain.ToolStripProgressBarMain.Value = 2

            ElseIf (intLengthOfSerif * 0.1) <= i Then

                frmMain.ToolStripProgressBarMain.Value = 1

            End If


            ' The same steps run for the dialog's bar, so both bars show the same value for the
            ' same i.
            DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Visible = True
            If i = intLengthOfSerif Then
                DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Value = 10
                DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Visible = False
            ElseIf (intLengthOfSerif * 0.9) <= i Then

                DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Value = 9

            ElseIf (intLengthOfSerif * 0.8) <= i Then

                DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Value = 8

            ElseIf (intLengthOfSerif * 0.7) <= i Then

                DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Value = 7

            ElseIf (intLengthOfSerif * 0.6) <= i Then

                DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Value = 6

            ElseIf (intLengthOfSerif * 0.5) <= i Then

                DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Value = 5

            ElseIf (intLengthOfSerif * 0.4) <= i Then

                DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Value = 4

            ElseIf (intLengthOfSerif * 0.3) <= i Then

                DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Value = 3

            ElseIf (intLengthOfSerif * 0.2) <= i Then

                DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Value = 2

            ElseIf (intLengthOfSerif * 0.1) <= i Then

                DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Value = 1

            End If
        Next i

        ' writeWavHeader runs before writeData, and both use strPath. Only IOException is caught.
        ' If the header write fails, writeData is skipped, a message box shows the error, and the
        ' cleanup below still runs.
        Try
            writeWavHeader(lngSampling, 1, SND_NOSTOP, strPath)
            writeData(pshtToneToMakeFile, strPath)
        Catch ex As IOException
            MsgBox(ex.Message, MsgBoxStyle.Critical, "エラー")
        End Try

        ' This reset makes the next call's first character take the first-character branch, and
        ' releases the sample array.
        intArrayLength = 0
        Erase pshtToneToMakeFile

        ' Only the call that brings the counter up to the total reports completion. If
        ' IntCountTotalMakeWave is 0, the counter never moves, so every call reports completion.
        If IntCountMakingWave = IntCountTotalMakeWave Then
            frmMain.ToolStripProgressBarMain.Visible = False
            frmMain.ToolStripStatusLabelMain.Text = "WAVEファイル作成完了."
            frmMain.timerStatusLabelMain.Enabled = True
            ' Resets the counter so the next batch counts from 1 again.
            IntCountMakingWave = 0
        End If

    End Sub

End Module
