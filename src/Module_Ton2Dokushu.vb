' Holds the shared state of a Morse code trainer with English and Japanese modes, and the routines
' that save its settings, turn text into dot-dash strings, play them, and build mock-exam texts
' and sound files. Settings live in small text files beside the executable. A boot file picks the
' language. A main file is read by line position into module fields and pushed into frmMain and
' the option dialogs. Two list files hold numbered name, path and checked triples.
' PlLetterToDotDash produces '.', '/', '+' and space symbols, which PlPlayToneDotDash plays
' through PlaySound from preloaded WAV buffers, timed by Delay in multiples of IntDot milliseconds
' from ConvCwSpeedToDotLength. PlMakeMogishiken and PlMakeWaveMogishiken assemble exam text under
' four end conditions and either return it or render it to a WAV and a 70-column Shift-JIS text
' file; each loader and saver pair depends on the same slot order and key format.
Option Strict Off
Option Explicit On
Imports System.IO

Partial Module Module_Ton2Dokushu
	
	'Bootファイル入出力
	Public BlSwitch As Boolean
	
	'設定リスト
	Public Const SETTING_ALL As Integer = 0
	''' <summary>
	''' Selectors for PlLoadAllOptions and PlSaveAllOptions: 1 picks the main English options file,
	''' 2 the pseudo-text file list and 3 the mock-exam text list. No Case in those methods handles
	''' SETTING_ALL (0), so passing it reads or writes nothing at all.
	''' </summary>
	Public Const SETTING_KIHON As Integer = 1
	Public Const SETTING_GIJIEIBUN As Integer = 2
	Public Const SETTING_MOGISHIKEN As Integer = 3
	
	''' <summary>
	''' Japanese selectors with the same values 0 to 3, used by PlLoadJapaneseAllOptions,
	''' PlSaveJapaneseAllOptions and PlLoadBootOption; as with the English set, 0 matches no Case in
	''' any of those methods.
	''' </summary>
	Public Const SETTING_JP_ALL As Integer = 0
	Public Const SETTING_JP_KIHON As Integer = 1
	Public Const SETTING_JP_GIJIWABUN As Integer = 2
	Public Const SETTING_JP_MOGISHIKEN As Integer = 3
	
	'基本設定オプション数
	Public Const OPTIONS_ENG_MAX As Integer = 70
	
	'オプション設定保存
	Public Const StrSaveEgMainOptionsPath As String = "\ton2kh_e1.ini"
	
	'オプションリスト
	''' <summary>
	''' Pmode is declared before Range here, but OPTION_ENG_RANGE is 1 and OPTION_ENG_PMODE is 2, so
	''' match fields to slots by name and not by position.
	''' </summary>
	Public IntOptionPmode As Integer
	''' <summary>
	''' Written as the RANGE= slot and read back verbatim. After a main load it is handed to
	''' frmMain.PlButtonOnOff, and the exact value "ENGLISH_USER_SELECTED" also switches on
	''' TimerUserChoseLetters.
	''' </summary>
	Public StrOptionRange As String
	''' <summary>
	''' Loaded from slot 3 but copied into frmMain.CheckBoxHugoukakuninKeyOn only after the whole
	''' main file has been read, so the check box reflects the final value.
	''' </summary>
	Public BlOptionIKey As Boolean
	''' <summary>
	''' Loaded from slot 4 into NumericUpDown1MojijushinLimit; a stored number outside that
	''' control's Minimum to Maximum range makes the assignment throw and stops the load there.
	''' </summary>
	Public IntOptionLimit As Integer
	''' <summary>
	''' Copied into CheckBoxShowAnswer after the main load loop has finished, in the same way as
	''' BlOptionIKey.
	''' </summary>
	Public BlOptionList As Boolean
	''' <summary>
	''' Used directly as ComboBoxMogishikenMenu.SelectedIndex when loaded, so it must be -1 or the
	''' index of an existing item in that list, or the assignment throws.
	''' </summary>
	Public IntOptionExamMode As Integer
	''' <summary>
	''' On load, 1 checks the A1A radio button, 2 F2A and 3 VOIP; any other number is still kept in
	''' the field but changes no button.
	''' </summary>
	Public IntOptionTxMode As Integer
	''' <summary>
	''' Refreshed from NumericUpDownToneFreq.Value just before a save, so at save time the control,
	''' not this field, is the source of truth.
	''' </summary>
	Public IntOptionTone As Integer
	''' <summary>
	''' Loading this also recomputes IntDot through ConvCwSpeedToDotLength; like the tone, it is
	''' refreshed from NumericUpDownSpeed before the main file is saved.
	''' </summary>
	Public IntOptionSpeed As Integer
	''' <summary>
	''' Mirrors NumericUpDownMogishikenJushin and is refreshed from it before saving; on load a
	''' value outside that control's range throws.
	''' </summary>
	Public IntOptionExamTime As Integer
	''' <summary>
	''' Mirrors TrackBarSoundQuality in DialogOption; TrackBar.Value rejects a number outside its
	''' Minimum to Maximum, so a hand-edited file can stop the load here.
	''' </summary>
	Public IntOptionQuality As Integer
	Public IntOptionVolume As Integer
	''' <summary>
	''' IntOptionLower and IntOptionUpper bound the random group length in mode 1 of both exam
	''' builders: Int((Upper - Lower + 1) * Rnd() + Lower) yields Lower to Upper inclusive, so 3 and
	''' 7 give 3 to 7.
	''' </summary>
	Public IntOptionLower As Integer
	Public IntOptionUpper As Integer
	''' <summary>
	''' IntOptionRepeat and IntOptionSpace mirror NumericUpDownCwPlayTimes and NumericUpDownCwSpace
	''' in DialogOption and are refreshed from those controls at save time.
	''' </summary>
	Public IntOptionRepeat As Integer
	Public IntOptionSpace As Integer
	''' <summary>
	''' Loaded from slot 19 and shown as the check mark on the main menu's mini-size item.
	''' </summary>
	Public BlOptionMiniSizeWindow As Boolean
	''' <summary>
	''' On load 1 selects RadioButtonRandomText and 2 RadioButtonSelfSelect. PlMakeWaveMogishiken's
	''' English mode 3 builds nothing unless this is 1 or 2.
	''' </summary>
	Public IntOptionEnglishTextSelectMode As Integer
	Public BlOptionEnglishTextAutoAddStartStopCode As Boolean
	Public BlOptionEng_A As Boolean
	Public BlOptionEng_B As Boolean
	Public BlOptionEng_C As Boolean
	Public BlOptionEng_D As Boolean
	Public BlOptionEng_E As Boolean
	Public BlOptionEng_F As Boolean
	Public BlOptionEng_G As Boolean
	Public BlOptionEng_H As Boolean
	Public BlOptionEng_I As Boolean
	Public BlOptionEng_J As Boolean
	Public BlOptionEng_K As Boolean
	Public BlOptionEng_L As Boolean
	Public BlOptionEng_M As Boolean
	Public BlOptionEng_N As Boolean
	Public BlOptionEng_O As Boolean
	Public BlOptionEng_P As Boolean
	Public BlOptionEng_Q As Boolean
	Public BlOptionEng_R As Boolean
	Public BlOptionEng_S As Boolean
	Public BlOptionEng_T As Boolean
	Public BlOptionEng_U As Boolean
	Public BlOptionEng_V As Boolean
	Public BlOptionEng_W As Boolean
	Public BlOptionEng_X As Boolean
	Public BlOptionEng_Y As Boolean
	Public BlOptionEng_Z As Boolean
	Public BlOptionEng_1 As Boolean
	Public BlOptionEng_2 As Boolean
	Public BlOptionEng_3 As Boolean
	Public BlOptionEng_4 As Boolean
	Public BlOptionEng_5 As Boolean
	Public BlOptionEng_6 As Boolean
	Public BlOptionEng_7 As Boolean
	Public BlOptionEng_8 As Boolean
	Public BlOptionEng_9 As Boolean
	Public BlOptionEng_0 As Boolean
	Public BlOptionEng_Period As Boolean
	Public BlOptionEng_Comma As Boolean
	Public BlOptionEng_Question As Boolean
	Public BlOptionEng_Slash As Boolean
	Public BlOptionEng_Left_Parenthesis As Boolean
	Public BlOptionEng_Right_Parenthesis As Boolean
	Public BlOptionEng_Equal As Boolean
	Public BlOptionEng_Pluss As Boolean
	Public BlOptionEng_Minus As Boolean
	Public BlOptionEng_Suspension_Points As Boolean
	Public BlOptionEng_Quotation_Mark As Boolean
	Public BlOptionEng_At_Marker As Boolean
	Public BlOptionEng_Correction As Boolean
	
	
	'技術英文フォルダオプション保存
	Public Const StrSaveGijiEibunOptionsPath As String = "\ton2kh_e2.ini"
	
	''' <summary>
	''' Parallel arrays for the pseudo-text list: one index per entry, and index + 1 is the number
	''' in the FNAMEn, FPATHn and CHECKEDn keys of ton2kh_e2.ini. The loader grows all three
	''' together with ReDim Preserve and the saver writes one triple per index of the name array, so
	''' the three must keep the same length.
	''' </summary>
	Public StrOptionGijiEibunLoadName() As String
	Public StrOptionGijiEibunLoadPath() As String
	Public BlOptionGijiEibunLoadChecked() As Boolean
	Public StrSelectedGijiEibunFile As String
	
	
	'模擬試験用英文フォルダーのオプション保存
	Public Const StrSaveMogishikenEnglishTextModeOptionsPath As String = "\ton2kh_e3.ini"
	''' <summary>
	''' Stored as the AUTOADD slot 21 of the main file ton2kh_e1.ini, not in the e3 list file named
	''' above; PlMakeMogishiken's English code reads it to decide whether to add the start and end
	''' codes.
	''' </summary>
	Public BlOptionAutoAddStartEndCode As Boolean
	
	''' <summary>
	''' Parallel arrays for the English mock-exam text list, kept in step like the pseudo-text
	''' arrays but keyed TEFNAMEn, TEFPATHn and CHECKEDn in ton2kh_e3.ini.
	''' </summary>
	Public StrOptionMogishikenEnglishTextModeLoadName() As String
	Public StrOptionMogishikenEnglishTextModeLoadPath() As String
	Public BlOptionMogishikenEnglishTextModeLoadChecked() As Boolean
	Public StrSelectedMogishikenTextModeFile As String
	''' <summary>
	''' Lines of the chosen exam text. Mode 3 of both exam builders concatenates every element with
	''' no separator, and PlMakeMogishiken then stores the joined text back into element 0.
	''' </summary>
	Public StrExamSelectedTextFile() As String
	
	'模擬試験用英文からの設定項目
	Public Const StrSaveMogishikenEnglishMekeWavePath As String = "\wave\"
	Public BlMakeMogishikenWaveFile As Boolean
	Public BlMakeMogishikenMultiWaveFile As Boolean
	Public StrSaveWavePathName As String
	''' <summary>
	''' PlMakeWaveMogishiken reads this after rendering the WAV and skips writing the matching .txt
	''' file while it is True.
	''' </summary>
	Public BlAbortMakeWaveFiles As Boolean
	Public IntCountMakingWave As Integer
	Public IntCountTotalMakeWave As Integer
	
	
	'和文オプションオプション数
	Public Const OPTIONS_JPN_MAX As Integer = 91
	
	'和文オプション設定保存
	
	
	'和文オプションリスト
	Public BlOptionJapaneseTextAutoAddStartStopCode As Boolean
	Public BlOptionJp_A As Boolean
	Public BlOptionJp_I As Boolean
	Public BlOptionJp_U As Boolean
	Public BlOptionJp_E As Boolean
	Public BlOptionJp_O As Boolean
	Public BlOptionJp_KA As Boolean
	Public BlOptionJp_KI As Boolean
	Public BlOptionJp_KU As Boolean
	Public BlOptionJp_KE As Boolean
	Public BlOptionJp_KO As Boolean
	Public BlOptionJp_GA As Boolean
	Public BlOptionJp_GI As Boolean
	Public BlOptionJp_GU As Boolean
	Public BlOptionJp_GE As Boolean
	Public BlOptionJp_GO As Boolean
	Public BlOptionJp_SA As Boolean
	Public BlOptionJp_SHI As Boolean
	Public BlOptionJp_SU As Boolean
	Public BlOptionJp_SE As Boolean
	Public BlOptionJp_SO As Boolean
	Public BlOptionJp_ZAA As Boolean
	Public BlOptionJp_ZI As Boolean
	Public BlOptionJp_ZU As Boolean
	Public BlOptionJp_ZE As Boolean
	Public BlOptionJp_ZO As Boolean
	Public BlOptionJp_TA As Boolean
	Public BlOptionJp_CHI As Boolean
	Public BlOptionJp_TSU As Boolean
	Public BlOptionJp_TE As Boolean
	Public BlOptionJp_TO As Boolean
	Public BlOptionJp_DA As Boolean
	Public BlOptionJp_DI As Boolean
	Public BlOptionJp_DU As Boolean
	Public BlOptionJp_DE As Boolean
	Public BlOptionJp_DO As Boolean
	Public BlOptionJp_NA As Boolean
	Public BlOptionJp_NI As Boolean
	Public BlOptionJp_NU As Boolean
	Public BlOptionJp_NE As Boolean
	Public BlOptionJp_NO As Boolean
	Public BlOptionJp_HA As Boolean
	Public BlOptionJp_HI As Boolean
	Public BlOptionJp_HU As Boolean
	Public BlOptionJp_HE As Boolean
	Public BlOptionJp_HO As Boolean
	Public BlOptionJp_BA As Boolean
	Public BlOptionJp_BI As Boolean
	Public BlOptionJp_BU As Boolean
	Public BlOptionJp_BE As Boolean
	Public BlOptionJp_BO As Boolean
	Public BlOptionJp_PA As Boolean
	Public BlOptionJp_PI As Boolean
	Public BlOptionJp_PU As Boolean
	Public BlOptionJp_PE As Boolean
	Public BlOptionJp_PO As Boolean
	Public BlOptionJp_MA As Boolean
	Public BlOptionJp_MI As Boolean
	Public BlOptionJp_MU As Boolean
	Public BlOptionJp_ME As Boolean
	Public BlOptionJp_MO As Boolean
	Public BlOptionJp_YA As Boolean
	Public BlOptionJp_YI As Boolean
	Public BlOptionJp_YU As Boolean
	Public BlOptionJp_YE As Boolean
	Public BlOptionJp_YO As Boolean
	Public BlOptionJp_RA As Boolean
	Public BlOptionJp_RI As Boolean
	Public BlOptionJp_RU As Boolean
	Public BlOptionJp_RE As Boolean
	Public BlOptionJp_RO As Boolean
	Public BlOptionJp_WA As Boolean
	Public BlOptionJp_WO As Boolean
	Public BlOptionJp_N As Boolean
	Public BlOptionJp_DAKUTEN As Boolean
	Public BlOptionJp_HANDAKUTEN As Boolean
	Public BlOptionJp_1 As Boolean
	Public BlOptionJp_2 As Boolean
	Public BlOptionJp_3 As Boolean
	Public BlOptionJp_4 As Boolean
	Public BlOptionJp_5 As Boolean
	Public BlOptionJp_6 As Boolean
	Public BlOptionJp_7 As Boolean
	Public BlOptionJp_8 As Boolean
	Public BlOptionJp_9 As Boolean
	Public BlOptionJp_0 As Boolean
	Public BlOptionJp_CHOHON As Boolean
	Public BlOptionJp_KUGIRITEN As Boolean
	Public BlOptionJp_DANRAKU As Boolean
	Public BlOptionJp_UEKAKKO As Boolean
	Public BlOptionJp_SHITAKAKKO As Boolean
	Public BlOptionJp_GIMONHU As Boolean
	Public BlOptionJp_HORE As Boolean
	Public BlOptionJp_RATA As Boolean
	
	'技術和文フォルダオプション保存
	
	Public StrSelectedGijiWabunFile As String
	
	
	'模擬試験用和文フォルダーのオプション保存
	
	Public StrSelectedJapaneseMogishikenTextModeFile As String
	''' <summary>
	''' Japanese counterpart of StrExamSelectedTextFile; PlMakeMogishiken's Japanese mode 3 joins it
	''' and overwrites its element 0 with the joined text.
	''' </summary>
	Public StrExamSelectedJapaneseTextFile() As String
	
	
	'模擬試験用和文からの設定項目
	Public Const StrSaveMogishikenJapaneseMekeWavePath As String = "\wave_Jpn\"
	Public BlMakeJapaneseMogishikenWaveFile As Boolean
	Public BlMakeJapaneseMogishikenMultiWaveFile As Boolean
	Public StrSaveJapaneseWavePathName As String
	Public BlAbortMakeJapaneseWaveFiles As Boolean
	Public IntCountMakingJapaneseWave As Integer
	Public IntCountTotalMakeJapaneseWave As Integer
	
	
	'オプションリスト
	Public Const OPTION_ENG_OR_JP As Integer = 0
	''' <summary>
	''' Slot numbers are line positions in ton2kh_e1.ini. PlLoadAllOptions picks each setting by the
	''' position of its line and throws away the key before '=', so PlSaveAllOptions must write
	''' lines in exactly this order. Inserting a new slot would shift every later setting in files
	''' already saved.
	''' </summary>
	Public Const OPTION_ENG_RANGE As Integer = 1
	Public Const OPTION_ENG_PMODE As Integer = 2
	Public Const OPTION_ENG_IKEY As Integer = 3
	Public Const OPTION_ENG_LIMIT As Integer = 4
	Public Const OPTION_ENG_LIST As Integer = 5
	Public Const OPTION_ENG_EXAMMODE As Integer = 6
	Public Const OPTION_ENG_TXMODE As Integer = 7
	Public Const OPTION_ENG_TONE As Integer = 8
	Public Const OPTION_ENG_SPEED As Integer = 9
	Public Const OPTION_ENG_EXAMTIME As Integer = 10
	Public Const OPTION_ENG_QUALITY As Integer = 11
	Public Const OPTION_ENG_VOLUME As Integer = 12
	Public Const OPTION_ENG_LOWER As Integer = 13
	Public Const OPTION_ENG_UPPER As Integer = 14
	Public Const OPTION_ENG_REPEAT As Integer = 15
	Public Const OPTION_ENG_SPACE As Integer = 16
	Public Const OPTION_ENG_A1APORT As Integer = 17
	Public Const OPTION_ENG_F2APORT As Integer = 18
	Public Const OPTION_ENG_MINISIZE As Integer = 19
	Public Const OPTION_ENG_TEXTMODE As Integer = 20
	Public Const OPTION_ENG_AUTOADD As Integer = 21
	''' <summary>
	''' Letter slots run from 22 to 70 and map to BlOptionEnglish by subtracting 21:
	''' OPTION_ENGLISH_A uses index 1 and OPTION_ENGLISH_CORRECTION index 49, the array's upper
	''' bound ENGLISH_MAX_LETTERS.
	''' </summary>
	Public Const OPTION_ENGLISH_A As Integer = 22
	Public Const OPTION_ENGLISH_B As Integer = 23
	Public Const OPTION_ENGLISH_C As Integer = 24
	Public Const OPTION_ENGLISH_D As Integer = 25
	Public Const OPTION_ENGLISH_E As Integer = 26
	Public Const OPTION_ENGLISH_F As Integer = 27
	Public Const OPTION_ENGLISH_G As Integer = 28
	Public Const OPTION_ENGLISH_H As Integer = 29
	Public Const OPTION_ENGLISH_I As Integer = 30
	Public Const OPTION_ENGLISH_J As Integer = 31
	Public Const OPTION_ENGLISH_K As Integer = 32
	Public Const OPTION_ENGLISH_L As Integer = 33
	Public Const OPTION_ENGLISH_M As Integer = 34
	Public Const OPTION_ENGLISH_N As Integer = 35
	Public Const OPTION_ENGLISH_O As Integer = 36
	Public Const OPTION_ENGLISH_P As Integer = 37
	Public Const OPTION_ENGLISH_Q As Integer = 38
	Public Const OPTION_ENGLISH_R As Integer = 39
	Public Const OPTION_ENGLISH_S As Integer = 40
	Public Const OPTION_ENGLISH_T As Integer = 41
	Public Const OPTION_ENGLISH_U As Integer = 42
	Public Const OPTION_ENGLISH_V As Integer = 43
	Public Const OPTION_ENGLISH_W As Integer = 44
	Public Const OPTION_ENGLISH_X As Integer = 45
	Public Const OPTION_ENGLISH_Y As Integer = 46
	Public Const OPTION_ENGLISH_Z As Integer = 47
	Public Const OPTION_ENGLISH_1 As Integer = 48
	Public Const OPTION_ENGLISH_2 As Integer = 49
	Public Const OPTION_ENGLISH_3 As Integer = 50
	Public Const OPTION_ENGLISH_4 As Integer = 51
	Public Const OPTION_ENGLISH_5 As Integer = 52
	Public Const OPTION_ENGLISH_6 As Integer = 53
	Public Const OPTION_ENGLISH_7 As Integer = 54
	Public Const OPTION_ENGLISH_8 As Integer = 55
	Public Const OPTION_ENGLISH_9 As Integer = 56
	Public Const OPTION_ENGLISH_0 As Integer = 57
	Public Const OPTION_ENGLISH_PERIOD As Integer = 58
	Public Const OPTION_ENGLISH_COMMA As Integer = 59
	Public Const OPTION_ENGLISH_QUESTION As Integer = 60
	Public Const OPTION_ENGLISH_SLASH As Integer = 61
	Public Const OPTION_ENGLISH_LEFT_PARENTHESIS As Integer = 62
	Public Const OPTION_ENGLISH_RIGHT_PARENTHESIS As Integer = 63
	Public Const OPTION_ENGLISH_EQUAL As Integer = 64
	Public Const OPTION_ENGLISH_PLUSS As Integer = 65
	Public Const OPTION_ENGLISH_MINUS As Integer = 66
	Public Const OPTION_ENGLISH_SUSPENSION_POINTS As Integer = 67
	Public Const OPTION_ENGLISH_QUOTATION_MARK As Integer = 68
	Public Const OPTION_ENGLISH_AT_MARKER As Integer = 69
	Public Const OPTION_ENGLISH_CORRECTION As Integer = 70
	
	'オプションリスト
	Public Const OPTION_JPN_RANGE As Integer = 1
	''' <summary>
	''' Positional slots of ton2kh_j1.ini, written and read in this order by
	''' PlSaveJapaneseAllOptions and PlLoadJapaneseAllOptions; slot 0, the EorJ line, has no
	''' constant of its own and is matched there with a literal 0.
	''' </summary>
	Public Const OPTION_JPN_PMODE As Integer = 2
	Public Const OPTION_JPN_IKEY As Integer = 3
	Public Const OPTION_JPN_LIMIT As Integer = 4
	Public Const OPTION_JPN_LIST As Integer = 5
	Public Const OPTION_JPN_EXAMMODE As Integer = 6
	Public Const OPTION_JPN_TXMODE As Integer = 7
	Public Const OPTION_JPN_TONE As Integer = 8
	Public Const OPTION_JPN_SPEED As Integer = 9
	Public Const OPTION_JPN_EXAMTIME As Integer = 10
	Public Const OPTION_JPN_QUALITY As Integer = 11
	Public Const OPTION_JPN_VOLUME As Integer = 12
	Public Const OPTION_JPN_LOWER As Integer = 13
	Public Const OPTION_JPN_UPPER As Integer = 14
	Public Const OPTION_JPN_REPEAT As Integer = 15
	Public Const OPTION_JPN_SPACE As Integer = 16
	Public Const OPTION_JPN_A1APORT As Integer = 17
	Public Const OPTION_JPN_F2APORT As Integer = 18
	Public Const OPTION_JPN_MINISIZE As Integer = 19
	Public Const OPTION_JPN_TEXTMODE As Integer = 20
	Public Const OPTION_JPN_AUTOADD As Integer = 21
	''' <summary>
	''' The two Japanese practice switches occupy slots 22 and 23, which is why Japanese letters
	''' start at 24 and use an offset of 23 rather than the English 21.
	''' </summary>
	Public Const OPTION_JPN_PDAKUTENHANDAKUTEN As Integer = 22
	Public Const OPTION_JPN_PYIYE As Integer = 23
	''' <summary>
	''' 24 - 23 = 1, so OPTION_JPN_A uses BlOptionJapanese(1) and OPTION_JPN_RATA (91) uses index
	''' 68, the array's upper bound JAPANESE_MAX_LETTERS.
	''' </summary>
	Public Const OPTION_JPN_A As Integer = 24
	Public Const OPTION_JPN_I As Integer = 25
	Public Const OPTION_JPN_U As Integer = 26
	Public Const OPTION_JPN_E As Integer = 27
	Public Const OPTION_JPN_O As Integer = 28
	Public Const OPTION_JPN_KA As Integer = 29
	Public Const OPTION_JPN_KI As Integer = 30
	Public Const OPTION_JPN_KU As Integer = 31
	Public Const OPTION_JPN_KE As Integer = 32
	Public Const OPTION_JPN_KO As Integer = 33
	Public Const OPTION_JPN_SA As Integer = 34
	Public Const OPTION_JPN_SHI As Integer = 35
	Public Const OPTION_JPN_SU As Integer = 36
	Public Const OPTION_JPN_SE As Integer = 37
	Public Const OPTION_JPN_SO As Integer = 38
	Public Const OPTION_JPN_TA As Integer = 39
	Public Const OPTION_JPN_CHI As Integer = 40
	Public Const OPTION_JPN_TSU As Integer = 41
	Public Const OPTION_JPN_TE As Integer = 42
	Public Const OPTION_JPN_TO As Integer = 43
	Public Const OPTION_JPN_NA As Integer = 44
	Public Const OPTION_JPN_NI As Integer = 45
	Public Const OPTION_JPN_NU As Integer = 46
	Public Const OPTION_JPN_NE As Integer = 47
	Public Const OPTION_JPN_NO As Integer = 48
	Public Const OPTION_JPN_HA As Integer = 49
	Public Const OPTION_JPN_HI As Integer = 50
	Public Const OPTION_JPN_HU As Integer = 51
	Public Const OPTION_JPN_HE As Integer = 52
	Public Const OPTION_JPN_HO As Integer = 53
	Public Const OPTION_JPN_MA As Integer = 54
	Public Const OPTION_JPN_MI As Integer = 55
	Public Const OPTION_JPN_MU As Integer = 56
	Public Const OPTION_JPN_ME As Integer = 57
	Public Const OPTION_JPN_MO As Integer = 58
	Public Const OPTION_JPN_YA As Integer = 59
	Public Const OPTION_JPN_YI As Integer = 60
	Public Const OPTION_JPN_YU As Integer = 61
	Public Const OPTION_JPN_YE As Integer = 62
	Public Const OPTION_JPN_YO As Integer = 63
	Public Const OPTION_JPN_RA As Integer = 64
	Public Const OPTION_JPN_RI As Integer = 65
	Public Const OPTION_JPN_RU As Integer = 66
	Public Const OPTION_JPN_RE As Integer = 67
	Public Const OPTION_JPN_RO As Integer = 68
	Public Const OPTION_JPN_WA As Integer = 69
	Public Const OPTION_JPN_WO As Integer = 70
	Public Const OPTION_JPN_N As Integer = 71
	Public Const OPTION_JPN_DAKUTEN As Integer = 72
	Public Const OPTION_JPN_HANDAKUTEN As Integer = 73
	Public Const OPTION_JPN_1 As Integer = 74
	Public Const OPTION_JPN_2 As Integer = 75
	Public Const OPTION_JPN_3 As Integer = 76
	Public Const OPTION_JPN_4 As Integer = 77
	Public Const OPTION_JPN_5 As Integer = 78
	Public Const OPTION_JPN_6 As Integer = 79
	Public Const OPTION_JPN_7 As Integer = 80
	Public Const OPTION_JPN_8 As Integer = 81
	Public Const OPTION_JPN_9 As Integer = 82
	Public Const OPTION_JPN_0 As Integer = 83
	Public Const OPTION_JPN_CHOUON As Integer = 84
	Public Const OPTION_JPN_KUGIRITEN As Integer = 85
	Public Const OPTION_JPN_DANRAKU As Integer = 86
	Public Const OPTION_JPN_HAJIMEKAKKO As Integer = 87
	Public Const OPTION_JPN_OWARIKAKKO As Integer = 88
	Public Const OPTION_JPN_GIMONHU As Integer = 89
	Public Const OPTION_JPN_HORE As Integer = 90
	Public Const OPTION_JPN_RATA As Integer = 91
	
	
	'サウンドを遅延なく再生するための宣言文
	Public Const WAVE_SAMPLING As Integer = 8000
	''' <summary>
	''' Flag values for the winmm PlaySound call. SND_SYNC is 0, so a flags value without SND_ASYNC,
	''' such as the SND_MEMORY alone passed by PlPlayToneDotDash, makes the call return only after
	''' the sound has finished.
	''' </summary>
	Public Const SND_SYNC As Integer = &H0
	Public Const SND_ASYNC As Integer = &H1
	Public Const SND_NODEFAULT As Integer = &H2
	''' <summary>
	''' With SND_MEMORY the first PlaySound argument is taken as the start of a WAV image held in
	''' memory instead of a sound name.
	''' </summary>
	Public Const SND_MEMORY As Integer = &H4
	Public Const SND_LOOP As Integer = &H8
	Public Const SND_NOSTOP As Integer = &H10
	
	'Windows Me以降のWin32環境
	Public Const SND_NOWAIT As Integer = &H2000
	'Windows NT 4.0以降のWin32環境
	Public Const SND_ALIAS As Integer = &H10000
	''' <summary>
	''' SND_ALIAS_ID and SND_RESOURCE are combined values: they contain the SND_ALIAS and SND_MEMORY
	''' bits respectively, plus one more bit each.
	''' </summary>
	Public Const SND_ALIAS_ID As Integer = &H110000
	Public Const SND_FILENAME As Integer = &H20000
	Public Const SND_RESOURCE As Integer = &H40004
	
	Public Const SND_PURGE As Integer = &H40
	Public Const SND_APPLICATION As Integer = &H80
	
	'API宣言
	Declare Function PlaySound Lib "winmm.dll" Alias "PlaySoundA" (ByRef lpszName As Byte, ByVal hModule As Integer, ByVal dwFlags As Integer) As Integer
	
	
	''' <summary>
	''' Whole image of dot.wav, filled by PlMakeDotSoundBuffer. PlPlayToneDotDash passes its first
	''' byte to PlaySound, so this must be loaded before any '.' is played.
	''' </summary>
	Public fileBufferDot() As Byte
	''' <summary>
	''' Whole image of dash.wav, filled by PlMakeDashSoundBuffer and used the same way for each '/'
	''' symbol.
	''' </summary>
	Public fileBufferDash() As Byte
	
	
	
	'HoreHore 和文練習
	Public fileBufferHore_A() As Byte
	Public fileBufferHore_I() As Byte
	Public fileBufferHore_U() As Byte
	Public fileBufferHore_E() As Byte
	Public fileBufferHore_O() As Byte
	Public fileBufferHore_KA() As Byte
	Public fileBufferHore_KI() As Byte
	Public fileBufferHore_KU() As Byte
	Public fileBufferHore_KE() As Byte
	Public fileBufferHore_KO() As Byte
	Public fileBufferHore_SA() As Byte
	Public fileBufferHore_SI() As Byte
	Public fileBufferHore_SU() As Byte
	Public fileBufferHore_SE() As Byte
	Public fileBufferHore_SO() As Byte
	Public fileBufferHore_TA() As Byte
	Public fileBufferHore_TI() As Byte
	Public fileBufferHore_TU() As Byte
	Public fileBufferHore_TE() As Byte
	Public fileBufferHore_TO() As Byte
	Public fileBufferHore_NA() As Byte
	Public fileBufferHore_NI() As Byte
	Public fileBufferHore_NU() As Byte
	Public fileBufferHore_NE() As Byte
	Public fileBufferHore_NO() As Byte
	Public fileBufferHore_HA() As Byte
	Public fileBufferHore_HI() As Byte
	Public fileBufferHore_HU() As Byte
	Public fileBufferHore_HE() As Byte
	Public fileBufferHore_HO() As Byte
	Public fileBufferHore_MA() As Byte
	Public fileBufferHore_MI() As Byte
	Public fileBufferHore_MU() As Byte
	Public fileBufferHore_ME() As Byte
	Public fileBufferHore_MO() As Byte
	Public fileBufferHore_YA() As Byte
	Public fileBufferHore_YI() As Byte
	Public fileBufferHore_YU() As Byte
	Public fileBufferHore_YE() As Byte
	Public fileBufferHore_YO() As Byte
	Public fileBufferHore_RA() As Byte
	Public fileBufferHore_RI() As Byte
	Public fileBufferHore_RU() As Byte
	Public fileBufferHore_RE() As Byte
	Public fileBufferHore_RO() As Byte
	Public fileBufferHore_WA() As Byte
	Public fileBufferHore_WO() As Byte
	Public fileBufferHore_NN() As Byte
	Public fileBufferHore_DAKUTEN() As Byte
	Public fileBufferHore_HANDAKUTEN() As Byte
	Public fileBufferHore_1() As Byte
	Public fileBufferHore_2() As Byte
	Public fileBufferHore_3() As Byte
	Public fileBufferHore_4() As Byte
	Public fileBufferHore_5() As Byte
	Public fileBufferHore_6() As Byte
	Public fileBufferHore_7() As Byte
	Public fileBufferHore_8() As Byte
	Public fileBufferHore_9() As Byte
	Public fileBufferHore_0() As Byte
	Public fileBufferHore_CHOUON() As Byte
	Public fileBufferHore_KUGIRITEN() As Byte
	Public fileBufferHore_DANRAKU() As Byte
	Public fileBufferHore_SHITAMUKIKAKKO() As Byte
	Public fileBufferHore_UEMUKIKAKKO() As Byte
	Public fileBufferHore_QUESTION() As Byte
	Public fileBufferHore_HORE() As Byte
	Public fileBufferHore_RATA() As Byte
	
	
	'掲示板
	Public StrLastDateTime As String
	Public StrLastDateTimeCode As String
	Public DateLastDateTime As Date
	Public IntCountGetPrevMessage As Integer
	Public Si As Integer
	Public IntCountPrevMsg As Integer
	Public IntCountReceivedMsg As Integer
	Public IntCountReceivedMsg2 As Integer
	
	Public IntCountLoad As Integer
	
	Public DateLoginTime As Date
	Public BlLobbyChatLoaded As Boolean
	Public BlLobbyChat2Loaded As Boolean
	Public BlMainChatStart As Boolean
	Public BlMainChatEnd As Boolean
	
	Public BlFirstBootLobby As Boolean
	Public BlFirstBootMain As Boolean
	
	'テスト用
	Public Const ENGLISH_MAX_LETTERS As Integer = 49
	''' <summary>
	''' Upper bounds for BlOptionEnglish, IntNumberUserChoseLetter and the Japanese letter arrays:
	''' 49 gives 50 slots (0 to 49) and 68 gives 69. Slot 0 is never set by the loaders because the
	''' letter offsets start at 1.
	''' </summary>
	Public Const JAPANESE_MAX_LETTERS As Integer = 68
	
	''' <summary>
	''' Dot length in milliseconds. The option loaders set it from the stored speed through
	''' ConvCwSpeedToDotLength, and PlMakeWaveMogishiken hands it to PlMakeWaveFileTotalSound.
	''' </summary>
	Public IntDot As Integer
	Public Const CW_SPACE As Integer = 3 'メイン画面のアイテムモード用CW_SPACE
	Public StrCorrectAnswer As String
	Public IntCountCorrectAnswer As Integer
	
	'英文　アイテム別正解数
	Public Counter_A As Integer
	''' <summary>
	''' Per-character tallies raised by PlListUpWrongAnswer, one per call whose argument matches;
	''' nothing in this module sets them back to zero.
	''' </summary>
	Public Counter_B As Integer
	Public Counter_C As Integer
	Public Counter_D As Integer
	Public Counter_E As Integer
	Public Counter_F As Integer
	Public Counter_G As Integer
	Public Counter_H As Integer
	Public Counter_I As Integer
	Public Counter_J As Integer
	Public Counter_K As Integer
	Public Counter_L As Integer
	Public Counter_M As Integer
	Public Counter_N As Integer
	Public Counter_O As Integer
	Public Counter_P As Integer
	Public Counter_Q As Integer
	Public Counter_R As Integer
	Public Counter_S As Integer
	Public Counter_T As Integer
	Public Counter_U As Integer
	Public Counter_V As Integer
	Public Counter_W As Integer
	Public Counter_X As Integer
	Public Counter_Y As Integer
	Public Counter_Z As Integer
	Public Counter_1 As Integer
	Public Counter_2 As Integer
	Public Counter_3 As Integer
	Public Counter_4 As Integer
	Public Counter_5 As Integer
	Public Counter_6 As Integer
	Public Counter_7 As Integer
	Public Counter_8 As Integer
	Public Counter_9 As Integer
	Public Counter_0 As Integer
	Public Counter_Period As Integer
	Public Counter_Comma As Integer
	Public Counter_Question As Integer
	Public Counter_Slash As Integer
	Public Counter_Left_Parenthesis As Integer
	Public Counter_Right_Parenthesis As Integer
	Public Counter_Equal As Integer
	Public Counter_Pluss As Integer
	Public Counter_Minus As Integer
	Public Counter_Suspension_Points As Integer
	Public Counter_Quotation_Mark As Integer
	Public Counter_AT_Marker As Integer
	Public Counter_Correction As Integer
	
	'和文　アイテム別正解数
	Public Counter_Jpn_A As Integer
	''' <summary>
	''' Japanese tallies raised by PlListUpWrongAnswer when English mode is off. They are keyed by
	''' full-width katakana and by the display strings that PlCovFileNameToChar produces for marks.
	''' </summary>
	Public Counter_Jpn_I As Integer
	Public Counter_Jpn_U As Integer
	Public Counter_Jpn_E As Integer
	Public Counter_Jpn_O As Integer
	Public Counter_Jpn_KA As Integer
	Public Counter_Jpn_KI As Integer
	Public Counter_Jpn_KU As Integer
	Public Counter_Jpn_KE As Integer
	Public Counter_Jpn_KO As Integer
	Public Counter_Jpn_GA As Integer
	Public Counter_Jpn_GI As Integer
	Public Counter_Jpn_GU As Integer
	Public Counter_Jpn_GE As Integer
	Public Counter_Jpn_GO As Integer
	Public Counter_Jpn_SA As Integer
	Public Counter_Jpn_SHI As Integer
	Public Counter_Jpn_SU As Integer
	Public Counter_Jpn_SE As Integer
	Public Counter_Jpn_SO As Integer
	Public Counter_Jpn_ZA As Integer
	Public Counter_Jpn_ZI As Integer
	Public Counter_Jpn_ZU As Integer
	Public Counter_Jpn_ZE As Integer
	Public Counter_Jpn_ZO As Integer
	Public Counter_Jpn_TA As Integer
	Public Counter_Jpn_CHI As Integer
	Public Counter_Jpn_TSU As Integer
	Public Counter_Jpn_TE As Integer
	Public Counter_Jpn_TO As Integer
	Public Counter_Jpn_DA As Integer
	Public Counter_Jpn_DI As Integer
	Public Counter_Jpn_DU As Integer
	Public Counter_Jpn_DE As Integer
	Public Counter_Jpn_DO As Integer
	Public Counter_Jpn_NA As Integer
	Public Counter_Jpn_NI As Integer
	Public Counter_Jpn_NU As Integer
	Public Counter_Jpn_NE As Integer
	Public Counter_Jpn_NO As Integer
	Public Counter_Jpn_HA As Integer
	Public Counter_Jpn_HI As Integer
	Public Counter_Jpn_HU As Integer
	Public Counter_Jpn_HE As Integer
	Public Counter_Jpn_HO As Integer
	Public Counter_Jpn_BA As Integer
	Public Counter_Jpn_BI As Integer
	Public Counter_Jpn_BU As Integer
	Public Counter_Jpn_BE As Integer
	Public Counter_Jpn_BO As Integer
	Public Counter_Jpn_PA As Integer
	Public Counter_Jpn_PI As Integer
	Public Counter_Jpn_PU As Integer
	Public Counter_Jpn_PE As Integer
	Public Counter_Jpn_PO As Integer
	Public Counter_Jpn_MA As Integer
	Public Counter_Jpn_MI As Integer
	Public Counter_Jpn_MU As Integer
	Public Counter_Jpn_ME As Integer
	Public Counter_Jpn_MO As Integer
	Public Counter_Jpn_YA As Integer
	Public Counter_Jpn_YI As Integer
	Public Counter_Jpn_YU As Integer
	Public Counter_Jpn_YE As Integer
	Public Counter_Jpn_YO As Integer
	Public Counter_Jpn_RA As Integer
	Public Counter_Jpn_RI As Integer
	Public Counter_Jpn_RU As Integer
	Public Counter_Jpn_RE As Integer
	Public Counter_Jpn_RO As Integer
	Public Counter_Jpn_WA As Integer
	Public Counter_Jpn_WO As Integer
	Public Counter_Jpn_DAKUTEN As Integer
	Public Counter_Jpn_HANDAKUTEN As Integer
	Public Counter_Jpn_N As Integer
	Public Counter_Jpn_1 As Integer
	Public Counter_Jpn_2 As Integer
	Public Counter_Jpn_3 As Integer
	Public Counter_Jpn_4 As Integer
	Public Counter_Jpn_5 As Integer
	Public Counter_Jpn_6 As Integer
	Public Counter_Jpn_7 As Integer
	Public Counter_Jpn_8 As Integer
	Public Counter_Jpn_9 As Integer
	Public Counter_Jpn_0 As Integer
	Public Counter_Jpn_CHOUON As Integer
	Public Counter_Jpn_KUGIRITEN As Integer
	Public Counter_Jpn_DANRAKU As Integer
	Public Counter_Jpn_HAJIMEKAKKO As Integer
	Public Counter_Jpn_OWARIKAKKO As Integer
	Public Counter_Jpn_GIMONHU As Integer
	Public Counter_Jpn_HORE As Integer
	Public Counter_Jpn_RATA As Integer
	
	Public IntSoundQuality As Integer
	Public IntSoundVolume As Integer
	
	''' <summary>
	''' Polled on every pass of the exam text builders; once it is True they return at once, with no
	''' result and no files written.
	''' </summary>
	Public FlagStopButton_On As Boolean
	
	Public IntTimeMogishiken As Integer
	
	Public IntCountStartEnd As Integer
	
	Public BlMakeMogiText As String
	
	Public IntLowerBound As Integer
	Public IntUpperBound As Integer
	Public IntSelectEntryWordsFile As Integer
	''' <summary>
	''' Word list for exam mode 2, read at random indices 0 to IntMaxInputLines - 1.
	''' </summary>
	Public StrExamWord() As String
	''' <summary>
	''' Scale for Rnd in mode 2: with 100, Int(100 * Rnd()) gives 0 to 99, so StrExamWord needs at
	''' least this many filled elements.
	''' </summary>
	Public IntMaxInputLines As Integer
	Public StrPathEntryWordsFile1 As String
	Public StrPathEntryWordsFile2 As String
	Public StrPathEntryWordsFile3 As String
	Public StrNameEntryWordsFile1 As String
	Public StrNameEntryWordsFile2 As String
	Public StrNameEntryWordsFile3 As String
	Public IntHugouPlayTimes As Integer
	Public IntHugouSpace As Integer
	Public BlAbortKakuninPlay As Boolean
	Public BlNowPlayHugouKakunin As Boolean
	Public IntCountUserChoseLetters As Integer
	
	Public IntOptionMogisikenText As Integer
	''' <summary>
	''' English start and end flag read by PlMakeWaveMogishiken for mode 3; PlMakeMogishiken reads
	''' BlOptionAutoAddStartEndCode instead.
	''' </summary>
	Public BlAutoStartEndAdd As Boolean
	
	Public IntMogisikenTextEditNumber As Integer
	
	Public FlagDialogOkButton_CommandOn As Boolean
	Public IntSelectedTextMogisiken As Integer
	
	'和文 Japanese
	Public IntMojiHanniWabun As Integer
	Public IntLowerBoundWabun As Integer
	Public IntUpperBoundWabun As Integer
	Public IntSelectEntryWordsFileWabun As Integer
	''' <summary>
	''' Japanese word list and its count below, used like StrExamWord and IntMaxInputLines in
	''' Japanese mode 2.
	''' </summary>
	Public StrExamWordWabun() As String
	Public IntMaxInputLinesWabun As Integer
	Public StrPathEntryWordsFile1Wabun As String
	Public StrPathEntryWordsFile2Wabun As String
	Public StrPathEntryWordsFile3Wabun As String
	Public StrNameEntryWordsFile1Wabun As String
	Public StrNameEntryWordsFile2Wabun As String
	Public StrNameEntryWordsFile3Wabun As String
	Public IntHugouPlayTimesWabun As Integer
	Public IntHugouSpaceWabun As Integer
	Public IntCountUserChoseLettersWabun As Integer
	Public IntCountUserChoseJpLetters As Integer
	
	Public IntOptionMogisikenTextWabun As Integer
	''' <summary>
	''' Japanese counterpart read by PlMakeWaveMogishiken for mode 3; PlMakeMogishiken reads
	''' BlOptionJpAutoAddStartEndCode instead.
	''' </summary>
	Public BlAutoStartEndAddWabun As Boolean
	
	Public IntMogisikenTextEditNumberWabun As Integer
	Public IntSelectedTextMogisikenWabun As Integer
	
	'和文段落書き分け対応
	Public BlExceptDakutenHandakuten As Boolean
	
	Public BlAbortMakeWaveMogishiken As Boolean
	
	Public IntCountLimitKikitorimode As Integer
	
	'bootoption file
	Public Const StrBootOptionPath As String = "\ton2khbt.ini"
End Module

Partial Module Module_Ton2Dokushu

    ''' <summary>各オプションの有効！</summary>
    Public BlOptionEnglish(ENGLISH_MAX_LETTERS) As Boolean
    ''' <summary>
    ''' Japanese letter switches, 69 slots. PlLoadJapaneseAllOptions fills indices 1 to 68 from
    ''' slots 24 to 91, and PlSaveJapaneseAllOptions writes them back under Jp_ keys.
    ''' </summary>
    Public BlOptionJapanese(JAPANESE_MAX_LETTERS) As Boolean

    ''' <summary>
    ''' Sampling rate handed to the WAV builders; the Long field widens the Integer constant 8000.
    ''' </summary>
    Public LngSampling As Long = WAVE_SAMPLING
    ''' <summary>
    ''' Evaluated once when the module is first used, from the startup folder at that moment.
    ''' </summary>
    Public StrWaveFilePath As String = System.Windows.Forms.Application.StartupPath & "\Sound\CompletedSound.wav"

    ''' <summary>
    ''' Indexed like BlOptionEnglish: a chosen letter stores its own index and an unchosen one 0, so
    ''' slot 0 never names a letter.
    ''' </summary>
    Public IntNumberUserChoseLetter(ENGLISH_MAX_LETTERS) As Integer
    Public StrHisMessageSecondBuffer(19) As String
    Public StrHisMessageCodeBuffer(19) As String
    Public DateHisMessageTimeSecondBuffer(19) As Date
    Public StrGetPrevMessage(19) As String

    '模擬試験モード用_英文
    Public StrFilePathMogisiken(9) As String
    ''' <summary>
    ''' Ten-entry tables, indices 0 to 9, one entry per English mock-exam text slot.
    ''' </summary>
    Public BlMogisikenTextCheckOn(9) As Boolean
    Public IntPrevPlayedText(9) As Integer
    Public BlOptionSelectText(9) As Boolean
    Public BlMogisikenTextCwStartEndAdd(9) As Boolean

    ''' <summary>
    ''' Declared As Object, so stored tone and speed values are boxed and callers must convert them
    ''' back.
    ''' </summary>
    Public IntMogisikenTextCwTone(9) As Object
    Public IntMogisikenTextCwSpeed(9) As Object

    ''' <summary>
    ''' Object-typed twin of IntNumberUserChoseLetter for Japanese; the loader stores Integer
    ''' indices in it, boxed.
    ''' </summary>
    Public IntNumberUserChoseLetterJpn(JAPANESE_MAX_LETTERS) As Object

    '模擬試験モード用_和文
    Public StrFilePathMogisikenWabun(9) As String
    Public BlMogisikenTextCheckOnWabun(9) As Boolean
    Public IntPrevPlayedTextWabun(9) As Integer
    Public BlOptionSelectTextWabun(9) As Boolean
    Public BlMogisikenTextCwStartEndAddWabun(9) As Boolean
    Public IntMogisikenTextCwToneWabun(9) As Object
    Public IntMogisikenTextCwSpeedWabun(9) As Object

    ''' <summary>
    ''' Records which language the next start should load: "BOOT=1" when BlOptionSelectedEnglishCw
    ''' is True, "BOOT=2" otherwise, as the only line of ton2khbt.ini in the startup folder.
    ''' </summary>
    Sub PlSaveBootOption()
        Dim IntSetting As Integer

        Try
            ' The old file is removed first and any error, such as the file not existing, is
            ' ignored; when the delete succeeds or there was nothing to delete, the append below
            ' starts a fresh file holding one line.
            My.Computer.FileSystem.DeleteFile(System.Windows.Forms.Application.StartupPath & StrBootOptionPath)
        Catch
        End Try

        ' The two Cases cover both Boolean values, so IntSetting is always 1 or 2 by the time it
        ' is written.
        Select Case BlOptionSelectedEnglishCw
            Case False
                IntSetting = 2
            Case True
                IntSetting = 1
        End Select

        My.Computer.FileSystem.WriteAllText(System.Windows.Forms.Application.StartupPath & StrBootOptionPath, "BOOT=" & IntSetting, True)
    End Sub

    ''' <summary>
    ''' Reads the boot file and loads all three settings files of the language it names, then tells
    ''' frmMain through PlChangedOptions("OTHER_FORM"). Every load is passed bl1stboot True, so the
    ''' EorJ slot of the main file also sets the language flag and reshapes the form.
    ''' </summary>
    Sub PlLoadBootOption()
        Dim StrOptionBuffer() As String
        Try
            ' Only the first line matters; any later lines are dropped by the ReDim below.
            StrOptionBuffer = IO.File.ReadAllLines(System.Windows.Forms.Application.StartupPath & StrBootOptionPath)
        Catch IOEx As System.IO.FileNotFoundException
            ' First run: an empty boot file is created and nothing is loaded, so every option
            ' field keeps its default until some later call loads it.
            My.Computer.FileSystem.WriteAllText(System.Windows.Forms.Application.StartupPath & StrBootOptionPath, "", False)
            Return
        End Try

        ' Cuts the array to element 0; for an empty file, whose array has no elements, this
        ' creates one empty string so index 0 is safe to read.
        ReDim Preserve StrOptionBuffer(0)
        ' An empty first line returns before the Select, loading no settings.
        If StrOptionBuffer(0) = "" Then Exit Sub

        ' Text other than the three matched forms, such as "BOOT=3" or a line with extra spaces,
        ' loads nothing.
        Select Case StrOptionBuffer(0)
            ' English: BlSwitch True, then the main file, the pseudo-text list and the exam text
            ' list, in that order.
            Case "BOOT=1"
                BlSwitch = True
                PlLoadAllOptions(True, SETTING_KIHON)
                PlLoadAllOptions(True, SETTING_GIJIEIBUN)
                PlLoadAllOptions(True, SETTING_MOGISHIKEN)
                frmMain.PlChangedOptions("OTHER_FORM")
            ' Japanese: BlSwitch False and the three Japanese files in the same order.
            ' PlLoadJapaneseAllOptions skips its main file if BlOptionSelectedEnglishCw is already
            ' True at this point.
            Case "BOOT=2"
                BlSwitch = False
                PlLoadJapaneseAllOptions(True, SETTING_JP_KIHON)
                PlLoadJapaneseAllOptions(True, SETTING_JP_GIJIWABUN)
                PlLoadJapaneseAllOptions(True, SETTING_JP_MOGISHIKEN)
                frmMain.PlChangedOptions("OTHER_FORM")
            ' A key with no value loads English, exactly as BOOT=1 does.
            Case "BOOT=", ""
                BlSwitch = True
                PlLoadAllOptions(True, SETTING_KIHON)
                PlLoadAllOptions(True, SETTING_GIJIEIBUN)
                PlLoadAllOptions(True, SETTING_MOGISHIKEN)
                frmMain.PlChangedOptions("OTHER_FORM")
        End Select
    End Sub

    ''' <summary>
    ''' 保存されているオプションをロードします。
    ''' </summary>
    Sub PlLoadAllOptions(ByVal bl1stboot As Boolean, ByVal intLoadingOption As Integer)
        ' Reads one English settings file from the startup folder and pushes each value into a
        ' module field and the matching control on frmMain, DialogOption or
        ' DialogOptionMogishiken. The main file is read by line position, the two list files as
        ' triples. A missing file is created empty. A value that CInt or CBool can't convert, or
        ' that a control rejects, throws out of the method and leaves later settings unread.
        Dim IntElement As Integer
        ' IntSampCounter is the zero-based entry index into the list arrays, IntSampCounter1 the
        ' one-based number expected in the keys, and IntSampCounter2 the position of '=' in the
        ' current line; IntElement starts at 0 as a fresh local.
        Dim IntSampCounter As Integer
        Dim IntSampCounter1 As Integer
        Dim IntSampCounter2 As Integer

        Dim StrOptionData As String
        Dim IntSamp As Integer
        Dim StrOptionBuffer() As String, StrOptionBuffer2() As String

        Select Case intLoadingOption
            Case SETTING_KIHON
                Try
                    ' Only FileNotFoundException is caught here; any other read error propagates
                    ' to the caller.
                    StrOptionBuffer = System.IO.File.ReadAllLines(System.Windows.Forms.Application.StartupPath & StrSaveEgMainOptionsPath)
                Catch IOEx As System.IO.FileNotFoundException
                    My.Computer.FileSystem.WriteAllText(System.Windows.Forms.Application.StartupPath & StrSaveEgMainOptionsPath, "", False)
                    ' Leaves the Select, so the controls updated after the loop keep their
                    ' previous state on a first run.
                    Exit Select
                End Try

                ' 71 slots, 0 to OPTIONS_ENG_MAX, one per line of the file.
                StrOptionBuffer2 = New String(OPTIONS_ENG_MAX) {} '==項目数を設定。
                IntCountUserChoseLetters = 0
                For Each StrOptionData In StrOptionBuffer
                    StrOptionBuffer2(IntElement) = StrOptionData
                    ' InStr is 1-based and returns 0 when there is no '='. With "SPEED=25" the '='
                    ' is at 6 and Mid from 7 leaves "25"; a line with no '=' is kept whole because
                    ' Mid then starts at 1.
                    IntSampCounter1 = InStr(StrOptionBuffer2(IntElement), "=")
                    StrOptionBuffer2(IntElement) = Mid(StrOptionBuffer2(IntElement), IntSampCounter1 + 1)
                    ' The key text has been discarded, so only the line's position decides which
                    ' setting this value goes to.
                    Select Case IntElement
                        Case OPTION_ENG_OR_JP '日本語・英語選択
                            ' Only a first-boot load takes the language from the file; later loads
                            ' keep the current choice.
                            If bl1stboot = True Then
                                BlOptionSelectedEnglishCw = CBool(StrOptionBuffer2(IntElement))
                                frmMain.PlEnglishJapaneseFormItemsChange(BlOptionSelectedEnglishCw, True)
                            End If
                        Case OPTION_ENG_RANGE '範囲
                            StrOptionRange = StrOptionBuffer2(IntElement)
                        Case OPTION_ENG_PMODE 'Pモード
                            IntOptionPmode = CInt(StrOptionBuffer2(IntElement))
                            ' Values 1 to 4 check one of four mode radio buttons; any other value
                            ' is stored without changing a button.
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
                        Case OPTION_ENG_IKEY 'i押下時に答え表示
                            BlOptionIKey = CBool(StrOptionBuffer2(IntElement))
                        Case OPTION_ENG_LIMIT '一文字受信の制限
                            IntOptionLimit = CInt(StrOptionBuffer2(IntElement))
                            ' NumericUpDown.Value throws for a number outside the control's range,
                            ' so a hand-edited file can stop the load here.
                            frmMain.NumericUpDown1MojijushinLimit.Value = IntOptionLimit
                        Case OPTION_ENG_LIST 'リスト表示
                            BlOptionList = CBool(StrOptionBuffer2(IntElement))
                        Case OPTION_ENG_EXAMMODE '模擬試験メニュー
                            IntOptionExamMode = CInt(StrOptionBuffer2(IntElement))
                            ' SelectedIndex must be -1 or a valid item index, otherwise the
                            ' assignment throws.
                            frmMain.ComboBoxMogishikenMenu.SelectedIndex = IntOptionExamMode
                        Case OPTION_ENG_TXMODE '送信方式
                            IntOptionTxMode = CInt(StrOptionBuffer2(IntElement))
                            Select Case IntOptionTxMode
                                Case 1 'A1A
                                    frmMain.RadioButtonA1A.Checked = True
                                Case 2 'F2A
                                    frmMain.RadioButtonF2A.Checked = True
                                Case 3 'VOIP
                                    frmMain.RadioButtonVoip.Checked = True
                            End Select
                        Case OPTION_ENG_TONE 'トーン周波数
                            IntOptionTone = CInt(StrOptionBuffer2(IntElement))
                            frmMain.NumericUpDownToneFreq.Value = IntOptionTone
                        Case OPTION_ENG_SPEED '速度
                            IntOptionSpeed = CInt(StrOptionBuffer2(IntElement))
                            frmMain.NumericUpDownSpeed.Value = IntOptionSpeed
                            ' CInt unwraps the Object result; with a stored speed of 25,
                            ' ConvCwSpeedToDotLength gives 240, so IntDot becomes 240.
                            IntDot = CInt(ConvCwSpeedToDotLength(IntOptionSpeed))
                        Case OPTION_ENG_EXAMTIME '模擬試験の受信時間
                            IntOptionExamTime = CInt(StrOptionBuffer2(IntElement))
                            frmMain.NumericUpDownMogishikenJushin.Value = IntOptionExamTime
                        Case OPTION_ENG_QUALITY '再生品質
                            IntOptionQuality = CInt(StrOptionBuffer2(IntElement))
                            ' TrackBar.Value also throws for a number outside its Minimum to
                            ' Maximum, the same as the numeric boxes.
                            DialogOption.TrackBarSoundQuality.Value = IntOptionQuality
                        Case OPTION_ENG_VOLUME '音量
                            IntOptionVolume = CInt(StrOptionBuffer2(IntElement))
                            DialogOption.TrackBarSoundVolume.Value = IntOptionVolume
                        Case OPTION_ENG_LOWER '範囲下限
                            IntOptionLower = CInt(StrOptionBuffer2(IntElement))
                            DialogOption.NumericUpDownLowerBound.Value = IntOptionLower
                        Case OPTION_ENG_UPPER '範囲上限
                            IntOptionUpper = CInt(StrOptionBuffer2(IntElement))
                            DialogOption.NumericUpDownUpperBound.Value = IntOptionUpper
                        Case OPTION_ENG_REPEAT '反復回数
                            IntOptionRepeat = CInt(StrOptionBuffer2(IntElement))
                            DialogOption.NumericUpDownCwPlayTimes.Value = IntOptionRepeat
                        Case OPTION_ENG_SPACE '間隔
                            IntOptionSpace = CInt(StrOptionBuffer2(IntElement))
                            DialogOption.NumericUpDownCwSpace.Value = IntOptionSpace
                        Case OPTION_ENG_A1APORT 'A1AのCOMポート
                            StrOptionA1aPort = StrOptionBuffer2(IntElement)
                            ' Sets the combo box text rather than choosing an item.
                            ' PlSaveAllOptions later reads SelectedItem instead, which is Nothing
                            ' when no list item is selected, and then writes an empty value.
                            DialogOption.ComboBoxA1aCom.Text = StrOptionA1aPort
                        Case OPTION_ENG_F2APORT 'F2AのCOMポート
                            StrOptionF2aPort = StrOptionBuffer2(IntElement)
                            DialogOption.ComboBoxF2aCom.Text = StrOptionF2aPort
                        Case OPTION_ENG_MINISIZE 'ミニサイズウィンドウ
                            BlOptionMiniSizeWindow = CBool(StrOptionBuffer2(IntElement))
                            frmMain.ミニサイズウィンドウWToolStripMenuItem.Checked = BlOptionMiniSizeWindow
                        Case OPTION_ENG_TEXTMODE '英文選択モード
                            IntOptionEnglishTextSelectMode = CInt(StrOptionBuffer2(IntElement))
                            Select Case IntOptionEnglishTextSelectMode
                                Case 1 'ランダム
                                    DialogOption.RadioButtonRandomText.Checked = True
                                Case 2 '自己選択
                                    DialogOption.RadioButtonSelfSelect.Checked = True
                            End Select
                        Case OPTION_ENG_AUTOADD 'スタート・エンド符号の自動付加
                            BlOptionAutoAddStartEndCode = CBool(StrOptionBuffer2(IntElement))
                            ' The auto-add flag is stored in the main file but drives a check box
                            ' in DialogOptionMogishiken.
                            DialogOptionMogishiken.CheckBoxAutoAddStartEndCode.Checked = BlOptionAutoAddStartEndCode
                        Case Else '各オプションの有効！
                            ' Slots 22 to 70 arrive here; subtracting 21 gives letter index 1 to
                            ' 49, so the "A=True" line in slot 22 sets BlOptionEnglish(1).
                            BlOptionEnglish(IntElement - 21) = CBool(StrOptionBuffer2(IntElement))
                            If BlOptionEnglish(IntElement - 21) = True Then
                                ' A chosen letter records its own index, so
                                ' IntNumberUserChoseLetter(1) becomes 1 for A, and an unchosen one
                                ' gets 0.
                                IntNumberUserChoseLetter(IntElement - 21) = IntElement - 21
                                ' The count starts from 0 on each load.
                                IntCountUserChoseLetters += 1
                            ElseIf BlOptionEnglish(IntElement - 21) = False Then
                                IntNumberUserChoseLetter(IntElement - 21) = 0
                            End If
                    End Select
                    ' Counts the lines read so far; IntElement is not reset inside this case,
                    ' which is fine because it is a fresh local on each call.
                    IntElement += 1 '==項目数を設定。
                    ' Stops after slot 70, so any extra lines are ignored; a shorter file leaves
                    ' the remaining fields at whatever they held before.
                    If IntElement = OPTIONS_ENG_MAX + 1 Then Exit For '==項目数を設定。
                Next StrOptionData

                ' These three run after the loop, so they see final values; after an empty file
                ' they still run, using whatever the fields held before.
                frmMain.CheckBoxHugoukakuninKeyOn.Checked = BlOptionIKey
                frmMain.PlButtonOnOff(StrOptionRange)
                frmMain.CheckBoxShowAnswer.Checked = BlOptionList
                ' An exact, case-sensitive comparison under the default Option Compare Binary.
                If StrOptionRange = "ENGLISH_USER_SELECTED" Then
                    frmMain.TimerUserChoseLetters.Enabled = True
                End If

            ' Pseudo-text list, stored as triples FNAMEn=, FPATHn=, CHECKEDn= with n counting from
            ' 1, as PlSaveAllOptions writes them.
            Case SETTING_GIJIEIBUN '疑似英文
                Try
                    StrOptionBuffer = System.IO.File.ReadAllLines(System.Windows.Forms.Application.StartupPath & StrSaveGijiEibunOptionsPath)
                Catch IOEx As System.IO.FileNotFoundException
                    ' Unlike the main case there is no Exit Select here; StrOptionBuffer stays
                    ' Nothing, so the UBound call below throws and ends the case.
                    My.Computer.FileSystem.WriteAllText(System.Windows.Forms.Application.StartupPath & StrSaveGijiEibunOptionsPath, "", False)
                End Try

                ' Resets the counters and cuts the three list arrays to one slot; ReDim Preserve
                ' keeps whatever slot 0 held before this call.
                IntElement = 0
                IntSampCounter = 0
                IntSampCounter1 = 1
                ReDim StrOptionBuffer2(IntElement)
                ReDim Preserve StrOptionGijiEibunLoadName(IntSampCounter)
                ReDim Preserve StrOptionGijiEibunLoadPath(IntSampCounter)
                ReDim Preserve BlOptionGijiEibunLoadChecked(IntSampCounter)

                Try
                    ' UBound of Nothing throws and ends the case. An empty file gives -1, so the
                    ' loop below doesn't run and the single slot stays as it is.
                    IntSamp = UBound(StrOptionBuffer)
                Catch
                    Exit Select
                End Try

                ' Walks every line. The Like tests accept only keys numbered IntSampCounter1, so a
                ' line with any other key or number matches none of them and is skipped, but it
                ' still counts toward the group of three.
                For IntElement = 0 To IntSamp
                    ' "FNAME1=*" matches the key followed by any value, including an empty one;
                    ' emptiness is checked after the CHECKED line. Like here compares
                    ' case-sensitively under the default binary compare.
                    If StrOptionBuffer(IntElement) Like "FNAME" & IntSampCounter1 & "=*" Then
                        IntSampCounter2 = InStr(StrOptionBuffer(IntElement), "=", CompareMethod.Text)
                        StrOptionGijiEibunLoadName(IntSampCounter) = Mid(StrOptionBuffer(IntElement), IntSampCounter2 + 1)
                        ' Names are appended to the check list in file order, so a list position
                        ' equals IntSampCounter only if the list held no items before the load.
                        DialogOption.CheckedListBoxGijiEibun.Items.Add(StrOptionGijiEibunLoadName(IntSampCounter))
                    ElseIf StrOptionBuffer(IntElement) Like "FPATH" & IntSampCounter1 & "=*" Then
                        IntSampCounter2 = InStr(StrOptionBuffer(IntElement), "=", CompareMethod.Text)
                        StrOptionGijiEibunLoadPath(IntSampCounter) = Mid(StrOptionBuffer(IntElement), IntSampCounter2 + 1)
                    ElseIf StrOptionBuffer(IntElement) Like "CHECKED" & IntSampCounter1 & "=*" Then
                        IntSampCounter2 = InStr(StrOptionBuffer(IntElement), "=", CompareMethod.Text)
                        ' CBool reads the "True" or "False" that the saver writes; any other text
                        ' throws.
                        BlOptionGijiEibunLoadChecked(IntSampCounter) = CBool(Mid(StrOptionBuffer(IntElement), IntSampCounter2 + 1))
                        If BlOptionGijiEibunLoadChecked(IntSampCounter) = True Then
                            DialogOption.CheckedListBoxGijiEibun.SetItemChecked(IntSampCounter, True)
                        End If

                        ' After the third line of a triple, an entry whose name or path value was
                        ' empty is undone: the list item is removed, its slot is cleared and
                        ' IntSampCounter steps back so the next triple reuses the slot.
                        ' IntSampCounter1 still advances, so an empty FNAME2 leaves slot 1 free
                        ' for FNAME3's entry.
                        If StrOptionBuffer(IntElement - 2) Like "FNAME" & IntSampCounter1 & "=" Or StrOptionBuffer(IntElement - 1) Like "FPATH" & IntSampCounter1 & "=" Then
                            DialogOption.CheckedListBoxGijiEibun.Items.Remove(StrOptionGijiEibunLoadName(IntSampCounter))
                            StrOptionGijiEibunLoadName(IntSampCounter) = Nothing
                            StrOptionGijiEibunLoadPath(IntSampCounter) = Nothing
                            BlOptionGijiEibunLoadChecked(IntSampCounter) = False
                            IntSampCounter -= 1
                        End If
                    End If

                    ' Every third line, unless it is the last one, moves on to the next entry and
                    ' grows all three arrays by one; a six-line file ends with two slots, 0 and 1.
                    If (IntElement + 1) Mod 3 = 0 And IntElement <> IntSamp Then '==項目数を設定。
                        IntSampCounter += 1
                        IntSampCounter1 += 1
                        ReDim StrOptionBuffer2(IntSampCounter)
                        ReDim Preserve StrOptionGijiEibunLoadName(IntSampCounter)
                        ReDim Preserve StrOptionGijiEibunLoadPath(IntSampCounter)
                        ReDim Preserve BlOptionGijiEibunLoadChecked(IntSampCounter)
                    End If
                Next

            ' The same triple reading as the pseudo-text case, with TEFNAMEn and TEFPATHn keys and
            ' DialogOptionMogishiken.CheckedListBoxText as the list.
            Case SETTING_MOGISHIKEN '模擬試験モードの英文
                Try
                    StrOptionBuffer = System.IO.File.ReadAllLines(System.Windows.Forms.Application.StartupPath & StrSaveMogishikenEnglishTextModeOptionsPath)
                Catch IOEx As System.IO.FileNotFoundException
                    ' No Exit Select here either; when the file has just been created, the UBound
                    ' guard below ends the case.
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

                        ' The same rollback of an entry whose name or path value was empty, using
                        ' the TEFNAME and TEFPATH keys.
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

Partial Module Module_Ton2Dokushu
    'How To Save Option File

    'How To Save Option File

    'How To Save Option File


    Public Sub PlSaveAllOptions(ByVal intSelectSaveOptions As Integer)
        ' Writes one English settings file, the counterpart of PlLoadAllOptions for the same
        ' selector. Each file is deleted and rebuilt by appending one line per WriteAllText call,
        ' so it is partial while the loop runs and keeps only the lines written so far if a write
        ' fails. Selector 1 first copies control values into the fields, so the controls must hold
        ' the current settings.
        Dim intLp As Integer
        Dim StrArray() As String
        Dim intLp1 As Integer
        Dim intEfLast As Integer
        Dim StrSaveText As String
        Dim intLp2 As Integer
        Dim intEf3Last As Integer
        Dim StrSaveText3 As String

        Select Case intSelectSaveOptions
            Case SETTING_KIHON
                ' 71 entries, one per slot, filled in slot order by the loop below.
                ReDim StrArray(OPTIONS_ENG_MAX)

                ' CType from the Decimal Value rounds to the nearest Integer; whole-number values
                ' pass through unchanged.
                IntOptionTone = CType(frmMain.NumericUpDownToneFreq.Value, Integer)
                IntOptionSpeed = CType(frmMain.NumericUpDownSpeed.Value, Integer)
                IntOptionExamTime = CType(frmMain.NumericUpDownMogishikenJushin.Value, Integer)

                IntOptionQuality = DialogOption.TrackBarSoundQuality.Value
                IntOptionVolume = DialogOption.TrackBarSoundVolume.Value

                IntOptionLower = CType(DialogOption.NumericUpDownLowerBound.Value, Integer)
                IntOptionUpper = CType(DialogOption.NumericUpDownUpperBound.Value, Integer)
                IntOptionRepeat = CType(DialogOption.NumericUpDownCwPlayTimes.Value, Integer)
                IntOptionSpace = CType(DialogOption.NumericUpDownCwSpace.Value, Integer)

                ' SelectedItem is Nothing when no list item is selected; the port then becomes
                ' Nothing and its line is written with an empty value.
                StrOptionA1aPort = CType(DialogOption.ComboBoxA1aCom.SelectedItem, String)
                StrOptionF2aPort = CType(DialogOption.ComboBoxF2aCom.SelectedItem, String)

                Try
                    ' Errors such as a missing file are swallowed; when the delete works, the
                    ' appends below start a new file.
                    My.Computer.FileSystem.DeleteFile(Application.StartupPath & StrSaveEgMainOptionsPath)
                Catch ex As Exception
                End Try

                ' Index order follows the OPTION_ENG_ constants, producing lines such as
                ' "SPEED=25" in slot 9, which the loader reads back by position alone.
                For intLp = 0 To OPTIONS_ENG_MAX
                    Select Case intLp
                        Case OPTION_ENG_OR_JP
                            ' A Boolean joined with & becomes "True" or "False", which CBool turns
                            ' back into a Boolean on load.
                            StrArray(intLp) = "EorJ=" & BlOptionSelectedEnglishCw
                        Case OPTION_ENG_RANGE
                            StrArray(intLp) = "RANGE=" & StrOptionRange
                        Case OPTION_ENG_PMODE
                            StrArray(intLp) = "PMODE=" & IntOptionPmode
                        Case OPTION_ENG_IKEY
                            StrArray(intLp) = "IKEY=" & BlOptionIKey
                        Case OPTION_ENG_LIMIT
                            StrArray(intLp) = "LIMIT=" & IntOptionLimit
                        Case OPTION_ENG_LIST
                            StrArray(intLp) = "LIST=" & BlOptionList
                        Case OPTION_ENG_EXAMMODE
                            StrArray(intLp) = "EXAMMODE=" & IntOptionExamMode
                        Case OPTION_ENG_TXMODE
                            StrArray(intLp) = "TXMODE=" & IntOptionTxMode
                        Case OPTION_ENG_TONE
                            StrArray(intLp) = "TONE=" & IntOptionTone
                        Case OPTION_ENG_SPEED
                            StrArray(intLp) = "SPEED=" & IntOptionSpeed
                        Case OPTION_ENG_EXAMTIME
                            StrArray(intLp) = "EXAMTIME=" & IntOptionExamTime
                        Case OPTION_ENG_QUALITY
                            StrArray(intLp) = "QUALITY=" & IntOptionQuality
                        Case OPTION_ENG_VOLUME
                            StrArray(intLp) = "VOLUME=" & IntOptionVolume
                        Case OPTION_ENG_LOWER
                            StrArray(intLp) = "LOWER=" & IntOptionLower
                        Case OPTION_ENG_UPPER
                            StrArray(intLp) = "UPPER=" & IntOptionUpper
                        Case OPTION_ENG_REPEAT
                            StrArray(intLp) = "REPEAT=" & IntOptionRepeat
                        Case OPTION_ENG_SPACE
                            StrArray(intLp) = "SPACE=" & IntOptionSpace
                        Case OPTION_ENG_A1APORT
                            StrArray(intLp) = "A1APORT=" & StrOptionA1aPort
                        Case OPTION_ENG_F2APORT
                            StrArray(intLp) = "F2APORT=" & StrOptionF2aPort
                        Case OPTION_ENG_MINISIZE
                            StrArray(intLp) = "MINISIZE=" & BlOptionMiniSizeWindow
                        Case OPTION_ENG_TEXTMODE
                            StrArray(intLp) = "TMODE=" & IntOptionEnglishTextSelectMode
                        Case OPTION_ENG_AUTOADD
                            StrArray(intLp) = "AUTOADD=" & BlOptionAutoAddStartEndCode
                        Case OPTION_ENGLISH_A
                            ' Letter lines use the loader's offset of 21: slot 22 writes "A="
                            ' followed by BlOptionEnglish(1).
                            StrArray(intLp) = "A=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_B
                            StrArray(intLp) = "B=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_C
                            StrArray(intLp) = "C=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_D
                            StrArray(intLp) = "D=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_E
                            StrArray(intLp) = "E=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_F
                            StrArray(intLp) = "F=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_G
                            StrArray(intLp) = "G=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_H
                            StrArray(intLp) = "H=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_I
                            StrArray(intLp) = "I=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_J
                            StrArray(intLp) = "J=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_K
                            StrArray(intLp) = "K=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_L
                            StrArray(intLp) = "L=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_M
                            StrArray(intLp) = "M=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_N
                            StrArray(intLp) = "N=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_O
                            StrArray(intLp) = "O=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_P
                            StrArray(intLp) = "P=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_Q
                            StrArray(intLp) = "Q=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_R
                            StrArray(intLp) = "R=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_S
                            StrArray(intLp) = "S=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_T
                            StrArray(intLp) = "T=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_U
                            StrArray(intLp) = "U=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_V
                            StrArray(intLp) = "V=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_W
                            StrArray(intLp) = "W=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_X
                            StrArray(intLp) = "X=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_Y
                            StrArray(intLp) = "Y=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_Z
                            StrArray(intLp) = "Z=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_1
                            StrArray(intLp) = "1=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_2
                            StrArray(intLp) = "2=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_3
                            StrArray(intLp) = "3=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_4
                            StrArray(intLp) = "4=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_5
                            StrArray(intLp) = "5=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_6
                            StrArray(intLp) = "6=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_7
                            StrArray(intLp) = "7=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_8
                            StrArray(intLp) = "8=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_9
                            StrArray(intLp) = "9=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_0
                            StrArray(intLp) = "0=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_PERIOD
                            StrArray(intLp) = "Period=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_COMMA
                            StrArray(intLp) = "Comma=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_QUESTION
                            StrArray(intLp) = "Question=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_SLASH
                            StrArray(intLp) = "Slash=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_LEFT_PARENTHESIS
                            StrArray(intLp) = "Left_Parenthesis=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_RIGHT_PARENTHESIS
                            StrArray(intLp) = "Right_Parenthesis=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_EQUAL
                            StrArray(intLp) = "Equal=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_PLUSS
                            StrArray(intLp) = "Pluss=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_MINUS
                            StrArray(intLp) = "Minus=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_SUSPENSION_POINTS
                            StrArray(intLp) = "Suspension_Points=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_QUOTATION_MARK
                            StrArray(intLp) = "Quotation_Mark=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_AT_MARKER
                            StrArray(intLp) = "At_Marker=" & BlOptionEnglish(intLp - 21)
                        Case OPTION_ENGLISH_CORRECTION
                            StrArray(intLp) = "Correction=" & BlOptionEnglish(intLp - 21)
                    End Select

                    ' Appends this slot's line followed by CRLF, so the file ends with a line
                    ' break; ReadAllLines does not return an extra empty line for it.
                    My.Computer.FileSystem.WriteAllText(Application.StartupPath & StrSaveEgMainOptionsPath, _
                                                        StrArray(intLp) & vbCrLf, True)
                Next intLp

            ' Pseudo-text list: one FNAMEn, FPATHn, CHECKEDn triple per array index, with n equal
            ' to index + 1.
            Case SETTING_GIJIEIBUN
                Try
                    My.Computer.FileSystem.DeleteFile(Application.StartupPath & StrSaveGijiEibunOptionsPath)
                Catch ex As Exception
                End Try

                Try
                    intLp1 = 0
                    ' UBound throws only when the array was never created; the method then ends
                    ' with the old file already deleted, so no list file is left.
                    intEfLast = UBound(StrOptionGijiEibunLoadName)
                Catch ex As Exception
                    Exit Sub
                End Try

                For intLp1 = 0 To intEfLast
                    ' With two entries the file becomes FNAME1, FPATH1, CHECKED1, FNAME2, FPATH2,
                    ' CHECKED2 in that order.
                    StrSaveText = "FNAME" & intLp1 + 1 & "=" & StrOptionGijiEibunLoadName(intLp1)
                    My.Computer.FileSystem.WriteAllText(Application.StartupPath & StrSaveGijiEibunOptionsPath, _
                                                        StrSaveText & vbCrLf, True)

                    StrSaveText = "FPATH" & intLp1 + 1 & "=" & StrOptionGijiEibunLoadPath(intLp1)
                    My.Computer.FileSystem.WriteAllText(Application.StartupPath & StrSaveGijiEibunOptionsPath, _
                                                        StrSaveText & vbCrLf, True)

                    StrSaveText = "CHECKED" & intLp1 + 1 & "=" & BlOptionGijiEibunLoadChecked(intLp1)
                    ' Every line except the last CHECKED line is followed by CRLF, so the file
                    ' ends without a line break.
                    If intLp1 <> intEfLast Then
                        My.Computer.FileSystem.WriteAllText(Application.StartupPath & StrSaveGijiEibunOptionsPath, _
                                                            StrSaveText & vbCrLf, True)
                    ElseIf intLp1 = intEfLast Then
                        My.Computer.FileSystem.WriteAllText(Application.StartupPath & StrSaveGijiEibunOptionsPath, _
                                                            StrSaveText, True)
                    End If
                Next

            ' English exam text list, in the same triple layout but with TEFNAMEn and TEFPATHn
            ' keys.
            Case SETTING_MOGISHIKEN
                Try
                    My.Computer.FileSystem.DeleteFile(Application.StartupPath & StrSaveMogishikenEnglishTextModeOptionsPath)
                Catch ex As Exception
                End Try

                intLp2 = 0
                ' Unlike the pseudo-text case this UBound has no Try, so an array that was never
                ' created raises to the caller; -1 means an empty array, and then nothing is
                ' written.
                intEf3Last = UBound(StrOptionMogishikenEnglishTextModeLoadName)
                If intEf3Last = -1 Then
                    Exit Sub
                ElseIf StrOptionMogishikenEnglishTextModeLoadName(0) = Nothing Or StrOptionMogishikenEnglishTextModeLoadName(0) = "" Then
                    ' An empty first name is taken to mean there is nothing to save, and the file
                    ' stays deleted. In VB a string compares equal to Nothing exactly when it is
                    ' empty or Nothing, so both tests agree.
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
        ' i counts main-file lines and later list lines, j is the zero-based list entry, xd the
        ' one-based key number, ud the last line index, and kd and bb the position of '='. All
        ' start at 0 as fresh locals.
        Dim i As Integer, j As Integer, xd As Integer, ud As Integer, kd As Integer, bb As Integer
        Dim FM1() As String, FM2() As String
        Dim LF1() As String, LF2() As String
        Dim LT1() As String, LT2() As String

        'α版　デバッグ用_Ver1.23b以前設定データ互換用の
        'エラー回避!!
        Select Case intLoadingOption
            Case SETTING_JP_KIHON
                ' The whole method returns here when English is selected, so the Japanese main
                ' file is read only while BlOptionSelectedEnglishCw is False; the two list cases
                ' below have no such check.
                If BlOptionSelectedEnglishCw Then Exit Sub
                'ファイルを存在チェック
                Try
                    FM1 = File.ReadAllLines(Application.StartupPath & StrSaveJpnMainOptionsPath)
                Catch exNf As FileNotFoundException
                    '最初起動
                    My.Computer.FileSystem.WriteAllText(Application.StartupPath & StrSaveJpnMainOptionsPath, "", False)
                    ' Leaves the Select without touching any control, so on a first run the
                    ' controls keep whatever they held.
                    Exit Select
                End Try
                ' Slots 0 to 91 receive lines.
                ReDim FM2(OPTIONS_JPN_MAX)
                IntCountUserChoseJpLetters = 0
                For Each strLine As String In FM1
                    FM2(i) = strLine
                    ' With "TONE=800" the '=' is at 5 and Mid from 6 leaves "800"; a line with no
                    ' '=' keeps its whole text because InStr returns 0.
                    bb = InStr(FM2(i), "=")
                    FM2(i) = Mid(FM2(i), bb + 1)
                    Select Case i
                        ' Slot 0 holds the language flag. Only a first-boot load applies it, and
                        ' PlEnglishJapaneseFormItemsChange then reshapes frmMain to match.
                        Case 0
                            If bl1stboot Then
                                BlOptionSelectedEnglishCw = CBool(FM2(i))
                                frmMain.PlEnglishJapaneseFormItemsChange(BlOptionSelectedEnglishCw, True)
                            End If
                        Case OPTION_JPN_RANGE
                            StrJpOptionRange = FM2(i)
                        Case OPTION_JPN_PMODE
                            IntJpOptionPmode = CInt(FM2(i))
                            ' A value outside 1 to 4 leaves the radio buttons as they are. The TXMODE
                            ' and TEXTMODE slots behave the same way for their own ranges.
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
                        Case OPTION_JPN_IKEY
                            BlJpOptionIKey = CBool(FM2(i))
                        Case OPTION_JPN_LIMIT
                            IntJpOptionLimit = CInt(FM2(i))
                            ' Shares NumericUpDown1MojijushinLimit with the English options, so
                            ' whichever language loads last decides what the control shows.
                            frmMain.NumericUpDown1MojijushinLimit.Value = IntJpOptionLimit
                        Case OPTION_JPN_LIST
                            BlJpOptionList = CBool(FM2(i))
                        Case OPTION_JPN_EXAMMODE
                            IntJpOptionExamMode = CInt(FM2(i))
                            frmMain.ComboBoxMogishikenMenu.SelectedIndex = IntJpOptionExamMode
                        Case OPTION_JPN_TXMODE
                            IntJpOptionTxMode = CInt(FM2(i))
                            Select Case IntJpOptionTxMode
                                Case 1
                                    frmMain.RadioButtonA1A.Checked = True
                                Case 2
                                    frmMain.RadioButtonF2A.Checked = True
                                Case 3
                                    frmMain.RadioButtonVoip.Checked = True
                            End Select
                        Case OPTION_JPN_TONE
                            IntJpOptionTone = CInt(FM2(i))
                            frmMain.NumericUpDownToneFreq.Value = IntJpOptionTone
                        Case OPTION_JPN_SPEED
                            IntJpOptionSpeed = CInt(FM2(i))
                            frmMain.NumericUpDownSpeed.Value = IntJpOptionSpeed
                            ' Speed is passed as a string here; ConvCwSpeedToDotLength converts it
                            ' back with CInt, so 25 gives IntDot 240, the same as in the English
                            ' loader.
                            IntDot = CInt(ConvCwSpeedToDotLength(CStr(IntJpOptionSpeed)))
                        Case OPTION_JPN_EXAMTIME
                            IntJpOptionExamTime = CInt(FM2(i))
                            frmMain.NumericUpDownMogishikenJushin.Value = IntJpOptionExamTime
                        Case OPTION_JPN_QUALITY
                            IntJpOptionQuality = CInt(FM2(i))
                            ' Quality, volume, bounds, repeat and spacing reuse the DialogOption
                            ' controls that the English file also sets, so a Japanese load
                            ' overwrites what those controls held.
                            DialogOption.TrackBarSoundQuality.Value = IntJpOptionQuality
                        Case OPTION_JPN_VOLUME
                            IntJpOptionVolume = CInt(FM2(i))
                            DialogOption.TrackBarSoundVolume.Value = IntJpOptionVolume
                        Case OPTION_JPN_LOWER
                            IntJpOptionLower = CInt(FM2(i))
                            DialogOption.NumericUpDownLowerBound.Value = IntJpOptionLower
                        Case OPTION_JPN_UPPER
                            IntJpOptionUpper = CInt(FM2(i))
                            DialogOption.NumericUpDownUpperBound.Value = IntJpOptionUpper
                        Case OPTION_JPN_REPEAT
                            IntJpOptionRepeat = CInt(FM2(i))
                            DialogOption.NumericUpDownCwPlayTimes.Value = IntJpOptionRepeat
                        Case OPTION_JPN_SPACE
                            IntJpOptionSpace = CInt(FM2(i))
                            DialogOption.NumericUpDownCwSpace.Value = IntJpOptionSpace
                        Case OPTION_JPN_A1APORT
                            StrJpOptionA1aPort = FM2(i)
                            DialogOption.ComboBoxA1aCom.Text = StrJpOptionA1aPort
                        Case OPTION_JPN_F2APORT
                            StrJpOptionF2aPort = FM2(i)
                            DialogOption.ComboBoxF2aCom.Text = StrJpOptionF2aPort
                        Case OPTION_JPN_MINISIZE
                            BlJpOptionMiniSizeWindow = CBool(FM2(i))
                            frmMain.ミニサイズウィンドウWToolStripMenuItem.Checked = BlJpOptionMiniSizeWindow
                        Case OPTION_JPN_TEXTMODE
                            IntOptionJapaneseTextSelectMode = CInt(FM2(i))
                            Select Case IntOptionJapaneseTextSelectMode
                                Case 1
                                    DialogOption.RadioButtonRandomText.Checked = True
                                Case 2
                                    DialogOption.RadioButtonSelfSelect.Checked = True
                            End Select
                        Case OPTION_JPN_AUTOADD
                            BlOptionJpAutoAddStartEndCode = CBool(FM2(i))
                            DialogOptionMogishiken.CheckBoxAutoAddStartEndCode.Checked = BlOptionJpAutoAddStartEndCode
                        Case OPTION_JPN_PDAKUTENHANDAKUTEN
                            ' Slots 22 and 23 hold two practice switches shown as check boxes on
                            ' frmMain; they are what push the letter offset up to 23.
                            BlJpOptionPracticeDakutenHandakuten = CBool(FM2(i))
                            frmMain.CheckBoxPracticeDakutenHandakuten.Checked = BlJpOptionPracticeDakutenHandakuten
                        Case OPTION_JPN_PYIYE
                            BlJpOptionPracticeYiYe = CBool(FM2(i))
                            frmMain.CheckBoxPracticeYiYe.Checked = BlJpOptionPracticeYiYe
                        Case Else
                            ' Slots 24 to 91 arrive here; 24 - 23 = 1, so the Jp_A line sets
                            ' BlOptionJapanese(1) and the Jp_RATA line sets index 68.
                            BlOptionJapanese(i - 23) = CBool(FM2(i))
                            '選択された文字を数える
                            If BlOptionJapanese(i - 23) Then
                                ' Each chosen letter stores its own slot number and an unchosen
                                ' one stores 0, which is why slot 0 can't stand for a letter. The
                                ' count starts from 0 on each load.
                                IntNumberUserChoseLetterJpn(i - 23) = i - 23
                                IntCountUserChoseJpLetters += 1
                            ElseIf BlOptionJapanese(i - 23) = False Then
                                IntNumberUserChoseLetterJpn(i - 23) = 0
                            End If
                    End Select
                    ' Moves on to the next slot; the check that follows stops the loop after slot
                    ' 91.
                    i += 1
                    ' Lines after the 92nd are ignored.
                    If i = OPTIONS_JPN_MAX + 1 Then Exit For
                Next

                ' Applied after the loop, as in the English loader, so these controls reflect the
                ' final values.
                frmMain.CheckBoxHugoukakuninKeyOn.Checked = BlJpOptionIKey
                frmMain.PlButtonOnOff(StrJpOptionRange)
                frmMain.CheckBoxShowAnswer.Checked = BlJpOptionList

                ' An exact match on the Japanese user-selected range name starts the timer;
                ' nothing here switches it off for other ranges.
                If StrJpOptionRange = "JAPANESE_USER_SELECTED" Then
                    frmMain.TimerUserChoseLetters.Enabled = True
                End If

            ' Japanese pseudo-text list, read with the same triple rules as the English list but
            ' from ton2kh_j2.ini into DialogOption.CheckedListBoxGijiWabun.
            Case SETTING_JP_GIJIWABUN
                '疑似和文読み込み
                'ファイルを存在チェック
                Try
                    LF1 = File.ReadAllLines(Application.StartupPath & StrSaveGijiWabunOptionsPath)
                Catch exNf As FileNotFoundException
                    '最初起動
                    My.Computer.FileSystem.WriteAllText(Application.StartupPath & StrSaveGijiWabunOptionsPath, "", False)
                End Try

                ' The counters restart and the arrays are cut to one slot; ReDim Preserve keeps
                ' any earlier slot 0 value.
                i = 0
                j = 0
                xd = 1
                ReDim LF2(i)
                ReDim Preserve StrOptionGijiWabunLoadName(j)
                ReDim Preserve StrOptionGijiWabunLoadPath(j)
                ReDim Preserve BlOptionGijiWabunLoadChecked(j)

                Try
                    ' When the file has just been created LF1 is Nothing, so UBound throws and the
                    ' case ends; an empty file gives -1 and skips the loop.
                    ud = UBound(LF1)

                Catch
                    Exit Select
                End Try

                'データ読込
                For i = 0 To ud
                    ' Matches only the key numbered xd. Any value, including an empty one, is
                    ' accepted here and checked once the CHECKED line is reached.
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
                        If BlOptionGijiWabunLoadChecked(j) Then
                            'チェックを入れる
                            DialogOption.CheckedListBoxGijiWabun.SetItemChecked(j, True)
                        End If

                        ' An empty name or path undoes the entry: the item is removed, the slot is
                        ' cleared and j steps back so the next triple reuses the slot, while xd
                        ' keeps counting keys.
                        If LF1(i - 2) Like "FNAME" & xd & "=" Or LF1(i - 1) Like "FPATH" & xd & "=" Then
                            'アイテムが空白であれば除去
                            DialogOption.CheckedListBoxGijiWabun.Items.Remove(StrOptionGijiWabunLoadName(j))
                            StrOptionGijiWabunLoadName(j) = Nothing
                            StrOptionGijiWabunLoadPath(j) = Nothing
                            ' Assigning Nothing to a Boolean stores False.
                            BlOptionGijiWabunLoadChecked(j) = Nothing
                            j -= 1
                        End If
                    End If

                    ' After each third line except the last, a slot for the next entry is added to
                    ' all three arrays.
                    If ((i + 1) Mod 3 = 0) And i <> ud Then
                        j += 1
                        xd += 1
                        ReDim LF2(j)
                        ReDim Preserve StrOptionGijiWabunLoadName(j)
                        ReDim Preserve StrOptionGijiWabunLoadPath(j)
                        ReDim Preserve BlOptionGijiWabunLoadChecked(j)
                    End If
                Next


            ' Japanese exam text list from ton2kh_j3.ini, loaded into the same
            ' DialogOptionMogishiken.CheckedListBoxText that the English exam list uses.
            Case SETTING_JP_MOGISHIKEN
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
                    ' As in the other list cases, a just-created file leaves LT1 Nothing and this
                    ' UBound throw ends the case.
                    ud = UBound(LT1)

                Catch
                    Exit Select
                End Try

                'データ読込
                For i = 0 To ud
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

                        ' The same rollback of an entry whose name or path value was empty, using
                        ' the TEFNAME and TEFPATH keys.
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

Partial Module Module_Ton2Dokushu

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
    Public StrOptionGijiWabunLoadName() As String
    Public StrOptionGijiWabunLoadPath() As String
    Public BlOptionGijiWabunLoadChecked() As Boolean

    Public Const StrSaveMogishikenJapaneseTextModeOptionsPath As String = "\ton2kh_j3.ini"
    Public BlOptionJpAutoAddStartEndCode As Boolean
    Public StrOptionMogishikenJapaneseTextModeLoadName() As String
    Public StrOptionMogishikenJapaneseTextModeLoadPath() As String
    Public BlOptionMogishikenJapaneseTextModeLoadChecked() As Boolean


#End Region

#Region "A1a options"


#End Region

#Region "F2a options"


    ''' <summary>
    ''' Japanese counterpart of PlSaveAllOptions. Selector 1 refreshes the fields from the shared
    ''' controls and rewrites ton2kh_j1.ini in slot order; 2 and 3 rewrite the two list files as
    ''' numbered triples. Each file is deleted first and rebuilt one appended line at a time, so it
    ''' is partial until the loop ends.
    ''' </summary>
    Public Sub PlSaveJapaneseAllOptions(ByVal intSelectSaveOptions As Integer)
        Dim i As Integer
        ' 92 entries, slots 0 to 91, one per line.
        Dim StrSaveOptions(OPTIONS_JPN_MAX) As String
        Select Case intSelectSaveOptions
            Case SETTING_JP_KIHON
                '以下、 IntJpOptionTone, IntJpOptionSpeed の二つの
                '変数への代入は、従来は frmMain.Load にあったが、
                ' PlLoadJapaneseAllOptions() の方へ移転した
                ' (2012-09-29)。
                'その冒頭で該当する変数値が空であれば、このメソッドを抜ける
                'ように修正している。
                IntJpOptionTone = frmMain.NumericUpDownToneFreq.Value
                ' Option Strict Off lets the Decimal Value convert to Integer implicitly, rounding
                ' any fraction.
                IntJpOptionSpeed = frmMain.NumericUpDownSpeed.Value
                IntJpOptionExamTime = frmMain.NumericUpDownMogishikenJushin.Value
                IntJpOptionQuality = DialogOption.TrackBarSoundQuality.Value
                IntJpOptionVolume = DialogOption.TrackBarSoundVolume.Value
                IntJpOptionLower = DialogOption.NumericUpDownLowerBound.Value
                IntJpOptionUpper = DialogOption.NumericUpDownUpperBound.Value
                IntJpOptionRepeat = DialogOption.NumericUpDownCwPlayTimes.Value
                IntJpOptionSpace = DialogOption.NumericUpDownCwSpace.Value

                ' SelectedItem is an Object and converts to String here; with no item selected the
                ' port becomes Nothing and its line is written as "A1APORT=".
                StrJpOptionA1aPort = DialogOption.ComboBoxA1aCom.SelectedItem
                StrJpOptionF2aPort = DialogOption.ComboBoxF2aCom.SelectedItem

                ' Read from the check boxes so the saved file matches what frmMain shows.
                BlJpOptionPracticeDakutenHandakuten = frmMain.CheckBoxPracticeDakutenHandakuten.Checked
                BlJpOptionPracticeYiYe = frmMain.CheckBoxPracticeYiYe.Checked

                'save option to ini files
                Try
                    ' Delete errors are ignored; if the delete did not happen, the lines below are
                    ' appended after the file's old content.
                    My.Computer.FileSystem.DeleteFile(System.Windows.Forms.Application.StartupPath & StrSaveJpnMainOptionsPath) 'remove existing ini file if exists
                Catch
                End Try
                For i = 0 To OPTIONS_JPN_MAX
                    Select Case i
                        Case 0
                            ' Slot 0 is matched with a literal 0; its "EorJ=" line is what the
                            ' loader applies on first boot.
                            StrSaveOptions(i) = "EorJ=" & CStr(BlOptionSelectedEnglishCw)
                        Case OPTION_JPN_RANGE
                            StrSaveOptions(i) = "RANGE=" & StrJpOptionRange
                        Case OPTION_JPN_PMODE
                            StrSaveOptions(i) = "PMODE=" & CStr(IntJpOptionPmode)
                        Case OPTION_JPN_IKEY
                            StrSaveOptions(i) = "IKEY=" & CStr(BlJpOptionIKey)
                        Case OPTION_JPN_LIMIT
                            StrSaveOptions(i) = "LIMIT=" & CStr(IntJpOptionLimit)
                        Case OPTION_JPN_LIST
                            StrSaveOptions(i) = "LIST=" & CStr(BlJpOptionList)
                        Case OPTION_JPN_EXAMMODE
                            StrSaveOptions(i) = "EXAMMODE=" & CStr(IntJpOptionExamMode)
                        Case OPTION_JPN_TXMODE
                            StrSaveOptions(i) = "TXMODE=" & CStr(IntJpOptionTxMode)
                        Case OPTION_JPN_TONE
                            StrSaveOptions(i) = "TONE=" & CStr(IntJpOptionTone)
                        Case OPTION_JPN_SPEED
                            StrSaveOptions(i) = "SPEED=" & CStr(IntJpOptionSpeed)
                        Case OPTION_JPN_EXAMTIME
                            StrSaveOptions(i) = "EXAMTIME=" & CStr(IntJpOptionExamTime)
                        Case OPTION_JPN_QUALITY
                            StrSaveOptions(i) = "QUALITY=" & CStr(IntJpOptionQuality)
                        Case OPTION_JPN_VOLUME
                            StrSaveOptions(i) = "VOLUME=" & CStr(IntJpOptionVolume)
                        Case OPTION_JPN_LOWER
                            StrSaveOptions(i) = "LOWER=" & CStr(IntJpOptionLower)
                        Case OPTION_JPN_UPPER
                            StrSaveOptions(i) = "UPPER=" & CStr(IntJpOptionUpper)
                        Case OPTION_JPN_REPEAT
                            StrSaveOptions(i) = "REPEAT=" & CStr(IntJpOptionRepeat)
                        Case OPTION_JPN_SPACE
                            StrSaveOptions(i) = "SPACE=" & CStr(IntJpOptionSpace)
                        Case OPTION_JPN_A1APORT
                            StrSaveOptions(i) = "A1APORT=" & StrJpOptionA1aPort
                        Case OPTION_JPN_F2APORT
                            StrSaveOptions(i) = "F2APORT=" & StrJpOptionF2aPort
                        Case OPTION_JPN_MINISIZE
                            StrSaveOptions(i) = "MINISIZE=" & CStr(BlJpOptionMiniSizeWindow)
                        Case OPTION_JPN_TEXTMODE
                            StrSaveOptions(i) = "TMODE=" & CStr(IntOptionJapaneseTextSelectMode)
                        Case OPTION_JPN_AUTOADD
                            StrSaveOptions(i) = "AUTOADD=" & CStr(BlOptionJpAutoAddStartEndCode)
                        Case OPTION_JPN_PDAKUTENHANDAKUTEN
                            StrSaveOptions(i) = "PDAKUTENHANDAKUTEN=" & CStr(BlJpOptionPracticeDakutenHandakuten)
                        Case OPTION_JPN_PYIYE
                            StrSaveOptions(i) = "PYIYE=" & CStr(BlJpOptionPracticeYiYe)
                        Case OPTION_JPN_A
                            ' Letter lines subtract 23, matching the loader: slot 24 writes
                            ' "Jp_A=" followed by BlOptionJapanese(1).
                            StrSaveOptions(i) = "Jp_A=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_I
                            StrSaveOptions(i) = "Jp_I=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_U
                            StrSaveOptions(i) = "Jp_U=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_E
                            StrSaveOptions(i) = "Jp_E=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_O
                            StrSaveOptions(i) = "Jp_O=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_KA
                            StrSaveOptions(i) = "Jp_KA=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_KI
                            StrSaveOptions(i) = "Jp_KI=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_KU
                            StrSaveOptions(i) = "Jp_KU=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_KE
                            StrSaveOptions(i) = "Jp_KE=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_KO
                            StrSaveOptions(i) = "Jp_KO=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_SA
                            StrSaveOptions(i) = "Jp_SA=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_SHI
                            StrSaveOptions(i) = "Jp_SHI=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_SU
                            StrSaveOptions(i) = "Jp_SU=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_SE
                            StrSaveOptions(i) = "Jp_SE=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_SO
                            StrSaveOptions(i) = "Jp_SO=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_TA
                            StrSaveOptions(i) = "Jp_TA=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_CHI
                            StrSaveOptions(i) = "Jp_CHI=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_TSU
                            StrSaveOptions(i) = "Jp_TSU=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_TE
                            StrSaveOptions(i) = "Jp_TE=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_TO
                            StrSaveOptions(i) = "Jp_TO=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_NA
                            StrSaveOptions(i) = "Jp_NA=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_NI
                            StrSaveOptions(i) = "Jp_NI=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_NU
                            StrSaveOptions(i) = "Jp_NU=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_NE
                            StrSaveOptions(i) = "Jp_NE=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_NO
                            StrSaveOptions(i) = "Jp_NO=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_HA
                            StrSaveOptions(i) = "Jp_HA=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_HI
                            StrSaveOptions(i) = "Jp_HI=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_HU
                            StrSaveOptions(i) = "Jp_HU=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_HE
                            StrSaveOptions(i) = "Jp_HE=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_HO
                            StrSaveOptions(i) = "Jp_HO=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_MA
                            StrSaveOptions(i) = "Jp_MA=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_MI
                            StrSaveOptions(i) = "Jp_MI=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_MU
                            StrSaveOptions(i) = "Jp_MU=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_ME
                            StrSaveOptions(i) = "Jp_ME=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_MO
                            StrSaveOptions(i) = "Jp_MO=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_YA
                            StrSaveOptions(i) = "Jp_YA=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_YI
                            StrSaveOptions(i) = "Jp_YI=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_YU
                            StrSaveOptions(i) = "Jp_YU=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_YE
                            StrSaveOptions(i) = "Jp_YE=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_YO
                            StrSaveOptions(i) = "Jp_YO=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_RA
                            StrSaveOptions(i) = "Jp_RA=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_RI
                            StrSaveOptions(i) = "Jp_RI=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_RU
                            StrSaveOptions(i) = "Jp_RU=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_RE
                            StrSaveOptions(i) = "Jp_RE=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_RO
                            StrSaveOptions(i) = "Jp_RO=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_WA
                            StrSaveOptions(i) = "Jp_WA=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_WO
                            StrSaveOptions(i) = "Jp_WO=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_N
                            StrSaveOptions(i) = "Jp_N=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_DAKUTEN
                            StrSaveOptions(i) = "Jp_DAKUTEN=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_HANDAKUTEN
                            StrSaveOptions(i) = "Jp_HANDAKUTEN=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_1
                            StrSaveOptions(i) = "Jp_1=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_2
                            StrSaveOptions(i) = "Jp_2=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_3
                            StrSaveOptions(i) = "Jp_3=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_4
                            StrSaveOptions(i) = "Jp_4=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_5
                            StrSaveOptions(i) = "Jp_5=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_6
                            StrSaveOptions(i) = "Jp_6=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_7
                            StrSaveOptions(i) = "Jp_7=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_8
                            StrSaveOptions(i) = "Jp_8=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_9
                            StrSaveOptions(i) = "Jp_9=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_0
                            StrSaveOptions(i) = "Jp_0=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_CHOUON
                            StrSaveOptions(i) = "Jp_CHOUON=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_KUGIRITEN
                            StrSaveOptions(i) = "Jp_KUGIRITEN=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_DANRAKU
                            StrSaveOptions(i) = "Jp_DANRAKU=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_HAJIMEKAKKO
                            StrSaveOptions(i) = "Jp_HAJIMEKAKKO=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_OWARIKAKKO
                            StrSaveOptions(i) = "Jp_OWARIKAKKO=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_GIMONHU
                            StrSaveOptions(i) = "Jp_GIMONHU=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_HORE
                            StrSaveOptions(i) = "Jp_HORE=" & CStr(BlOptionJapanese(i - 23))
                        Case OPTION_JPN_RATA
                            StrSaveOptions(i) = "Jp_RATA=" & CStr(BlOptionJapanese(i - 23))
                    End Select
                    ' vbNewLine is CRLF, so every line, including the one for slot 91, ends with a
                    ' line break.
                    My.Computer.FileSystem.WriteAllText(System.Windows.Forms.Application.StartupPath & StrSaveJpnMainOptionsPath, StrSaveOptions(i) & vbNewLine, True)
                Next
            Case SETTING_JP_GIJIWABUN
                'save gijiwabun options
                'FNAME=でgijiwabunオプションが管理される。 
                'そのため、ファイル名を管理するStrOptionGijiWabunLoadName(d)にgijiwabunファイル名を設定することにより、
                'そのインデックスdに対応するメニュー名が設定される。

                '意外とややこしいので、間違えないようにプログラムしてあります。
                'dのインデックスの計算に注意(メニューの数は1から数え、インデックスは0から数える)


                'まずINIファイル に書き込んである内容を消去する
                Try
                    My.Computer.FileSystem.DeleteFile(System.Windows.Forms.Application.StartupPath & StrSaveGijiWabunOptionsPath) 'remove existing ini file if exists
                Catch
                End Try

                Dim d As Integer
                Dim dmax As Integer

                Dim strSaveOption As String

                Try
                    'for index value
                    d = 0
                    ' UBound sits inside Try here: an array that was never created ends the method
                    ' with the old file already gone.
                    dmax = UBound(StrOptionGijiWabunLoadName) 'as index value

                Catch
                    Exit Sub
                End Try

                For d = 0 To dmax 'index value

                    ' d + 1 is the key number, so index 0 writes FNAME1, FPATH1 and CHECKED1.
                    strSaveOption = "FNAME" & CStr(d + 1) & "=" & StrOptionGijiWabunLoadName(d) 'as menu num
                    My.Computer.FileSystem.WriteAllText(System.Windows.Forms.Application.StartupPath & StrSaveGijiWabunOptionsPath, strSaveOption & vbNewLine, True)

                    strSaveOption = "FPATH" & CStr(d + 1) & "=" & StrOptionGijiWabunLoadPath(d) 'as menu num
                    My.Computer.FileSystem.WriteAllText(System.Windows.Forms.Application.StartupPath & StrSaveGijiWabunOptionsPath, strSaveOption & vbNewLine, True)

                    strSaveOption = "CHECKED" & CStr(d + 1) & "=" & CStr(BlOptionGijiWabunLoadChecked(d)) 'as menu num
                    ' The last CHECKED line is written without a line break; every other line gets
                    ' one.
                    If d <> dmax Then
                        My.Computer.FileSystem.WriteAllText(System.Windows.Forms.Application.StartupPath & StrSaveGijiWabunOptionsPath, strSaveOption & vbNewLine, True)
                    Else
                        If d = dmax Then
                            My.Computer.FileSystem.WriteAllText(System.Windows.Forms.Application.StartupPath & StrSaveGijiWabunOptionsPath, strSaveOption, True)
                        End If
                    End If

                Next
            Case SETTING_JP_MOGISHIKEN

                '摸擬試験漢字モードと日本語モードが共有するコントロールを保存する設定をしていないので、
                '現状のモードに拘わらず、独立した文を実行してINIファイルへ書き込む(2018-02-22)


                'INIファイル の既存内容を消去する
                Try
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
                ' No Try surrounds this UBound, so an array that was never created raises to the
                ' caller.
                dmax = UBound(StrOptionMogishikenJapaneseTextModeLoadName) 'as index = num - 1
                If dmax = -1 Then
                    Exit Sub
                End If

                ' An empty first name ends the method, so a list whose slot 0 was cleared writes
                ' no file even if later slots hold names.
                If StrOptionMogishikenJapaneseTextModeLoadName(0) = vbNullString Then
                    Exit Sub
                End If

                For d = 0 To dmax
                    strSaveOption = "TEFNAME" & CStr(d + 1) & "=" & StrOptionMogishikenJapaneseTextModeLoadName(d) 'as index + 1
                    My.Computer.FileSystem.WriteAllText(System.Windows.Forms.Application.StartupPath & StrSaveMogishikenJapaneseTextModeOptionsPath, strSaveOption & vbNewLine, True)

                    strSaveOption = "TEFPATH" & CStr(d + 1) & "=" & StrOptionMogishikenJapaneseTextModeLoadPath(d) 'as index + 1
                    My.Computer.FileSystem.WriteAllText(System.Windows.Forms.Application.StartupPath & StrSaveMogishikenJapaneseTextModeOptionsPath, strSaveOption & vbNewLine, True)

                    strSaveOption = "CHECKED" & CStr(d + 1) & "=" & CStr(BlOptionMogishikenJapaneseTextModeLoadChecked(d)) 'as index + 1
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
        ' Any runtime error jumps to the next statement. A speed that is not a number, or is 0,
        ' makes the final division give infinity, the Integer conversion fails, and the function
        ' returns 0.
        On Error Resume Next
        Dim intResult As Integer
        Dim intSpeed As Integer
        Dim sngWordsPerMinute As Single
        Dim sngDotsPerMinute As Single
        Dim sngDotsPerSecond As Single
        ' CInt accepts "25" and 25 alike; the English loader passes an Integer, which Option
        ' Strict Off turns into a string for this parameter.
        intSpeed = CInt(strSpeed)
        sngWordsPerMinute = intSpeed / 5 'calculate the length of one character
        sngDotsPerMinute = sngWordsPerMinute * 50 'calculate the len of one character dot unit, avarage = 50, 1->Space 2->"." 4->"-" 1->Space 2->"." 1->Space 1*50=50
        ' For example, 1000 / 60 is about 16.67.
        sngDotsPerSecond = sngDotsPerMinute / 60
        ' Worked through for speed 25: 25 / 5 = 5, 5 * 50 = 250, 250 / 60 = 4.1667 per second, and
        ' 1000 / 4.1667 = 240 ms per dot. Speed 50 halves this to 120. The Single result is
        ' rounded when it is stored in the Integer.
        intResult = 1000 / sngDotsPerSecond 'convert to spd
        ' The function has no As clause, so the result is an Object holding an Integer; callers
        ' wrap it in CInt.
        ConvCwSpeedToDotLength = intResult
    End Function

#End Region

#Region "摸擬試験日本語コード入力モードオプション"

#End Region

End Module

Partial Module Module_Ton2Dokushu
    ''' <summary>
    ''' Translates both ways between the Jp_ names used for options and sounds and the characters
    ''' they stand for: a Jp_ name gives its display character, and a character in hiragana,
    ''' katakana or half-width form gives its Jp_ name. Select Case stops at the first match, so
    ''' earlier Cases win for a string listed twice. Anything unmatched, including English letters
    ''' and an empty string, comes back unchanged.
    ''' </summary>
    Public Function PlCovFileNameToChar(ByVal str As String) As String
        Dim working_string As String
        Select Case str
            ' "H" and "R" are returned unchanged by these first two Cases.
            Case "H"
                working_string = "H"
            Case "R"
                working_string = "R"
            ' Name to character: each Jp_ key gives a single full-width katakana.
            Case "Jp_A"
                working_string = "ア"
            Case "Jp_I"
                working_string = "イ"
            Case "Jp_U"
                working_string = "ウ"
            Case "Jp_E"
                working_string = "エ"
            Case "Jp_O"
                working_string = "オ"

            Case "Jp_KA"
                working_string = "カ"
            Case "Jp_KI"
                working_string = "キ"
            Case "Jp_KU"
                working_string = "ク"
            Case "Jp_KE"
                working_string = "ケ"
            Case "Jp_KO"
                working_string = "コ"

            Case "Jp_GA"
                working_string = "ガ"
            Case "Jp_GI"
                working_string = "ギ"
            Case "Jp_GU"
                working_string = "グ"
            Case "Jp_GE"
                working_string = "ゲ"
            Case "Jp_GO"
                working_string = "ゴ"

            Case "Jp_SA"
                working_string = "サ"
            Case "Jp_SHI"
                working_string = "シ"
            Case "Jp_SU"
                working_string = "ス"
            Case "Jp_SE"
                working_string = "セ"
            Case "Jp_SO"
                working_string = "ソ"

            Case "Jp_ZA"
                working_string = "ザ"
            Case "Jp_ZI"
                working_string = "ジ"
            Case "Jp_ZU"
                working_string = "ズ"
            Case "Jp_ZE"
                working_string = "ゼ"
            Case "Jp_ZO"
                working_string = "ゾ"

            Case "Jp_TA"
                working_string = "タ"
            Case "Jp_CHI"
                working_string = "チ"
            Case "Jp_TSU"
                working_string = "ツ"
            Case "Jp_TE"
                working_string = "テ"
            Case "Jp_TO"
                working_string = "ト"

            Case "Jp_DA"
                working_string = "ダ"
            Case "Jp_DI"
                working_string = "ヂ"
            Case "Jp_DU"
                working_string = "ヅ"
            Case "Jp_DE"
                working_string = "デ"
            Case "Jp_DO"
                working_string = "ド"

            Case "Jp_NA"
                working_string = "ナ"
            Case "Jp_NI"
                working_string = "ニ"
            Case "Jp_NU"
                working_string = "ヌ"
            Case "Jp_NE"
                working_string = "ネ"
            Case "Jp_NO"
                working_string = "ノ"

            Case "Jp_HA"
                working_string = "ハ"
            Case "Jp_HI"
                working_string = "ヒ"
            Case "Jp_HU"
                working_string = "フ"
            Case "Jp_HE"
                working_string = "ヘ"
            Case "Jp_HO"
                working_string = "ホ"

            Case "Jp_BA"
                working_string = "バ"
            Case "Jp_BI"
                working_string = "ビ"
            Case "Jp_BU"
                working_string = "ブ"
            Case "Jp_BE"
                working_string = "ベ"
            Case "Jp_BO"
                working_string = "ボ"

            Case "Jp_PA"
                working_string = "パ"
            Case "Jp_PI"
                working_string = "ピ"
            Case "Jp_PU"
                working_string = "プ"
            Case "Jp_PE"
                working_string = "ペ"
            Case "Jp_PO"
                working_string = "ポ"

            Case "Jp_MA"
                working_string = "マ"
            Case "Jp_MI"
                working_string = "ミ"
            Case "Jp_MU"
                working_string = "ム"
            Case "Jp_ME"
                working_string = "メ"
            Case "Jp_MO"
                working_string = "モ"

            Case "Jp_YA"
                working_string = "ヤ"
            Case "Jp_YI"
                working_string = "ヰ"
            Case "Jp_YU"
                working_string = "ユ"
            Case "Jp_YE"
                working_string = "ヱ"
            Case "Jp_YO"
                working_string = "ヨ"

            Case "Jp_RA"
                working_string = "ラ"
            Case "Jp_RI"
                working_string = "リ"
            Case "Jp_RU"
                working_string = "ル"
            Case "Jp_RE"
                working_string = "レ"
            Case "Jp_RO"
                working_string = "ロ"

            Case "Jp_WA"
                working_string = "ワ"
            Case "Jp_WO"
                working_string = "ヲ"
            Case "Jp_N"
                working_string = "ン"

            ' Dakuten comes back as the word 濁点 and handakuten as the mark ゜, the same strings
            ' PlListUpWrongAnswer counts.
            Case "Jp_DAKUTEN"
                working_string = "濁点"
            Case "Jp_HANDAKUTEN"
                working_string = "゜"

            ' Digit names turn into kanji numerals, so Jp_3 gives 三.
            Case "Jp_1"
                working_string = "一"
            Case "Jp_2"
                working_string = "二"
            Case "Jp_3"
                working_string = "三"
            Case "Jp_4"
                working_string = "四"
            Case "Jp_5"
                working_string = "五"
            Case "Jp_6"
                working_string = "六"
            Case "Jp_7"
                working_string = "七"
            Case "Jp_8"
                working_string = "八"
            Case "Jp_9"
                working_string = "九"
            Case "Jp_0"
                working_string = "〇"

            Case "Jp_CHOUON"
                working_string = "ー"
            Case "Jp_KUGIRITEN"
                working_string = "、"
            Case "Jp_DANRAKU"
                working_string = "」"
            Case "Jp_HAJIMEKAKKO"
                working_string = "（"
            Case "Jp_OWARIKAKKO"
                working_string = "）"
            Case "Jp_GIMONHU"
                working_string = "？"

            ' Hore and rata come back in their half-width two-character forms ﾎﾚ and ﾗﾀ.
            Case "Jp_HORE"
                working_string = "ﾎﾚ"
            Case "Jp_RATA"
                working_string = "ﾗﾀ"

            Case "H"
                working_string = "Jp_NU"
            Case "R"
                working_string = "Jp_NA"

            ' Character to name: small kana fold into the full-size name, so ぁ and ァ both give
            ' Jp_A, as ア and ｱ do.
            Case "ア", "あ", "ァ", "ぁ", "ｱ"
                working_string = "Jp_A"
            Case "イ", "い", "ィ", "ぃ", "ｲ"
                working_string = "Jp_I"
            Case "ウ", "う", "ゥ", "ぅ", "ｳ"
                working_string = "Jp_U"
            Case "エ", "え", "ェ", "ぇ", "ｴ"
                working_string = "Jp_E"
            Case "オ", "お", "ォ", "ぉ", "ｵ"
                working_string = "Jp_O"

            Case "カ", "か", "ｶ"
                working_string = "Jp_KA"
            Case "キ", "き", "ｷ"
                working_string = "Jp_KI"
            Case "ク", "く", "ｸ"
                working_string = "Jp_KU"
            Case "ケ", "け", "ｹ"
                working_string = "Jp_KE"
            Case "コ", "こ", "ｺ"
                working_string = "Jp_KO"

            ' Half-width voiced kana are two characters, the base plus ﾞ, and match only when
            ' passed together as one string, such as ｶﾞ.
            Case "ガ", "が", "ｶﾞ"
                working_string = "Jp_GA"
            Case "ギ", "ぎ", "ｷﾞ"
                working_string = "Jp_GI"
            Case "グ", "ぐ", "ｸﾞ"
                working_string = "Jp_GU"
            Case "ゲ", "げ", "ｹﾞ"
                working_string = "Jp_GE"
            Case "ゴ", "ご", "ｺﾞ"
                working_string = "Jp_GO"

            Case "サ", "さ", "ｻ"
                working_string = "Jp_SA"
            Case "シ", "し", "ｼ"
                working_string = "Jp_SHI"
            Case "ス", "す", "ｽ"
                working_string = "Jp_SU"
            Case "セ", "せ", "ｾ"
                working_string = "Jp_SE"
            Case "ソ", "そ", "ｿ"
                working_string = "Jp_SO"

            Case "ザ", "ざ", "ｻﾞ"
                working_string = "Jp_ZA"
            Case "ジ", "じ", "ｼﾞ"
                working_string = "Jp_ZI"
            Case "ズ", "ず", "ｽﾞ"
                working_string = "Jp_ZU"
            Case "ゼ", "ぜ", "ｾﾞ"
                working_string = "Jp_ZE"
            Case "ゾ", "ぞ", "ｿﾞ"
                working_string = "Jp_ZO"

            Case "タ", "た", "ﾀ"
                working_string = "Jp_TA"
            Case "チ", "ち", "ﾁ"
                working_string = "Jp_CHI"
            ' Small tsu in all three forms maps to Jp_TSU, just like the full-size one.
            Case "ツ", "ッ", "つ", "っ", "ﾂ", "ｯ"
                working_string = "Jp_TSU"
            Case "テ", "て", "ﾃ"
                working_string = "Jp_TE"
            Case "ト", "と", "ﾄ"
                working_string = "Jp_TO"

            Case "ダ", "だ", "ﾀﾞ"
                working_string = "Jp_DA"
            Case "ヂ", "ぢ", "ﾁﾞ"
                working_string = "Jp_DI"
            Case "ヅ", "づ", "ﾂﾞ"
                working_string = "Jp_DU"
            Case "デ", "で", "ﾃﾞ"
                working_string = "Jp_DE"
            Case "ド", "ど", "ﾄﾞ"
                working_string = "Jp_DO"

            Case "ナ", "な", "ﾅ"
                working_string = "Jp_NA"
            Case "ニ", "に", "ﾆ"
                working_string = "Jp_NI"
            Case "ヌ", "ぬ", "ﾇ"
                working_string = "Jp_NU"
            Case "ネ", "ね", "ﾈ"
                working_string = "Jp_NE"
            Case "ノ", "の", "ﾉ"
                working_string = "Jp_NO"

            Case "ハ", "は", "ﾊ"
                working_string = "Jp_HA"
            Case "ヒ", "ひ", "ﾋ"
                working_string = "Jp_HI"
            Case "フ", "ふ", "ﾌ"
                working_string = "Jp_HU"
            Case "ヘ", "へ", "ﾍ"
                working_string = "Jp_HE"
            Case "ホ", "ほ", "ﾎ"
                working_string = "Jp_HO"

            Case "バ", "ば", "ﾊﾞ"
                working_string = "Jp_BA"
            Case "ビ", "び", "ﾋﾞ"
                working_string = "Jp_BI"
            Case "ブ", "ぶ", "ﾌﾞ"
                working_string = "Jp_BU"
            Case "ベ", "べ", "ﾍﾞ"
                working_string = "Jp_BE"
            Case "ボ", "ぼ", "ﾎﾞ"
                working_string = "Jp_BO"

            Case "パ", "ぱ", "ﾊﾟ"
                working_string = "Jp_PA"
            Case "ピ", "ぴ", "ﾋﾟ"
                working_string = "Jp_PI"
            Case "プ", "ぷ", "ﾌﾟ"
                working_string = "Jp_PU"
            Case "ペ", "ぺ", "ﾍﾟ"
                working_string = "Jp_PE"
            Case "ポ", "ぽ", "ﾎﾟ"
                working_string = "Jp_PO"

            Case "マ", "ま", "ﾏ"
                working_string = "Jp_MA"
            Case "ミ", "み", "ﾐ"
                working_string = "Jp_MI"
            Case "ム", "む", "ﾑ"
                working_string = "Jp_MU"
            Case "メ", "め", "ﾒ"
                working_string = "Jp_ME"
            Case "モ", "も", "ﾓ"
                working_string = "Jp_MO"

            Case "ヤ", "や", "ャ", "ゃ", "ﾔ"
                working_string = "Jp_YA"
            Case "ヰ", "ゐ"
                working_string = "Jp_YI"
            Case "ユ", "ゆ", "ュ", "ゅ", "ﾕ"
                working_string = "Jp_YU"
            Case "ヱ", "ゑ"
                working_string = "Jp_YE"
            Case "ヨ", "よ", "ョ", "ょ", "ﾖ"
                working_string = "Jp_YO"

            Case "ラ", "ら", "ﾗ"
                working_string = "Jp_RA"
            Case "リ", "り", "ﾘ"
                working_string = "Jp_RI"
            Case "ル", "る", "ﾙ"
                working_string = "Jp_RU"
            Case "レ", "れ", "ﾚ"
                working_string = "Jp_RE"
            Case "ロ", "ろ", "ﾛ"
                working_string = "Jp_RO"

            Case "ワ", "わ", "ﾜ"
                working_string = "Jp_WA"
            Case "ヲ", "を", "ｦ"
                working_string = "Jp_WO"
            Case "ン", "ん", "ﾝ"
                working_string = "Jp_N"

            Case "濁点"
                working_string = "Jp_DAKUTEN"
            Case "゜", "ﾟ"
                working_string = "Jp_HANDAKUTEN"

            ' Kanji, full-width and ASCII digits all map to the same name: 3, ３ and 三 each give
            ' Jp_3.
            Case "一", "１", "1"
                working_string = "Jp_1"
            Case "二", "２", "2"
                working_string = "Jp_2"
            Case "三", "３", "3"
                working_string = "Jp_3"
            Case "四", "４", "4"
                working_string = "Jp_4"
            Case "五", "５", "5"
                working_string = "Jp_5"
            Case "六", "６", "6"
                working_string = "Jp_6"
            Case "七", "７", "7"
                working_string = "Jp_7"
            Case "八", "８", "8"
                working_string = "Jp_8"
            Case "九", "９", "9"
                working_string = "Jp_9"
            Case "〇", "０", "0"
                working_string = "Jp_0"

            Case "ー", "ｰ"
                working_string = "Jp_CHOUON"
            Case "、", "､"
                working_string = "Jp_KUGIRITEN"
            Case "」"
                working_string = "Jp_DANRAKU"
            Case "（", "("
                working_string = "Jp_HAJIMEKAKKO"
            Case "）", ")"
                working_string = "Jp_OWARIKAKKO"
            Case "？", "?"
                working_string = "Jp_GIMONHU"

            ' Accepts the half-width token, its square-bracketed form, and the bracketed katakana
            ' and hiragana spellings.
            Case "ﾎﾚ", "[ﾎﾚ]", "「ホレ」", "「ほれ」"
                working_string = "Jp_HORE"
            Case "ﾗﾀ", "[ﾗﾀ]", "「ラタ」", "「らた」"
                working_string = "Jp_RATA"

            ' Unmatched input is returned as is, so a caller can't tell an unknown string from one
            ' that needs no change.
            Case Else
                working_string = str
        End Select
        Return working_string
    End Function
