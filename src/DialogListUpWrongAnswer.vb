''' <summary>
''' Results dialog shown after a practice session. It copies the question and correct-answer counts
''' from frmMain, picks an icon by score, and lists every character whose miss counter is nonzero.
''' The miss counters and BlOptionSelectedEnglishCw are shared state that this form reads and
''' resets; they are not fields of this form.
''' </summary>
Public Class DialogListUpWrongAnswer
    ''' <summary>
    ''' Holds the miss list text as it is built at load. Load and OK clear it.
    ''' </summary>
    Dim HuseikaiList_Buf As String
    ''' <summary>
    ''' Counts the entries written to the list so far and decides where line breaks go. Load and OK
    ''' reset it.
    ''' </summary>
    Dim Cr_Counter As Integer

    ''' <summary>
    ''' OK resets the list state and every per-character miss counter for both the English and
    ''' Japanese sets, so the next session counts from zero. The reset runs before the dialog
    ''' closes, so the caller already sees zeroed counters when ShowDialog returns OK.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Clearing both list fields means a later load of this instance neither starts partway
        ' through a line nor appends to old text.
        HuseikaiList_Buf = ""
        ' Load clears this field and the buffer again before it builds the list, so these two
        ' resets overlap with that step. The text already shown in TextBoxWrongLettersList is not
        ' cleared here.
        Cr_Counter = 0
        ' English set. This reset covers only the counters named here; a counter that the load
        ' handler lists but that is missing here keeps its count across sessions.
        Counter_A = 0                   'A
        ' None of these counters is declared in this class, so each assignment writes the shared
        ' value that the load handler reads. The English resets, from Counter_A through
        ' Counter_Correction, cover the same 49 counters that the English branch of the load
        ' handler can list, one for one.
        Counter_B = 0                   'B
        Counter_C = 0                   'C 
        Counter_D = 0                   'D
        Counter_E = 0                   'E
        Counter_F = 0                   'F
        Counter_G = 0                   'G
        Counter_H = 0                   'H
        Counter_I = 0                   'I
        Counter_J = 0                   'J
        Counter_K = 0                   'K
        Counter_L = 0                   'L
        Counter_M = 0                   'M
        Counter_N = 0                   'N
        Counter_O = 0                   'O
        Counter_P = 0                   'P
        Counter_Q = 0                   'Q
        Counter_R = 0                   'R
        Counter_S = 0                   'S
        Counter_T = 0                   'T
        Counter_U = 0                   'U
        Counter_V = 0                   'V
        Counter_W = 0                   'W
        Counter_X = 0                   'X
        Counter_Y = 0                   'Y
        Counter_Z = 0                   'Z
        ' The digit counters follow the letters in the order the load handler lists them: 1
        ' through 9, then 0. The Japanese digits use separate Counter_Jpn_ names that are reset
        ' further down, so clearing these leaves those untouched.
        Counter_1 = 0                   '1
        Counter_2 = 0                   '2
        Counter_3 = 0                   '3
        Counter_4 = 0                   '4
        Counter_5 = 0                   '5
        Counter_6 = 0                   '6
        Counter_7 = 0                   '7
        Counter_8 = 0                   '8
        Counter_9 = 0                   '9
        ' Counter_0 comes after Counter_9 both here and in the listing, so in the result text 0
        ' follows 9 rather than coming before 1.
        Counter_0 = 0                   '0
        ' The punctuation counters start here. The load handler labels Period as 終点, Comma as 小読点
        ' and Correction as 訂正, so in this block the trailing comments are the only place these
        ' counters appear next to their signs.
        Counter_Period = 0              '.
        Counter_Comma = 0               ',
        Counter_Question = 0            '?
        Counter_Slash = 0               '/
        Counter_Left_Parenthesis = 0    '(
        Counter_Right_Parenthesis = 0   ')
        Counter_Equal = 0               '=
        Counter_Pluss = 0               '+
        Counter_Minus = 0               '-
        ' The entry that the load handler writes for this counter begins with an apostrophe and
        ' then a colon. Only the displayed label differs; the counter reset here is the one that
        ' entry reads.
        Counter_Suspension_Points = 0   ':
        Counter_Quotation_Mark = 0      '"
        Counter_AT_Marker = 0           '@
        ' Counter_Correction is the last English counter both in this reset and in the listing
        ' order.
        Counter_Correction = 0          ':-
        '日本語用
        '初期化
        Counter_Jpn_A = 0
        ' Together with Counter_Jpn_A above, the Japanese resets run through Counter_Jpn_RATA, 93
        ' counters in all. That is the same set the Japanese branch of the load handler lists, so
        ' after OK a session in that mode also starts from zero.
        Counter_Jpn_I = 0
        Counter_Jpn_U = 0
        Counter_Jpn_E = 0
        Counter_Jpn_O = 0
        ' Both sets are reset whichever language flag was in effect. OK after an English session
        ' therefore also clears Japanese counts that were kept because an earlier dialog was
        ' dismissed with Cancel.
        Counter_Jpn_KA = 0
        Counter_Jpn_KI = 0
        Counter_Jpn_KU = 0
        Counter_Jpn_KE = 0
        Counter_Jpn_KO = 0
        ' The voiced rows have their own counters, reset here next to their base rows. Clearing
        ' Counter_Jpn_KA does not clear Counter_Jpn_GA.
        Counter_Jpn_GA = 0
        Counter_Jpn_GI = 0
        Counter_Jpn_GU = 0
        Counter_Jpn_GE = 0
        Counter_Jpn_GO = 0
        Counter_Jpn_SA = 0
        Counter_Jpn_SHI = 0
        Counter_Jpn_SU = 0
        Counter_Jpn_SE = 0
        Counter_Jpn_SO = 0
        Counter_Jpn_ZA = 0
        Counter_Jpn_ZI = 0
        Counter_Jpn_ZU = 0
        Counter_Jpn_ZE = 0
        Counter_Jpn_ZO = 0
        Counter_Jpn_TA = 0
        Counter_Jpn_CHI = 0
        Counter_Jpn_TSU = 0
        Counter_Jpn_TE = 0
        Counter_Jpn_TO = 0
        Counter_Jpn_DA = 0
        Counter_Jpn_DI = 0
        Counter_Jpn_DU = 0
        Counter_Jpn_DE = 0
        Counter_Jpn_DO = 0
        Counter_Jpn_NA = 0
        Counter_Jpn_NI = 0
        Counter_Jpn_NU = 0
        Counter_Jpn_NE = 0
        Counter_Jpn_NO = 0
        Counter_Jpn_HA = 0
        Counter_Jpn_HI = 0
        Counter_Jpn_HU = 0
        Counter_Jpn_HE = 0
        Counter_Jpn_HO = 0
        Counter_Jpn_BA = 0
        Counter_Jpn_BI = 0
        Counter_Jpn_BU = 0
        Counter_Jpn_BE = 0
        Counter_Jpn_BO = 0
        Counter_Jpn_PA = 0
        Counter_Jpn_PI = 0
        Counter_Jpn_PU = 0
        Counter_Jpn_PE = 0
        Counter_Jpn_PO = 0
        Counter_Jpn_MA = 0
        Counter_Jpn_MI = 0
        Counter_Jpn_MU = 0
        Counter_Jpn_ME = 0
        Counter_Jpn_MO = 0
        ' The YA row has five counters, including YI and YE, which the load handler labels ヰ and
        ' ヱ. Each of them must be reset here, or its count would carry over.
        Counter_Jpn_YA = 0
        Counter_Jpn_YI = 0
        Counter_Jpn_YU = 0
        Counter_Jpn_YE = 0
        Counter_Jpn_YO = 0
        Counter_Jpn_RA = 0
        Counter_Jpn_RI = 0
        Counter_Jpn_RU = 0
        Counter_Jpn_RE = 0
        Counter_Jpn_RO = 0
        Counter_Jpn_WA = 0
        Counter_Jpn_WO = 0
        Counter_Jpn_N = 0
        ' The two sound marks are separate counters, listed as 濁点 and ゜. They are reset apart from
        ' the kana they attach to.
        Counter_Jpn_DAKUTEN = 0
        Counter_Jpn_HANDAKUTEN = 0
        ' These ten digit counters belong to the Japanese set only. The English digit counters
        ' were reset above under Counter_1 through Counter_0.
        Counter_Jpn_1 = 0
        Counter_Jpn_2 = 0
        Counter_Jpn_3 = 0
        Counter_Jpn_4 = 0
        Counter_Jpn_5 = 0
        Counter_Jpn_6 = 0
        Counter_Jpn_7 = 0
        Counter_Jpn_8 = 0
        Counter_Jpn_9 = 0
        Counter_Jpn_0 = 0
        ' The last eight Japanese counters, from CHOUON to RATA, are punctuation and the two
        ' half-width pairs. They are also the last eight entries in the Japanese listing.
        Counter_Jpn_CHOUON = 0
        Counter_Jpn_KUGIRITEN = 0
        Counter_Jpn_DANRAKU = 0
        Counter_Jpn_HAJIMEKAKKO = 0
        Counter_Jpn_OWARIKAKKO = 0
        Counter_Jpn_GIMONHU = 0
        Counter_Jpn_HORE = 0
        Counter_Jpn_RATA = 0

        ' For a form shown with ShowDialog, assigning DialogResult already ends the modal loop
        ' once this handler returns, and Close ends it as well. Either way, ShowDialog returns OK
        ' to the caller.
        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Cancel closes without touching the counters, so this session's misses stay in the shared
    ''' counters. The designer makes this button the form's CancelButton, so Esc also ends up here.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Only the result is set here. The two list fields and the text box keep what the last
        ' load produced, and because the counters are unchanged, the next load lists the same
        ' misses again unless other code changes those counters in between.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the dialog from the main form's state each time this form loads.
    ''' </summary>
    Private Sub DialogListUpWrongAnswer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Shutsudaisuu is the divisor of the score and Seikaisuu the dividend. Both come only from
        ' label text, while the miss list comes from the shared counters, so the score and the
        ' list are computed from separate sources.
        Dim Shutsudaisuu As Integer   '総問題数
        Dim Seikaisuu As Integer    '正解数
        ' Persent is a Single, so the quotient computed below is narrowed to Single when it is
        ' stored, before the icon comparisons use it.
        Dim Persent As Single
        ' This clear is what lets the Japanese branch, which appends even for its first entry,
        ' start from empty text on every load, whatever an earlier load of this same instance left
        ' behind.
        HuseikaiList_Buf = ""
        ' Resetting the entry count keeps the line breaks tied to the entries of this load.
        ' Without it, a second load of the same instance would continue counting from the previous
        ' total and break after the wrong entries.
        Cr_Counter = 0
        ' Sets the outer width at load, whatever size the designer and font scaling produced.
        Me.Width = 449
        ' The counts are taken from the text of frmMain's labels, so those labels must hold plain
        ' integers; CInt throws on text it cannot convert.
        LabelShutsudaisuu.Text = frmMain.LabelShutsudaisuu.Text
        ' The dialog's own labels show the copied text unchanged, and the two numbers below are
        ' parsed from these copies. What the user reads and what is scored are therefore the same
        ' strings.
        LabelSeikaisuu.Text = frmMain.LabelSeikaisuu.Text
        ' If either conversion throws, the remaining steps of this handler are skipped, so neither
        ' the icon nor the list text is set for this showing.
        Shutsudaisuu = CInt(LabelShutsudaisuu.Text)
        ' Nothing checks that the correct count is at most the question count. For example, 11
        ' correct out of 10 gives 1.1, which falls in no icon band below, and the form keeps the
        ' icon it already had.
        Seikaisuu = CInt(LabelSeikaisuu.Text)
        ' In VB, Integer / Integer yields a floating-point quotient, not a truncated one. For
        ' example, 8 correct out of 10 gives 0.8 and 7 out of 10 gives 0.7. With zero questions
        ' the result is NaN (0/0) or infinity, no branch below matches, and the form keeps the
        ' icon it already had.
        Persent = Seikaisuu / Shutsudaisuu
        ' Score bands: exactly 1 is Perfect; from 0.8 up to below 1 is Good; from 0.5 up to below
        ' 0.8 is Soso; from 0 up to below 0.5 is Bad. The lower bound of each band is inclusive,
        ' so 8 out of 10 lands in Good and 5 out of 10 in Soso.
        If Persent = 1 Then
            ' ExtractAssociatedIcon returns the icon that Windows associates with the given file
            ' and throws if the file is not in the startup folder. All four .gaz files have to sit
            ' next to the executable.
            Me.Icon = Drawing.Icon.ExtractAssociatedIcon(System.Windows.Forms.Application.StartupPath & "\Perfect.gaz")
        ElseIf Persent < 1 And Persent >= 0.8 Then
            ' Persent holds a Single, while the literal 0.8 is a Double, so the comparison widens
            ' Persent to Double. The Single nearest to 0.8 lies slightly above 0.8, so 8 of 10
            ' still passes this test. 9 of 10 gives 0.9 and lands here too, while 10 of 10 never
            ' reaches this branch because the exact match above takes it first.
            Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(System.Windows.Forms.Application.StartupPath & "\Good.gaz")
        ElseIf Persent < 0.8 And Persent >= 0.5 Then
            ' 0.5 is exactly representable, so 1 of 2 and 5 of 10 both land here. 6 of 10 gives
            ' 0.6 and 79 of 100 gives 0.79, and both are Soso as well. VB's And evaluates both
            ' comparisons every time, which here costs only one extra test.
            Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(System.Windows.Forms.Application.StartupPath & "\Soso.gaz")
        ElseIf Persent < 0.5 And Persent >= 0 Then
            ' 0 correct out of 10 gives 0, which is Bad because the lower bound includes zero, and
            ' 4 of 10 gives 0.4, also Bad. A negative number in either label gives a negative
            ' ratio, which matches no band, so the icon stays as it was.
            Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(System.Windows.Forms.Application.StartupPath & "\Bad.gaz")
        End If

        ' Only one set is listed per session, chosen by the shared language flag; the other set's
        ' counters are not shown even if they are nonzero.
        If BlOptionSelectedEnglishCw = True Then    '英語が選択しましたら
            ' Entries follow the fixed order of this code (A to Z, then digits, then signs), not
            ' an order sorted by count. Each entry reads "label:count回" followed by a full-width
            ' space.
            If Counter_A <> 0 Then
                ' Load set the count to 0 just before this branch, so this step always takes it to
                ' 1. A is therefore entry one whenever its counter is nonzero.
                Cr_Counter = Cr_Counter + 1
                ' This is the first possible entry, so it assigns instead of appending, which also
                ' discards any text left in the buffer.
                HuseikaiList_Buf = "A:" & Counter_A & "回　"
            End If
            ' With the count starting at 0, A and B can be entry one or two at most, so they never
            ' reach the fifth slot and skip the line-break test.
            If Counter_B <> 0 Then
                ' After this step the count is 1 if A's counter was zero and 2 if it was not.
                Cr_Counter = Cr_Counter + 1
                ' When A's counter was zero, the buffer is still the empty text from the start of
                ' Load, so appending B gives the same result an assignment would.
                HuseikaiList_Buf = HuseikaiList_Buf & "B:" & Counter_B & "回　"
            End If
            ' Every later block follows the same pattern: test the counter, add one to the entry
            ' count, append the entry, then break the line if the new count is one of the seven
            ' listed values. A zero counter skips the whole block, so it neither shows an entry
            ' nor shifts where the later breaks fall.
            If Counter_C <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "C:" & Counter_C & "回　"
                ' Breaks come after the 5th, 10th and so on up to the 35th entry. The English set
                ' has 49 counters, so any entries past the 35th continue on the last line with no
                ' further break.
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    ' vbCr & vbCrLf appends CR, CR and LF, three characters per break.
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' Worked case: if A's counter is zero and B, C and D are nonzero, D becomes entry 3.
            ' If A is nonzero too, D becomes entry 4.
            If Counter_D <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "D:" & Counter_D & "回　"
                ' VB's Or evaluates all seven comparisons every time. At most one of them can be
                ' true, because each tests a different value.
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' E is the earliest entry that can be fifth. C and D can be at most the third and
            ' fourth entries, so their break tests can never pass.
            If Counter_E <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "E:" & Counter_E & "回　"
                ' With A through E all nonzero, the buffer at this point ends with E's entry, its
                ' full-width space, and then CR, CR and LF. F, if its counter is nonzero, starts
                ' the second line.
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' F can be anywhere from entry 1, when A through E are all zero, up to entry 6.
            If Counter_F <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "F:" & Counter_F & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_G <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "G:" & Counter_G & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_H <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "H:" & Counter_H & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_I <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "I:" & Counter_I & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' With A through J all nonzero, J is entry 10 and receives the second break, so each
            ' of the first two lines holds exactly five letters.
            If Counter_J <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "J:" & Counter_J & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_K <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "K:" & Counter_K & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_L <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "L:" & Counter_L & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' From here on, whether an entry ends a line depends only on how many nonzero counters
            ' came before it, not on which letters they were.
            If Counter_M <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "M:" & Counter_M & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_N <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "N:" & Counter_N & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_O <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "O:" & Counter_O & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_P <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "P:" & Counter_P & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' Worked case: if only D, H, K, N and Q have nonzero counters, Q is the fifth entry,
            ' and the break falls after Q.
            If Counter_Q <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "Q:" & Counter_Q & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_R <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "R:" & Counter_R & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_S <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "S:" & Counter_S & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' With all letters nonzero, T is entry 20 and receives the fourth break.
            If Counter_T <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "T:" & Counter_T & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_U <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "U:" & Counter_U & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_V <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "V:" & Counter_V & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_W <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "W:" & Counter_W & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' X is entry 24 when every letter counter is nonzero, one short of the next break.
            If Counter_X <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "X:" & Counter_X & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Y <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "Y:" & Counter_Y & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' If all 26 letter counters are nonzero, the breaks fall after E, J, O, T and Y, and Z
            ' is entry 26, the first entry on the sixth line.
            If Counter_Z <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "Z:" & Counter_Z & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' The digits continue the same entry count as the letters, so a digit shares a line
            ' with letters when the number of letter entries is not a multiple of 5. For example,
            ' with only A, B and C among the letters, 1 is entry 4 and 2 is entry 5, so the break
            ' follows 2.
            If Counter_1 <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "1:" & Counter_1 & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_2 <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "2:" & Counter_2 & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' Worked case: with exactly 30 letter and digit entries before this one, 3 becomes
            ' entry 31 and starts the seventh line.
            If Counter_3 <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "3:" & Counter_3 & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_4 <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "4:" & Counter_4 & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' The label here is the digit itself, unlike the Japanese branch, which uses kanji
            ' numerals for its separate digit counters.
            If Counter_5 <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "5:" & Counter_5 & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_6 <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "6:" & Counter_6 & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_7 <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "7:" & Counter_7 & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_8 <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "8:" & Counter_8 & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_9 <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "9:" & Counter_9 & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' With every English counter nonzero, 9 is entry 35 and takes the last break. 0 and
            ' the thirteen sign entries after it, 14 in all, then share the final line.
            If Counter_0 <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "0:" & Counter_0 & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' From here on, the label is not always the character itself: period shows as 終点,
            ' comma as 小読点 and the correction sign as 訂正.
            If Counter_Period <> 0 Then
                Cr_Counter = Cr_Counter + 1
                ' The label 終点 stands in for the period sign, so a search of the list text for "."
                ' will not find this entry.
                HuseikaiList_Buf = HuseikaiList_Buf & "終点:" & Counter_Period & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' Comma entries also carry a word label, 小読点, instead of the sign, which keeps them
            ' apart from the colon that ends every label.
            If Counter_Comma <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "小読点:" & Counter_Comma & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' This label is the half-width question mark. The Japanese branch uses a full-width ？
            ' for its own counter.
            If Counter_Question <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "?:" & Counter_Question & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Slash <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "/:" & Counter_Slash & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' The parenthesis labels are half-width here. The Japanese branch labels its bracket
            ' counters with full-width （ and ）.
            If Counter_Left_Parenthesis <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "(:" & Counter_Left_Parenthesis & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Right_Parenthesis <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "):" & Counter_Right_Parenthesis & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Equal <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "=:" & Counter_Equal & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' Counter_Pluss keeps that spelling; the label shown for it is the plus sign.
            If Counter_Pluss <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "+:" & Counter_Pluss & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Minus <> 0 Then
                Cr_Counter = Cr_Counter + 1
                ' Worked case: if only the letters A through E and this Minus counter are nonzero,
                ' Minus is entry 6 and opens the second line with no break after it.
                HuseikaiList_Buf = HuseikaiList_Buf & "-:" & Counter_Minus & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Suspension_Points <> 0 Then
                Cr_Counter = Cr_Counter + 1
                ' The label for this counter is an apostrophe followed by the colon that every
                ' label carries.
                HuseikaiList_Buf = HuseikaiList_Buf & "':" & Counter_Suspension_Points & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' With all 49 counters nonzero, Quotation_Mark is entry 47, so it sits on the unbroken
            ' last line.
            If Counter_Quotation_Mark <> 0 Then
                Cr_Counter = Cr_Counter + 1
                ' In a VB string literal, """ stands for one double quote, so this label is a
                ' double quote followed by a colon.
                HuseikaiList_Buf = HuseikaiList_Buf & """:" & Counter_Quotation_Mark & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' With every counter nonzero, AT_Marker is entry 48.
            If Counter_AT_Marker <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "@:" & Counter_AT_Marker & "回　"
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' Correction is the last English entry and carries the word label 訂正. With all 49
            ' counters nonzero it is entry 49, and no break follows it.
            If Counter_Correction <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "訂正:" & Counter_Correction & "回　"
                ' When the last nonzero entry lands exactly on a break value, for instance when
                ' only five counters from C onward are nonzero, the text ends with CR, CR and LF,
                ' leaving an empty last line in the text box.
                If Cr_Counter = 5 Or Cr_Counter = 10 Or Cr_Counter = 15 Or Cr_Counter = 20 Or Cr_Counter = 25 Or Cr_Counter = 30 Or Cr_Counter = 35 Then
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
        ElseIf BlOptionSelectedEnglishCw = False Then    '日本語が選択しましたら
            ' The Japanese set breaks whenever the entry count is a multiple of 5, with no upper
            ' limit. Unlike the English branch, every entry here appends, including the first, so
            ' the buffer must be empty at load, as it is for a new instance or after the OK reset.
            If Counter_Jpn_A <> 0 Then
                ' As in the English branch, the count starts this branch at 0, so ア, when present,
                ' is always entry one.
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ア:" & Counter_Jpn_A & "回　"
                ' Mod 5 = 0 is true for 5, 10, 15 and every later multiple. The count was just
                ' incremented and is at least 1, so no break can come before the first entry.
                ' Unlike the English test, this one has no upper limit.
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_I <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "イ:" & Counter_Jpn_I & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_U <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ウ:" & Counter_Jpn_U & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_E <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "エ:" & Counter_Jpn_E & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_O <> 0 Then
                ' If all five vowel counters are nonzero, オ is entry 5 and receives the first
                ' break, so the whole vowel row fills the first line.
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "オ:" & Counter_Jpn_O & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_KA <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "カ:" & Counter_Jpn_KA & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_KI <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "キ:" & Counter_Jpn_KI & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_KU <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ク:" & Counter_Jpn_KU & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_KE <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ケ:" & Counter_Jpn_KE & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' With the first two rows all nonzero, コ is entry 10. Each full five-kana row that
            ' comes before it keeps the row starts aligned at the start of a line.
            If Counter_Jpn_KO <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "コ:" & Counter_Jpn_KO & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' Each voiced row (ガ, ザ, ダ, バ, パ) follows its base row and has its own counter, so a
            ' miss on ガ is listed apart from カ.
            If Counter_Jpn_GA <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ガ:" & Counter_Jpn_GA & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_GI <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ギ:" & Counter_Jpn_GI & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_GU <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "グ:" & Counter_Jpn_GU & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_GE <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ゲ:" & Counter_Jpn_GE & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_GO <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ゴ:" & Counter_Jpn_GO & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' The labels of the SA row include シ for the counter named SHI. The entry uses the
            ' label text, not the counter's name.
            If Counter_Jpn_SA <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "サ:" & Counter_Jpn_SA & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_SHI <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "シ:" & Counter_Jpn_SHI & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_SU <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ス:" & Counter_Jpn_SU & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_SE <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "セ:" & Counter_Jpn_SE & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_SO <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ソ:" & Counter_Jpn_SO & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' ZI is listed as ジ. Like every voiced entry, it advances the same entry count as the
            ' plain kana.
            If Counter_Jpn_ZA <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ザ:" & Counter_Jpn_ZA & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_ZI <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ジ:" & Counter_Jpn_ZI & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_ZU <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ズ:" & Counter_Jpn_ZU & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_ZE <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ゼ:" & Counter_Jpn_ZE & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_ZO <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ゾ:" & Counter_Jpn_ZO & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' The TA row shows its CHI and TSU counters as チ and ツ.
            If Counter_Jpn_TA <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "タ:" & Counter_Jpn_TA & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_CHI <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "チ:" & Counter_Jpn_CHI & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_TSU <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ツ:" & Counter_Jpn_TSU & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_TE <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "テ:" & Counter_Jpn_TE & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_TO <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ト:" & Counter_Jpn_TO & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' The DI and DU counters are labeled ヂ and ヅ, each with its own count, separate from ジ
            ' and ズ.
            If Counter_Jpn_DA <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ダ:" & Counter_Jpn_DA & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_DI <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ヂ:" & Counter_Jpn_DI & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_DU <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ヅ:" & Counter_Jpn_DU & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_DE <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "デ:" & Counter_Jpn_DE & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_DO <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ド:" & Counter_Jpn_DO & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' Worked case: if only ア, カ, サ and タ have nonzero counters before this block, ナ
            ' becomes entry 5 and the first break follows it.
            If Counter_Jpn_NA <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ナ:" & Counter_Jpn_NA & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_NI <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ニ:" & Counter_Jpn_NI & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_NU <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ヌ:" & Counter_Jpn_NU & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_NE <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ネ:" & Counter_Jpn_NE & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_NO <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ノ:" & Counter_Jpn_NO & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' The HU counter is labeled フ.
            If Counter_Jpn_HA <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ハ:" & Counter_Jpn_HA & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_HI <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ヒ:" & Counter_Jpn_HI & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_HU <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "フ:" & Counter_Jpn_HU & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_HE <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ヘ:" & Counter_Jpn_HE & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_HO <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ホ:" & Counter_Jpn_HO & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' The voiced BA row comes right after the HA row, just as ガ follows カ.
            If Counter_Jpn_BA <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "バ:" & Counter_Jpn_BA & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_BI <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ビ:" & Counter_Jpn_BI & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_BU <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ブ:" & Counter_Jpn_BU & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_BE <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ベ:" & Counter_Jpn_BE & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_BO <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ボ:" & Counter_Jpn_BO & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' The PA row uses the semi-voiced labels パ through ポ, kept apart from the BA row's
            ' counters.
            If Counter_Jpn_PA <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "パ:" & Counter_Jpn_PA & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_PI <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ピ:" & Counter_Jpn_PI & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_PU <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "プ:" & Counter_Jpn_PU & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_PE <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ペ:" & Counter_Jpn_PE & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_PO <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ポ:" & Counter_Jpn_PO & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' If every counter from ア through the PA row is nonzero, that is 12 full rows, or 60
            ' entries, so マ starts the thirteenth line.
            If Counter_Jpn_MA <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "マ:" & Counter_Jpn_MA & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_MI <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ミ:" & Counter_Jpn_MI & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_MU <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ム:" & Counter_Jpn_MU & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_ME <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "メ:" & Counter_Jpn_ME & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_MO <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "モ:" & Counter_Jpn_MO & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' The YA row keeps five counters, so when every Japanese counter is nonzero each row
            ' from ア through ラ fills exactly one line of five.
            If Counter_Jpn_YA <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ヤ:" & Counter_Jpn_YA & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_YI <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ヰ:" & Counter_Jpn_YI & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_YU <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ユ:" & Counter_Jpn_YU & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_YE <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ヱ:" & Counter_Jpn_YE & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_YO <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ヨ:" & Counter_Jpn_YO & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' When all counters are nonzero, ロ is entry 70, and the break after it ends the
            ' fourteenth line.
            If Counter_Jpn_RA <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ラ:" & Counter_Jpn_RA & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_RI <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "リ:" & Counter_Jpn_RI & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_RU <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ル:" & Counter_Jpn_RU & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_RE <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "レ:" & Counter_Jpn_RE & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_RO <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ロ:" & Counter_Jpn_RO & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' Only three counters remain in this row, WA, WO and N. When everything is nonzero,
            ' they share a line with the two sound marks that follow.
            If Counter_Jpn_WA <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ワ:" & Counter_Jpn_WA & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_WO <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ヲ:" & Counter_Jpn_WO & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' With every counter nonzero, ン is entry 73.
            If Counter_Jpn_N <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ン:" & Counter_Jpn_N & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' The voiced and semi-voiced marks are counted and listed as characters of their own,
            ' after ン.
            If Counter_Jpn_DAKUTEN <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "濁点:" & Counter_Jpn_DAKUTEN & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_HANDAKUTEN <> 0 Then
                Cr_Counter = Cr_Counter + 1
                ' The semi-voiced mark is labeled with the sign ゜ itself, while the voiced mark
                ' above is labeled with the word 濁点. With all counters nonzero, ゜ is entry 75 and
                ' takes a break.
                HuseikaiList_Buf = HuseikaiList_Buf & "゜:" & Counter_Jpn_HANDAKUTEN & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' Digits in the Japanese set are labeled with kanji numerals and use their own
            ' counters, separate from the English digit counters.
            If Counter_Jpn_1 <> 0 Then
                ' These counters are separate from the English digit counters, so a miss on 1 in
                ' one mode never appears in the other mode's list.
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "一:" & Counter_Jpn_1 & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_2 <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "二:" & Counter_Jpn_2 & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_3 <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "三:" & Counter_Jpn_3 & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_4 <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "四:" & Counter_Jpn_4 & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' With every counter nonzero, 五 is entry 80 and ends a line. The ten digits then split
            ' evenly across two lines.
            If Counter_Jpn_5 <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "五:" & Counter_Jpn_5 & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_6 <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "六:" & Counter_Jpn_6 & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_7 <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "七:" & Counter_Jpn_7 & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_8 <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "八:" & Counter_Jpn_8 & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_9 <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "九:" & Counter_Jpn_9 & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' 〇 closes the digit run. With all counters nonzero it is entry 85 and takes a break.
            If Counter_Jpn_0 <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "〇:" & Counter_Jpn_0 & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_CHOUON <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ー:" & Counter_Jpn_CHOUON & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' The label here is the Japanese comma 、, which is distinct from the English comma
            ' entry labeled 小読点.
            If Counter_Jpn_KUGIRITEN <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "、:" & Counter_Jpn_KUGIRITEN & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_DANRAKU <> 0 Then
                Cr_Counter = Cr_Counter + 1
                ' The DANRAKU counter is labeled with the closing bracket 」.
                HuseikaiList_Buf = HuseikaiList_Buf & "」:" & Counter_Jpn_DANRAKU & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_HAJIMEKAKKO <> 0 Then
                Cr_Counter = Cr_Counter + 1
                ' These bracket labels are full-width, unlike the half-width parentheses in the
                ' English branch.
                HuseikaiList_Buf = HuseikaiList_Buf & "（:" & Counter_Jpn_HAJIMEKAKKO & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' With every counter nonzero, this entry is number 90 and receives the last break in
            ' that case.
            If Counter_Jpn_OWARIKAKKO <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "）:" & Counter_Jpn_OWARIKAKKO & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_GIMONHU <> 0 Then
                Cr_Counter = Cr_Counter + 1
                ' The label here is the full-width ？, which is different from the half-width ?
                ' used by the English question counter.
                HuseikaiList_Buf = HuseikaiList_Buf & "？:" & Counter_Jpn_GIMONHU & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            ' ﾎﾚ and ﾗﾀ are labeled in half-width katakana and counted like any other entry.
            If Counter_Jpn_HORE <> 0 Then
                Cr_Counter = Cr_Counter + 1
                HuseikaiList_Buf = HuseikaiList_Buf & "ﾎﾚ:" & Counter_Jpn_HORE & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If
            If Counter_Jpn_RATA <> 0 Then
                Cr_Counter = Cr_Counter + 1
                ' ﾗﾀ is the last Japanese entry. With all 93 counters nonzero it is entry 93, and
                ' 93 Mod 5 is 3, so no break follows; the last line then holds ？, ﾎﾚ and ﾗﾀ.
                HuseikaiList_Buf = HuseikaiList_Buf & "ﾗﾀ:" & Counter_Jpn_RATA & "回　"
                If Cr_Counter Mod 5 = 0 Then    '5で割り切れると
                    HuseikaiList_Buf = HuseikaiList_Buf & vbCr & vbCrLf
                End If
            End If

        End If
        ' Shows the list as built; it is empty when no counter of the chosen set is nonzero.
        Me.TextBoxWrongLettersList.Text = HuseikaiList_Buf
        ' An all-correct score replaces the list with a fixed message, even if some counters are
        ' nonzero. With zero questions and zero correct, 0 = 0 also holds, so the message shows in
        ' that case too.
        If Seikaisuu = Shutsudaisuu Then
            ' This assignment has to come after the list assignment above; otherwise the list
            ' would overwrite the message. For example, with 10 of 10 the text box ends with this
            ' message, whatever the counters hold.
            Me.TextBoxWrongLettersList.Text = "不正解の符号なし。"
        End If
    End Sub

End Class
