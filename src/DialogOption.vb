''' <summary>
''' The options dialog, used through its default instance. The option loaders fill its controls at
''' start-up, before it is ever shown, so it has no Load of its own. OK keeps the values in the
''' option fields of the language in use and saves them; Cancel puts back the values it was opened
''' with. The 疑似英文/疑似和文 word-file lists are saved as soon as they change.
''' </summary>
Public Class DialogOption

    ''' <summary>The values in force when the dialog was opened.</summary>
    Private PvValues() As Object

    ''' <summary>
    ''' Returns the nine control values in a fixed order. Cancel_Button_Click puts them back by the
    ''' same indexes 0 to 8, so the two methods must change together.
    ''' </summary>
    Private Function PvReadValues() As Object()
        Return New Object() {TrackBarSoundQuality.Value, TrackBarSoundVolume.Value, NumericUpDownLowerBound.Value, NumericUpDownUpperBound.Value, _
            NumericUpDownCwPlayTimes.Value, NumericUpDownCwSpace.Value, ComboBoxA1aCom.SelectedItem, ComboBoxF2aCom.SelectedItem, RadioButtonSelfSelect.Checked}
    End Function

    Private Sub DialogOption_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' The snapshot is retaken at every opening, so Cancel restores this opening's values.
        ' Hiding also raises the event, but Visible is then False and the snapshot is kept.
        If Me.Visible Then PvValues = PvReadValues()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Only quality and volume are compared with the snapshot. A change in either has the tone
        ' files remade after closing; the other values are only kept and saved.
        Dim blToneChanged As Boolean = TrackBarSoundQuality.Value <> PvValues(0) Or TrackBarSoundVolume.Value <> PvValues(1)
        If BlOptionSelectedEnglishCw Then
            ' 自己選択 is stored as 2 and random as 1. PlStartMogishiken opens DialogOptionMogishiken
            ' for menu 3 only when the mode is 2.
            IntOptionEnglishTextSelectMode = If(RadioButtonSelfSelect.Checked, 2, 1)
            PlSaveAllOptions(SETTING_KIHON)
        Else
            IntOptionJapaneseTextSelectMode = If(RadioButtonSelfSelect.Checked, 2, 1)
            PlSaveJapaneseAllOptions(SETTING_JP_KIHON)
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
        ' This runs after Close. PlChangedOptions still reads quality and volume from this
        ' dialog's track bars, recomputes the dot length and remakes the tone files.
        If blToneChanged Then frmMain.PlChangedOptions("OTHER_FORM")
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        TrackBarSoundQuality.Value = PvValues(0)
        TrackBarSoundVolume.Value = PvValues(1)
        NumericUpDownLowerBound.Value = PvValues(2)
        NumericUpDownUpperBound.Value = PvValues(3)
        NumericUpDownCwPlayTimes.Value = PvValues(4)
        NumericUpDownCwSpace.Value = PvValues(5)
        ComboBoxA1aCom.SelectedItem = PvValues(6)
        ComboBoxF2aCom.SelectedItem = PvValues(7)
        RadioButtonSelfSelect.Checked = PvValues(8)
        ' The snapshot holds only RadioButtonSelfSelect, so its partner is set to the opposite to
        ' keep the pair consistent.
        RadioButtonRandomText.Checked = Not PvValues(8)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    '--------------------------------------------------------------------
    ' The word-file list of the language in use
    '--------------------------------------------------------------------

    Private Function PvList() As CheckedListBox
        ' The same flag picks the name, path and checked arrays, so item i of this list matches
        ' index i of those arrays.
        Return If(BlOptionSelectedEnglishCw, CheckedListBoxGijiEibun, CheckedListBoxGijiWabun)
    End Function

    Private Sub PvSaveList()
        If BlOptionSelectedEnglishCw Then
            PlSaveAllOptions(SETTING_GIJIEIBUN)
        Else
            PlSaveJapaneseAllOptions(SETTING_JP_GIJIWABUN)
        End If
    End Sub

    Private Sub ButtonAddGiji_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAddGiji.Click
        If OpenFileDialogGiji.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        Dim strPath As String = OpenFileDialogGiji.FileName
        Dim strName As String = System.IO.Path.GetFileName(strPath)
        ' The count before adding is the new item's index. With 3 files, intLast is 3: the arrays
        ' grow to upper bound 3 and the new file fills slot 3.
        Dim intLast As Integer = PvList().Items.Count
        If BlOptionSelectedEnglishCw Then
            ReDim Preserve StrOptionGijiEibunLoadName(intLast)
            ReDim Preserve StrOptionGijiEibunLoadPath(intLast)
            ' The checked slot starts False. The ItemCheck handler fills it when SetItemChecked
            ' runs below, which needs the slot to exist already.
            ReDim Preserve BlOptionGijiEibunLoadChecked(intLast)
            StrOptionGijiEibunLoadName(intLast) = strName
            StrOptionGijiEibunLoadPath(intLast) = strPath
        Else
            ReDim Preserve StrOptionGijiWabunLoadName(intLast)
            ReDim Preserve StrOptionGijiWabunLoadPath(intLast)
            ReDim Preserve BlOptionGijiWabunLoadChecked(intLast)
            StrOptionGijiWabunLoadName(intLast) = strName
            StrOptionGijiWabunLoadPath(intLast) = strPath
        End If
        PvList().Items.Add(strName)
        ' ItemCheck keeps the check and saves the list.
        PvList().SetItemChecked(intLast, True)
    End Sub

    Private Sub ButtonRemoveGiji_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRemoveGiji.Click
        Dim intIndex As Integer = PvList().SelectedIndex
        If intIndex < 0 Then Exit Sub
        Dim intLast As Integer = PvList().Items.Count - 1
        ' Each entry after the removed one moves down one place. Removing index 1 of 4 (intLast 3)
        ' copies 2 to 1 and 3 to 2, then trims to upper bound 2.
        For i As Integer = intIndex To intLast - 1
            If BlOptionSelectedEnglishCw Then
                StrOptionGijiEibunLoadName(i) = StrOptionGijiEibunLoadName(i + 1)
                StrOptionGijiEibunLoadPath(i) = StrOptionGijiEibunLoadPath(i + 1)
                BlOptionGijiEibunLoadChecked(i) = BlOptionGijiEibunLoadChecked(i + 1)
            Else
                StrOptionGijiWabunLoadName(i) = StrOptionGijiWabunLoadName(i + 1)
                StrOptionGijiWabunLoadPath(i) = StrOptionGijiWabunLoadPath(i + 1)
                BlOptionGijiWabunLoadChecked(i) = BlOptionGijiWabunLoadChecked(i + 1)
            End If
        Next
        If BlOptionSelectedEnglishCw Then
            ' When the only item is removed, intLast - 1 is -1, which leaves an empty array.
            ReDim Preserve StrOptionGijiEibunLoadName(intLast - 1)
            ReDim Preserve StrOptionGijiEibunLoadPath(intLast - 1)
            ReDim Preserve BlOptionGijiEibunLoadChecked(intLast - 1)
        Else
            ReDim Preserve StrOptionGijiWabunLoadName(intLast - 1)
            ReDim Preserve StrOptionGijiWabunLoadPath(intLast - 1)
            ReDim Preserve BlOptionGijiWabunLoadChecked(intLast - 1)
        End If
        ' The arrays and the list end with the same count, which keeps indexes aligned for
        ' ItemCheck and PlLoadExamWords.
        PvList().Items.RemoveAt(intIndex)
        ' The word lists are saved at once, not on OK, and Cancel does not restore them.
        PvSaveList()
    End Sub

    ''' <summary>
    ''' Keeps the new check state of the item itself. The loaders check items too, before the
    ''' dialog is shown; those are not saved again.
    ''' </summary>
    Private Sub CheckedListBoxGiji_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles CheckedListBoxGijiEibun.ItemCheck, CheckedListBoxGijiWabun.ItemCheck
        If sender Is CheckedListBoxGijiEibun Then
            ' ItemCheck fires before the list's own state changes, so the array takes e.NewValue.
            ' The slot at e.Index must already exist.
            BlOptionGijiEibunLoadChecked(e.Index) = (e.NewValue = CheckState.Checked)
        Else
            BlOptionGijiWabunLoadChecked(e.Index) = (e.NewValue = CheckState.Checked)
        End If
        ' While the dialog is hidden, as when the loaders fill the lists at start-up, only the
        ' array is updated.
        If Me.Visible Then PvSaveList()
    End Sub

End Class