End Module

Partial Module Module_Ton2Dokushu
    ''' <summary>
    ''' Rebuilds the English per-character WAV sounds: the dot and dash first, then ten passes of
    ''' Make_ calls, with a progress display chosen by strForm. DoEvents runs at the start of each
    ''' pass, and progress shows J * 10 percent. A strForm other than the three handled values
    ''' builds the same sounds with no progress display.
    ''' </summary>
    Public Sub PlMakeWaveSoundFiles(ByVal intQuality As Integer, ByVal intVolume As Integer, _
                                    ByVal intDot As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long, ByVal strForm As String)
        Dim J As Integer            '文字記憶整理番号
        Dim T As Integer            '速度
        '... 点, 短点, 長点
        Call Wave_Dot(intQuality, intVolume, intDot, intFrequency, intDot, lngSampling)
        ' Dot and dash are built before any character, from the same quality, volume, dot length
        ' and frequency.
        Call Wave_Dash(intQuality, intVolume, intDot, intFrequency, intDot, lngSampling)
        ' The character builders take their speed from frmMain's speed box rather than from
        ' intDot, so that control must hold the intended speed before this is called.
        T = frmMain.NumericUpDownSpeed.Value
        If strForm = "frmMain" Then
        ElseIf strForm = "DialogMakeWave" Then
        ElseIf strForm = "OTHER" Then
            DialogProgress.Show()
        End If
        'J = j番目
        For J = 0 To 10
            ' Lets the form repaint and handle input between passes; an event handled here can run
            ' other code in the middle of the build.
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
                ' Pass 1 also builds the start code sound, ahead of A to F.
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
                ' The bar's Value goes from 0 to 10, so its Maximum must be at least 10 or the
                ' assignment throws.
                frmMain.ToolStripProgressBarMain.Value = J
                ' CStr(J) & "0%" produces 30% for J = 3 and 100% for J = 10.
                frmMain.ToolStripStatusLabelMain.Text = "再生用WAVEファイル作成中(" & CStr(J) & "0%)..."
            ElseIf strForm = "DialogMakeWave" Then
                DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Value = J
                DialogMakeWaveFileOption.ToolStripStatusLabelMakeWave.Text = "再生用WAVEファイル作成中(" & CStr(J) & "0%)..."
            ElseIf strForm = "OTHER" Then
                DialogProgress.ProgressBarTaskWave.Value = J
            End If
        Next J
        'プログレスバーの使用終了
        If strForm = "frmMain" Then
            ' Hidden again once all passes have run.
            frmMain.ToolStripProgressBarMain.Visible = False
            frmMain.ToolStripStatusLabelMain.Visible = False
        ElseIf strForm = "DialogMakeWave" Then
            DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Visible = False
            DialogMakeWaveFileOption.ToolStripStatusLabelMakeWave.Visible = False
        ElseIf strForm = "OTHER" Then
            ' For OTHER the progress dialog opened at the start is closed here.
            DialogProgress.Close()
        End If
    End Sub
    '###### ******************************************************************** ######
    Public Sub PlMakeWaveSoundFilesJpn(ByVal intQuality As Integer, ByVal intVolume As Integer, _
                                       ByVal intDot As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long, ByVal strForm As String)
        ' Japanese twin of PlMakeWaveSoundFiles: the same dot and dash step, speed source,
        ' progress handling and eleven passes, but calling the Make_Jp_ builders, with plain kana
        ' first and voiced and semi-voiced kana in passes 7 to 10.
        Dim J As Integer            '文字記憶整理番号
        Dim T As Integer            '速度
        '... 点, 短点, 長点
        Call Wave_Dot(intQuality, intVolume, intDot, intFrequency, intDot, lngSampling)
        Call Wave_Dash(intQuality, intVolume, intDot, intFrequency, intDot, lngSampling)
        T = frmMain.NumericUpDownSpeed.Value
        If strForm = "frmMain" Then
        ElseIf strForm = "DialogMakeWave" Then
        ElseIf strForm = "OTHER" Then
            DialogProgress.Show()
        End If
        'J = j番目
        For J = 0 To 10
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
                ' Pass 1 builds the start code along with the vowels and the K row.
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
                ' Pass 7 holds the marks plus the first voiced kana, GA and GI; the remaining
                ' voiced and semi-voiced ones follow in passes 8 to 10.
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
                frmMain.ToolStripProgressBarMain.Value = J
                frmMain.ToolStripStatusLabelMain.Text = "再生用WAVEファイル作成中(" & CStr(J) & "0%)..."
            ElseIf strForm = "DialogMakeWave" Then
                DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Value = J
                DialogMakeWaveFileOption.ToolStripStatusLabelMakeWave.Text = "再生用WAVEファイル作成中(" & CStr(J) & "0%)..."
            ElseIf strForm = "OTHER" Then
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
            DialogProgress.Close()
        End If
    End Sub
