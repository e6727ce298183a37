Partial Module Module_Ton2Dokushu
    'How To Save Option File

    'How To Save Option File

    'How To Save Option File

    ''' <summary>
    ''' The main file has one line per setting, 71 in all, at indices 0 to 70. The Case labels in
    ''' PlSaveAllOptions must cover exactly this range, or an unmatched index leaves its entry
    ''' Nothing and it is written as an empty line.
    ''' </summary>
    Public Const OPTION_JPN_N As Integer = 70 + 1

    ''' <summary>
    ''' Rewrites one option file chosen by intSelectSaveOptions: 1 for the main settings, 2 for the
    ''' GijiEibun file list, 3 for the Mogishiken text list. Any other value deletes and writes
    ''' nothing.
    ''' </summary>
    Public Sub PlSaveAllOptions(ByVal intSelectSaveOptions As Integer)
        Dim intLp As Integer
        Dim StrArray() As String
        Dim intLp1 As Integer
        Dim intEfLast As Integer
        Dim StrSaveText As String
        Dim intLp2 As Integer
        Dim intEf3Last As Integer
        Dim StrSaveText3 As String

        Select Case intSelectSaveOptions
            Case 1
                ReDim StrArray(OPTION_JPN_N - 1)

                ' The controls are read back into the module fields first, so after saving the
                ' fields match the screen. The other fields are saved as they already stand. CType
                ' from the Decimal Value rounds to the nearest integer, with halves going to even,
                ' e.g. 2.5 becomes 2.
                IntOptionTone = CType(frmMain.NumericUpDownToneFreq.Value, Integer)
                IntOptionSpeed = CType(frmMain.NumericUpDownSpeed.Value, Integer)
                IntOptionExamTime = CType(frmMain.NumericUpDownMogishikenJushin.Value, Integer)

                IntOptionQuality = DialogOption.TrackBarSoundQuality.Value
                IntOptionVolume = DialogOption.TrackBarSoundVolume.Value

                IntOptionLower = CType(DialogOption.NumericUpDownLowerBound.Value, Integer)
                IntOptionUpper = CType(DialogOption.NumericUpDownUpperBound.Value, Integer)
                IntOptionRepeat = CType(DialogOption.NumericUpDownCwPlayTimes.Value, Integer)
                IntOptionSpace = CType(DialogOption.NumericUpDownCwSpace.Value, Integer)

                ' With no port selected SelectedItem is Nothing, and the key is written with an
                ' empty value, e.g. "A1APORT=".
                StrOptionA1aPort = CType(DialogOption.ComboBoxA1aCom.SelectedItem, String)
                StrOptionF2aPort = CType(DialogOption.ComboBoxF2aCom.SelectedItem, String)

                ' Every line below is appended, so the old file must be removed first or the new
                ' lines would follow the old ones. The exception is swallowed so a save still
                ' proceeds when no file exists yet.
                Try
                    My.Computer.FileSystem.DeleteFile(Application.StartupPath & StrSaveEgMainOptionsPath)
                Catch ex As Exception
                End Try

                For intLp = 0 To OPTION_JPN_N - 1
                    Select Case intLp
                        Case 0
                            ' Booleans concatenate as "True" or "False".
                            StrArray(intLp) = "EorJ=" & BlOptionSelectedEnglishCw
                        Case 1
                            StrArray(intLp) = "RANGE=" & StrOptionRange
                        Case 2
                            StrArray(intLp) = "PMODE=" & IntOptionPmode
                        Case 3
                            StrArray(intLp) = "IKEY=" & BlOptionIKey
                        Case 4
                            StrArray(intLp) = "LIMIT=" & IntOptionLimit
                        Case 5
                            StrArray(intLp) = "LIST=" & BlOptionList
                        Case 6
                            StrArray(intLp) = "EXAMMODE=" & IntOptionExamMode
                        Case 7
                            StrArray(intLp) = "TXMODE=" & IntOptionTxMode
                        Case 8
                            StrArray(intLp) = "TONE=" & IntOptionTone
                        Case 9
                            StrArray(intLp) = "SPEED=" & IntOptionSpeed
                        Case 10
                            StrArray(intLp) = "EXAMTIME=" & IntOptionExamTime
                        Case 11
                            StrArray(intLp) = "QUALITY=" & IntOptionQuality
                        Case 12
                            StrArray(intLp) = "VOLUME=" & IntOptionVolume
                        Case 13
                            StrArray(intLp) = "LOWER=" & IntOptionLower
                        Case 14
                            StrArray(intLp) = "UPPER=" & IntOptionUpper
                        Case 15
                            StrArray(intLp) = "REPEAT=" & IntOptionRepeat
                        Case 16
                            StrArray(intLp) = "SPACE=" & IntOptionSpace
                        Case 17
                            StrArray(intLp) = "A1APORT=" & StrOptionA1aPort
                        Case 18
                            StrArray(intLp) = "F2APORT=" & StrOptionF2aPort
                        Case 19
                            StrArray(intLp) = "MINISIZE=" & BlOptionMiniSizeWindow
                        Case 20
                            StrArray(intLp) = "TMODE=" & IntOptionEnglishTextSelectMode
                        Case 21
                            StrArray(intLp) = "AUTOADD=" & BlOptionAutoAddStartEndCode
                        Case 22
                            StrArray(intLp) = "A=" & BlOptionEnglish(intLp - 21)
                        Case 23
                            StrArray(intLp) = "B=" & BlOptionEnglish(intLp - 21)
                        Case 24
                            StrArray(intLp) = "C=" & BlOptionEnglish(intLp - 21)
                        Case 25
                            StrArray(intLp) = "D=" & BlOptionEnglish(intLp - 21)
                        Case 26
                            StrArray(intLp) = "E=" & BlOptionEnglish(intLp - 21)
                        Case 27
                            StrArray(intLp) = "F=" & BlOptionEnglish(intLp - 21)
                        Case 28
                            StrArray(intLp) = "G=" & BlOptionEnglish(intLp - 21)
                        Case 29
                            StrArray(intLp) = "H=" & BlOptionEnglish(intLp - 21)
                        Case 30
                            StrArray(intLp) = "I=" & BlOptionEnglish(intLp - 21)
                        Case 31
                            StrArray(intLp) = "J=" & BlOptionEnglish(intLp - 21)
                        Case 32
                            StrArray(intLp) = "K=" & BlOptionEnglish(intLp - 21)
                        Case 33
                            StrArray(intLp) = "L=" & BlOptionEnglish(intLp - 21)
                        Case 34
                            StrArray(intLp) = "M=" & BlOptionEnglish(intLp - 21)
                        Case 35
                            StrArray(intLp) = "N=" & BlOptionEnglish(intLp - 21)
                        Case 36
                            StrArray(intLp) = "O=" & BlOptionEnglish(intLp - 21)
                        Case 37
                            StrArray(intLp) = "P=" & BlOptionEnglish(intLp - 21)
                        Case 38
                            StrArray(intLp) = "Q=" & BlOptionEnglish(intLp - 21)
                        Case 39
                            StrArray(intLp) = "R=" & BlOptionEnglish(intLp - 21)
                        Case 40
                            StrArray(intLp) = "S=" & BlOptionEnglish(intLp - 21)
                        Case 41
                            StrArray(intLp) = "T=" & BlOptionEnglish(intLp - 21)
                        Case 42
                            StrArray(intLp) = "U=" & BlOptionEnglish(intLp - 21)
                        Case 43
                            StrArray(intLp) = "V=" & BlOptionEnglish(intLp - 21)
                        Case 44
                            StrArray(intLp) = "W=" & BlOptionEnglish(intLp - 21)
                        Case 45
                            StrArray(intLp) = "X=" & BlOptionEnglish(intLp - 21)
                        Case 46
                            StrArray(intLp) = "Y=" & BlOptionEnglish(intLp - 21)
                        Case 47
                            StrArray(intLp) = "Z=" & BlOptionEnglish(intLp - 21)
                        Case 48
                            StrArray(intLp) = "1=" & BlOptionEnglish(intLp - 21)
                        Case 49
                            StrArray(intLp) = "2=" & BlOptionEnglish(intLp - 21)
                        Case 50
                            StrArray(intLp) = "3=" & BlOptionEnglish(intLp - 21)
                        Case 51
                            StrArray(intLp) = "4=" & BlOptionEnglish(intLp - 21)
                        Case 52
                            StrArray(intLp) = "5=" & BlOptionEnglish(intLp - 21)
                        Case 53
                            StrArray(intLp) = "6=" & BlOptionEnglish(intLp - 21)
                        Case 54
                            StrArray(intLp) = "7=" & BlOptionEnglish(intLp - 21)
                        Case 55
                            StrArray(intLp) = "8=" & BlOptionEnglish(intLp - 21)
                        Case 56
                            StrArray(intLp) = "9=" & BlOptionEnglish(intLp - 21)
                        Case 57
                            StrArray(intLp) = "0=" & BlOptionEnglish(intLp - 21)
                        Case 58
                            StrArray(intLp) = "Period=" & BlOptionEnglish(intLp - 21)
                        Case 59
                            StrArray(intLp) = "Comma=" & BlOptionEnglish(intLp - 21)
                        Case 60
                            StrArray(intLp) = "Question=" & BlOptionEnglish(intLp - 21)
                        Case 61
                            StrArray(intLp) = "Slash=" & BlOptionEnglish(intLp - 21)
                        Case 62
                            StrArray(intLp) = "Left_Parenthesis=" & BlOptionEnglish(intLp - 21)
                        Case 63
                            StrArray(intLp) = "Right_Parenthesis=" & BlOptionEnglish(intLp - 21)
                        Case 64
                            StrArray(intLp) = "Equal=" & BlOptionEnglish(intLp - 21)
                        Case 65
                            StrArray(intLp) = "Pluss=" & BlOptionEnglish(intLp - 21)
                        Case 66
                            StrArray(intLp) = "Minus=" & BlOptionEnglish(intLp - 21)
                        Case 67
                            StrArray(intLp) = "Suspension_Points=" & BlOptionEnglish(intLp - 21)
                        Case 68
                            StrArray(intLp) = "Quotation_Mark=" & BlOptionEnglish(intLp - 21)
                        Case 69
                            StrArray(intLp) = "At_Marker=" & BlOptionEnglish(intLp - 21)
                        Case 70
                            StrArray(intLp) = "Correction=" & BlOptionEnglish(intLp - 21)
                    End Select

                    ' The file is reopened and appended once per line, and every line here,
                    ' including the last, ends in CrLf.
                    My.Computer.FileSystem.WriteAllText(Application.StartupPath & StrSaveEgMainOptionsPath, _
                                                        StrArray(intLp) & vbCrLf, True)
                Next intLp

            Case 2
                Try
                    My.Computer.FileSystem.DeleteFile(Application.StartupPath & StrSaveGijiEibunOptionsPath)
                Catch ex As Exception
                End Try

                ' If the name array was never allocated, UBound throws and the sub ends with the
                ' old file already deleted, leaving no file.
                Try
                    intLp1 = 0
                    intEfLast = UBound(StrOptionGijiEibunLoadName)
                Catch ex As Exception
                    Exit Sub
                End Try

                ' An empty array (UBound -1) skips the loop and also leaves no file.
                For intLp1 = 0 To intEfLast
                    ' Keys are numbered from 1, so entry 0 writes FNAME1, FPATH1 and CHECKED1.
                    StrSaveText = "FNAME" & intLp1 + 1 & "=" & StrOptionGijiEibunLoadName(intLp1)
                    My.Computer.FileSystem.WriteAllText(Application.StartupPath & StrSaveGijiEibunOptionsPath, _
                                                        StrSaveText & vbCrLf, True)

                    StrSaveText = "FPATH" & intLp1 + 1 & "=" & StrOptionGijiEibunLoadPath(intLp1)
                    My.Computer.FileSystem.WriteAllText(Application.StartupPath & StrSaveGijiEibunOptionsPath, _
                                                        StrSaveText & vbCrLf, True)

                    StrSaveText = "CHECKED" & intLp1 + 1 & "=" & BlOptionGijiEibunLoadChecked(intLp1)
                    ' The last CHECKED line gets no trailing CrLf, unlike every line of the main
                    ' file.
                    If intLp1 <> intEfLast Then
                        My.Computer.FileSystem.WriteAllText(Application.StartupPath & StrSaveGijiEibunOptionsPath, _
                                                            StrSaveText & vbCrLf, True)
                    ElseIf intLp1 = intEfLast Then
                        My.Computer.FileSystem.WriteAllText(Application.StartupPath & StrSaveGijiEibunOptionsPath, _
                                                            StrSaveText, True)
                    End If
                Next

            Case 3
                Try
                    My.Computer.FileSystem.DeleteFile(Application.StartupPath & StrSaveMogishikenEnglishTextModeOptionsPath)
                Catch ex As Exception
                End Try

                intLp2 = 0
                ' Unlike case 2, UBound is not inside a Try here, so the name array must be
                ' allocated before this call.
                intEf3Last = UBound(StrOptionMogishikenEnglishTextModeLoadName)
                ' An empty list or an empty first name ends the sub after the delete, so no file
                ' is written even if later entries have names.
                If intEf3Last = -1 Then
                    Exit Sub
                ElseIf StrOptionMogishikenEnglishTextModeLoadName(0) = Nothing Or StrOptionMogishikenEnglishTextModeLoadName(0) = "" Then
                    Exit Sub
                End If
                For intLp2 = 0 To intEf3Last
                    StrSaveText3 = "TEFNAME" & intLp2 + 1 & "=" & StrOptionMogishikenEnglishTextModeLoadName(intLp2)
                    My.Computer.FileSystem.WriteAllText(Application.StartupPath & StrSaveMogishikenEnglishTextModeOptionsPath, _
                                                        StrSaveText3 & vbCrLf, True)

                    StrSaveText3 = "TEFPATH" & intLp2 + 1 & "=" & StrOptionMogishikenEnglishTextModeLoadPath(intLp2)
                    My.Computer.FileSystem.WriteAllText(Application.StartupPath & StrSaveMogishikenEnglishTextModeOptionsPath, _
                                                        StrSaveText3 & vbCrLf, True)

                    StrSaveText3 = "CHECKED" & intLp2 + 1 & "=" & BlOptionMogishikenEnglishTextModeLoadChecked(intLp2)
                    ' As in case 2, the last CHECKED line is written without CrLf.
                    If intLp2 <> intEf3Last Then
                        My.Computer.FileSystem.WriteAllText(Application.StartupPath & StrSaveMogishikenEnglishTextModeOptionsPath, _
                                                            StrSaveText3 & vbCrLf, True)
                    ElseIf intLp2 = intEf3Last Then
                        My.Computer.FileSystem.WriteAllText(Application.StartupPath & StrSaveMogishikenEnglishTextModeOptionsPath, _
                                                            StrSaveText3, True)
                    End If
                Next

        End Select
    End Sub
End Module
