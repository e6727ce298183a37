Option Explicit On

Imports Microsoft.DirectX.DirectSound
Imports System.String

''' <summary>
''' Shared option state for the trainer, plus the code that writes it to small settings files in the
''' program folder and turns a sending speed into a dot length.
''' </summary>
Module Module_Ton2Dokushu

    '--------------------------------------------------------------------
    'Save options:

#Region "A1a and F2a common options:"

    Public BlOptionSelectedEnglishCw As Boolean
    Public StrOptionA1aPort As String
    Public StrOptionF2aPort As String

    '▽カスタム JP
    Public Const StrSaveJpnMainOptionsPath As String = "\ton2kh_j1.ini"
    Public IntJpOptionPmode As Integer
    Public StrJpOptionRange As String
    Public BlJpOptionIKey As Boolean
    Public IntJpOptionLimit As Integer
    Public BlJpOptionList As Boolean
    Public IntJpOptionExamMode As Integer
    Public IntJpOptionTxMode As Integer
    Public IntJpOptionTone As Integer
    Public IntJpOptionSpeed As Integer
    Public IntJpOptionExamTime As Integer
    Public IntJpOptionQuality As Integer
    Public IntJpOptionVolume As Integer
    Public IntJpOptionLower As Integer
    Public IntJpOptionUpper As Integer
    Public IntJpOptionRepeat As Integer
    Public IntJpOptionSpace As Integer
    Public StrJpOptionA1aPort As String
    Public StrJpOptionF2aPort As String
    Public BlJpOptionMiniSizeWindow As Boolean
    Public IntOptionJapaneseTextSelectMode As Integer
    Public BlJpOptionPracticeDakutenHandakuten As Boolean
    Public BlJpOptionPracticeYiYe As Boolean

    Public Const StrSaveGijiWabunOptionsPath As String = "\ton2kh_j2.ini"
    ''' <summary>
    ''' These three arrays run in parallel: the Path and Checked arrays need at least as many
    ''' elements as the Name array, because the save loop indexes all three with the same d.
    ''' </summary>
    Public StrOptionGijiWabunLoadName() As String
    Public StrOptionGijiWabunLoadPath() As String
    Public BlOptionGijiWabunLoadChecked() As Boolean

    Public Const StrSaveMogishikenJapaneseTextModeOptionsPath As String = "\ton2kh_j3.ini"
    Public BlOptionJpAutoAddStartEndCode As Boolean
    ''' <summary>
    ''' These three arrays run in parallel: the Path and Checked arrays need at least as many
    ''' elements as the Name array. Unlike the first list, this Name array must already exist when
    ''' case 3 saves, since its UBound call has no guard.
    ''' </summary>
    Public StrOptionMogishikenJapaneseTextModeLoadName() As String
    Public StrOptionMogishikenJapaneseTextModeLoadPath() As String
    Public BlOptionMogishikenJapaneseTextModeLoadChecked() As Boolean

    Public BlOptionJapanese() As Boolean

#End Region

#Region "A1a options"


#End Region

#Region "F2a options"


    ''' <summary>
    ''' 1 writes the main Japanese options, 2 writes the first text-file list, and 3 writes the
    ''' mock-exam Japanese text-file list. Any other value writes nothing.
    ''' </summary>
    Public Sub PlSaveJapaneseAllOptions(ByVal intSelectSaveOptions As Integer)
        Dim i As Integer
        ' One slot per line of the main settings file, so slots 0 to 91 must match the range of
        ' the loop below.
        Dim StrSaveOptions(91) As String
        Select Case intSelectSaveOptions
            Case 1
                '以下、 IntJpOptionTone, IntJpOptionSpeed の二つの
                '変数への代入は、従来は frmMain.Load にあったが、
                ' PlLoadJapaneseAllOptions() の方へ移転した
                ' (2012-09-29)。
                'その冒頭で該当する変数値が空であれば、このメソッドを抜ける
                'ように修正している。
                IntJpOptionTone = frmMain.NumericUpDownToneFreq.Value
                ' Value is a Decimal here. With Option Strict off it is silently rounded into an
                ' Integer.
                IntJpOptionSpeed = frmMain.NumericUpDownSpeed.Value
                IntJpOptionExamTime = frmMain.NumericUpDownMogishikenJushin.Value
                IntJpOptionQuality = DialogOption.TrackBarSoundQuality.Value
                IntJpOptionVolume = DialogOption.TrackBarSoundVolume.Value
                IntJpOptionLower = DialogOption.NumericUpDownLowerBound.Value
                IntJpOptionUpper = DialogOption.NumericUpDownUpperBound.Value
                IntJpOptionRepeat = DialogOption.NumericUpDownCwPlayTimes.Value
                IntJpOptionSpace = DialogOption.NumericUpDownCwSpace.Value

                StrJpOptionA1aPort = DialogOption.ComboBoxA1aCom.SelectedItem
                StrJpOptionF2aPort = DialogOption.ComboBoxF2aCom.SelectedItem

                BlJpOptionPracticeDakutenHandakuten = frmMain.CheckBoxPracticeDakutenHandakuten.Checked
                BlJpOptionPracticeYiYe = frmMain.CheckBoxPracticeYiYe.Checked

                'save option to ini files
                Try
                    ' Every line below is appended with append=True, so the old file has to go
                    ' first or the new lines would pile up after the old ones. A missing file
                    ' makes DeleteFile throw, and that is swallowed on purpose.
                    My.Computer.FileSystem.DeleteFile(System.Windows.Forms.Application.StartupPath & StrSaveJpnMainOptionsPath) 'remove existing ini file if exists
                Catch
                End Try
                ' Line order in the file follows i. Only the key before "=" names the value, so
                ' changing the key text changes what the file holds.
                For i = 0 To 91
                    Select Case i
                        Case 0
                            StrSaveOptions(i) = "EorJ=" & CStr(BlOptionSelectedEnglishCw)
                        Case 1
                            StrSaveOptions(i) = "RANGE=" & StrJpOptionRange
                        Case 2
                            StrSaveOptions(i) = "PMODE=" & CStr(IntJpOptionPmode)
                        Case 3
                            StrSaveOptions(i) = "IKEY=" & CStr(BlJpOptionIKey)
                        Case 4
                            StrSaveOptions(i) = "LIMIT=" & CStr(IntJpOptionLimit)
                        Case 5
                            StrSaveOptions(i) = "LIST=" & CStr(BlJpOptionList)
                        Case 6
                            StrSaveOptions(i) = "EXAMMODE=" & CStr(IntJpOptionExamMode)
                        Case 7
                            StrSaveOptions(i) = "TXMODE=" & CStr(IntJpOptionTxMode)
                        Case 8
                            StrSaveOptions(i) = "TONE=" & CStr(IntJpOptionTone)
                        Case 9
                            StrSaveOptions(i) = "SPEED=" & CStr(IntJpOptionSpeed)
                        Case 10
                            StrSaveOptions(i) = "EXAMTIME=" & CStr(IntJpOptionExamTime)
                        Case 11
                            StrSaveOptions(i) = "QUALITY=" & CStr(IntJpOptionQuality)
                        Case 12
                            StrSaveOptions(i) = "VOLUME=" & CStr(IntJpOptionVolume)
                        Case 13
                            StrSaveOptions(i) = "LOWER=" & CStr(IntJpOptionLower)
                        Case 14
                            StrSaveOptions(i) = "UPPER=" & CStr(IntJpOptionUpper)
                        Case 15
                            StrSaveOptions(i) = "REPEAT=" & CStr(IntJpOptionRepeat)
                        Case 16
                            StrSaveOptions(i) = "SPACE=" & CStr(IntJpOptionSpace)
                        Case 17
                            StrSaveOptions(i) = "A1APORT=" & StrOptionA1aPort
                        Case 18
                            StrSaveOptions(i) = "F2APORT=" & StrOptionF2aPort
                        Case 19
                            StrSaveOptions(i) = "MINISIZE=" & CStr(BlJpOptionMiniSizeWindow)
                        Case 20
                            StrSaveOptions(i) = "TMODE=" & CStr(IntOptionJapaneseTextSelectMode)
                        Case 21
                            StrSaveOptions(i) = "AUTOADD=" & CStr(BlOptionJpAutoAddStartEndCode)
                        Case 22
                            StrSaveOptions(i) = "PDAKUTENHANDAKUTEN=" & CStr(BlJpOptionPracticeDakutenHandakuten)
                        Case 23
                            StrSaveOptions(i) = "PYIYE=" & CStr(BlJpOptionPracticeYiYe)
                        Case 24
                            StrSaveOptions(i) = "Jp_A=" & CStr(BlOptionJapanese(i - 23))
                        Case 25
                            StrSaveOptions(i) = "Jp_I=" & CStr(BlOptionJapanese(i - 23))
                        Case 26
                            StrSaveOptions(i) = "Jp_U=" & CStr(BlOptionJapanese(i - 23))
                        Case 27
                            StrSaveOptions(i) = "Jp_E=" & CStr(BlOptionJapanese(i - 23))
                        Case 28
                            StrSaveOptions(i) = "Jp_O=" & CStr(BlOptionJapanese(i - 23))
                        Case 29
                            StrSaveOptions(i) = "Jp_KA=" & CStr(BlOptionJapanese(i - 23))
                        Case 30
                            StrSaveOptions(i) = "Jp_KI=" & CStr(BlOptionJapanese(i - 23))
                        Case 31
                            StrSaveOptions(i) = "Jp_KU=" & CStr(BlOptionJapanese(i - 23))
                        Case 32
                            StrSaveOptions(i) = "Jp_KE=" & CStr(BlOptionJapanese(i - 23))
                        Case 33
                            StrSaveOptions(i) = "Jp_KO=" & CStr(BlOptionJapanese(i - 23))
                        Case 34
                            StrSaveOptions(i) = "Jp_SA=" & CStr(BlOptionJapanese(i - 23))
                        Case 35
                            StrSaveOptions(i) = "Jp_SHI=" & CStr(BlOptionJapanese(i - 23))
                        Case 36
                            StrSaveOptions(i) = "Jp_SU=" & CStr(BlOptionJapanese(i - 23))
                        Case 37
                            StrSaveOptions(i) = "Jp_SE=" & CStr(BlOptionJapanese(i - 23))
                        Case 38
                            StrSaveOptions(i) = "Jp_SO=" & CStr(BlOptionJapanese(i - 23))
                        Case 39
                            StrSaveOptions(i) = "Jp_TA=" & CStr(BlOptionJapanese(i - 23))
                        Case 40
                            StrSaveOptions(i) = "Jp_CHI=" & CStr(BlOptionJapanese(i - 23))
                        Case 41
                            StrSaveOptions(i) = "Jp_TSU=" & CStr(BlOptionJapanese(i - 23))
                        Case 42
                            StrSaveOptions(i) = "Jp_TE=" & CStr(BlOptionJapanese(i - 23))
                        Case 43
                            StrSaveOptions(i) = "Jp_TO=" & CStr(BlOptionJapanese(i - 23))
                        Case 44
                            StrSaveOptions(i) = "Jp_NA=" & CStr(BlOptionJapanese(i - 23))
                        Case 45
                            StrSaveOptions(i) = "Jp_NI=" & CStr(BlOptionJapanese(i - 23))
                        Case 46
                            StrSaveOptions(i) = "Jp_NU=" & CStr(BlOptionJapanese(i - 23))
                        Case 47
                            StrSaveOptions(i) = "Jp_NE=" & CStr(BlOptionJapanese(i - 23))
                        Case 48
                            StrSaveOptions(i) = "Jp_NO=" & CStr(BlOptionJapanese(i - 23))
                        Case 49
                            StrSaveOptions(i) = "Jp_HA=" & CStr(BlOptionJapanese(i - 23))
                        Case 50
                            StrSaveOptions(i) = "Jp_HI=" & CStr(BlOptionJapanese(i - 23))
                        Case 51
                            StrSaveOptions(i) = "Jp_HU=" & CStr(BlOptionJapanese(i - 23))
                        Case 52
                            StrSaveOptions(i) = "Jp_HE=" & CStr(BlOptionJapanese(i - 23))
                        Case 53
                            StrSaveOptions(i) = "Jp_HO=" & CStr(BlOptionJapanese(i - 23))
                        Case 54
                            StrSaveOptions(i) = "Jp_MA=" & CStr(BlOptionJapanese(i - 23))
                        Case 55
                            StrSaveOptions(i) = "Jp_MI=" & CStr(BlOptionJapanese(i - 23))
                        Case 56
                            StrSaveOptions(i) = "Jp_MU=" & CStr(BlOptionJapanese(i - 23))
                        Case 57
                            StrSaveOptions(i) = "Jp_ME=" & CStr(BlOptionJapanese(i - 23))
                        Case 58
                            StrSaveOptions(i) = "Jp_MO=" & CStr(BlOptionJapanese(i - 23))
                        Case 59
                            StrSaveOptions(i) = "Jp_YA=" & CStr(BlOptionJapanese(i - 23))
                        Case 60
                            StrSaveOptions(i) = "Jp_YI=" & CStr(BlOptionJapanese(i - 23))
                        Case 61
                            StrSaveOptions(i) = "Jp_YU=" & CStr(BlOptionJapanese(i - 23))
                        Case 62
                            StrSaveOptions(i) = "Jp_YE=" & CStr(BlOptionJapanese(i - 23))
                        Case 63
                            StrSaveOptions(i) = "Jp_YO=" & CStr(BlOptionJapanese(i - 23))
                        Case 64
                            StrSaveOptions(i) = "Jp_RA=" & CStr(BlOptionJapanese(i - 23))
                        Case 65
                            StrSaveOptions(i) = "Jp_RI=" & CStr(BlOptionJapanese(i - 23))
                        Case 66
                            StrSaveOptions(i) = "Jp_RU=" & CStr(BlOptionJapanese(i - 23))
                        Case 67
                            StrSaveOptions(i) = "Jp_RE=" & CStr(BlOptionJapanese(i - 23))
                        Case 68
                            StrSaveOptions(i) = "Jp_RO=" & CStr(BlOptionJapanese(i - 23))
                        Case 69
                            StrSaveOptions(i) = "Jp_WA=" & CStr(BlOptionJapanese(i - 23))
                        Case 70
                            StrSaveOptions(i) = "Jp_WO=" & CStr(BlOptionJapanese(i - 23))
                        Case 71
                            StrSaveOptions(i) = "Jp_N=" & CStr(BlOptionJapanese(i - 23))
                        Case 72
                            StrSaveOptions(i) = "Jp_DAKUTEN=" & CStr(BlOptionJapanese(i - 23))
                        Case 73
                            StrSaveOptions(i) = "Jp_HANDAKUTEN=" & CStr(BlOptionJapanese(i - 23))
                        Case 74
                            StrSaveOptions(i) = "Jp_1=" & CStr(BlOptionJapanese(i - 23))
                        Case 75
                            StrSaveOptions(i) = "Jp_2=" & CStr(BlOptionJapanese(i - 23))
                        Case 76
                            StrSaveOptions(i) = "Jp_3=" & CStr(BlOptionJapanese(i - 23))
                        Case 77
                            StrSaveOptions(i) = "Jp_4=" & CStr(BlOptionJapanese(i - 23))
                        Case 78
                            StrSaveOptions(i) = "Jp_5=" & CStr(BlOptionJapanese(i - 23))
                        Case 79
                            StrSaveOptions(i) = "Jp_6=" & CStr(BlOptionJapanese(i - 23))
                        Case 80
                            StrSaveOptions(i) = "Jp_7=" & CStr(BlOptionJapanese(i - 23))
                        Case 81
                            StrSaveOptions(i) = "Jp_8=" & CStr(BlOptionJapanese(i - 23))
                        Case 82
                            StrSaveOptions(i) = "Jp_9=" & CStr(BlOptionJapanese(i - 23))
                        Case 83
                            StrSaveOptions(i) = "Jp_0=" & CStr(BlOptionJapanese(i - 23))
                        Case 84
                            StrSaveOptions(i) = "Jp_CHOUON=" & CStr(BlOptionJapanese(i - 23))
                        Case 85
                            StrSaveOptions(i) = "Jp_KUGIRITEN=" & CStr(BlOptionJapanese(i - 23))
                        Case 86
                            StrSaveOptions(i) = "Jp_DANRAKU=" & CStr(BlOptionJapanese(i - 23))
                        Case 87
                            StrSaveOptions(i) = "Jp_HAJIMEKAKKO=" & CStr(BlOptionJapanese(i - 23))
                        Case 88
                            StrSaveOptions(i) = "Jp_OWARIKAKKO=" & CStr(BlOptionJapanese(i - 23))
                        Case 89
                            StrSaveOptions(i) = "Jp_GIMONHU=" & CStr(BlOptionJapanese(i - 23))
                        Case 90
                            StrSaveOptions(i) = "Jp_HORE=" & CStr(BlOptionJapanese(i - 23))
                        Case 91
                            StrSaveOptions(i) = "Jp_RATA=" & CStr(BlOptionJapanese(i - 23))
                    End Select
                    ' Each line is written with its own append call and ends with a newline, so
                    ' the file always ends with an empty last line.
                    My.Computer.FileSystem.WriteAllText(System.Windows.Forms.Application.StartupPath & StrSaveJpnMainOptionsPath, StrSaveOptions(i) & vbNewLine, True)
                Next
            Case 2
                'save gijiwabun options
                'FNAME=でgijiwabunオプションが管理される。 
                'そのため、ファイル名を管理するStrOptionGijiWabunLoadName(d)にgijiwabunファイル名を設定することにより、
                'そのインデックスdに対応するメニュー名が設定される。

                '意外とややこしいので、間違えないようにプログラムしてあります。
                'dのインデックスの計算に注意(メニューの数は1から数え、インデックスは0から数える)


                'まずINIファイル に書き込んである内容を消去する
                Try
                    ' The old file is removed before the list is rewritten. If the code leaves
                    ' early below, no list file remains.
                    My.Computer.FileSystem.DeleteFile(System.Windows.Forms.Application.StartupPath & StrSaveGijiWabunOptionsPath) 'remove existing ini file if exists
                Catch
                End Try

                Dim d As Integer
                Dim dmax As Integer

                Dim strSaveOption As String

                ' When the array was never created, UBound throws. The Catch then leaves without
                ' writing, so the file stays deleted.
                Try
                    'for index value
                    d = 0
                    dmax = UBound(StrOptionGijiWabunLoadName) 'as index value

                Catch
                    Exit Sub
                End Try

                ' Keys count from 1 (d + 1), while the arrays count from 0. For example, element 0
                ' is written as FNAME1, FPATH1 and CHECKED1. An empty array (UBound -1) skips the
                ' loop.
                For d = 0 To dmax 'index value

                    strSaveOption = "FNAME" & CStr(d + 1) & "=" & StrOptionGijiWabunLoadName(d) 'as menu num
                    My.Computer.FileSystem.WriteAllText(System.Windows.Forms.Application.StartupPath & StrSaveGijiWabunOptionsPath, strSaveOption & vbNewLine, True)

                    strSaveOption = "FPATH" & CStr(d + 1) & "=" & StrOptionGijiWabunLoadPath(d) 'as menu num
                    My.Computer.FileSystem.WriteAllText(System.Windows.Forms.Application.StartupPath & StrSaveGijiWabunOptionsPath, strSaveOption & vbNewLine, True)

                    strSaveOption = "CHECKED" & CStr(d + 1) & "=" & CStr(BlOptionGijiWabunLoadChecked(d)) 'as menu num
                    ' Only the last CHECKED line is written without a trailing newline, so the
                    ' file ends right after the final value.
                    If d <> dmax Then
                        My.Computer.FileSystem.WriteAllText(System.Windows.Forms.Application.StartupPath & StrSaveGijiWabunOptionsPath, strSaveOption & vbNewLine, True)
                    Else
                        If d = dmax Then
                            My.Computer.FileSystem.WriteAllText(System.Windows.Forms.Application.StartupPath & StrSaveGijiWabunOptionsPath, strSaveOption, True)
                        End If
                    End If

                Next
            Case 3

                '摸擬試験漢字モードと日本語モードが共有するコントロールを保存する設定をしていないので、
                '現状のモードに拘わらず、独立した文を実行してINIファイルへ書き込む(2018-02-22)


                'INIファイル の既存内容を消去する
                Try
                    ' The old file is removed first. Both early exits below therefore leave no
                    ' mock-exam list file at all.
                    My.Computer.FileSystem.DeleteFile(System.Windows.Forms.Application.StartupPath & StrSaveMogishikenJapaneseTextModeOptionsPath) 'remove existing ini file if exists
                Catch
                End Try

                '摸擬試験日本語モードの内容をINIファイル へ保存する
                '一つもバッファに入っていないときは、保存の必要なし
                Dim d As Integer
                Dim dmax As Integer
                Dim strSaveOption As String

                'for index value,0-MAX
                d = 0
                ' There is no Try here, so a Nothing array makes UBound throw out to the caller
                ' instead of skipping the save.
                dmax = UBound(StrOptionMogishikenJapaneseTextModeLoadName) 'as index = num - 1
                If dmax = -1 Then
                    Exit Sub
                End If

                ' VB string comparison treats Nothing and "" as equal to vbNullString. A blank
                ' first name counts as an empty list, even when later elements hold names.
                If StrOptionMogishikenJapaneseTextModeLoadName(0) = vbNullString Then
                    Exit Sub
                End If

                For d = 0 To dmax
                    ' Keys count from 1 here too: element 0 becomes TEFNAME1, TEFPATH1 and
                    ' CHECKED1.
                    strSaveOption = "TEFNAME" & CStr(d + 1) & "=" & StrOptionMogishikenJapaneseTextModeLoadName(d) 'as index + 1
                    My.Computer.FileSystem.WriteAllText(System.Windows.Forms.Application.StartupPath & StrSaveMogishikenJapaneseTextModeOptionsPath, strSaveOption & vbNewLine, True)

                    strSaveOption = "TEFPATH" & CStr(d + 1) & "=" & StrOptionMogishikenJapaneseTextModeLoadPath(d) 'as index + 1
                    My.Computer.FileSystem.WriteAllText(System.Windows.Forms.Application.StartupPath & StrSaveMogishikenJapaneseTextModeOptionsPath, strSaveOption & vbNewLine, True)

                    strSaveOption = "CHECKED" & CStr(d + 1) & "=" & CStr(BlOptionMogishikenJapaneseTextModeLoadChecked(d)) 'as index + 1
                    ' As in the other list, the final CHECKED line is written without a newline.
                    If d <> dmax Then
                        My.Computer.FileSystem.WriteAllText(System.Windows.Forms.Application.StartupPath & StrSaveMogishikenJapaneseTextModeOptionsPath, strSaveOption & vbNewLine, True)
                    Else
                        If d = dmax Then
                            My.Computer.FileSystem.WriteAllText(System.Windows.Forms.Application.StartupPath & StrSaveMogishikenJapaneseTextModeOptionsPath, strSaveOption, True)
                        End If
                    End If

                Next

        End Select

    End Sub

    '/////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
    'Convert the speed in letters per minute to milliseconds
    '/////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////

    Public Function ConvCwSpeedToDotLength(ByVal strSpeed As String)
        ' When the text is not a number, CInt fails and intSpeed stays 0. The chain then reaches
        ' 1000 / 0, which gives Infinity as a Single. Storing that in an Integer overflows, the
        ' error is skipped, and the function returns 0.
        On Error Resume Next
        Dim intResult As Integer
        Dim intSpeed As Integer
        Dim sngCharacterLen As Single
        Dim sngDotLen As Single
        Dim sngDotLenMs As Single
        intSpeed = CInt(strSpeed)
        ' Five letters count as one word. For example, 100 letters per minute gives 20 words per
        ' minute.
        sngCharacterLen = intSpeed / 5 'calculate the length of one character
        ' Each word is taken as 50 dot units. For example, 20 words per minute gives 1000 dots per
        ' minute.
        sngDotLen = sngCharacterLen * 50 'calculate the len of one character dot unit, avarage = 50, 1->Space 2->"." 4->"-" 1->Space 2->"." 1->Space 1*50=50
        ' This value is dots per second, not milliseconds. For example, 1000 / 60 is about 16.67.
        sngDotLenMs = sngDotLen / 60 'convert to ms
        ' One second divided by dots per second gives one dot in milliseconds. For example, 1000 /
        ' 16.67 is 60 ms. Assigning to an Integer rounds the Single to the nearest whole number.
        intResult = 1000 / sngDotLenMs 'convert to spd
        ConvCwSpeedToDotLength = intResult
    End Function

#End Region

#Region "摸擬試験日本語コード入力モードオプション"

#End Region

End Module