End Module

Partial Module Module_Ton2Dokushu


    ''' <summary>
    ''' Whole-file images of the English character sounds, filled by PlMakeSoundBuffer from the
    ''' Sound folder.
    ''' </summary>
    Public fileBufferA() As Byte
    Public fileBufferB() As Byte
    Public fileBufferC() As Byte
    Public fileBufferD() As Byte
    Public fileBufferE() As Byte
    Public fileBufferF() As Byte
    Public fileBufferG() As Byte
    Public fileBufferH() As Byte
    Public fileBufferI() As Byte
    Public fileBufferJ() As Byte
    Public fileBufferK() As Byte
    Public fileBufferL() As Byte
    Public fileBufferM() As Byte
    Public fileBufferN() As Byte
    Public fileBufferO() As Byte
    Public fileBufferP() As Byte
    Public fileBufferQ() As Byte
    Public fileBufferR() As Byte
    Public fileBufferS() As Byte
    Public fileBufferT() As Byte
    Public fileBufferU() As Byte
    Public fileBufferV() As Byte
    Public fileBufferW() As Byte
    Public fileBufferX() As Byte
    Public fileBufferY() As Byte
    Public fileBufferZ() As Byte
    Public fileBuffer1() As Byte
    Public fileBuffer2() As Byte
    Public fileBuffer3() As Byte
    Public fileBuffer4() As Byte
    Public fileBuffer5() As Byte
    Public fileBuffer6() As Byte
    Public fileBuffer7() As Byte
    Public fileBuffer8() As Byte
    Public fileBuffer9() As Byte
    Public fileBuffer0() As Byte
    Public fileBufferPeriod() As Byte
    Public fileBufferComma() As Byte
    Public fileBufferQuestion() As Byte
    Public fileBufferSlash() As Byte
    Public fileBufferLeft_Parenthesis() As Byte
    Public fileBufferRight_Parenthesis() As Byte
    Public fileBufferEqual() As Byte
    ''' <summary>
    ''' Filled from Pluss.wav, index 43 of PlMakeSoundBuffer.
    ''' </summary>
    Public fileBufferPlus() As Byte
    Public fileBufferMinus() As Byte
    Public fileBufferSuspension_Points() As Byte
    Public fileBufferQuotation_Mark() As Byte
    Public fileBufferCorrection() As Byte


    ''' <summary>
    ''' Loads 48 character WAV files from the Sound folder under the startup path into the
    ''' fileBuffer arrays, in index order 0 to 47. On Error Resume Next skips each failing
    ''' statement, so a missing or unreadable file leaves its buffer as it was, Nothing on a first
    ''' load, and the loop carries on.
    ''' </summary>
    Public Sub PlMakeSoundBuffer()

        ' 48 paths, indices 0 to 47, each set just before its file is opened.
        Dim fileName(47) As String
        Dim nowFilenum As Integer

        ' Holds the file number from FreeFile used by the legacy VB file functions.
        Dim fn As Long

        ' Covers MkDir failing because the folder already exists, as well as every file error
        ' below.
        On Error Resume Next
        'WAVで保存するディレクトリ
        MkDir(Application.StartupPath & "\Sound") 'Soundフォルダの作成

        ' Each pass builds the path, opens the file, sizes and fills the matching buffer and
        ' closes the file, so at most one file number is open at a time.
        For nowFilenum = 0 To 47
            Select Case nowFilenum '読み込むサウンドファイル
                Case 0
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\A.wav"
                Case 1
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\B.wav"
                Case 2
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\C.wav"
                Case 3
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\D.wav"
                Case 4
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\E.wav"
                Case 5
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\F.wav"
                Case 6
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\G.wav"
                Case 7
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\H.wav"
                Case 8
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\I.wav"
                Case 9
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\J.wav"
                Case 10
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\K.wav"
                Case 11
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\L.wav"
                Case 12
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\M.wav"
                Case 13
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\N.wav"
                Case 14
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\O.wav"
                Case 15
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\P.wav"
                Case 16
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\Q.wav"
                Case 17
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\R.wav"
                Case 18
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\S.wav"
                Case 19
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\T.wav"
                Case 20
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\U.wav"
                Case 21
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\V.wav"
                Case 22
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\W.wav"
                Case 23
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\X.wav"
                Case 24
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\Y.wav"
                Case 25
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\Z.wav"
                Case 26
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\1.wav"
                Case 27
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\2.wav"
                Case 28
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\3.wav"
                Case 29
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\4.wav"
                Case 30
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\5.wav"
                Case 31
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\6.wav"
                Case 32
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\7.wav"
                Case 33
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\8.wav"
                Case 34
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\9.wav"
                Case 35
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\0.wav"
                Case 36
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\Period.wav"
                Case 37
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\Comma.wav"
                Case 38
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\Question.wav"
                Case 39
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\Slash.wav"
                Case 40
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\Left_Parenthesis.wav"
                Case 41
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\Right_Parenthesis.wav"
                Case 42
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\Equal.wav"
                Case 43
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\Pluss.wav"
                Case 44
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\Minus.wav"
                Case 45
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\Suspension_Points.wav"
                Case 46
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\Quotation_Mark.wav"
                Case 47
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\Correction.wav"
            End Select


            '利用可能なファイル番号を取得します
            fn = FreeFile()
            'ファイルをバイナリ－モードで開き、ファイルの内容を変数に入れます
            FileOpen(fn, fileName(nowFilenum), OpenMode.Binary, OpenAccess.Read)

            ' The index chooses both the path above and the buffer here; the two Select blocks
            ' must stay in the same order.
            Select Case nowFilenum

                Case 0
                    ' LOF is the file length in bytes, so ReDim to LOF - 1 sizes the array to the
                    ' whole file: a 1000-byte file gives indices 0 to 999.
                    ReDim fileBufferA(LOF(fn) - 1)
                    ' FileGet with a byte array reads as many bytes as the array holds, from the
                    ' current position, here the start of the file.
                    FileGet(fn, fileBufferA)
                Case 1
                    ReDim fileBufferB(LOF(fn) - 1)
                    FileGet(fn, fileBufferB)
                Case 2
                    ReDim fileBufferC(LOF(fn) - 1)
                    FileGet(fn, fileBufferC)
                Case 3
                    ReDim fileBufferD(LOF(fn) - 1)
                    FileGet(fn, fileBufferD)
                Case 4
                    ReDim fileBufferE(LOF(fn) - 1)
                    FileGet(fn, fileBufferE)
                Case 5
                    ReDim fileBufferF(LOF(fn) - 1)
                    FileGet(fn, fileBufferF)
                Case 6
                    ReDim fileBufferG(LOF(fn) - 1)
                    FileGet(fn, fileBufferG)
                Case 7
                    ReDim fileBufferH(LOF(fn) - 1)
                    FileGet(fn, fileBufferH)
                Case 8
                    ReDim fileBufferI(LOF(fn) - 1)
                    FileGet(fn, fileBufferI)
                Case 9
                    ReDim fileBufferJ(LOF(fn) - 1)
                    FileGet(fn, fileBufferJ)
                Case 10
                    ReDim fileBufferK(LOF(fn) - 1)
                    FileGet(fn, fileBufferK)
                Case 11
                    ReDim fileBufferL(LOF(fn) - 1)
                    FileGet(fn, fileBufferL)
                Case 12
                    ReDim fileBufferM(LOF(fn) - 1)
                    FileGet(fn, fileBufferM)
                Case 13
                    ReDim fileBufferN(LOF(fn) - 1)
                    FileGet(fn, fileBufferN)
                Case 14
                    ReDim fileBufferO(LOF(fn) - 1)
                    FileGet(fn, fileBufferO)
                Case 15
                    ReDim fileBufferP(LOF(fn) - 1)
                    FileGet(fn, fileBufferP)
                Case 16
                    ReDim fileBufferQ(LOF(fn) - 1)
                    FileGet(fn, fileBufferQ)
                Case 17
                    ReDim fileBufferR(LOF(fn) - 1)
                    FileGet(fn, fileBufferR)
                Case 18
                    ReDim fileBufferS(LOF(fn) - 1)
                    FileGet(fn, fileBufferS)
                Case 19
                    ReDim fileBufferT(LOF(fn) - 1)
                    FileGet(fn, fileBufferT)
                Case 20
                    ReDim fileBufferU(LOF(fn) - 1)
                    FileGet(fn, fileBufferU)
                Case 21
                    ReDim fileBufferV(LOF(fn) - 1)
                    FileGet(fn, fileBufferV)
                Case 22
                    ReDim fileBufferW(LOF(fn) - 1)
                    FileGet(fn, fileBufferW)
                Case 23
                    ReDim fileBufferX(LOF(fn) - 1)
                    FileGet(fn, fileBufferX)
                Case 24
                    ReDim fileBufferY(LOF(fn) - 1)
                    FileGet(fn, fileBufferY)
                Case 25
                    ReDim fileBufferZ(LOF(fn) - 1)
                    FileGet(fn, fileBufferZ)
                Case 26
                    ReDim fileBuffer1(LOF(fn) - 1)
                    FileGet(fn, fileBuffer1)
                Case 27
                    ReDim fileBuffer2(LOF(fn) - 1)
                    FileGet(fn, fileBuffer2)
                Case 28
                    ReDim fileBuffer3(LOF(fn) - 1)
                    FileGet(fn, fileBuffer3)
                Case 29
                    ReDim fileBuffer4(LOF(fn) - 1)
                    FileGet(fn, fileBuffer4)
                Case 30
                    ReDim fileBuffer5(LOF(fn) - 1)
                    FileGet(fn, fileBuffer5)
                Case 31
                    ReDim fileBuffer6(LOF(fn) - 1)
                    FileGet(fn, fileBuffer6)
                Case 32
                    ReDim fileBuffer7(LOF(fn) - 1)
                    FileGet(fn, fileBuffer7)
                Case 33
                    ReDim fileBuffer8(LOF(fn) - 1)
                    FileGet(fn, fileBuffer8)
                Case 34
                    ReDim fileBuffer9(LOF(fn) - 1)
                    FileGet(fn, fileBuffer9)
                Case 35
                    ReDim fileBuffer0(LOF(fn) - 1)
                    FileGet(fn, fileBuffer0)
                Case 36
                    ReDim fileBufferPeriod(LOF(fn) - 1)
                    FileGet(fn, fileBufferPeriod)
                Case 37
                    ReDim fileBufferComma(LOF(fn) - 1)
                    FileGet(fn, fileBufferComma)
                Case 38
                    ReDim fileBufferQuestion(LOF(fn) - 1)
                    FileGet(fn, fileBufferQuestion)
                Case 39
                    ReDim fileBufferSlash(LOF(fn) - 1)
                    FileGet(fn, fileBufferSlash)
                Case 40
                    ReDim fileBufferLeft_Parenthesis(LOF(fn) - 1)
                    FileGet(fn, fileBufferLeft_Parenthesis)
                Case 41
                    ReDim fileBufferRight_Parenthesis(LOF(fn) - 1)
                    FileGet(fn, fileBufferRight_Parenthesis)
                Case 42
                    ReDim fileBufferEqual(LOF(fn) - 1)
                    FileGet(fn, fileBufferEqual)
                Case 43
                    ReDim fileBufferPlus(LOF(fn) - 1)
                    FileGet(fn, fileBufferPlus)
                Case 44
                    ReDim fileBufferMinus(LOF(fn) - 1)
                    FileGet(fn, fileBufferMinus)
                Case 45
                    ReDim fileBufferSuspension_Points(LOF(fn) - 1)
                    FileGet(fn, fileBufferSuspension_Points)
                Case 46
                    ReDim fileBufferQuotation_Mark(LOF(fn) - 1)
                    FileGet(fn, fileBufferQuotation_Mark)
                Case 47
                    ReDim fileBufferCorrection(LOF(fn) - 1)
                    FileGet(fn, fileBufferCorrection)

            End Select


            ' Closing inside the loop frees the number, so the next FreeFile can hand it out
            ' again.
            FileClose(fn)

        Next
    End Sub


End Module

Partial Module Module_Ton2Dokushu

    '----------（ファイルから読み込む方式）----------
    '----------（ファイルから読み込む方式）----------

    Private i As String

    ''' <summary>
    ''' Waits about ms milliseconds and keeps the window answering while it waits.
    ''' </summary>
    Public Sub Delay(ByVal ms As Double)
        ' The Stopwatch measures wall time from here, so the wait holds even when DoEvents spends
        ' time in event handlers; it can only run over, never short.
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do While sw.ElapsedMilliseconds < ms
            ' Handles pending window messages so the UI stays live; any event handler may run
            ' during the wait.
            System.Windows.Forms.Application.DoEvents()
            ' Yields the thread for about a millisecond so the loop doesn't spin the CPU.
            System.Threading.Thread.Sleep(1)
        Loop
    End Sub


    'PLAY（PLAY）
    Public Sub PlPlaySoundBuffer(ByVal str As String, ByVal intDot As Integer)
        ' Plays str character by character from the preloaded English buffers, matching either
        ' letter case; characters with no Case are skipped silently.
        Dim i As Integer
        Dim waveChar As String
        For i = 1 To Len(str)
            waveChar = Mid(str, i, 1)
            Select Case waveChar
                Case "A", "a"
                    ' Background mode returns without waiting for the sound, so the loop moves on
                    ' to the next character at once.
                    My.Computer.Audio.Play(fileBufferA, AudioPlayMode.Background)
                Case "B", "b"
                    My.Computer.Audio.Play(fileBufferB, AudioPlayMode.Background)
                Case "C", "c"
                    My.Computer.Audio.Play(fileBufferC, AudioPlayMode.Background)
                Case "D", "d"
                    My.Computer.Audio.Play(fileBufferD, AudioPlayMode.Background)
                Case "E", "e"
                    My.Computer.Audio.Play(fileBufferE, AudioPlayMode.Background)
                Case "F", "f"
                    My.Computer.Audio.Play(fileBufferF, AudioPlayMode.Background)
                Case "I", "i"
                    My.Computer.Audio.Play(fileBufferI, AudioPlayMode.Background)
                Case "M", "m"
                    My.Computer.Audio.Play(fileBufferM, AudioPlayMode.Background)
                Case "N", "n"
                    My.Computer.Audio.Play(fileBufferN, AudioPlayMode.Background)
                Case "O", "o"
                    My.Computer.Audio.Play(fileBufferO, AudioPlayMode.Background)
                Case "P", "p"
                    My.Computer.Audio.Play(fileBufferP, AudioPlayMode.Background)
                Case "Q", "q"
                    My.Computer.Audio.Play(fileBufferQ, AudioPlayMode.Background)
                Case "1", "1"
                    My.Computer.Audio.Play(fileBuffer1, AudioPlayMode.Background)
                Case "7", "7"
                    My.Computer.Audio.Play(fileBuffer7, AudioPlayMode.Background)

                ' A '+' waits one dot length and a space waits six; the letter cases themselves
                ' add no wait in this method.
                Case "+"
                    '無音
                    Delay(intDot)
                Case " "
                    '無音
                    Delay(intDot * 6)

            End Select
        Next
    End Sub


    ''' <summary>
    ''' Reads dot.wav from the startup folder itself, not the Sound folder, into fileBufferDot.
    ''' There is no error handling, so a missing file throws to the caller.
    ''' </summary>
    Public Sub PlMakeDotSoundBuffer()
        Dim wavFile As String
        Dim hFile As Long
        wavFile = Application.StartupPath & "\" & "dot.wav"
        hFile = FreeFile()
        FileOpen(hFile, wavFile, OpenMode.Binary, OpenAccess.Read)
        ' 0 To LOF - 1 makes the buffer exactly as long as the file.
        ReDim fileBufferDot(0 To LOF(hFile) - 1)
        FileGet(hFile, fileBufferDot)
        FileClose(hFile)
    End Sub

    ''' <summary>
    ''' Same as PlMakeDotSoundBuffer, but for dash.wav and fileBufferDash.
    ''' </summary>
    Public Sub PlMakeDashSoundBuffer()
        Dim wavFile As String
        Dim hFile As Long
        wavFile = Application.StartupPath & "\" & "dash.wav"
        hFile = FreeFile()
        FileOpen(hFile, wavFile, OpenMode.Binary, OpenAccess.Read)
        ReDim fileBufferDash(0 To LOF(hFile) - 1)
        FileGet(hFile, fileBufferDash)
        FileClose(hFile)
    End Sub

    'PlayToneDotDash
    Public Sub PlPlayToneDotDash(ByVal str As String, ByVal intDot As Integer)
        ' Plays a symbol string such as PlLetterToDotDash returns: '.' plays the dot sound, '/'
        ' the dash, '+' is the gap after a character and a space the gap between words; any other
        ' character is skipped.
        Dim i As Integer
        Dim waveChar As String
        Dim objResult As Object

        For i = 1 To Len(str)
            waveChar = Mid(str, i, 1)
            Select Case waveChar
                Case "."
                    ' PlaySound with SND_MEMORY alone is synchronous, so it returns when the sound
                    ' ends. The buffer's first byte is passed by reference as the start of the WAV
                    ' image, so the buffer must be loaded first.
                    objResult = PlaySound(fileBufferDot(0), 0, SND_MEMORY)
                    ' After each dot or dash comes a pause of 0.3 dot lengths; with intDot 240
                    ' that is 72 ms.
                    Delay(intDot * 0.3)
                Case "/"
                    objResult = PlaySound(fileBufferDash(0), 0, SND_MEMORY)
                    Delay(intDot * 0.3)
                ' Character gap of two dot lengths, 480 ms at intDot 240, added after the last
                ' element's own 0.3-dot pause.
                Case "+"
                    '無音
                    Delay(intDot * 2)
                ' Word gap of four dot lengths. For "./+ " at intDot 240 the sequence is dot, 72
                ' ms, dash, 72 ms, 480 ms, then 960 ms of silence.
                Case " "
                    '無音
                    Delay(intDot * 4)
            End Select
        Next
    End Sub


End Module

Partial Module Module_Ton2Dokushu
    ''' <summary>PlLetterToDotDash builds its result here.</summary>
    Public h As String

    ''' <summary>
    ''' Converts text to '.', '/', '+' and ' ' for PlPlayToneDotDash: each recognised character adds
    ''' its dot-dash pattern and a closing '+', a space adds ' ', and anything else adds nothing.
    ''' blWabun picks the Japanese patterns for brackets and '='. Half-width kana followed by ﾞ are
    ''' read as one voiced kana, and [ﾎﾚ] or [ﾗﾀ] as single tokens. The result also stays in the
    ''' module field h.
    ''' </summary>
    Function PlLetterToDotDash(ByVal str As String, ByVal blWabun As Boolean) As String
        Dim ii As Integer
        Dim c As String

        ' h is a module field holding the last result, so it is cleared at the start of every
        ' call.
        h = ""
        ' ii is advanced inside the loop when a multi-character token is consumed; the For end
        ' value Len(str) was fixed when the loop began.
        For ii = 1 To Len(str)
            c = Mid(str, ii, 1)
            ' Select Case takes only the first Case that matches. A character listed twice, such
            ' as "」" in two places, always gets the earlier code. A character
            ' in no Case adds nothing to h.
            Select Case c
                ' "AB" gives "./+" and then "/...+", so the result is "./+/...+". Kana that share
                ' a pattern with a Latin letter sit in the same Case, as イ does with A.
                Case "A", "a", "Ａ", "ａ", "い", "イ", "ｲ"
                    h = h & "./+"
                Case "B", "b", "Ｂ", "ｂ", "は", "ハ"
                    h = h & "/...+"
                Case "C", "c", "Ｃ", "ｃ", "に", "ニ", "ﾆ"
                    h = h & "/./.+"
                Case "D", "d", "Ｄ", "ｄ", "ほ", "ホ"
                    h = h & "/..+"
                Case "E", "e", "Ｅ", "ｅ", "へ", "ヘ"
                    h = h & ".+"
                Case "F", "f", "Ｆ", "ｆ", "ち", "チ"
                    h = h & "../.+"
                Case "G", "g", "Ｇ", "ｇ", "り", "リ", "ﾘ"
                    h = h & "//.+"
                Case "H", "h", "Ｈ", "ｈ", "ぬ", "ヌ", "ﾇ"
                    h = h & "....+"
                Case "I", "i", "Ｉ", "ｉ"
                    h = h & "..+"
                Case "J", "j", "Ｊ", "ｊ", "を", "ヲ", "ｦ"
                    h = h & ".///+"
                Case "K", "k", "Ｋ", "ｋ", "わ", "ワ", "ﾜ"
                    h = h & "/./+"
                Case "L", "l", "Ｌ", "ｌ", "か", "カ"
                    h = h & "./..+"
                Case "M", "m", "Ｍ", "ｍ", "よ", "ょ", "ヨ", "ﾖ", "ｮ"
                    h = h & "//+"
                Case "N", "n", "Ｎ", "ｎ", "た", "タ"
                    h = h & "/.+"
                Case "O", "o", "Ｏ", "ｏ", "れ", "レ", "ﾚ"
                    h = h & "///+"
                Case "P", "p", "Ｐ", "ｐ", "つ", "っ", "ツ", "ッ"
                    h = h & ".//.+"
                Case "Q", "q", "Ｑ", "ｑ", "ね", "ネ", "ﾈ"
                    h = h & "//./+"
                Case "R", "r", "Ｒ", "ｒ", "な", "ナ", "ﾅ"
                    h = h & "./.+"
                Case "S", "s", "Ｓ", "ｓ", "ら", "ラ", "ﾗ"
                    h = h & "...+"
                Case "T", "t", "Ｔ", "ｔ", "む", "ム", "ﾑ"
                    h = h & "/+"
                Case "U", "u", "Ｕ", "ｕ", "う", "ぅ", "ウ", "ｳ"
                    h = h & "../+"
                Case "V", "v", "Ｖ", "ｖ", "く", "ク"
                    h = h & ".../+"
                Case "W", "w", "Ｗ", "ｗ", "や", "ゃ", "ヤ", "ﾔ"
                    h = h & ".//+"
                Case "X", "x", "Ｘ", "ｘ", "ま", "マ", "ﾏ"
                    h = h & "/../+"
                Case "Y", "y", "Ｙ", "ｙ", "け", "ケ", "ｬ"
                    h = h & "/.//+"
                Case "Z", "z", "Ｚ", "ｚ", "ふ", "フ"
                    h = h & "//..+"
                Case "1", "１", "一"
                    h = h & ".////+"
                Case "2", "２", "二"
                    h = h & "..///+"
                Case "3", "３", "三"
                    h = h & "...//+"
                Case "4", "４", "四"
                    h = h & "..../+"
                Case "5", "５", "五"
                    h = h & ".....+"
                Case "6", "６", "六"
                    h = h & "/....+"
                Case "7", "７", "七"
                    h = h & "//...+"
                Case "8", "８", "八"
                    h = h & "///..+"
                Case "9", "９", "九"
                    h = h & "////.+"
                Case "0", "０", "〇"
                    h = h & "/////+"
                ' Both '.' and 、 produce the same pattern.
                Case ".", "、"
                    h = h & "./././+"
                Case ","
                    h = h & "//..//+"
                Case "?", "？"
                    h = h & "..//..+"
                Case "/", "／", "も", "モ", "ﾓ"
                    h = h & "/../.+"
                ' Brackets and '=' depend on blWabun: "(" gives "/.//./+" in Japanese mode and
                ' "/.//.+" otherwise.
                Case "(", "（"
                    If blWabun Then
                        h = h & "/.//./+"
                    Else
                        h = h & "/.//.+"
                    End If
                Case ")", "）"
                    If blWabun Then
                        h = h & "./../.+"
                    Else
                        h = h & "/.//./+"
                    End If
                Case "=", "＝"
                    If blWabun Then
                        h = h & "/..///+"
                    Else
                        h = h & "/.../+"
                    End If
                Case "め", "メ", "ﾒ"
                    h = h & "/.../+"
                Case "+", "＋", "ん", "ン", "ﾝ"
                    h = h & "././.+"
                Case "-", "－"
                    h = h & "/..../+"
                Case "'", "’"
                    h = h & ".////.+"
                Case """"
                    h = h & "./../.+"
                ' 訂 gives eight dots, the same token that PlListUpWrongAnswer counts as a
                ' correction.
                Case "訂"
                    h = h & "........+"
                Case "@"
                    h = h & ".//./.+"
                Case "あ", "ア", "ｱ"
                    h = h & "//.//+"
                Case "え", "エ", "ｴ"
                    h = h & "/.///+"
                Case "お", "オ", "ｵ"
                    h = h & "./...+"
                Case "き", "キ"
                    h = h & "/./..+"
                Case "こ", "コ"
                    h = h & "////+"
                Case "さ", "サ"
                    h = h & "/././+"
                Case "し", "シ"
                    h = h & "//./.+"
                Case "す", "ス"
                    h = h & "///./+"
                Case "せ", "セ"
                    h = h & ".///.+"
                Case "そ", "ソ"
                    h = h & "///.+"
                Case "て", "テ"
                    h = h & "././/+"
                Case "と", "ト"
                    h = h & "../..+"
                Case "の", "ノ", "ﾉ"
                    h = h & "..//+"
                Case "ひ", "ヒ"
                    h = h & "//../+"
                Case "み", "ミ", "ﾐ"
                    h = h & ".././+"
                Case "ゐ", "ヰ"
                    h = h & "./../+"
                Case "ゆ", "ユ", "ﾕ", "ｭ"
                    h = h & "/..//+"
                Case "ゑ", "ヱ"
                    h = h & ".//..+"
                Case "ろ", "ロ", "ﾛ"
                    h = h & "././+"
                Case "」", "｣"
                    h = h & "././..+"
                ' A voiced kana is its base kana's pattern plus the dakuten pattern "..+", so
                ' full-width が gives "./..+..+" in one step.
                Case "が", "ガ", "ｶ"
                    ' Half-width ｶ looks one character ahead. If that is ﾞ, the dakuten pattern is
                    ' added and ii skips it, so "ｶﾞ" gives the same "./..+..+" as が; a lone ｶ
                    ' gives only "./..+".
                    If c = "ｶ" Then
                        ' Mid past the end of str returns an empty string, so a half-width kana at
                        ' the very end is handled without error.
                        c = Mid(str, ii + 1, 1)
                        h = h & "./..+"
                        If c = "ﾞ" Then
                            h = h & "..+"
                            ii = ii + 1
                        End If
                    Else
                        h = h & "./..+..+"
                    End If
                Case "ぎ", "ギ", "ｷ"
                    If c = "ｷ" Then
                        c = Mid(str, ii + 1, 1)
                        h = h & "/./..+"
                        If c = "ﾞ" Then
                            h = h & "..+"
                            ii = ii + 1
                        End If
                    Else
                        h = h & "/./..+..+"
                    End If
                Case "ぐ", "グ", "ｸ"
                    If c = "ｸ" Then
                        c = Mid(str, ii + 1, 1)
                        h = h & ".../+"
                        If c = "ﾞ" Then
                            h = h & "..+"
                            ii = ii + 1
                        End If
                    Else
                        h = h & ".../+..+"
                    End If
                Case "げ", "ゲ", "ｹ"
                    If c = "ｹ" Then
                        c = Mid(str, ii + 1, 1)
                        h = h & "/.//+"
                        If c = "ﾞ" Then
                            h = h & "..+"
                            ii = ii + 1
                        End If
                    Else
                        h = h & "/.//+..+"
                    End If
                Case "ご", "ゴ", "ｺ"
                    If c = "ｺ" Then
                        c = Mid(str, ii + 1, 1)
                        h = h & "////+"
                        If c = "ﾞ" Then
                            h = h & "..+"
                            ii = ii + 1
                        End If
                    Else
                        h = h & "////+..+"
                    End If
                Case "ざ", "ザ", "ｻ"
                    If c = "ｻ" Then
                        c = Mid(str, ii + 1, 1)
                        h = h & "/././+"
                        If c = "ﾞ" Then
                            h = h & "..+"
                            ii = ii + 1
                        End If
                    Else
                        h = h & "/././+..+"
                    End If
                Case "じ", "ジ", "ｼ"
                    If c = "ｼ" Then
                        c = Mid(str, ii + 1, 1)
                        h = h & "//./.+"
                        If c = "ﾞ" Then
                            h = h & "..+"
                            ii = ii + 1
                        End If
                    Else
                        h = h & "//./.+..+"
                    End If
                Case "ず", "ズ", "ｽ"
                    If c = "ｽ" Then
                        c = Mid(str, ii + 1, 1)
                        h = h & "///./+"
                        If c = "ﾞ" Then
                            h = h & "..+"
                            ii = ii + 1
                        End If
                    Else
                        h = h & "///./+..+"
                    End If
                Case "ぜ", "ゼ", "ｾ"
                    If c = "ｾ" Then
                        c = Mid(str, ii + 1, 1)
                        h = h & ".///.+"
                        If c = "ﾞ" Then
                            h = h & "..+"
                            ii = ii + 1
                        End If
                    Else
                        h = h & ".///.+..+"
                    End If
                Case "ぞ", "ゾ", "ｿ"
                    If c = "ｿ" Then
                        c = Mid(str, ii + 1, 1)
                        h = h & "///.+"
                        If c = "ﾞ" Then
                            h = h & "..+"
                            ii = ii + 1
                        End If
                    Else
                        h = h & "///.+..+"
                    End If
                Case "だ", "ダ", "ﾀ"
                    If c = "ﾀ" Then
                        c = Mid(str, ii + 1, 1)
                        h = h & "/.+"
                        If c = "ﾞ" Then
                            h = h & "..+"
                            ii = ii + 1
                        End If
                    Else
                        h = h & "/.+..+"
                    End If
                Case "ぢ", "ヂ", "ﾁ"
                    If c = "ﾁ" Then
                        c = Mid(str, ii + 1, 1)
                        h = h & "../.+"
                        If c = "ﾞ" Then
                            h = h & "..+"
                            ii = ii + 1
                        End If
                    Else
                        h = h & "../.+..+"
                    End If
                ' Both full-size ﾂ and small ｯ take the half-width path.
                Case "づ", "ヅ", "ﾂ", "ｯ"
                    If c = "ﾂ" Or c = "ｯ" Then
                        c = Mid(str, ii + 1, 1)
                        h = h & ".//.+"
                        If c = "ﾞ" Then
                            h = h & "..+"
                            ii = ii + 1
                        End If
                    Else
                        h = h & ".//.+..+"
                    End If
                Case "で", "デ", "ﾃ"
                    If c = "ﾃ" Then
                        c = Mid(str, ii + 1, 1)
                        h = h & "././/+"
                        If c = "ﾞ" Then
                            h = h & "..+"
                            ii = ii + 1
                        End If
                    Else
                        h = h & "././/+..+"
                    End If
                Case "ど", "ド", "ﾄ"
                    If c = "ﾄ" Then
                        c = Mid(str, ii + 1, 1)
                        h = h & "../..+"
                        If c = "ﾞ" Then
                            h = h & "..+"
                            ii = ii + 1
                        End If
                    Else
                        h = h & "../..+..+"
                    End If
                Case "ば", "バ", "ﾊ"
                    If c = "ﾊ" Then
                        c = Mid(str, ii + 1, 1)
                        h = h & "/...+"
                        If c = "ﾞ" Then
                            h = h & "..+"
                            ii = ii + 1
                        End If
                    Else
                        h = h & "/...+..+"
                    End If
                Case "び", "ビ", "ﾋ"
                    If c = "ﾋ" Then
                        c = Mid(str, ii + 1, 1)
                        h = h & "//../+"
                        If c = "ﾞ" Then
                            h = h & "..+"
                            ii = ii + 1
                        End If
                    Else
                        h = h & "//../+..+"
                    End If
                Case "ぶ", "ブ", "ﾌ"
                    If c = "ﾌ" Then
                        c = Mid(str, ii + 1, 1)
                        h = h & "//..+"
                        If c = "ﾞ" Then
                            h = h & "..+"
                            ii = ii + 1
                        End If
                    Else
                        h = h & "//..+..+"
                    End If
                Case "べ", "ベ", "ﾍ"
                    If c = "ﾍ" Then
                        c = Mid(str, ii + 1, 1)
                        h = h & ".+"
                        If c = "ﾞ" Then
                            h = h & "..+"
                            ii = ii + 1
                        End If
                    Else
                        h = h & ".+..+"
                    End If
                Case "ぼ", "ボ", "ﾎ"
                    If c = "ﾎ" Then
                        c = Mid(str, ii + 1, 1)
                        h = h & "/..+"
                        If c = "ﾞ" Then
                            h = h & "..+"
                            ii = ii + 1
                        End If
                    Else
                        h = h & "/..+..+"
                    End If
                ' A semi-voiced kana is its base kana's pattern plus the handakuten pattern
                ' "..//.+", so ぱ gives "/...+..//.+".
                Case "ぱ", "パ"
                    If c = "ﾊ" Then
                        c = Mid(str, ii + 1, 1)
                        h = h & "/...+"
                        If c = "ﾞ" Then
                            h = h & "..//.+"
                            ii = ii + 1
                        End If
                    Else
                        h = h & "/...+..//.+"
                    End If
                Case "ぴ", "ピ"
                    If c = "ﾋ" Then
                        c = Mid(str, ii + 1, 1)
                        h = h & "//../+"
                        If c = "ﾞ" Then
                            h = h & "..//.+"
                            ii = ii + 1
                        End If
                    Else
                        h = h & "//../+..//.+"
                    End If
                Case "ぷ", "プ"
                    If c = "ﾌ" Then
                        c = Mid(str, ii + 1, 1)
                        h = h & "//..+"
                        If c = "ﾞ" Then
                            h = h & "..//.+"
                            ii = ii + 1
                        End If
                    Else
                        h = h & "//..+..//.+"
                    End If
                Case "ぺ", "ペ"
                    If c = "ﾍ" Then
                        c = Mid(str, ii + 1, 1)
                        h = h & ".+"
                        If c = "ﾞ" Then
                            h = h & "..//.+"
                            ii = ii + 1
                        End If
                    Else
                        h = h & ".+..//.+"
                    End If
                Case "ぽ", "ポ"
                    If c = "ﾎ" Then
                        c = Mid(str, ii + 1, 1)
                        h = h & "/..+"
                        If c = "ﾞ" Then
                            h = h & "..//.+"
                            ii = ii + 1
                        End If
                    Else
                        h = h & "/..+..//.+"
                    End If
                ' One space symbol for each input space, ASCII or full-width.
                Case " ", "　"
                    h = h & " "
                Case "」"
                    h = h & "././..+"
                ' '[' starts a four-character token: [ﾎﾚ] adds one pattern and ii skips the three
                ' characters after '[', so the whole token is consumed. Any other text after '['
                ' adds nothing, and processing goes on with the next character.
                Case "["
                    ' c now holds up to four characters starting at ii; near the end of str Mid
                    ' returns fewer.
                    c = Mid(str, ii, 4)
                    Select Case c
                        Case "「ほれ」", "「ホレ」", "[ﾎﾚ]"
                            h = h & "/..///+"
                            ii = ii + 3
                        Case "「らた」", "「ラタ」", "[ﾗﾀ]"
                            h = h & ".../.+"
                            ii = ii + 3
                    End Select
                Case "る", "ル", "ﾙ"
                    h = h & "/.//.+"
                Case "ー", "ｰ"
                    h = h & ".//./+"
            End Select
        Next
        ' The same string also remains in h after the function returns.
        PlLetterToDotDash = h
    End Function
End Module

Partial Module Module_Ton2Dokushu
	'--------------------------
	'Option
	'--------------------------
	'--------------------------
	'Counter_間違い点検用
	'--------------------------

	'-----------------------------


	'間違え点検
	Public Sub PlListUpWrongAnswer(ByVal str As String)

		' Adds one to the tally of the character given. English mode compares str with upper-case
		' letters, digits and symbols; Japanese mode with full-width katakana and the strings
		' PlCovFileNameToChar gives for marks. A string matching no Case changes nothing, so lower
		' case in English mode or hiragana in Japanese mode is not counted.
		If BlOptionSelectedEnglishCw = True Then


			Select Case str
				' str is compared whole, so it must be exactly one character or one token such as
				' 訂.
				Case "A"
					Counter_A = Counter_A + 1
				Case "B"
					Counter_B = Counter_B + 1
				Case "C"
					Counter_C = Counter_C + 1
				Case "D"
					Counter_D = Counter_D + 1
				Case "E"
					Counter_E = Counter_E + 1
				Case "F"
					Counter_F = Counter_F + 1
				Case "G"
					Counter_G = Counter_G + 1
				Case "H"
					Counter_H = Counter_H + 1
				Case "I"
					Counter_I = Counter_I + 1
				Case "J"
					Counter_J = Counter_J + 1
				Case "K"
					Counter_K = Counter_K + 1
				Case "L"
					Counter_L = Counter_L + 1
				Case "M"
					Counter_M = Counter_M + 1
				Case "N"
					Counter_N = Counter_N + 1
				Case "O"
					Counter_O = Counter_O + 1
				Case "P"
					Counter_P = Counter_P + 1
				Case "Q"
					Counter_Q = Counter_Q + 1
				Case "R"
					Counter_R = Counter_R + 1
				Case "S"
					Counter_S = Counter_S + 1
				Case "T"
					Counter_T = Counter_T + 1
				Case "U"
					Counter_U = Counter_U + 1
				Case "V"
					Counter_V = Counter_V + 1
				Case "W"
					Counter_W = Counter_W + 1
				Case "X"
					Counter_X = Counter_X + 1
				Case "Y"
					Counter_Y = Counter_Y + 1
				Case "Z"
					Counter_Z = Counter_Z + 1

				Case "1"
					Counter_1 = Counter_1 + 1
				Case "2"
					Counter_2 = Counter_2 + 1
				Case "3"
					Counter_3 = Counter_3 + 1
				Case "4"
					Counter_4 = Counter_4 + 1
				Case "5"
					Counter_5 = Counter_5 + 1
				Case "6"
					Counter_6 = Counter_6 + 1
				Case "7"
					Counter_7 = Counter_7 + 1
				Case "8"
					Counter_8 = Counter_8 + 1
				Case "9"
					Counter_9 = Counter_9 + 1
				Case "0"
					Counter_0 = Counter_0 + 1


				Case "."
					Counter_Period = Counter_Period + 1
				Case ","
					Counter_Comma = Counter_Comma + 1
				Case "?"
					Counter_Question = Counter_Question + 1

				Case "/"
					Counter_Slash = Counter_Slash + 1

				Case "("
					Counter_Left_Parenthesis = Counter_Left_Parenthesis + 1

				Case ")"
					Counter_Right_Parenthesis = Counter_Right_Parenthesis + 1
				Case "="
					Counter_Equal = Counter_Equal + 1
				Case "+"
					Counter_Pluss = Counter_Pluss + 1
				Case "-"
					Counter_Minus = Counter_Minus + 1
				' An apostrophe raises Counter_Suspension_Points.
				Case "'"
					Counter_Suspension_Points = Counter_Suspension_Points + 1
				Case """"
					Counter_Quotation_Mark = Counter_Quotation_Mark + 1
				Case "@"
					Counter_AT_Marker = Counter_AT_Marker + 1
				Case "訂"
					Counter_Correction = Counter_Correction + 1

			End Select


		ElseIf BlOptionSelectedEnglishCw = False Then

			' Japanese tallies; between this ElseIf and the If above, one branch runs for either
			' value of the flag.
			Select Case str


				'#### Katakana ################

				Case "ア"
					Counter_Jpn_A = Counter_Jpn_A + 1
				Case "イ"
					Counter_Jpn_I = Counter_Jpn_I + 1
				Case "ウ"
					Counter_Jpn_U = Counter_Jpn_U + 1
				Case "エ"
					Counter_Jpn_E = Counter_Jpn_E + 1
				Case "オ"
					Counter_Jpn_O = Counter_Jpn_O + 1

				Case "カ"
					Counter_Jpn_KA = Counter_Jpn_KA + 1
				Case "キ"
					Counter_Jpn_KI = Counter_Jpn_KI + 1
				Case "ク"
					Counter_Jpn_KU = Counter_Jpn_KU + 1
				Case "ケ"
					Counter_Jpn_KE = Counter_Jpn_KE + 1
				Case "コ"
					Counter_Jpn_KO = Counter_Jpn_KO + 1

				Case "ガ"
					Counter_Jpn_GA = Counter_Jpn_GA + 1
				Case "ギ"
					Counter_Jpn_GI = Counter_Jpn_GI + 1
				Case "グ"
					Counter_Jpn_GU = Counter_Jpn_GU + 1
				Case "ゲ"
					Counter_Jpn_GE = Counter_Jpn_GE + 1
				Case "ゴ"
					Counter_Jpn_GO = Counter_Jpn_GO + 1

				Case "サ"
					Counter_Jpn_SA = Counter_Jpn_SA + 1
				Case "シ"
					Counter_Jpn_SHI = Counter_Jpn_SHI + 1
				Case "ス"
					Counter_Jpn_SU = Counter_Jpn_SU + 1
				Case "セ"
					Counter_Jpn_SE = Counter_Jpn_SE + 1
				Case "ソ"
					Counter_Jpn_SO = Counter_Jpn_SO + 1

				Case "ザ"
					Counter_Jpn_ZA = Counter_Jpn_ZA + 1
				Case "ジ"
					Counter_Jpn_ZI = Counter_Jpn_ZI + 1
				Case "ズ"
					Counter_Jpn_ZU = Counter_Jpn_ZU + 1
				Case "ゼ"
					Counter_Jpn_ZE = Counter_Jpn_ZE + 1
				Case "ゾ"
					Counter_Jpn_ZO = Counter_Jpn_ZO + 1

				Case "タ"
					Counter_Jpn_TA = Counter_Jpn_TA + 1
				Case "チ"
					Counter_Jpn_CHI = Counter_Jpn_CHI + 1
				Case "ツ"
					Counter_Jpn_TSU = Counter_Jpn_TSU + 1
				Case "テ"
					Counter_Jpn_TE = Counter_Jpn_TE + 1
				Case "ト"
					Counter_Jpn_TO = Counter_Jpn_TO + 1

				Case "ダ"
					Counter_Jpn_DA = Counter_Jpn_DA + 1
				Case "ヂ"
					Counter_Jpn_DI = Counter_Jpn_DI + 1
				Case "ヅ"
					Counter_Jpn_DU = Counter_Jpn_DU + 1
				Case "デ"
					Counter_Jpn_DE = Counter_Jpn_DE + 1
				Case "ド"
					Counter_Jpn_DO = Counter_Jpn_DO + 1

				Case "ナ"
					Counter_Jpn_NA = Counter_Jpn_NA + 1
				Case "ニ"
					Counter_Jpn_NI = Counter_Jpn_NI + 1
				Case "ヌ"
					Counter_Jpn_NU = Counter_Jpn_NU + 1
				Case "ネ"
					Counter_Jpn_NE = Counter_Jpn_NE + 1
				Case "ノ"
					Counter_Jpn_NO = Counter_Jpn_NO + 1

				Case "ハ"
					Counter_Jpn_HA = Counter_Jpn_HA + 1
				Case "ヒ"
					Counter_Jpn_HI = Counter_Jpn_HI + 1
				Case "フ"
					Counter_Jpn_HU = Counter_Jpn_HU + 1
				Case "ヘ"
					Counter_Jpn_HE = Counter_Jpn_HE + 1
				Case "ホ"
					Counter_Jpn_HO = Counter_Jpn_HO + 1

				Case "バ"
					Counter_Jpn_BA = Counter_Jpn_BA + 1
				Case "ビ"
					Counter_Jpn_BI = Counter_Jpn_BI + 1
				Case "ブ"
					Counter_Jpn_BU = Counter_Jpn_BU + 1
				Case "ベ"
					Counter_Jpn_BE = Counter_Jpn_BE + 1
				Case "ボ"
					Counter_Jpn_BO = Counter_Jpn_BO + 1

				Case "パ"
					Counter_Jpn_PA = Counter_Jpn_PA + 1
				Case "ピ"
					Counter_Jpn_PI = Counter_Jpn_PI + 1
				Case "プ"
					Counter_Jpn_PU = Counter_Jpn_PU + 1
				Case "ペ"
					Counter_Jpn_PE = Counter_Jpn_PE + 1
				Case "ポ"
					Counter_Jpn_PO = Counter_Jpn_PO + 1

				Case "マ"
					Counter_Jpn_MA = Counter_Jpn_MA + 1
				Case "ミ"
					Counter_Jpn_MI = Counter_Jpn_MI + 1
				Case "ム"
					Counter_Jpn_MU = Counter_Jpn_MU + 1
				Case "メ"
					Counter_Jpn_ME = Counter_Jpn_ME + 1
				Case "モ"
					Counter_Jpn_MO = Counter_Jpn_MO + 1

				Case "ヤ"
					Counter_Jpn_YA = Counter_Jpn_YA + 1
				Case "ヰ"
					Counter_Jpn_YI = Counter_Jpn_YI + 1
				Case "ユ"
					Counter_Jpn_YU = Counter_Jpn_YU + 1
				Case "ヱ"
					Counter_Jpn_YE = Counter_Jpn_YE + 1
				Case "ヨ"
					Counter_Jpn_YO = Counter_Jpn_YO + 1

				Case "ラ"
					Counter_Jpn_RA = Counter_Jpn_RA + 1
				Case "リ"
					Counter_Jpn_RI = Counter_Jpn_RI + 1
				Case "ル"
					Counter_Jpn_RU = Counter_Jpn_RU + 1
				Case "レ"
					Counter_Jpn_RE = Counter_Jpn_RE + 1
				Case "ロ"
					Counter_Jpn_RO = Counter_Jpn_RO + 1

				Case "ワ"
					Counter_Jpn_WA = Counter_Jpn_WA + 1
				Case "ヲ"
					Counter_Jpn_WO = Counter_Jpn_WO + 1
				Case "ン"
					Counter_Jpn_N = Counter_Jpn_N + 1

				' Marks use the display strings from PlCovFileNameToChar: 濁点 as a word and ゜ as
				' the mark.
				Case "濁点"
					Counter_Jpn_DAKUTEN = Counter_Jpn_DAKUTEN + 1
				Case "゜"
					Counter_Jpn_HANDAKUTEN = Counter_Jpn_HANDAKUTEN + 1

				Case "一"
					Counter_Jpn_1 = Counter_Jpn_1 + 1
				Case "二"
					Counter_Jpn_2 = Counter_Jpn_2 + 1
				Case "三"
					Counter_Jpn_3 = Counter_Jpn_3 + 1
				Case "四"
					Counter_Jpn_4 = Counter_Jpn_4 + 1
				Case "五"
					Counter_Jpn_5 = Counter_Jpn_5 + 1
				Case "六"
					Counter_Jpn_6 = Counter_Jpn_6 + 1
				Case "七"
					Counter_Jpn_7 = Counter_Jpn_7 + 1
				Case "八"
					Counter_Jpn_8 = Counter_Jpn_8 + 1
				Case "九"
					Counter_Jpn_9 = Counter_Jpn_9 + 1
				Case "〇"
					Counter_Jpn_0 = Counter_Jpn_0 + 1

				Case "ー"
					Counter_Jpn_CHOUON = Counter_Jpn_CHOUON + 1
				Case "、"
					Counter_Jpn_KUGIRITEN = Counter_Jpn_KUGIRITEN + 1
				Case "」"
					Counter_Jpn_DANRAKU = Counter_Jpn_DANRAKU + 1
				Case "（"
					Counter_Jpn_HAJIMEKAKKO = Counter_Jpn_HAJIMEKAKKO + 1
				Case "）"
					Counter_Jpn_OWARIKAKKO = Counter_Jpn_OWARIKAKKO + 1
				Case "？"
					Counter_Jpn_GIMONHU = Counter_Jpn_GIMONHU + 1
				' Hore and rata are counted only in their half-width two-character forms.
				Case "ﾎﾚ"
					Counter_Jpn_HORE = Counter_Jpn_HORE + 1

				Case "ﾗﾀ"
					Counter_Jpn_RATA = Counter_Jpn_RATA + 1

			End Select

		End If


	End Sub

End Module

Partial Module Module_Ton2Dokushu

    '----------------------------------------------------------------------------------------------
    '----------------------------------------------------------------------------------------------

    Public Function PlMakeWaveMogishiken(ByVal strPath As String, ByVal intSpeed As Integer, ByVal intToneFreq As Integer, ByVal intMode As Integer, ByVal intReceiveTime As Integer, ByVal strWordsRange As String) As String
        '連続モード用トーン音ファイルを作る。（mogishiken）

        Dim IntWait As Integer
        ' Builds one mock-exam text the same way as PlMakeMogishiken, renders it to the WAV at
        ' strPath through PlMakeWaveFileTotalSound and writes the text beside it as a .txt file in
        ' 70-character lines, Shift-JIS. BlOptionSelectedEnglishCw picks the language. intMode
        ' picks the end condition: 0 random characters in fives, 1 random-length groups, 2 random
        ' words, 3 the selected text file. A stop request ends it before any file is written.
        Dim i2 As Integer
        Dim StrTemp As String

        ' StrWork collects the text with a line break after every 70 characters.
        Dim StrWork As String

        Dim IntRandomCount2 As Integer 'ランダムな数
        Dim IntRandomCount As Integer 'ランダムな数
        Dim n As Integer

        Dim IntNumberTemp As Integer

        Dim IntTextAddCount As Integer
        Dim i3 As Integer
        ' Counts characters since the last inserted break; it is reset to 0 each time a break goes
        ' in.
        Dim IntCharCount As Integer '改行までの文字数
        Dim StrTempAdd As String

        ' Character budget: speed 25 and receive time 3 give 75. Spaces and pauses are charged
        ' against it as the text grows.
        IntWait = intSpeed * intReceiveTime
        '===========================================================================================
        '英語の場合
        '===========================================================================================

        If BlOptionSelectedEnglishCw = True Then
            '連続モード用トーン音ファイルを作成する場合

            If (intMode = 0) Xor (intMode = 1) Xor (intMode = 2) Xor ((intMode = 3) And (BlAutoStartEndAdd = True)) Then
                ' The Xor chain is True for modes 0, 1 and 2, where exactly one of the first three
                ' tests holds and the last is False, and for mode 3 only when BlAutoStartEndAdd is
                ' True; any other mode leaves StrTempAdd empty.
                StrTempAdd = "HR HR = "
            End If

            Select Case intMode

                ' Mode 0: n counts PlRandomCW calls, and the If runs when n is a multiple of 5,
                ' when n equals IntWait, or on stop.
                Case 0 'if 終了条件が（時間終了）なら
                    Do
                        ' PlRandomCW on frmMain supplies the next piece of text for the range;
                        ' what it returns is decided there.
                        StrTemp = StrTemp + frmMain.PlRandomCW(strWordsRange, intSpeed, intToneFreq)
                        n = n + 1
                        If n = IntWait Or n Mod 5 = 0 Or Module_Ton2Dokushu.FlagStopButton_On = True Then
                            If Module_Ton2Dokushu.FlagStopButton_On = True Then
                                Exit Function
                            End If
                            ' After each group of five a space goes in and the budget drops by
                            ' one; every third group it drops by one more.
                            If n Mod 5 = 0 Then
                                StrTemp = StrTemp + " "
                                IntWait -= 1
                                i2 += 1
                                If i2 = 3 Then
                                    IntWait -= 1
                                    i2 = 0
                                End If
                            End If
                            ' With a budget of 75 the loop ends after 60 calls: twelve spaces and
                            ' four extra steps have cut IntWait to 59 by then, and 60 >= 59.
                            If n >= IntWait Then
                                Exit Do
                            End If
                        End If
                    Loop
                    ' A space closes a last group shorter than five; Trim then strips the trailing
                    ' space either way.
                    If n Mod 5 <> 0 Then
                        StrTemp = StrTemp + " "
                    End If
                    StrTemp = Trim(StrTemp)
                    ' The English end code " +" follows the text.
                    StrTempAdd = StrTempAdd + StrTemp + " +"
                    ' The WAV is rendered from the full text, start and end codes included, timed
                    ' by the module's IntDot rather than by intSpeed, with the last argument False
                    ' for English patterns.
                    Call PlMakeWaveFileTotalSound(strPath, StrTempAdd, IntDot, intToneFreq, Module_Ton2Dokushu.LngSampling, False)

                    IntNumberTemp = Len(strPath)
                    ' strPath must end in a three-letter extension: Left drops those three letters
                    ' and keeps the dot, so "exam.wav" becomes "exam." and the text goes to
                    ' "exam.txt".
                    strPath = Left(strPath, IntNumberTemp - 3)
                    IntNumberTemp = Len(StrTempAdd)

                    For IntTextAddCount = 1 To IntNumberTemp
                        StrWork = StrWork + Mid(StrTempAdd, IntTextAddCount, 1)
                        IntCharCount = IntCharCount + 1
                        ' A line break is inserted after every 70th character, counted over the
                        ' whole string including codes and spaces.
                        If IntCharCount Mod 70 = 0 Then
                            StrWork = StrWork + Environment.NewLine
                            IntCharCount = 0
                        End If
                    Next IntTextAddCount
                    ' An abort request skips the text file; the WAV has already been made by then.
                    If Module_Ton2Dokushu.BlAbortMakeWaveFiles = True Then Exit Function
                    ' Written in Shift-JIS, replacing any existing file of that name.
                    System.IO.File.WriteAllText(strPath & "txt", StrWork, System.Text.Encoding.GetEncoding("Shift-jis"))

                ' Mode 1: random-length groups of characters until the budget is spent.
                Case 1 'elseif 終了条件が（文字数）なら

                    Do
                        ' Randomize with no argument seeds from the timer; the first Rnd then
                        ' picks a seed of 1 to 1000 for a second Randomize. This happens before
                        ' every group.
                        Randomize() 'ランダムシードをいったんリセットする
                        IntRandomCount2 = CInt(Int(1000 * Rnd() + 1))
                        Randomize(IntRandomCount2)  'ランダムシードをもう一度セットする
                        ' Group length from the English bounds: with 3 and 7, Rnd 0.99 gives Int(5
                        ' * 0.99 + 3) = 7 and Rnd 0 gives 3.
                        IntRandomCount = CInt(Int((IntOptionUpper - IntOptionLower + 1) * Rnd() + IntOptionLower))
                        ' Adds characters until the group is full, the budget is reached or stop
                        ' is pressed; here n counts characters across all groups.
                        Do
                            StrTemp = StrTemp + frmMain.PlRandomCW(strWordsRange, intSpeed, intToneFreq)
                            i2 = i2 + 1
                            n = n + 1
                        Loop Until i2 = IntRandomCount Or n >= IntWait Or Module_Ton2Dokushu.FlagStopButton_On = True
                        If Module_Ton2Dokushu.FlagStopButton_On = True Then
                            Exit Function
                        End If
                        ' A full group gets a space, which costs one from the budget through n,
                        ' and every third group costs one more.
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

                ' Mode 2: words drawn from StrExamWord until their total length reaches the
                ' budget.
                Case 2 'elseif 終了条件が（ワード数）なら

                    Do
                        Randomize() 'ランダムシードをいったんリセットする
                        IntRandomCount2 = CInt(Int(1000 * Rnd() + 1))
                        Randomize(IntRandomCount2)  'ランダムシードをもう一度セットする
                        ' Int(IntMaxInputLines * Rnd()) is 0 to IntMaxInputLines - 1, so any
                        ' loaded word can come up, repeats included.
                        IntRandomCount = CInt(Int(Module_Ton2Dokushu.IntMaxInputLines * Rnd() + 0))
                        StrTemp = StrTemp & Module_Ton2Dokushu.StrExamWord(IntRandomCount)
                        i3 = i3 + 1
                        If i3 = 3 Then
                            ' Every third word lowers the budget by one, in place of counting the
                            ' spaces.
                            IntWait = IntWait - 1
                            i3 = 0
                        End If
                        StrTemp = StrTemp & " "
                        ' Only the word's length counts toward n; the space after it does not.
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

                ' Mode 3: the selected text file. It runs only when the text select mode is 1 or
                ' 2; otherwise nothing is built and no file is written.
                Case 3 'elseif 終了条件が（テキストファイル終了）なら

                    If (IntOptionEnglishTextSelectMode = 1 Or IntOptionEnglishTextSelectMode = 2) Then
                        '自動ピックアップ（連続）もしくはフォルダー内ランダムピックアップならループ

                        Dim IntTextMaxAdd, IntTextAdd As Integer
                        ' UBound throws if StrExamSelectedTextFile was never filled.
                        IntTextMaxAdd = UBound(StrExamSelectedTextFile, 1)
                        For IntTextAdd = 0 To IntTextMaxAdd
                            StrTemp = StrTemp & StrExamSelectedTextFile(IntTextAdd)
                        Next
                        If Module_Ton2Dokushu.FlagStopButton_On = True Then
                            Exit Function
                        End If
                        ' StrTempAdd is replaced by the text alone, so any start code set above is
                        ' dropped and no end code is added in this mode.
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

                        ' The same abort check as the other modes, written the other way round.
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
                ' Japanese start code: the same Xor chain, gated in mode 3 by
                ' BlAutoStartEndAddWabun.
                StrTempAdd = "HR HR [ﾎﾚ] "
            End If

            ' The Japanese branch mirrors the English one step for step, with the Japanese bounds
            ' and word list, the end code " [ﾗﾀ]", and True as the last argument of
            ' PlMakeWaveFileTotalSound.
            Select Case intMode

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
                    StrTempAdd = StrTempAdd + StrTemp + " [ﾗﾀ]"

                    Call PlMakeWaveFileTotalSound(strPath, StrTempAdd, IntDot, intToneFreq, Module_Ton2Dokushu.LngSampling, True)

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
                        ' Group length here uses the Japanese bounds IntJpOptionLower and
                        ' IntJpOptionUpper.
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

                    Call PlMakeWaveFileTotalSound(strPath, StrTempAdd, IntDot, intToneFreq, Module_Ton2Dokushu.LngSampling, True)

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
                        ' Word indices range over the Japanese list, 0 to IntMaxInputLinesWabun -
                        ' 1.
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

                    Call PlMakeWaveFileTotalSound(strPath, StrTempAdd, IntDot, intToneFreq, Module_Ton2Dokushu.LngSampling, True)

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

                    ' Japanese mode 3 runs only for Japanese text select modes 1 and 2.
                    If (IntOptionJapaneseTextSelectMode = 1 Or IntOptionJapaneseTextSelectMode = 2) Then
                        '自動ピックアップ（連続）もしくはフォルダー内ランダムピックアップならループ
                        Dim IntTextMaxAdd, IntTextAdd As Integer

                        IntTextMaxAdd = UBound(StrExamSelectedJapaneseTextFile, 1)
                        For IntTextAdd = 0 To IntTextMaxAdd
                            StrTemp = StrTemp & StrExamSelectedJapaneseTextFile(IntTextAdd)
                        Next
                        If Module_Ton2Dokushu.FlagStopButton_On = True Then
                            Exit Function
                        End If

                        StrTempAdd = StrTemp
                        Call PlMakeWaveFileTotalSound(strPath, StrTempAdd, IntDot, intToneFreq, Module_Ton2Dokushu.LngSampling, True)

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
    ''' Builds one mock-exam text and returns it without making files, using the same four end
    ''' conditions, budget and start and end codes as PlMakeWaveMogishiken; the auto-add flags here
    ''' are BlOptionAutoAddStartEndCode and BlOptionJpAutoAddStartEndCode. A stop request returns
    ''' Nothing. Mode 3 returns the selected text's lines joined and also writes that string into
    ''' element 0 of the text array.
    ''' </summary>
    Public Function PlMakeMogishiken(ByVal intSpeed As Integer, ByVal intToneFreq As Integer, ByVal intMode As Integer, ByVal intReceiveTime As Integer, ByVal strWordsRange As String) As String

        Dim IntWait As Integer
        Dim i2 As Integer
        Dim i3 As Integer
        Dim StrTempAdd, StrTemp As String
        Dim IntRandomCount As Integer 'ランダムな数
        Dim IntRandomCount2 As Integer 'ランダムな数
        Dim n As Integer

        Dim IntTextMaxAdd, IntTextAdd As Integer
        Dim StrTextAdd As String

        ' The same budget as in PlMakeWaveMogishiken, so 25 * 3 = 75.
        IntWait = intSpeed * intReceiveTime
        '===========================================================================================
        '英語の場合
        '===========================================================================================
        If Module_Ton2Dokushu.BlOptionSelectedEnglishCw = True Then

            ' The start code follows the same Xor reasoning as in PlMakeWaveMogishiken, gated in
            ' mode 3 by BlOptionAutoAddStartEndCode.
            If (intMode = 0) Xor (intMode = 1) Xor (intMode = 2) Xor ((intMode = 3) And (BlOptionAutoAddStartEndCode = True)) Then
                StrTempAdd = "HR HR = "
            End If

            Select Case intMode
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
                    StrTempAdd = StrTempAdd + StrTemp + " +"
                    ' The result starts with the start code and ends with " +", so a typical value
                    ' is "HR HR = " followed by the groups and " +".
                    PlMakeMogishiken = StrTempAdd

                Case 1 'elseif 終了条件が（文字数）なら
                    Do
                        Randomize() 'ランダムシードをいったんリセットする
                        ' The second seed here ranges from 1 to 10000, wider than the 1 to 1000
                        ' used in PlMakeWaveMogishiken.
                        IntRandomCount2 = CInt(Int(10000 * Rnd() + 1))
                        Randomize(IntRandomCount2)  'ランダムシードをもう一度セットする
                        IntRandomCount = CInt(Int((IntOptionUpper - IntOptionLower + 1) * Rnd() + IntOptionLower))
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
                    StrTempAdd = StrTempAdd + StrTemp + " +"
                    PlMakeMogishiken = StrTempAdd

                Case 2 'elseif 終了条件が（ワード数）なら
                    Do
                        Randomize() 'ランダムシードをいったんリセットする
                        IntRandomCount2 = CInt(Int(10000 * Rnd() + 1))
                        Randomize(IntRandomCount2)  'ランダムシードをもう一度セットする
                        ' StrExamWord needs at least IntMaxInputLines filled words, as each index
                        ' from 0 upward can be drawn.
                        IntRandomCount = CInt(Int(Module_Ton2Dokushu.IntMaxInputLines * Rnd() + 0))
                        StrTemp = StrTemp & Module_Ton2Dokushu.StrExamWord(IntRandomCount)
                        i3 = i3 + 1
                        If i3 = 3 Then
                            IntWait = IntWait - 1
                            i3 = 0
                        End If
                        StrTemp = StrTemp & " "
                        n = n + Len(Module_Ton2Dokushu.StrExamWord(IntRandomCount))
                    Loop Until n >= IntWait Or Module_Ton2Dokushu.FlagStopButton_On = True
                    If Module_Ton2Dokushu.FlagStopButton_On = True Then
                        Exit Function
                    End If
                    StrTemp = Trim(StrTemp)
                    StrTempAdd = StrTempAdd + StrTemp + " +"
                    PlMakeMogishiken = StrTempAdd

                Case 3 'elseif 終了条件が（テキストファイル終了）なら

                    ' Lines are joined with no separator, so words at the end of one line and the
                    ' start of the next run together unless the lines carry their own spacing.
                    IntTextMaxAdd = UBound(Module_Ton2Dokushu.StrExamSelectedTextFile, 1)
                    For IntTextAdd = 0 To IntTextMaxAdd
                        StrTextAdd = StrTextAdd & Module_Ton2Dokushu.StrExamSelectedTextFile(IntTextAdd)
                    Next IntTextAdd

                    ' Inside Case 3 only the flag matters. Only the end code is added, because the
                    ' start code built into StrTempAdd is not used in this mode.
                    If ((intMode = 0) Xor (intMode = 1) Xor (intMode = 2) Xor ((intMode = 3) And (BlOptionAutoAddStartEndCode = True))) Then
                        StrTextAdd = StrTextAdd & " +"
                    End If
                    ' Element 0 now holds the whole text while the other elements keep their
                    ' lines, so joining the array again would repeat them after it.
                    Module_Ton2Dokushu.StrExamSelectedTextFile(0) = StrTextAdd
                    PlMakeMogishiken = Module_Ton2Dokushu.StrExamSelectedTextFile(0)

            End Select

        End If
        '===========================================================================================
        '和文の場合
        '===========================================================================================

        If Module_Ton2Dokushu.BlOptionSelectedEnglishCw = False Then

            ' Japanese start code, gated in mode 3 by BlOptionJpAutoAddStartEndCode.
            If (intMode = 0) Xor (intMode = 1) Xor (intMode = 2) Xor ((intMode = 3) And (BlOptionJpAutoAddStartEndCode = True)) Then
                StrTempAdd = "HR HR [ﾎﾚ] "
            End If

            Select Case intMode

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
                    ' Japanese text ends with " [ﾗﾀ]", which PlLetterToDotDash turns into a single
                    ' pattern.
                    StrTempAdd = StrTempAdd + StrTemp + " [ﾗﾀ]"
                    PlMakeMogishiken = StrTempAdd

                Case 1 'elseif 終了条件が（文字数）なら

                    Do
                        Randomize() 'ランダムシードをいったんリセットする
                        IntRandomCount2 = CInt(Int(10000 * Rnd() + 1))
                        Randomize(IntRandomCount2)  'ランダムシードをもう一度セットする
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
                    PlMakeMogishiken = StrTempAdd

                Case 2 'elseif 終了条件が（ワード数）なら

                    Do
                        Randomize() 'ランダムシードをいったんリセットする
                        IntRandomCount2 = CInt(Int(10000 * Rnd() + 1))
                        Randomize(IntRandomCount2)  'ランダムシードをもう一度セットする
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
                    PlMakeMogishiken = StrTempAdd

                Case 3 'elseif 終了条件が（テキストファイル終了）なら

                    ' Japanese mode 3 joins StrExamSelectedJapaneseTextFile the same way and keeps
                    ' the joined text in its element 0.
                    IntTextMaxAdd = UBound(Module_Ton2Dokushu.StrExamSelectedJapaneseTextFile, 1)
                    For IntTextAdd = 0 To IntTextMaxAdd
                        StrTextAdd = StrTextAdd & Module_Ton2Dokushu.StrExamSelectedJapaneseTextFile(IntTextAdd)
                    Next IntTextAdd

                    If ((intMode = 0) Xor (intMode = 1) Xor (intMode = 2) Xor ((intMode = 3) And (BlOptionJpAutoAddStartEndCode = True))) Then
                        StrTextAdd = StrTextAdd & " [ﾗﾀ]"
                    End If
                    Module_Ton2Dokushu.StrExamSelectedJapaneseTextFile(0) = StrTextAdd
                    PlMakeMogishiken = Module_Ton2Dokushu.StrExamSelectedJapaneseTextFile(0)

            End Select

        End If
    End Function

End Module
