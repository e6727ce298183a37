' Keeps a list of text files for the Mogishiken mode, sets how a file is chosen, and starts an
' exam from one file or makes WAVE files from checked ones; the file and settings handlers branch
' on BlOptionSelectedEnglishCw to use either the English or the Japanese globals. The list box and
' three parallel arrays (paths, names, checked flags) hold one entry per file in list order, and
' additions and removals edit them together. The list panel and the text editor share one area,
' and the hidden one is parked at Left = -20000. Load reads the saved options and drops entries
' whose file is missing; PvSaveOptions writes the options back.
Option Explicit On 

''' <summary>
''' Most of the state this dialog reads and writes is program-wide: option arrays, select modes and
''' WAVE flags, plus controls and fields on frmMain. Only the three fields below belong to the
''' dialog instance.
''' </summary>
Public Class DialogOptionMogishiken
    ''' <summary>
    ''' Full path of a file being registered. It is set when ButtonRegistry_Click creates an empty
    ''' file or registers an existing one. The "保存・登録" paths in OK_Button_Click and
    ''' ButtonSaveOptions_Click save the editor text to it and then reset it to Nothing.
    ''' </summary>
    Dim strFilePath As String
    ''' <summary>
    ''' File name part of strFilePath, as System.IO.Path.GetFileName returns it. It is the text
    ''' shown in the list box and the key used by the same-name check in ButtonRegistry_Click.
    ''' </summary>
    Dim strFileName As String
    ''' <summary>
    ''' Checked flag stored for a newly registered entry; every path here sets it to True just
    ''' before copying it into the checked-flags array.
    ''' </summary>
    Dim blFileChecked As Boolean

    ''' <summary>
    ''' Copies the dialog's controls into the active language's globals and then persists them. The
    ''' select mode becomes 1 for the random radio and 2 for self-select, and stays unchanged when
    ''' neither is checked; the auto start/end flag is taken from the check box. The method also
    ''' disables ButtonSaveOptions and brings the list panel back in front of the editor. It is
    ''' called from OK_Button_Click, FormClosing and the missing-file removal in
    ''' CheckedListBoxText_Click.
    ''' </summary>
    Public Sub PvSaveOptions()
        If BlOptionSelectedEnglishCw = False Then
            If RadioButtonRandomText.Checked = True Then
                IntOptionJapaneseTextSelectMode = 1
            ElseIf RadioButtonSelfSelect.Checked = True Then
                IntOptionJapaneseTextSelectMode = 2
            End If
            ' Read from the check box again, so the saved value matches the control even when no
            ' CheckedChanged event ran.
            BlOptionJpAutoAddStartEndCode = CheckBoxAutoAddStartEndCode.Checked
            ' A disabled button marks the settings as saved; OK_Button_Click calls this method
            ' only while the button is enabled.
            ButtonSaveOptions.Enabled = False
            ' Parks the editor off-screen and returns the list panel to its place, the same swap
            ' that every registration path ends with.
            RichTextBoxEditText.Left = -20000
            PanelCheckedListBox.Left = 10
            ' Both setting groups are written, the KIHON constant first and then the MOGISHIKEN
            ' one; the English branch below does the same with PlSaveAllOptions.
            PlSaveJapaneseAllOptions(SETTING_JP_KIHON)
            PlSaveJapaneseAllOptions(SETTING_JP_MOGISHIKEN)
        ElseIf BlOptionSelectedEnglishCw = True Then
            If RadioButtonRandomText.Checked = True Then
                IntOptionEnglishTextSelectMode = 1
            ElseIf RadioButtonSelfSelect.Checked = True Then
                IntOptionEnglishTextSelectMode = 2
            End If
            ' English counterpart: the same steps, filling the English mode and flag and saving
            ' through PlSaveAllOptions.
            BlOptionAutoAddStartEndCode = CheckBoxAutoAddStartEndCode.Checked
            ButtonSaveOptions.Enabled = False
            RichTextBoxEditText.Left = -20000
            PanelCheckedListBox.Left = 10
            PlSaveAllOptions(SETTING_KIHON)
            PlSaveAllOptions(SETTING_MOGISHIKEN)
        End If
    End Sub

    ''' <summary>
    ''' Captions and flags decide what this handler does. With the "作成" caption while multi-file
    ''' WAVE creation is on, it counts the checked entries and, after confirmation, starts WAVE
    ''' creation for them. Otherwise it saves options only when they were changed. Unless an early
    ''' exit is taken, a file pending in the editor (caption "保存・登録", button enabled) is then saved
    ''' and registered, and the dialog closes with DialogResult.OK, which runs FormClosing.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click


        ' Select Case on a Boolean: Case True works on the English set and Case False on the
        ' Japanese set; both arms run the same steps on their own globals.
        Select Case BlOptionSelectedEnglishCw
            Case True
                ' Multi-file creation is recognised only when both English creation flags and the
                ' "作成" caption hold together; any other combination goes to the plain OK handling.
                If BlMakeMogishikenWaveFile = True And (BlMakeMogishikenMultiWaveFile = True) And OK_Button.Text = "作成" Then
                    ' intTotal is the list length and serves as the number of flag slots to scan,
                    ' relying on the arrays having one slot per list item.
                    Dim intTotal As Integer = CheckedListBoxText.Items.Count
                    If intTotal = 0 Then
                        ' An empty list gives an error and exits, so the dialog stays open for the
                        ' user to register files.
                        MsgBox("ファイルがありません。作成を中止します。", MsgBoxStyle.Critical, "エラー")
                        Exit Sub
                    ElseIf intTotal > 0 Then
                        Dim intCount As Integer
                        Dim intCheckedCount As Integer
                        ' Counts the entries whose stored flag is True; for example, flags {True,
                        ' False, True} give intCheckedCount = 2. The flags array is read, not the
                        ' list box check state, and CheckedListBoxText_ItemCheck keeps the two in
                        ' step.
                        For intCount = 0 To intTotal - 1
                            If BlOptionMogishikenEnglishTextModeLoadChecked(intCount) = True Then
                                intCheckedCount = intCheckedCount + 1
                            End If
                        Next
                        ' With no entry checked the handler shows an error and exits, so the
                        ' dialog stays open for the user to tick files.
                        If intCheckedCount = 0 Then
                            MsgBox("選択ファイルがありません。作成を中止します。", MsgBoxStyle.Critical, "エラー")
                            Exit Sub
                        ElseIf ((intCheckedCount > 0) And (intCheckedCount <= 5)) Then
                            Dim resultTest As MsgBoxResult = MsgBox("WAVEファイルを作成してよろしいですか？", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "確認")
                            If resultTest = MsgBoxResult.Yes Then
                                ' The running total grows by the number of checked files before
                                ' creation starts; for example, a total of 4 with 3 files checked
                                ' becomes 7.
                                IntCountTotalMakeWave = IntCountTotalMakeWave + intCheckedCount
                                ' PlMakeWaveFilesFmMultiText on DialogMakeWaveFileOption is called
                                ' twice, first with 1 and then with 2.
                                DialogMakeWaveFileOption.PlMakeWaveFilesFmMultiText(1)
                                DialogMakeWaveFileOption.PlMakeWaveFilesFmMultiText(2)
                            End If
                        ElseIf intCheckedCount > 5 Then
                            Dim resutlTestOK As MsgBoxResult = MsgBox("5ファイルを超えて選択されています。このまま続けますか？", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "確認")
                            If resutlTestOK = MsgBoxResult.Yes Then
                                Dim resutlTest As MsgBoxResult = MsgBox("WAVEファイルを作成してよろしいですか？", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "確認")
                                If resutlTest = MsgBoxResult.Yes Then
                                    IntCountTotalMakeWave = IntCountTotalMakeWave + intCheckedCount
                                    DialogMakeWaveFileOption.PlMakeWaveFilesFmMultiText(1)
                                    DialogMakeWaveFileOption.PlMakeWaveFilesFmMultiText(2)
                                    Exit Sub
                                End If
                            End If
                            Exit Select
                        End If
                    End If
                ElseIf OK_Button.Text = "OK" And ButtonSaveOptions.Enabled = True And RichTextBoxEditText.Left < 0 Then
                    ' With the "OK" caption, options are saved only when something changed: every
                    ' edit handler enables ButtonSaveOptions, and saving disables it again. While the
                    ' editor shows a new file, it is registered below first; closing saves it.
                    PvSaveOptions()
                End If
                ' A pending new file is recognised by the "保存・登録" caption together with an enabled
                ' button; ButtonRegistry_Click sets both when it creates the empty file.
                If ButtonSaveOptions.Text = "保存・登録" And ButtonSaveOptions.Enabled = True Then
                    Try
                        ' Writes the editor text to the pending path as plain text. A
                        ' FileNotFoundException shows an error and leaves the Select, so nothing
                        ' is registered and the dialog stays open.
                        RichTextBoxEditText.SaveFile(strFilePath, RichTextBoxStreamType.PlainText)
                    Catch ex As System.IO.FileNotFoundException
                        MsgBox("ファイルのパスが見つかりません。", MsgBoxStyle.Critical, "エラー")
                        Exit Select
                    End Try
                    Try
                        ' The file name becomes the new last list item; the arrays are grown to
                        ' match just below.
                        CheckedListBoxText.Items.Add(strFileName)
                    Catch ex As System.IO.FileNotFoundException
                        MsgBox("ファイル名が分かりません。", MsgBoxStyle.Critical, "エラー")
                        Exit Select
                    End Try
                    blFileChecked = True
                    Dim intTotal As Integer
                    intTotal = CheckedListBoxText.Items.Count
                    ' SetItemChecked raises ItemCheck before the arrays grow. That handler skips
                    ' an index beyond UBound, and the flag is stored directly a few lines on, so
                    ' the new entry ends up checked either way.
                    CheckedListBoxText.SetItemChecked(intTotal - 1, True)
                    ' ReDim Preserve keeps the existing entries and sizes each array to the new
                    ' count; for example, 3 list items give upper bound 2, with the new entry at
                    ' index 2.
                    ReDim Preserve StrOptionMogishikenEnglishTextModeLoadPath(intTotal - 1)
                    ReDim Preserve StrOptionMogishikenEnglishTextModeLoadName(intTotal - 1)
                    ReDim Preserve BlOptionMogishikenEnglishTextModeLoadChecked(intTotal - 1)
                    StrOptionMogishikenEnglishTextModeLoadPath(intTotal - 1) = strFilePath
                    StrOptionMogishikenEnglishTextModeLoadName(intTotal - 1) = strFileName
                    BlOptionMogishikenEnglishTextModeLoadChecked(intTotal - 1) = blFileChecked
                    ButtonSaveOptions.Enabled = False
                    ButtonSaveOptions.Text = "設定保存"
                    RichTextBoxEditText.Left = -20000
                    PanelCheckedListBox.Left = 10
                    ' Clearing the pending path and name, after the button was disabled and given
                    ' its "設定保存" caption back above, keeps a later OK or save click from
                    ' registering the same file again.
                    strFilePath = Nothing
                    strFileName = Nothing
                End If
                ' Close raises FormClosing, which may save the options again and returns the main
                ' window's controls to idle.
                Me.DialogResult = DialogResult.OK
                Me.Close()
            ' Japanese counterpart of the branch above: the same steps with the Japanese creation
            ' flags, running total and arrays.
            Case False
                If BlMakeJapaneseMogishikenWaveFile = True And (BlMakeJapaneseMogishikenMultiWaveFile = True) And OK_Button.Text = "作成" Then
                    Dim intTotal As Integer = CheckedListBoxText.Items.Count
                    If intTotal = 0 Then
                        MsgBox("ファイルがありません。作成を中止します。", MsgBoxStyle.Critical, "エラー")
                        Exit Sub
                    ElseIf intTotal > 0 Then
                        Dim intCount As Integer
                        Dim intCheckedCount As Integer
                        For intCount = 0 To intTotal - 1
                            ' Japanese checked flags are counted in the same way, so the same 0,
                            ' 1-5 and over-5 cases follow.
                            If BlOptionMogishikenJapaneseTextModeLoadChecked(intCount) = True Then
                                intCheckedCount = intCheckedCount + 1
                            End If
                        Next
                        If intCheckedCount = 0 Then
                            MsgBox("選択ファイルがありません。作成を中止します。", MsgBoxStyle.Critical, "エラー")
                            Exit Sub
                        ElseIf ((intCheckedCount > 0) And (intCheckedCount <= 5)) Then
                            Dim resultTest As MsgBoxResult = MsgBox("WAVEファイルを作成してよろしいですか？", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "確認")
                            If resultTest = MsgBoxResult.Yes Then
                                ' Japanese creations are added to their own running total,
                                ' IntCountTotalMakeJapaneseWave; the two creation calls are the
                                ' same as in the English branch.
                                IntCountTotalMakeJapaneseWave = IntCountTotalMakeJapaneseWave + intCheckedCount
                                DialogMakeWaveFileOption.PlMakeWaveFilesFmMultiText(1)
                                DialogMakeWaveFileOption.PlMakeWaveFilesFmMultiText(2)
                            End If
                        ElseIf intCheckedCount > 5 Then
                            Dim resutlTestOK As MsgBoxResult = MsgBox("5ファイルを超えて選択されています。このまま続けますか？", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "確認")
                            If resutlTestOK = MsgBoxResult.Yes Then
                                Dim resutlTest As MsgBoxResult = MsgBox("WAVEファイルを作成してよろしいですか？", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "確認")
                                If resutlTest = MsgBoxResult.Yes Then
                                    IntCountTotalMakeJapaneseWave = IntCountTotalMakeJapaneseWave + intCheckedCount
                                    DialogMakeWaveFileOption.PlMakeWaveFilesFmMultiText(1)
                                    DialogMakeWaveFileOption.PlMakeWaveFilesFmMultiText(2)
                                    Exit Sub
                                End If
                            End If
                            Exit Select
                        End If
                    End If
                ElseIf OK_Button.Text = "OK" And ButtonSaveOptions.Enabled = True And RichTextBoxEditText.Left < 0 Then
                    PvSaveOptions()
                End If
                ' Registers a pending new file into the Japanese arrays in the same order as the
                ' English branch: save, add, check, grow, store, reset.
                If ButtonSaveOptions.Text = "保存・登録" And ButtonSaveOptions.Enabled = True Then
                    Try
                        RichTextBoxEditText.SaveFile(strFilePath, RichTextBoxStreamType.PlainText)
                    Catch ex As System.IO.FileNotFoundException
                        MsgBox("ファイルのパスが見つかりません。", MsgBoxStyle.Critical, "エラー")
                        Exit Select
                    End Try
                    Try
                        CheckedListBoxText.Items.Add(strFileName)
                    Catch ex As System.IO.FileNotFoundException
                        MsgBox("ファイル名が分かりません。", MsgBoxStyle.Critical, "エラー")
                        Exit Select
                    End Try
                    blFileChecked = True
                    Dim intTotal As Integer
                    intTotal = CheckedListBoxText.Items.Count
                    CheckedListBoxText.SetItemChecked(intTotal - 1, True)
                    ReDim Preserve StrOptionMogishikenJapaneseTextModeLoadPath(intTotal - 1)
                    ReDim Preserve StrOptionMogishikenJapaneseTextModeLoadName(intTotal - 1)
                    ReDim Preserve BlOptionMogishikenJapaneseTextModeLoadChecked(intTotal - 1)
                    StrOptionMogishikenJapaneseTextModeLoadPath(intTotal - 1) = strFilePath
                    StrOptionMogishikenJapaneseTextModeLoadName(intTotal - 1) = strFileName
                    BlOptionMogishikenJapaneseTextModeLoadChecked(intTotal - 1) = blFileChecked
                    ButtonSaveOptions.Enabled = False
                    ButtonSaveOptions.Text = "設定保存"
                    RichTextBoxEditText.Left = -20000
                    PanelCheckedListBox.Left = 10
                    strFilePath = Nothing
                    strFileName = Nothing
                End If
                Me.DialogResult = DialogResult.OK
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Adds a text file to the list. After a file is chosen, a name already in the list is refused.
    ''' The file is then loaded into the editor for viewing, and the user confirms the registration.
    ''' A name with no file behind it offers to create the file empty; the new file stays open in
    ''' the editor under the "保存・登録" caption until ButtonSaveOptions_Click or OK_Button_Click
    ''' registers it.
    ''' </summary>
    Private Sub ButtonRegistry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRegistry.Click
        Select Case BlOptionSelectedEnglishCw
            Case True
                ' Cancelling the open dialog leaves the list and the editor untouched.
                If OpenFileDialogTextFile.ShowDialog() = DialogResult.Cancel Then
                    Exit Sub
                End If
                Dim strOpenFileName As String
                ' Only the file name is compared, so two files with the same name in different
                ' folders cannot both be listed. This also keeps the removal by text in
                ' ButtonRemoveOne_Click aimed at a single item.
                strOpenFileName = System.IO.Path.GetFileName(OpenFileDialogTextFile.FileName)
                Dim intTotal As Integer
                Dim strItemName As String
                intTotal = CheckedListBoxText.Items.Count
                If intTotal <> 0 Then
                    Dim intLoop As Integer
                    ' Linear scan of the list items; for example, items {a.txt, b.txt} and a
                    ' chosen b.txt stop here with an error before anything is loaded.
                    For intLoop = 0 To intTotal - 1
                        strItemName = CStr(CheckedListBoxText.Items.Item(intLoop))
                        If strItemName = strOpenFileName Then
                            MsgBox("同名ファイルは登録出来ません。", MsgBoxStyle.Critical, "エラー")
                            Exit Sub
                        End If
                    Next intLoop
                End If
                Try
                    ' Cleared first, so a failed load leaves an empty editor rather than the
                    ' previous file's text.
                    RichTextBoxEditText.Text = ""
                    ' OpenFileDialogTextFile has CheckFileExists off. A typed name for a file that
                    ' does not exist therefore gets here and raises FileNotFoundException (Mono's
                    ' RichTextBox wraps it in an IOException), which leads to the create-new prompt
                    ' below.
                    RichTextBoxEditText.LoadFile(OpenFileDialogTextFile.FileName, RichTextBoxStreamType.PlainText)
                    ' On success the editor takes the list panel's place and shows the file's text
                    ' while the confirmation box below is open.
                    PanelCheckedListBox.Left = -20000
                    RichTextBoxEditText.Left = 14
                Catch ex As System.IO.IOException When Not System.IO.File.Exists(OpenFileDialogTextFile.FileName)
                    Dim resutlTest As MsgBoxResult = MsgBox("ファイルが見つかりません。新規作成しますか？", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "確認")
                    ' Yes creates an empty file at once, so the path exists from now on, and
                    ' leaves the editor in front for typing. The file is listed only when it is
                    ' saved under the "保存・登録" caption.
                    If resutlTest = MsgBoxResult.Yes Then
                        RichTextBoxEditText.Text = ""
                        RichTextBoxEditText.SaveFile(OpenFileDialogTextFile.FileName, RichTextBoxStreamType.PlainText)
                        strFilePath = OpenFileDialogTextFile.FileName
                        ' Path and name are kept in the fields for the later save-and-register
                        ' step.
                        strFileName = System.IO.Path.GetFileName(strFilePath)
                        ButtonSaveOptions.Text = "保存・登録"
                        ButtonSaveOptions.Enabled = True
                        PanelCheckedListBox.Left = -20000
                        RichTextBoxEditText.Left = 14
                        RichTextBoxEditText.Focus()
                        Exit Sub
                    Else
                        ' No parks the editor and brings the list back; nothing is created or
                        ' registered.
                        RichTextBoxEditText.Left = -20000
                        PanelCheckedListBox.Left = 10
                        RichTextBoxEditText.Focus()
                        Exit Sub
                    End If
                End Try
                ' Asked while the loaded file is shown in the editor, so the user sees its content
                ' before deciding.
                Dim resulTestOK As MsgBoxResult = MsgBox("登録してよろしいですか？", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "確認")
                If resulTestOK = MsgBoxResult.Yes Then
                    ' The fields are filled on this direct registration too; only the "保存・登録"
                    ' paths reset them to Nothing.
                    strFilePath = OpenFileDialogTextFile.FileName
                    strFileName = System.IO.Path.GetFileName(strFilePath)
                    CheckedListBoxText.Items.Add(strFileName)
                    ' intTotal still holds the count from before the Add, which is the new item's
                    ' index; for example, 2 old items put the new one at index 2. The ItemCheck
                    ' event this raises runs before the arrays grow.
                    CheckedListBoxText.SetItemChecked(intTotal, True)
                    blFileChecked = True
                    ' Re-read after the Add, so the arrays are sized to the new count and the new
                    ' entry lands at its last index.
                    intTotal = CheckedListBoxText.Items.Count
                    ReDim Preserve StrOptionMogishikenEnglishTextModeLoadPath(intTotal - 1)
                    ReDim Preserve StrOptionMogishikenEnglishTextModeLoadName(intTotal - 1)
                    ReDim Preserve BlOptionMogishikenEnglishTextModeLoadChecked(intTotal - 1)
                    StrOptionMogishikenEnglishTextModeLoadPath(intTotal - 1) = strFilePath
                    StrOptionMogishikenEnglishTextModeLoadName(intTotal - 1) = strFileName
                    BlOptionMogishikenEnglishTextModeLoadChecked(intTotal - 1) = blFileChecked
                    ' A registration counts as a change, so OK will save the options.
                    ButtonSaveOptions.Enabled = True
                    RichTextBoxEditText.Left = -20000
                    PanelCheckedListBox.Left = 10
                    ' Chooses the blinking hint from the list size, the main Start button and the
                    ' creation flags. It shows no hint while idle and not making WAVE files, a
                    ' pick prompt while an exam waits, and a check prompt or a pick prompt for
                    ' multi-file or single-file WAVE creation.
                    If intTotal = 0 Then
                        LabelInfoMogishiken.Text = "下のリストに登録ファイルがありません。登録して下さい。"
                    ElseIf ((intTotal > 0) And (BlMakeMogishikenWaveFile = False) And (frmMain.ButtonStart.Enabled = True)) Then
                        LabelInfoMogishiken.Text = ""
                    ElseIf (frmMain.ButtonStart.Enabled = False) And (BlMakeMogishikenWaveFile = False) Then
                        LabelInfoMogishiken.Text = "下のリストから出題したいファイルを選択（クリック）して下さい。"
                        ' This caption is one of the conditions that CheckedListBoxText_Click and
                        ' ButtonCancelMogishiken_Click test before acting.
                        ButtonCancelMogishiken.Text = "出題キャンセル"
                    ElseIf (BlMakeMogishikenWaveFile = True) And (BlMakeMogishikenMultiWaveFile = True) Then
                        LabelInfoMogishiken.Text = "下のリストから作成したいファイルにチェックマークをつけて下さい。"
                    ElseIf (BlMakeMogishikenWaveFile = True) And (BlMakeMogishikenMultiWaveFile = False) Then
                        LabelInfoMogishiken.Text = "下のリストから作成したいファイルを選択（クリック）して下さい。"
                    End If
                    LabelInfoMogishiken.Visible = True
                    ' TimerBlinkTask makes the hint flash; see TimerBlinkTask_Tick for the timing.
                    TimerBlinkTask.Enabled = True
                Else
                    ' Declining restores the list view and disables ButtonSaveOptions, so OK will
                    ' not save for this step.
                    RichTextBoxEditText.Left = -20000
                    PanelCheckedListBox.Left = 10
                    ButtonSaveOptions.Enabled = False
                    Exit Sub
                End If

            ' Japanese counterpart: identical file handling, with the Japanese arrays and creation
            ' flags.
            Case False
                If OpenFileDialogTextFile.ShowDialog() = DialogResult.Cancel Then
                    Exit Sub
                End If
                Dim strOpenFileName As String
                strOpenFileName = System.IO.Path.GetFileName(OpenFileDialogTextFile.FileName)
                Dim intTotal As Integer
                Dim strItemName As String
                intTotal = CheckedListBoxText.Items.Count
                If intTotal <> 0 Then
                    Dim intLoop As Integer
                    For intLoop = 0 To intTotal - 1
                        strItemName = CStr(CheckedListBoxText.Items.Item(intLoop))
                        If strItemName = strOpenFileName Then
                            MsgBox("同名ファイルは登録出来ません。", MsgBoxStyle.Critical, "エラー")
                            Exit Sub
                        End If
                    Next intLoop
                End If
                Try
                    RichTextBoxEditText.Text = ""
                    RichTextBoxEditText.LoadFile(OpenFileDialogTextFile.FileName, RichTextBoxStreamType.PlainText)
                    PanelCheckedListBox.Left = -20000
                    RichTextBoxEditText.Left = 14
                Catch ex As System.IO.IOException When Not System.IO.File.Exists(OpenFileDialogTextFile.FileName)
                    Dim resutlTest As MsgBoxResult = MsgBox("ファイルが見つかりません。新規作成しますか？", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "確認")
                    If resutlTest = MsgBoxResult.Yes Then
                        RichTextBoxEditText.Text = ""
                        RichTextBoxEditText.SaveFile(OpenFileDialogTextFile.FileName, RichTextBoxStreamType.PlainText)
                        strFilePath = OpenFileDialogTextFile.FileName
                        strFileName = System.IO.Path.GetFileName(strFilePath)
                        ButtonSaveOptions.Text = "保存・登録"
                        ButtonSaveOptions.Enabled = True
                        PanelCheckedListBox.Left = -20000
                        RichTextBoxEditText.Left = 14
                        RichTextBoxEditText.Focus()
                        Exit Sub
                    Else
                        RichTextBoxEditText.Left = -20000
                        PanelCheckedListBox.Left = 10
                        RichTextBoxEditText.Focus()
                        Exit Sub
                    End If
                End Try
                Dim resulTestOK As MsgBoxResult = MsgBox("登録してよろしいですか？", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "確認")
                If resulTestOK = MsgBoxResult.Yes Then
                    strFilePath = OpenFileDialogTextFile.FileName
                    strFileName = System.IO.Path.GetFileName(strFilePath)
                    CheckedListBoxText.Items.Add(strFileName)
                    ' Same index rule as the English branch: the count from before the Add is the
                    ' new item's index.
                    CheckedListBoxText.SetItemChecked(intTotal, True)
                    blFileChecked = True
                    intTotal = CheckedListBoxText.Items.Count
                    ReDim Preserve StrOptionMogishikenJapaneseTextModeLoadPath(intTotal - 1)
                    ReDim Preserve StrOptionMogishikenJapaneseTextModeLoadName(intTotal - 1)
                    ReDim Preserve BlOptionMogishikenJapaneseTextModeLoadChecked(intTotal - 1)
                    StrOptionMogishikenJapaneseTextModeLoadPath(intTotal - 1) = strFilePath
                    StrOptionMogishikenJapaneseTextModeLoadName(intTotal - 1) = strFileName
                    BlOptionMogishikenJapaneseTextModeLoadChecked(intTotal - 1) = blFileChecked
                    ButtonSaveOptions.Enabled = True
                    RichTextBoxEditText.Left = -20000
                    PanelCheckedListBox.Left = 10
                    If intTotal = 0 Then
                        LabelInfoMogishiken.Text = "下のリストに登録ファイルがありません。登録して下さい。"
                    ElseIf ((intTotal > 0) And (BlMakeJapaneseMogishikenWaveFile = False) And (frmMain.ButtonStart.Enabled = True)) Then
                        LabelInfoMogishiken.Text = ""
                    ElseIf (frmMain.ButtonStart.Enabled = False) And (BlMakeJapaneseMogishikenWaveFile = False) Then
                        LabelInfoMogishiken.Text = "下のリストから出題したいファイルを選択（クリック）して下さい。"
                        ButtonCancelMogishiken.Text = "出題キャンセル"
                    ElseIf (BlMakeJapaneseMogishikenWaveFile = True) And (BlMakeJapaneseMogishikenMultiWaveFile = True) Then
                        LabelInfoMogishiken.Text = "下のリストから作成したいファイルにチェックマークをつけて下さい。"
                    ElseIf (BlMakeJapaneseMogishikenWaveFile = True) And (BlMakeJapaneseMogishikenMultiWaveFile = False) Then
                        LabelInfoMogishiken.Text = "下のリストから作成したいファイルを選択（クリック）して下さい。"
                    End If
                    LabelInfoMogishiken.Visible = True
                    TimerBlinkTask.Enabled = True
                Else
                    RichTextBoxEditText.Left = -20000
                    PanelCheckedListBox.Left = 10
                    ButtonSaveOptions.Enabled = False
                    Exit Sub
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Updates the active language's auto start/end flag at once and marks the settings as changed.
    ''' An Indeterminate state matches neither test and leaves the flag as it was. PvSaveOptions
    ''' reads the check box again when it saves.
    ''' </summary>
    Private Sub CheckBoxAutoAddStartEndCode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxAutoAddStartEndCode.CheckedChanged
        Select Case BlOptionSelectedEnglishCw
            Case True
                If CheckBoxAutoAddStartEndCode.CheckState = CheckState.Checked Then
                    BlOptionAutoAddStartEndCode = True
                ElseIf CheckBoxAutoAddStartEndCode.CheckState = CheckState.Unchecked Then
                    BlOptionAutoAddStartEndCode = False
                End If
                ButtonSaveOptions.Enabled = True
            Case False
                If CheckBoxAutoAddStartEndCode.CheckState = CheckState.Checked Then
                    BlOptionJpAutoAddStartEndCode = True
                ElseIf CheckBoxAutoAddStartEndCode.CheckState = CheckState.Unchecked Then
                    BlOptionJpAutoAddStartEndCode = False
                End If
                ButtonSaveOptions.Enabled = True
        End Select
        
    End Sub

    ''' <summary>
    ''' Each time the dialog becomes active while the empty-list hint is showing, focus moves to
    ''' ButtonRegistry. The test compares the hint text, so it depends on the exact string set in
    ''' Load and ButtonRemoveAll_Click.
    ''' </summary>
    Private Sub DialogOptionMogishiken_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If LabelInfoMogishiken.Text = "下のリストに登録ファイルがありません。登録して下さい。" Then
            ButtonRegistry.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Runs when the dialog closes, including after OK. In self-select mode (2) with the main Start
    ''' button disabled, the options are not saved; otherwise the radio choice is mirrored into
    ''' DialogOption and PvSaveOptions runs. In both cases the hint, the timer and the cancel button
    ''' are turned off, and frmMain's mode, Start, Stop, Pass and tone controls are returned to
    ''' idle.
    ''' </summary>
    Private Sub DialogOptionMogishiken_FormClosing(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' If() picks the English or the Japanese select mode. For example, Japanese mode 2 with
        ' Start disabled skips the save, while mode 1 always saves.
        If If(BlOptionSelectedEnglishCw, IntOptionEnglishTextSelectMode, IntOptionJapaneseTextSelectMode) = 2 And (frmMain.ButtonStart.Enabled = False) Then
            ButtonCancelMogishiken.Enabled = False
            LabelInfoMogishiken.Visible = False
            TimerBlinkTask.Enabled = False
        Else
            ' Mirrors the chosen radio into DialogOption's matching button, so that dialog agrees
            ' with this one.
            If RadioButtonRandomText.Checked = True Then
                DialogOption.RadioButtonRandomText.Checked = True
            ElseIf RadioButtonSelfSelect.Checked = True Then
                DialogOption.RadioButtonSelfSelect.Checked = True
            End If
            PvSaveOptions()
        End If
        ' These steps follow both branches, so any close leaves frmMain with Start enabled and
        ' Stop disabled, whatever state it was in.
        TimerBlinkTask.Enabled = False
        LabelInfoMogishiken.Visible = False
        ButtonCancelMogishiken.Enabled = False
        frmMain.RadioButtonHugoulkakunin.Enabled = True
        frmMain.RadioButton1Mojijushin.Enabled = True
        frmMain.RadioButtonKikinagashi.Enabled = True
        frmMain.RadioButtonMogishiken.Enabled = True
        frmMain.ComboBoxMogishikenMenu.Enabled = True
        frmMain.ButtonStart.Enabled = True
        frmMain.ButtonStop.Enabled = False
        frmMain.ButtonPass.Enabled = True
        frmMain.NumericUpDownToneFreq.Enabled = True
    End Sub

    ''' <summary>
    ''' While the main Start button is disabled, Escape sets the global BlAbortMakeWaveFiles to
    ''' True. Other keys, and Escape while idle, change nothing here.
    ''' </summary>
    Private Sub DialogOptionMogishiken_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If frmMain.ButtonStart.Enabled = False Then
            Select Case e.KeyCode
                Case Keys.Escape
                    BlAbortMakeWaveFiles = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Starts from an empty list and loads the active language's saved options. It then sets the
    ''' check box and radios, and checks each listed entry's file, removing entries whose file is
    ''' missing. It ends by choosing the blinking hint and disabling ButtonSaveOptions.
    ''' </summary>
    Private Sub DialogOptionMogishiken_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cleared before the options load, so no item from an earlier showing reaches the scan
        ' below.
        CheckedListBoxText.Items.Clear()
        Dim intTotal As Integer
        Select Case BlOptionSelectedEnglishCw
            Case False
                ' Options are loaded before any control is set from them.
                PlLoadJapaneseAllOptions(False, SETTING_JP_MOGISHIKEN)
                ' Setting Checked can raise CheckBoxAutoAddStartEndCode_CheckedChanged, which
                ' enables ButtonSaveOptions; the disable at the end of Load undoes that.
                CheckBoxAutoAddStartEndCode.Checked = BlOptionJpAutoAddStartEndCode
                ' In Visual Basic CInt(True) is -1 and CInt(False) is 0. With a stored mode of 1
                ' or 2 this test fails, and the Else copies DialogOption's radio; for example,
                ' mode 1 with that radio checked compares 1 with -1. Only a mode of 0 with the
                ' radio unchecked takes the first branch, which sets False. The self-select test
                ' below works the same way.
                If (IntOptionJapaneseTextSelectMode = CInt(DialogOption.RadioButtonRandomText.Checked)) Then
                    RadioButtonRandomText.Checked = CBool(IntOptionJapaneseTextSelectMode)
                Else
                    RadioButtonRandomText.Checked = DialogOption.RadioButtonRandomText.Checked
                End If
                If (IntOptionJapaneseTextSelectMode = CInt(DialogOption.RadioButtonSelfSelect.Checked)) Then
                    RadioButtonSelfSelect.Checked = CBool(IntOptionJapaneseTextSelectMode)
                Else
                    RadioButtonSelfSelect.Checked = DialogOption.RadioButtonSelfSelect.Checked
                End If
                ' Counted after the load call; the scan below covers the items present at this
                ' point.
                intTotal = CheckedListBoxText.Items.Count
                If intTotal > 0 Then
                    Dim intCount As Integer
                    Dim strLoadFmFile() As String
                    ' Reads each registered path only to find out whether it can still be opened;
                    ' the lines read are not used.
                    For intCount = intTotal - 1 To 0 Step -1
                        Try
                            ' A missing folder raises DirectoryNotFoundException, whose empty
                            ' handler keeps the entry; only FileNotFoundException leads to
                            ' removal.
                            strLoadFmFile = System.IO.File.ReadAllLines(StrOptionMogishikenJapaneseTextModeLoadPath(intCount))
                        Catch ex As System.IO.DirectoryNotFoundException
                        Catch ex As System.IO.FileNotFoundException
                            Dim strSelectionItem As String = CheckedListBoxText.Text
                            ' Removing the last entry: its slot is cleared, all three arrays
                            ' shrink by one, and then the list item goes. For the only entry,
                            ' index 0, ReDim Preserve to -1 leaves the arrays empty.
                            If intCount = intTotal - 1 Then
                                StrOptionMogishikenJapaneseTextModeLoadName(intCount) = Nothing
                                StrOptionMogishikenJapaneseTextModeLoadPath(intCount) = Nothing
                                BlOptionMogishikenJapaneseTextModeLoadChecked(intCount) = False
                                ReDim Preserve StrOptionMogishikenJapaneseTextModeLoadName(intCount - 1)
                                ReDim Preserve StrOptionMogishikenJapaneseTextModeLoadPath(intCount - 1)
                                ReDim Preserve BlOptionMogishikenJapaneseTextModeLoadChecked(intCount - 1)
                                CheckedListBoxText.Items.RemoveAt(intCount)
                            ElseIf intCount < intTotal - 1 Then
                                Dim intC As Integer
                                For intC = intCount To intTotal - 1
                                    If intC = intTotal - 1 Then
                                        StrOptionMogishikenJapaneseTextModeLoadName(intC) = Nothing
                                        StrOptionMogishikenJapaneseTextModeLoadPath(intC) = Nothing
                                        BlOptionMogishikenJapaneseTextModeLoadChecked(intC) = False
                                        ReDim Preserve StrOptionMogishikenJapaneseTextModeLoadName(intC - 1)
                                        ReDim Preserve StrOptionMogishikenJapaneseTextModeLoadPath(intC - 1)
                                        ReDim Preserve BlOptionMogishikenJapaneseTextModeLoadChecked(intC - 1)
                                        CheckedListBoxText.Items.RemoveAt(intCount)
                                        Exit For
                                    ElseIf intC < intTotal - 1 Then
                                        StrOptionMogishikenJapaneseTextModeLoadName(intC) = StrOptionMogishikenJapaneseTextModeLoadName(intC + 1)
                                        StrOptionMogishikenJapaneseTextModeLoadPath(intC) = StrOptionMogishikenJapaneseTextModeLoadPath(intC + 1)
                                        BlOptionMogishikenJapaneseTextModeLoadChecked(intC) = BlOptionMogishikenJapaneseTextModeLoadChecked(intC + 1)
                                    End If
                                Next
                            End If
                            ' The scan runs from the last entry down, so a removal moves only
                            ' entries already checked. The count is re-read after it.
                            intTotal = CheckedListBoxText.Items.Count
                        End Try
                    Next
                End If
            ' English counterpart: the same steps with the English options and arrays; the files
            ' are read with ReadAllLines' default encoding.
            Case True
                PlLoadAllOptions(False, SETTING_MOGISHIKEN)
                CheckBoxAutoAddStartEndCode.Checked = BlOptionAutoAddStartEndCode
                If (IntOptionEnglishTextSelectMode = CInt(DialogOption.RadioButtonRandomText.Checked)) Then
                    RadioButtonRandomText.Checked = CBool(IntOptionEnglishTextSelectMode)
                Else
                    RadioButtonRandomText.Checked = DialogOption.RadioButtonRandomText.Checked
                End If
                If (IntOptionEnglishTextSelectMode = CInt(DialogOption.RadioButtonSelfSelect.Checked)) Then
                    RadioButtonSelfSelect.Checked = CBool(IntOptionEnglishTextSelectMode)
                Else
                    RadioButtonSelfSelect.Checked = DialogOption.RadioButtonSelfSelect.Checked
                End If
                intTotal = CheckedListBoxText.Items.Count
                If intTotal > 0 Then
                    Dim intCount As Integer
                    Dim strLoadFmFile() As String
                    For intCount = intTotal - 1 To 0 Step -1
                        Try
                            strLoadFmFile = System.IO.File.ReadAllLines(StrOptionMogishikenEnglishTextModeLoadPath(intCount))
                        Catch ex As System.IO.DirectoryNotFoundException
                        Catch ex As System.IO.FileNotFoundException
                            Dim strSelectionItem As String = CheckedListBoxText.Text
                            If intCount = intTotal - 1 Then
                                StrOptionMogishikenEnglishTextModeLoadName(intCount) = Nothing
                                StrOptionMogishikenEnglishTextModeLoadPath(intCount) = Nothing
                                BlOptionMogishikenEnglishTextModeLoadChecked(intCount) = False
                                ReDim Preserve StrOptionMogishikenEnglishTextModeLoadName(intCount - 1)
                                ReDim Preserve StrOptionMogishikenEnglishTextModeLoadPath(intCount - 1)
                                ReDim Preserve BlOptionMogishikenEnglishTextModeLoadChecked(intCount - 1)
                                CheckedListBoxText.Items.RemoveAt(intCount)
                            ElseIf intCount < intTotal - 1 Then
                                Dim intC As Integer
                                For intC = intCount To intTotal - 1
                                    If intC = intTotal - 1 Then
                                        StrOptionMogishikenEnglishTextModeLoadName(intC) = Nothing
                                        StrOptionMogishikenEnglishTextModeLoadPath(intC) = Nothing
                                        BlOptionMogishikenEnglishTextModeLoadChecked(intC) = False
                                        ReDim Preserve StrOptionMogishikenEnglishTextModeLoadName(intC - 1)
                                        ReDim Preserve StrOptionMogishikenEnglishTextModeLoadPath(intC - 1)
                                        ReDim Preserve BlOptionMogishikenEnglishTextModeLoadChecked(intC - 1)
                                        CheckedListBoxText.Items.RemoveAt(intCount)
                                        Exit For
                                    ElseIf intC < intTotal - 1 Then
                                        StrOptionMogishikenEnglishTextModeLoadName(intC) = StrOptionMogishikenEnglishTextModeLoadName(intC + 1)
                                        StrOptionMogishikenEnglishTextModeLoadPath(intC) = StrOptionMogishikenEnglishTextModeLoadPath(intC + 1)
                                        BlOptionMogishikenEnglishTextModeLoadChecked(intC) = BlOptionMogishikenEnglishTextModeLoadChecked(intC + 1)
                                    End If
                                Next
                            End If
                            intTotal = CheckedListBoxText.Items.Count
                        End Try
                    Next
                End If
        End Select
        ' The order of the tests decides which hint wins; for example, an empty list shows the
        ' register prompt even while WAVE creation is set up.
        If intTotal = 0 Then
            ' The Activated handler compares this exact text to move focus to ButtonRegistry.
            LabelInfoMogishiken.Text = "下のリストに登録ファイルがありません。登録して下さい。"
        ElseIf ((intTotal > 0) And (If(BlOptionSelectedEnglishCw, BlMakeMogishikenWaveFile, BlMakeJapaneseMogishikenWaveFile) = False) And (frmMain.ButtonStart.Enabled = True)) Then
            LabelInfoMogishiken.Text = ""
        ElseIf (frmMain.ButtonStart.Enabled = False) And (If(BlOptionSelectedEnglishCw, BlMakeMogishikenWaveFile, BlMakeJapaneseMogishikenWaveFile) = False) Then
            LabelInfoMogishiken.Text = "下のリストから出題したいファイルを選択（クリック）して下さい。"
            ' Sets the caption that CheckedListBoxText_Click requires before it starts an exam.
            ButtonCancelMogishiken.Text = "出題キャンセル"
        ElseIf (If(BlOptionSelectedEnglishCw, BlMakeMogishikenWaveFile, BlMakeJapaneseMogishikenWaveFile) = True) And (If(BlOptionSelectedEnglishCw, BlMakeMogishikenMultiWaveFile, BlMakeJapaneseMogishikenMultiWaveFile) = True) Then
            LabelInfoMogishiken.Text = "下のリストから作成したいファイルにチェックマークをつけて下さい。"
        ElseIf (If(BlOptionSelectedEnglishCw, BlMakeMogishikenWaveFile, BlMakeJapaneseMogishikenWaveFile) = True) And (If(BlOptionSelectedEnglishCw, BlMakeMogishikenMultiWaveFile, BlMakeJapaneseMogishikenMultiWaveFile) = False) Then
            LabelInfoMogishiken.Text = "下のリストから作成したいファイルを選択（クリック）して下さい。"
        End If
        LabelInfoMogishiken.Visible = True
        TimerBlinkTask.Enabled = True
        ' Done last, so the control changes made during Load, including the check box and radios,
        ' leave nothing marked as changed.
        ButtonSaveOptions.Enabled = False
    End Sub

    ''' <summary>
    ''' Runs on every change of this radio, checked or unchecked, since it does not read Checked. It
    ''' enables the cancel button and the blinking hint and marks the settings as changed.
    ''' </summary>
    Private Sub RadioButtonSelfSelect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonSelfSelect.CheckedChanged
        ButtonCancelMogishiken.Enabled = True
        ButtonSaveOptions.Enabled = True
        TimerBlinkTask.Enabled = True
        LabelInfoMogishiken.Visible = True
    End Sub

    ''' <summary>
    ''' Counterpart for the random radio: turns the cancel button and the hint off and marks the
    ''' settings as changed. It also runs whether the radio became checked or unchecked.
    ''' </summary>
    Private Sub RadioButtonRandomText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonRandomText.CheckedChanged
        ButtonCancelMogishiken.Enabled = False
        ButtonSaveOptions.Enabled = True
        TimerBlinkTask.Enabled = False
        LabelInfoMogishiken.Visible = False
    End Sub

    ''' <summary>
    ''' Starts an exam from the clicked file. The main window's mode controls are locked and its
    ''' counters and answer cleared. The file's lines go into StrExamSelectedTextFile, or into
    ''' StrExamSelectedJapaneseTextFile read as shift_jis, and frmMain.TimerPlayingMogishiken is
    ''' enabled. A missing file offers to remove the entry.
    ''' </summary>
    Private Sub CheckedListBoxText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckedListBoxText.Click
        ' A click below the rows, with no row selected, is no file click.
        If CheckedListBoxText.SelectedIndex = -1 Then Exit Sub
        Select Case BlOptionSelectedEnglishCw
            Case True
                ' All three conditions must hold. Load, ButtonRegistry_Click and
                ' ButtonCancelMogishiken_Click set the label text and this caption together.
                If LabelInfoMogishiken.Text = "下のリストから出題したいファイルを選択（クリック）して下さい。" And (ButtonCancelMogishiken.Text = "出題キャンセル") And RadioButtonSelfSelect.Checked = True Then
                    frmMain.ButtonStart.Enabled = False
                    frmMain.ButtonStop.Enabled = True
                    frmMain.RadioButtonHugoulkakunin.Enabled = False
                    frmMain.CheckBoxHugoukakuninKeyOn.Enabled = False
                    frmMain.RadioButton1Mojijushin.Enabled = False
                    frmMain.RadioButtonKikinagashi.Enabled = False
                    frmMain.ComboBoxMogishikenMenu.Enabled = False
                    frmMain.ButtonPass.Enabled = False
                    frmMain.LabelMakeWaveOptionLeftParenthesus.Visible = False
                    frmMain.LabelMakeWaveOptionRightParenthesus.Visible = False
                    frmMain.CheckBoxMakeWaveOption.Visible = False
                    frmMain.PanelSpeed.Enabled = True
                    frmMain.LabelAnswer.ForeColor = Color.White
                    ' The shown question and correct-answer counts restart from "0" for this exam.
                    frmMain.LabelShutsudaisuu.Text = "0"
                    frmMain.LabelSeikaisuu.Text = "0"
                    frmMain.StrAnswerMogi = ""
                    frmMain.IntCountStrMogiLen = 0
                    IntCountStartEnd = 0
                    ' The previous exam text is dropped before the read, so a failed read leaves
                    ' it as Nothing.
                    StrExamSelectedTextFile = Nothing
                    BlMakeMogiText = CStr(False)
                    frmMain.PanelEnglish.Enabled = False
                    ' Once the label reads "出題中", the first condition above no longer holds, so a
                    ' further click cannot start a second exam.
                    LabelInfoMogishiken.Text = "出題中"
                    ' Taken after the earlier check that rejects -1, so it indexes an existing row
                    ' and its array slot.
                    Dim intSelectedIndex As Integer = CheckedListBoxText.SelectedIndex
                    Dim inputstr() As String
                    Try
                        ' Read with ReadAllLines' default encoding; the Japanese branch passes
                        ' shift_jis instead.
                        inputstr = System.IO.File.ReadAllLines(StrOptionMogishikenEnglishTextModeLoadPath(intSelectedIndex))
                    Catch ex As System.IO.FileNotFoundException
                        Dim resulttest As Object
                        ' OK removes the entry and Cancel keeps it; either way the method returns
                        ' without starting the timer.
                        resulttest = MsgBox("登録したファイルが見つかりません。登録を削除してください。", MsgBoxStyle.Critical Or MsgBoxStyle.OkCancel, "確認")
                        Select Case resulttest
                            Case MsgBoxResult.Ok
                                ' The entry leaves the arrays with its list item, as in
                                ' ButtonRemoveOne_Click.
                                Dim intC As Integer
                                ' Shift-down removal: with 3 items and index 0, slot 1 is copied
                                ' to 0 and slot 2 to 1, and the arrays are cut to upper bound 1
                                ' while the list still holds 3 items, just before RemoveAt.
                                For intC = intSelectedIndex To CheckedListBoxText.Items.Count - 2
                                    StrOptionMogishikenEnglishTextModeLoadName(intC) = StrOptionMogishikenEnglishTextModeLoadName(intC + 1)
                                    StrOptionMogishikenEnglishTextModeLoadPath(intC) = StrOptionMogishikenEnglishTextModeLoadPath(intC + 1)
                                    BlOptionMogishikenEnglishTextModeLoadChecked(intC) = BlOptionMogishikenEnglishTextModeLoadChecked(intC + 1)
                                Next
                                ReDim Preserve StrOptionMogishikenEnglishTextModeLoadName(CheckedListBoxText.Items.Count - 2)
                                ReDim Preserve StrOptionMogishikenEnglishTextModeLoadPath(CheckedListBoxText.Items.Count - 2)
                                ReDim Preserve BlOptionMogishikenEnglishTextModeLoadChecked(CheckedListBoxText.Items.Count - 2)
                                CheckedListBoxText.Items.RemoveAt(intSelectedIndex)
                                ' The shortened list is saved at once through PvSaveOptions, which
                                ' also disables ButtonSaveOptions.
                                PvSaveOptions()
                            Case MsgBoxResult.Cancel
                                Exit Sub
                        End Select
                        Exit Sub
                    End Try
                    ' Only a successful read gets here; the text is handed over before the caption
                    ' changes and the timer starts.
                    StrExamSelectedTextFile = inputstr
                    ButtonCancelMogishiken.Text = "出題中止"
                    ' Enabled last, after the exam text and counters are set.
                    frmMain.TimerPlayingMogishiken.Enabled = True
                End If
            ' Japanese counterpart. The exam text goes to StrExamSelectedJapaneseTextFile, the
            ' file is read as shift_jis, and PanelSpeed is left as it is.
            Case False
                If LabelInfoMogishiken.Text = "下のリストから出題したいファイルを選択（クリック）して下さい。" And (ButtonCancelMogishiken.Text = "出題キャンセル") And RadioButtonSelfSelect.Checked = True Then
                    frmMain.ButtonStart.Enabled = False
                    frmMain.ButtonStop.Enabled = True
                    frmMain.RadioButtonHugoulkakunin.Enabled = False
                    frmMain.CheckBoxHugoukakuninKeyOn.Enabled = False
                    frmMain.RadioButton1Mojijushin.Enabled = False
                    frmMain.RadioButtonKikinagashi.Enabled = False
                    frmMain.ComboBoxMogishikenMenu.Enabled = False
                    frmMain.ButtonPass.Enabled = False
                    frmMain.LabelMakeWaveOptionLeftParenthesus.Visible = False
                    frmMain.LabelMakeWaveOptionRightParenthesus.Visible = False
                    frmMain.CheckBoxMakeWaveOption.Visible = False
                    frmMain.LabelAnswer.ForeColor = Color.White
                    frmMain.LabelShutsudaisuu.Text = "0"
                    frmMain.LabelSeikaisuu.Text = "0"
                    frmMain.StrAnswerMogi = ""
                    frmMain.IntCountStrMogiLen = 0
                    IntCountStartEnd = 0
                    StrExamSelectedJapaneseTextFile = Nothing
                    BlMakeMogiText = CStr(False)
                    frmMain.PanelEnglish.Enabled = False
                    LabelInfoMogishiken.Text = "出題中"
                    Dim intSelectedIndex As Integer = CheckedListBoxText.SelectedIndex
                    Dim inputstr() As String
                    Try
                        inputstr = System.IO.File.ReadAllLines(StrOptionMogishikenJapaneseTextModeLoadPath(intSelectedIndex), System.Text.Encoding.GetEncoding("shift_jis"))
                    Catch ex As System.IO.FileNotFoundException
                        Dim resulttest As Object
                        resulttest = MsgBox("登録したファイルが見つかりません。登録を削除してください。", MsgBoxStyle.Critical Or MsgBoxStyle.OkCancel, "確認")
                        Select Case resulttest
                            Case MsgBoxResult.Ok
                                ' The entry leaves the arrays with its list item, as in
                                ' ButtonRemoveOne_Click.
                                Dim intC As Integer
                                For intC = intSelectedIndex To CheckedListBoxText.Items.Count - 2
                                    StrOptionMogishikenJapaneseTextModeLoadName(intC) = StrOptionMogishikenJapaneseTextModeLoadName(intC + 1)
                                    StrOptionMogishikenJapaneseTextModeLoadPath(intC) = StrOptionMogishikenJapaneseTextModeLoadPath(intC + 1)
                                    BlOptionMogishikenJapaneseTextModeLoadChecked(intC) = BlOptionMogishikenJapaneseTextModeLoadChecked(intC + 1)
                                Next
                                ReDim Preserve StrOptionMogishikenJapaneseTextModeLoadName(CheckedListBoxText.Items.Count - 2)
                                ReDim Preserve StrOptionMogishikenJapaneseTextModeLoadPath(CheckedListBoxText.Items.Count - 2)
                                ReDim Preserve BlOptionMogishikenJapaneseTextModeLoadChecked(CheckedListBoxText.Items.Count - 2)
                                CheckedListBoxText.Items.RemoveAt(intSelectedIndex)
                                PvSaveOptions()
                            Case MsgBoxResult.Cancel
                                Exit Sub
                        End Select
                        Exit Sub
                    End Try
                    StrExamSelectedJapaneseTextFile = inputstr
                    ButtonCancelMogishiken.Text = "出題中止"
                    frmMain.TimerPlayingMogishiken.Enabled = True
                End If

        End Select

    End Sub

    ''' <summary>
    ''' ItemCheck fires before the new state is applied, so GetItemCheckState returns the old state
    ''' and the stored flag is set to its opposite, the new state. For example, ticking an unchecked
    ''' item reads Unchecked and stores True. The UBound guard skips items that the arrays do not
    ''' yet cover. Any check change also enables both remove buttons and marks the settings as
    ''' changed.
    ''' </summary>
    Private Sub CheckedListBoxText_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles CheckedListBoxText.ItemCheck
        Dim intItemIndex As Integer
        intItemIndex = e.Index
        ButtonRemoveOne.Enabled = True
        ButtonRemoveAll.Enabled = True
        Select Case BlOptionSelectedEnglishCw
            Case True
                If intItemIndex <= UBound(BlOptionMogishikenEnglishTextModeLoadChecked) Then
                    If CheckedListBoxText.GetItemCheckState(intItemIndex) = CheckState.Checked Then
                        BlOptionMogishikenEnglishTextModeLoadChecked(intItemIndex) = False
                    ElseIf CheckedListBoxText.GetItemCheckState(intItemIndex) = CheckState.Unchecked Then
                        BlOptionMogishikenEnglishTextModeLoadChecked(intItemIndex) = True
                    End If
                End If
            Case False
                If intItemIndex <= UBound(BlOptionMogishikenJapaneseTextModeLoadChecked) Then
                    If CheckedListBoxText.GetItemCheckState(intItemIndex) = CheckState.Checked Then
                        BlOptionMogishikenJapaneseTextModeLoadChecked(intItemIndex) = False
                    ElseIf CheckedListBoxText.GetItemCheckState(intItemIndex) = CheckState.Unchecked Then
                        BlOptionMogishikenJapaneseTextModeLoadChecked(intItemIndex) = True
                    End If
                End If
        End Select
        ButtonSaveOptions.Enabled = True
    End Sub

    Private Sub CheckedListBoxText_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckedListBoxText.MouseClick
    End Sub

    ''' <summary>
    ''' While idle (Start enabled), a double-click marks the settings as changed and, with no row
    ''' selected, disables the remove buttons. While single-file WAVE creation is set up (Start
    ''' disabled, creation on, multi off), it reads the selected file and asks for a WAVE path named
    ''' after it. It then adds start/end codes if they are enabled, calls PlMakeWaveMogishiken,
    ''' restores the main window and closes the dialog.
    ''' </summary>
    Private Sub CheckedListBoxText_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckedListBoxText.MouseDoubleClick
        Select Case BlOptionSelectedEnglishCw
            Case True
                If frmMain.ButtonStart.Enabled = True Then
                    ButtonSaveOptions.Enabled = True
                    If CheckedListBoxText.SelectedIndex = -1 Then
                        ButtonRemoveOne.Enabled = False
                        ButtonRemoveAll.Enabled = False
                        Exit Sub
                    End If
                ElseIf (frmMain.ButtonStart.Enabled = False) And (BlMakeMogishikenWaveFile = True) And (BlMakeMogishikenMultiWaveFile = False) Then
                    ' SelectedIndex is -1 when the double-click hit no row, and nothing happens
                    ' then.
                    Dim intIndex As Integer = CheckedListBoxText.SelectedIndex
                    Dim strFileForMakeWave() As String
                    If intIndex = -1 Then Exit Sub
                    Try
                        strFileForMakeWave = System.IO.File.ReadAllLines(StrOptionMogishikenEnglishTextModeLoadPath(intIndex))
                    Catch ex As System.IO.FileNotFoundException
                        MsgBox("登録したファイルが見つかりません。登録を削除してください。", MsgBoxStyle.Critical, "確認")
                        Exit Sub
                    End Try
                    ' Upper bound of the lines array: an empty file gives -1 and a one-line file
                    ' gives 0.
                    Dim intFileLine As Integer = UBound(strFileForMakeWave)
                    ' In Visual Basic a string compared with Nothing is also equal to "". A file
                    ' with no line, or whose first line is blank, is therefore treated like
                    ' unreadable content, and the main window controls are restored.
                    If intFileLine = -1 OrElse strFileForMakeWave(0) = Nothing Then
                        frmMain.TimerPlayingMogishiken.Enabled = False
                        MsgBox("ファイル:" & StrOptionMogishikenEnglishTextModeLoadPath(intIndex) & "の中身が空、または読めません。", MsgBoxStyle.Critical, "エラー")
                        frmMain.RadioButtonHugoulkakunin.Enabled = True
                        frmMain.RadioButton1Mojijushin.Enabled = True
                        frmMain.RadioButtonKikinagashi.Enabled = True
                        frmMain.RadioButtonMogishiken.Enabled = True
                        frmMain.ComboBoxMogishikenMenu.Enabled = True
                        frmMain.ButtonStart.Enabled = True
                        frmMain.ButtonStop.Enabled = False
                        frmMain.ButtonPass.Enabled = True
                        frmMain.NumericUpDownToneFreq.Enabled = True
                        Exit Sub
                    ElseIf strFileForMakeWave(0) <> Nothing Then
                        ' The suggested WAVE name is the list text minus its last four characters;
                        ' for example, "exam1.txt" (9 characters) becomes "exam1".
                        Dim strSelectItemName As String = CheckedListBoxText.Text
                        Dim intLen As Integer = Len(strSelectItemName)
                        strSelectItemName = Mid(strSelectItemName, 1, intLen - 4)
                        frmMain.SaveFileDialogWave.FileName = strSelectItemName
                        Dim dr As Object = frmMain.SaveFileDialogWave.ShowDialog()
                        ' DialogResult.Cancel and MsgBoxResult.Cancel both have the value 2, so
                        ' this test catches a cancelled save dialog, and nothing is made.
                        If dr = MsgBoxResult.Cancel Then
                            Exit Sub
                        End If
                        StrSaveWavePathName = frmMain.SaveFileDialogWave.FileName
                        For intIndex = 0 To intFileLine
                            If BlOptionAutoAddStartEndCode = True Then
                                If intIndex = 0 Then
                                    strFileForMakeWave(0) = "HR HR = " & strFileForMakeWave(0)
                                    If intIndex = intFileLine Then
                                        strFileForMakeWave(intIndex) = Trim(strFileForMakeWave(intIndex))
                                        strFileForMakeWave(intIndex) = strFileForMakeWave(intIndex) & " +"
                                    End If
                                ElseIf intIndex = intFileLine Then
                                    strFileForMakeWave(intIndex) = Trim(strFileForMakeWave(intIndex))
                                    strFileForMakeWave(intIndex) = strFileForMakeWave(intIndex) & " +"
                                End If
                            End If
                        Next
                        StrExamSelectedTextFile = strFileForMakeWave
                        If BlMakeMogishikenWaveFile = False Then
                            frmMain.TimerPlayingMogishiken.Enabled = True
                        ElseIf BlMakeMogishikenWaveFile = True Then
                            ' The status strip shows progress while PlMakeWaveMogishiken runs on
                            ' this thread.
                            frmMain.ToolStripProgressBarMain.Visible = True
                            frmMain.ToolStripStatusLabelMain.Visible = True
                            frmMain.ToolStripStatusLabelMain.Text = "WAVEファイル作成中..."
                            ' Passes the English speed, tone and exam-time options. Clearing the
                            ' creation flag afterwards means a further double-click no longer
                            ' meets the creation condition.
                            PlMakeWaveMogishiken(StrSaveWavePathName, IntOptionSpeed, IntOptionTone, 3, IntOptionExamTime, "")
                            BlMakeMogishikenWaveFile = False
                            frmMain.RadioButtonHugoulkakunin.Enabled = True
                            frmMain.RadioButton1Mojijushin.Enabled = True
                            frmMain.RadioButtonKikinagashi.Enabled = True
                            frmMain.RadioButtonMogishiken.Enabled = True
                            frmMain.ComboBoxMogishikenMenu.Enabled = True
                            frmMain.ButtonStart.Enabled = True
                            frmMain.ButtonStop.Enabled = False
                            frmMain.ButtonPass.Enabled = True
                            frmMain.NumericUpDownToneFreq.Enabled = True
                            ' Once the call returns, the progress bar is hidden, the status text
                            ' is set to done and frmMain.timerStatusLabelMain is enabled.
                            frmMain.ToolStripProgressBarMain.Visible = False
                            frmMain.ToolStripStatusLabelMain.Text = "WAVEファイル作成完了."
                            frmMain.timerStatusLabelMain.Enabled = True
                        End If
                        ' Close runs FormClosing, which restores the main window again; this
                        ' method then continues to its last line.
                        Me.Close()
                    End If

                End If

            ' Japanese counterpart. It reads shift_jis, adds the "HR HR [ﾎﾚ] " prefix and " [ﾗﾀ]"
            ' suffix when BlOptionJpAutoAddStartEndCode is on, and passes the IntJp speed, tone
            ' and exam-time options.
            Case False
                If frmMain.ButtonStart.Enabled = True Then
                    ButtonSaveOptions.Enabled = True
                    If CheckedListBoxText.SelectedIndex = -1 Then
                        ButtonRemoveOne.Enabled = False
                        ButtonRemoveAll.Enabled = False
                        Exit Sub
                    End If
                ElseIf (frmMain.ButtonStart.Enabled = False) And (BlMakeJapaneseMogishikenWaveFile = True) And (BlMakeJapaneseMogishikenMultiWaveFile = False) Then
                    Dim intIndex As Integer = CheckedListBoxText.SelectedIndex
                    Dim strFileForMakeWave() As String
                    If intIndex = -1 Then Exit Sub
                    Try
                        strFileForMakeWave = System.IO.File.ReadAllLines(StrOptionMogishikenJapaneseTextModeLoadPath(intIndex), System.Text.Encoding.GetEncoding("shift_jis"))
                    Catch ex As System.IO.FileNotFoundException
                        MsgBox("登録したファイルが見つかりません。登録を削除してください。", MsgBoxStyle.Critical, "確認")
                        Exit Sub
                    End Try
                    Dim intFileLine As Integer = UBound(strFileForMakeWave)
                    If intFileLine = -1 OrElse strFileForMakeWave(0) = Nothing Then
                        frmMain.TimerPlayingMogishiken.Enabled = False
                        MsgBox("ファイル:" & StrOptionMogishikenJapaneseTextModeLoadPath(intIndex) & "の中身が空、または読めません。", MsgBoxStyle.Critical, "エラー")
                        frmMain.RadioButtonHugoulkakunin.Enabled = True
                        frmMain.RadioButton1Mojijushin.Enabled = True
                        frmMain.RadioButtonKikinagashi.Enabled = True
                        frmMain.RadioButtonMogishiken.Enabled = True
                        frmMain.ComboBoxMogishikenMenu.Enabled = True
                        frmMain.ButtonStart.Enabled = True
                        frmMain.ButtonStop.Enabled = False
                        frmMain.ButtonPass.Enabled = True
                        frmMain.NumericUpDownToneFreq.Enabled = True
                        Exit Sub
                    ElseIf strFileForMakeWave(0) <> Nothing Then
                        Dim strSelectItemName As String = CheckedListBoxText.Text
                        Dim intLen As Integer = Len(strSelectItemName)
                        strSelectItemName = Mid(strSelectItemName, 1, intLen - 4)
                        frmMain.SaveFileDialogWave.FileName = strSelectItemName
                        Dim dr As Object = frmMain.SaveFileDialogWave.ShowDialog()
                        If dr = MsgBoxResult.Cancel Then
                            Exit Sub
                        End If
                        StrSaveWavePathName = frmMain.SaveFileDialogWave.FileName
                        For intIndex = 0 To intFileLine
                            If BlOptionJpAutoAddStartEndCode = True Then
                                If intIndex = 0 Then
                                    strFileForMakeWave(0) = "HR HR [ﾎﾚ] " & strFileForMakeWave(0)
                                    If intIndex = intFileLine Then
                                        strFileForMakeWave(intIndex) = Trim(strFileForMakeWave(intIndex))
                                        strFileForMakeWave(intIndex) = strFileForMakeWave(intIndex) & " [ﾗﾀ]"
                                    End If
                                ElseIf intIndex = intFileLine Then
                                    strFileForMakeWave(intIndex) = Trim(strFileForMakeWave(intIndex))
                                    strFileForMakeWave(intIndex) = strFileForMakeWave(intIndex) & " [ﾗﾀ]"
                                End If
                            End If
                        Next
                        StrExamSelectedJapaneseTextFile = strFileForMakeWave
                        If BlMakeJapaneseMogishikenWaveFile = False Then
                            frmMain.TimerPlayingMogishiken.Enabled = True
                        ElseIf BlMakeJapaneseMogishikenWaveFile = True Then
                            frmMain.ToolStripProgressBarMain.Visible = True
                            frmMain.ToolStripStatusLabelMain.Visible = True
                            frmMain.ToolStripStatusLabelMain.Text = "WAVEファイル作成中..."
                            PlMakeWaveMogishiken(StrSaveWavePathName, IntJpOptionSpeed, IntJpOptionTone, 3, IntJpOptionExamTime, "")
                            BlMakeJapaneseMogishikenWaveFile = False
                            frmMain.RadioButtonHugoulkakunin.Enabled = True
                            frmMain.RadioButton1Mojijushin.Enabled = True
                            frmMain.RadioButtonKikinagashi.Enabled = True
                            frmMain.RadioButtonMogishiken.Enabled = True
                            frmMain.ComboBoxMogishikenMenu.Enabled = True
                            frmMain.ButtonStart.Enabled = True
                            frmMain.ButtonStop.Enabled = False
                            frmMain.ButtonPass.Enabled = True
                            frmMain.NumericUpDownToneFreq.Enabled = True
                            frmMain.ToolStripProgressBarMain.Visible = False
                            frmMain.ToolStripStatusLabelMain.Text = "WAVEファイル作成完了."
                            frmMain.timerStatusLabelMain.Enabled = True
                        End If
                        Me.Close()
                    End If

                End If
        End Select
        ' Reached by every branch that did not exit early, including after Me.Close above.
        ButtonSaveOptions.Enabled = True
    End Sub
    ''' <summary>
    ''' After a Yes, empties the list by removing item 0 once per item. It then resets the active
    ''' language's arrays with ReDim, without Preserve, and shows the blinking empty-list hint. For
    ''' example, 3 items mean RemoveAt(0) three times.
    ''' </summary>
    Private Sub ButtonRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRemoveAll.Click
        Select Case BlOptionSelectedEnglishCw
            Case False
                Dim resulttest = MsgBox("全てのファイルをリストから削除しますか？", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "確認")
                If resulttest = MsgBoxResult.Yes Then
                    Dim intTotalItems As Integer = CheckedListBoxText.Items.Count
                    Dim intLoop As Integer
                    For intLoop = 0 To intTotalItems - 1
                        CheckedListBoxText.Items.RemoveAt(0)
                    Next
                    ' ReDim to upper bound 0 leaves one slot holding Nothing and False with no
                    ' items listed. A later registration at index 0 overwrites it, because ReDim
                    ' Preserve to upper bound 0 keeps that size.
                    ReDim StrOptionMogishikenJapaneseTextModeLoadName(0)
                    ReDim StrOptionMogishikenJapaneseTextModeLoadPath(0)
                    ReDim BlOptionMogishikenJapaneseTextModeLoadChecked(0)
                    LabelInfoMogishiken.Text = "下のリストに登録ファイルがありません。登録して下さい。"
                    LabelInfoMogishiken.Visible = True
                    TimerBlinkTask.Enabled = True
                End If
            Case True
                Dim resulttest = MsgBox("全てのファイルをリストから削除しますか？", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "確認")
                If resulttest = MsgBoxResult.Yes Then
                    Dim intTotalItems As Integer = CheckedListBoxText.Items.Count
                    Dim intLoop As Integer
                    For intLoop = 0 To intTotalItems - 1
                        CheckedListBoxText.Items.RemoveAt(0)
                    Next
                    ReDim StrOptionMogishikenEnglishTextModeLoadName(0)
                    ReDim StrOptionMogishikenEnglishTextModeLoadPath(0)
                    ReDim BlOptionMogishikenEnglishTextModeLoadChecked(0)
                    LabelInfoMogishiken.Text = "下のリストに登録ファイルがありません。登録して下さい。"
                    LabelInfoMogishiken.Visible = True
                    TimerBlinkTask.Enabled = True
                End If
        End Select
        ' A removal is a change that OK saves.
        ButtonSaveOptions.Enabled = True


    End Sub

    ''' <summary>
    ''' Alternates the hint colour and the timer's own interval. A tick at 1000 ms turns the text
    ''' red and sets 300 ms; the next tick turns it black and sets 1000 ms. The text is therefore
    ''' red for 0.3 s and black for 1 s, and any other starting interval goes to the black step
    ''' first.
    ''' </summary>
    Private Sub TimerBlinkTask_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerBlinkTask.Tick
        If TimerBlinkTask.Interval = 1000 Then
            LabelInfoMogishiken.ForeColor = Color.Red
            TimerBlinkTask.Interval = 300
        Else
            LabelInfoMogishiken.ForeColor = Color.Black
            TimerBlinkTask.Interval = 1000
        End If

    End Sub

    ''' <summary>
    ''' Acts in two states, read from the hint text and the button caption. In the pick state it
    ''' gives up the waiting self-select exam: it stops the hint, returns the main window to idle
    ''' and closes. In the running state ("出題中" with "出題中止") it writes "ABORT" into the current play
    ''' slot and returns the dialog to the pick state.
    ''' </summary>
    Private Sub ButtonCancelMogishiken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancelMogishiken.Click
        If LabelInfoMogishiken.Text = "下のリストから出題したいファイルを選択（クリック）して下さい。" And (ButtonCancelMogishiken.Text = "出題キャンセル") Then
            TimerBlinkTask.Enabled = False
            LabelInfoMogishiken.Visible = False
            ButtonCancelMogishiken.Enabled = False
            frmMain.RadioButtonHugoulkakunin.Enabled = True
            frmMain.RadioButton1Mojijushin.Enabled = True
            frmMain.RadioButtonKikinagashi.Enabled = True
            frmMain.RadioButtonMogishiken.Enabled = True
            frmMain.ComboBoxMogishikenMenu.Enabled = True
            frmMain.ButtonStart.Enabled = True
            frmMain.ButtonStop.Enabled = False
            frmMain.ButtonPass.Enabled = True
            frmMain.NumericUpDownToneFreq.Enabled = True
            frmMain.PanelSpeed.Enabled = True
            Me.Close()
        ElseIf LabelInfoMogishiken.Text = "出題中" And (ButtonCancelMogishiken.Text = "出題中止") Then
            ' The entry of frmMain.StrPlayingCw at frmMain.IntCountPlayingCwIndex is overwritten
            ' with the text "ABORT".
            frmMain.StrPlayingCw(frmMain.IntCountPlayingCwIndex) = "ABORT"
            ' Label and caption go back together, so a click on the list can start a new exam.
            LabelInfoMogishiken.Text = "下のリストから出題したいファイルを選択（クリック）して下さい。"
            ButtonCancelMogishiken.Text = "出題キャンセル"
            frmMain.ButtonStart.Enabled = True
            frmMain.ButtonStop.Enabled = False
            frmMain.ComboBoxMogishikenMenu.Enabled = True
            frmMain.ButtonPass.Enabled = True
            frmMain.LabelMakeWaveOptionLeftParenthesus.Visible = True
            frmMain.LabelMakeWaveOptionRightParenthesus.Visible = True
            frmMain.CheckBoxMakeWaveOption.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' After a Yes, removes the selected entry and keeps the list and arrays in step. The last
    ''' entry is cleared and cut off; for an inner entry every later slot first moves down by one.
    ''' For example, removing index 1 of 4 entries moves slots 2 and 3 to 1 and 2 and cuts the
    ''' arrays to upper bound 2. The item is removed by its text, which the same-name check at
    ''' registration keeps unique.
    ''' </summary>
    Private Sub ButtonRemoveOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRemoveOne.Click
        Select Case BlOptionSelectedEnglishCw
            Case False
                Dim intItemIndex As Integer
                intItemIndex = CheckedListBoxText.SelectedIndex
                Dim strItemText As String = CheckedListBoxText.Text
                ' An empty Text means no row is selected, so nothing is asked or removed.
                If strItemText <> "" Then
                    Dim resultreset As Object
                    resultreset = MsgBox("リストから削除しますか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "確認")
                    Select Case resultreset
                        Case MsgBoxResult.Yes
                            Dim intTotalItems As Integer = CheckedListBoxText.Items.Count
                            If intItemIndex = intTotalItems - 1 Then
                                StrOptionMogishikenJapaneseTextModeLoadName(intItemIndex) = Nothing
                                StrOptionMogishikenJapaneseTextModeLoadPath(intItemIndex) = Nothing
                                BlOptionMogishikenJapaneseTextModeLoadChecked(intItemIndex) = False
                                ' For a one-item list (index 0) this cuts the arrays to upper
                                ' bound -1, leaving them empty.
                                ReDim Preserve StrOptionMogishikenJapaneseTextModeLoadName(intItemIndex - 1)
                                ReDim Preserve StrOptionMogishikenJapaneseTextModeLoadPath(intItemIndex - 1)
                                ReDim Preserve BlOptionMogishikenJapaneseTextModeLoadChecked(intItemIndex - 1)
                                CheckedListBoxText.Items.Remove(strItemText)
                            ElseIf intItemIndex < intTotalItems - 1 Then
                                Dim intC As Integer
                                For intC = intItemIndex To intTotalItems - 1
                                    If intC = intTotalItems - 1 Then
                                        StrOptionMogishikenJapaneseTextModeLoadName(intC) = Nothing
                                        StrOptionMogishikenJapaneseTextModeLoadPath(intC) = Nothing
                                        BlOptionMogishikenJapaneseTextModeLoadChecked(intC) = False
                                        ReDim Preserve StrOptionMogishikenJapaneseTextModeLoadName(intC - 1)
                                        ReDim Preserve StrOptionMogishikenJapaneseTextModeLoadPath(intC - 1)
                                        ReDim Preserve BlOptionMogishikenJapaneseTextModeLoadChecked(intC - 1)
                                        CheckedListBoxText.Items.Remove(strItemText)
                                        Exit For
                                    ElseIf intC < intTotalItems - 1 Then
                                        StrOptionMogishikenJapaneseTextModeLoadName(intC) = StrOptionMogishikenJapaneseTextModeLoadName(intC + 1)
                                        StrOptionMogishikenJapaneseTextModeLoadPath(intC) = StrOptionMogishikenJapaneseTextModeLoadPath(intC + 1)
                                        BlOptionMogishikenJapaneseTextModeLoadChecked(intC) = BlOptionMogishikenJapaneseTextModeLoadChecked(intC + 1)
                                    End If
                                Next
                            End If
                    End Select
                End If
            Case True
                Dim intItemIndex As Integer
                intItemIndex = CheckedListBoxText.SelectedIndex
                Dim strItemText As String = CheckedListBoxText.Text
                If strItemText <> "" Then
                    Dim resultreset As Object
                    resultreset = MsgBox("リストから削除しますか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "確認")
                    Select Case resultreset
                        Case MsgBoxResult.Yes
                            Dim intTotalItems As Integer = CheckedListBoxText.Items.Count
                            If intItemIndex = intTotalItems - 1 Then
                                StrOptionMogishikenEnglishTextModeLoadName(intItemIndex) = Nothing
                                StrOptionMogishikenEnglishTextModeLoadPath(intItemIndex) = Nothing
                                BlOptionMogishikenEnglishTextModeLoadChecked(intItemIndex) = False
                                ReDim Preserve StrOptionMogishikenEnglishTextModeLoadName(intItemIndex - 1)
                                ReDim Preserve StrOptionMogishikenEnglishTextModeLoadPath(intItemIndex - 1)
                                ReDim Preserve BlOptionMogishikenEnglishTextModeLoadChecked(intItemIndex - 1)
                                CheckedListBoxText.Items.Remove(strItemText)
                            ElseIf intItemIndex < intTotalItems - 1 Then
                                Dim intC As Integer
                                For intC = intItemIndex To intTotalItems - 1
                                    If intC = intTotalItems - 1 Then
                                        StrOptionMogishikenEnglishTextModeLoadName(intC) = Nothing
                                        StrOptionMogishikenEnglishTextModeLoadPath(intC) = Nothing
                                        BlOptionMogishikenEnglishTextModeLoadChecked(intC) = False
                                        ReDim Preserve StrOptionMogishikenEnglishTextModeLoadName(intC - 1)
                                        ReDim Preserve StrOptionMogishikenEnglishTextModeLoadPath(intC - 1)
                                        ReDim Preserve BlOptionMogishikenEnglishTextModeLoadChecked(intC - 1)
                                        CheckedListBoxText.Items.Remove(strItemText)
                                        Exit For
                                    ElseIf intC < intTotalItems - 1 Then
                                        StrOptionMogishikenEnglishTextModeLoadName(intC) = StrOptionMogishikenEnglishTextModeLoadName(intC + 1)
                                        StrOptionMogishikenEnglishTextModeLoadPath(intC) = StrOptionMogishikenEnglishTextModeLoadPath(intC + 1)
                                        BlOptionMogishikenEnglishTextModeLoadChecked(intC) = BlOptionMogishikenEnglishTextModeLoadChecked(intC + 1)
                                    End If
                                Next
                            End If
                    End Select
                End If
        End Select
        ' A removal is a change that OK saves.
        ButtonSaveOptions.Enabled = True
    End Sub

    ''' <summary>
    ''' Registers the pending new file. With the "保存・登録" caption, the editor text is saved to the
    ''' pending path and the file is listed, checked and stored in the active language's arrays, as
    ''' OK_Button_Click does, but the dialog stays open. Settings themselves are written through
    ''' PvSaveOptions from OK_Button_Click and FormClosing.
    ''' </summary>
    Private Sub ButtonSaveOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveOptions.Click
        If BlOptionSelectedEnglishCw = True Then
            If ButtonSaveOptions.Text = "保存・登録" Then
                Try
                    ' Saved before it is listed, so a failed save leaves the list and arrays
                    ' unchanged.
                    RichTextBoxEditText.SaveFile(strFilePath, RichTextBoxStreamType.PlainText)
                Catch ex As System.IO.FileNotFoundException
                    MsgBox("ファイルのパスが見つかりません。", MsgBoxStyle.Critical, "エラー")
                    Exit Sub
                End Try
                Try
                    CheckedListBoxText.Items.Add(strFileName)
                Catch ex As System.IO.FileNotFoundException
                    MsgBox("ファイル名が分かりません。", MsgBoxStyle.Critical, "エラー")
                    Exit Sub
                End Try
                blFileChecked = True
                Dim intTotal As Integer
                intTotal = CheckedListBoxText.Items.Count
                ' Same ordering as in OK_Button_Click: the ItemCheck event this raises runs before
                ' the arrays grow, and the flag is stored directly afterwards.
                CheckedListBoxText.SetItemChecked(intTotal - 1, True)
                ReDim Preserve StrOptionMogishikenEnglishTextModeLoadPath(intTotal - 1)
                ReDim Preserve StrOptionMogishikenEnglishTextModeLoadName(intTotal - 1)
                ReDim Preserve BlOptionMogishikenEnglishTextModeLoadChecked(intTotal - 1)
                StrOptionMogishikenEnglishTextModeLoadPath(intTotal - 1) = strFilePath
                StrOptionMogishikenEnglishTextModeLoadName(intTotal - 1) = strFileName
                BlOptionMogishikenEnglishTextModeLoadChecked(intTotal - 1) = blFileChecked
                ' Disabling the button and giving back the "設定保存" caption stop OK and a later
                ' click from registering this file a second time.
                ButtonSaveOptions.Enabled = False
                ButtonSaveOptions.Text = "設定保存"
                RichTextBoxEditText.Left = -20000
                PanelCheckedListBox.Left = 10
                strFilePath = Nothing
                strFileName = Nothing
            End If
        ElseIf BlOptionSelectedEnglishCw = False Then
            ' Japanese counterpart, filling the Japanese arrays in the same order.
            If ButtonSaveOptions.Text = "保存・登録" Then
                Try
                    RichTextBoxEditText.SaveFile(strFilePath, RichTextBoxStreamType.PlainText)
                Catch ex As System.IO.FileNotFoundException
                    MsgBox("ファイルのパスが見つかりません。", MsgBoxStyle.Critical, "エラー")
                    Exit Sub
                End Try
                Try
                    CheckedListBoxText.Items.Add(strFileName)
                Catch ex As System.IO.FileNotFoundException
                    MsgBox("ファイル名が分かりません。", MsgBoxStyle.Critical, "エラー")
                    Exit Sub
                End Try
                blFileChecked = True
                Dim intTotal As Integer
                intTotal = CheckedListBoxText.Items.Count
                CheckedListBoxText.SetItemChecked(intTotal - 1, True)
                ReDim Preserve StrOptionMogishikenJapaneseTextModeLoadPath(intTotal - 1)
                ReDim Preserve StrOptionMogishikenJapaneseTextModeLoadName(intTotal - 1)
                ReDim Preserve BlOptionMogishikenJapaneseTextModeLoadChecked(intTotal - 1)
                StrOptionMogishikenJapaneseTextModeLoadPath(intTotal - 1) = strFilePath
                StrOptionMogishikenJapaneseTextModeLoadName(intTotal - 1) = strFileName
                BlOptionMogishikenJapaneseTextModeLoadChecked(intTotal - 1) = blFileChecked
                ButtonSaveOptions.Enabled = False
                ButtonSaveOptions.Text = "設定保存"
                RichTextBoxEditText.Left = -20000
                PanelCheckedListBox.Left = 10
                strFilePath = Nothing
                strFileName = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Before the editor's context menu shows, each item is enabled only when it can act: Undo when
    ''' the editor can undo, Cut, Copy and Delete when text is selected, and Paste when the
    ''' clipboard holds text.
    ''' </summary>
    Private Sub AutoVerbMenu_Opened(ByVal sender As Object, ByVal e As System.EventArgs) Handles AutoVerbMenu.Opened
        If RichTextBoxEditText.CanUndo = True Then
            Undo.Enabled = True
        Else
            Undo.Enabled = False
        End If
        If Not RichTextBoxEditText.SelectedText = "" Then
            Cut.Enabled = True
            Copy.Enabled = True
            Delete.Enabled = True
        Else
            Cut.Enabled = False
            Copy.Enabled = False
            Delete.Enabled = False
        End If
        If My.Computer.Clipboard.ContainsText Then
            Paste.Enabled = True
        Else
            Paste.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Each click handler repeats the menu's test, so an item does nothing if the state changed
    ''' after the menu opened.
    ''' </summary>
    Private Sub Undo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Undo.Click
        If RichTextBoxEditText.CanUndo = True Then
            RichTextBoxEditText.Undo()
        End If
    End Sub

    Private Sub Cut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cut.Click
        If Not RichTextBoxEditText.SelectedText = "" Then
            RichTextBoxEditText.Cut()
        End If
    End Sub

    Private Sub Copy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Copy.Click
        If Not RichTextBoxEditText.SelectedText = "" Then
            RichTextBoxEditText.Copy()
        End If
    End Sub

    ''' <summary>
    ''' Inserts the clipboard text at the caret, replacing any selection.
    ''' </summary>
    Private Sub Paste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Paste.Click
        If My.Computer.Clipboard.ContainsText Then
            RichTextBoxEditText.Paste()
        End If
    End Sub

    ''' <summary>
    ''' Setting the selection to empty text removes it without touching the clipboard, unlike Cut.
    ''' </summary>
    Private Sub Delete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Delete.Click
        If Not RichTextBoxEditText.SelectedText = "" Then
            RichTextBoxEditText.SelectedText = ""
        End If
    End Sub

End Class
