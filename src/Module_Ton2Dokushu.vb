Option Strict Off
Option Explicit On

Partial Module Module_Ton2Dokushu
	
	'Bootファイル入出力
	Public BlSwitch As Boolean
	
	'設定リスト
	Public Const SETTING_ALL As Integer = 0
	''' <summary>
	''' The English and Japanese setting lists reuse the same values 0 to 3, so a bare number does
	''' not tell which language it belongs to.
	''' </summary>
	Public Const SETTING_KIHON As Integer = 1
	Public Const SETTING_GIJIEIBUN As Integer = 2
	Public Const SETTING_MOGISHIKEN As Integer = 3
	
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
	Public StrOptionRange As String
	Public BlOptionIKey As Boolean
	Public IntOptionLimit As Integer
	Public BlOptionList As Boolean
	Public IntOptionExamMode As Integer
	Public IntOptionTxMode As Integer
	Public IntOptionTone As Integer
	Public IntOptionSpeed As Integer
	Public IntOptionExamTime As Integer
	Public IntOptionQuality As Integer
	Public IntOptionVolume As Integer
	Public IntOptionLower As Integer
	Public IntOptionUpper As Integer
	Public IntOptionRepeat As Integer
	Public IntOptionSpace As Integer
	Public BlOptionMiniSizeWindow As Boolean
	Public IntOptionEnglishTextSelectMode As Integer
	Public BlOptionEnglishTextAutoAddStartStopCode As Boolean
	''' <summary>
	''' The flags from BlOptionEng_A to BlOptionEng_Correction run in the same order as
	''' OPTION_ENGLISH_A (22) to OPTION_ENGLISH_CORRECTION (70), one flag per slot.
	''' </summary>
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
	''' These are declared without bounds, so they stay Nothing until filled; check for Nothing
	''' before reading Length or looping over them.
	''' </summary>
	Public StrOptionGijiEibunLoadName() As String
	Public StrOptionGijiEibunLoadPath() As String
	Public BlOptionGijiEibunLoadChecked() As Boolean
	Public StrSelectedGijiEibunFile As String
	
	
	'模擬試験用英文フォルダーのオプション保存
	Public Const StrSaveMogishikenEnglishTextModeOptionsPath As String = "\ton2kh_e3.ini"
	Public BlOptionAutoAddStartEndCode As Boolean
	
	''' <summary>
	''' These stay Nothing until they are filled, like the other unbounded arrays in this module.
	''' </summary>
	Public StrOptionMogishikenEnglishTextModeLoadName() As String
	Public StrOptionMogishikenEnglishTextModeLoadPath() As String
	Public BlOptionMogishikenEnglishTextModeLoadChecked() As Boolean
	Public StrSelectedMogishikenTextModeFile As String
	''' <summary>
	''' This stays Nothing until it is filled, so a Length check on it throws before then.
	''' </summary>
	Public StrExamSelectedTextFile() As String
	
	'模擬試験用英文からの設定項目
	Public Const StrSaveMogishikenEnglishMekeWavePath As String = "\wave\"
	Public BlMakeMogishikenWaveFile As Boolean
	Public BlMakeMogishikenMultiWaveFile As Boolean
	Public StrSaveWavePathName As String
	Public BlAbortMakeWaveFiles As Boolean
	''' <summary>
	''' Module fields exist once for the whole program and start at 0 or False only at startup. The
	''' counters here and the abort flag keep their last values into the next wave-making run unless
	''' they are reset.
	''' </summary>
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
	''' <summary>
	''' Voiced kana are placed after each unvoiced row here, so this list does not follow
	''' OPTION_JPN_ slot order. From GA onward, a flag's position no longer gives its slot.
	''' </summary>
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
	''' Slot 0 is named only in the English list. Range is slot 1 and Pmode slot 2, the reverse of
	''' the order in which the option fields are declared.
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
	''' Slots 22 to 70 are 49 character slots, the same as ENGLISH_MAX_LETTERS. OPTIONS_ENG_MAX is
	''' the last index (70), so a zero-based array holding every English option needs 71 elements.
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
	''' <summary>
	''' This must stay equal to OPTIONS_ENG_MAX; a slot added after this one needs that constant
	''' raised as well.
	''' </summary>
	Public Const OPTION_ENGLISH_CORRECTION As Integer = 70
	
	'オプションリスト
	Public Const OPTION_JPN_RANGE As Integer = 1
	''' <summary>
	''' The Japanese list has no name for slot 0. Slots 1 to 21 carry the same numbers and suffixes
	''' as OPTION_ENG_RANGE to OPTION_ENG_AUTOADD.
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
	''' The two lists part from here on. The English list puts characters at 22, while the Japanese
	''' list uses 22 and 23 for two practice switches and starts characters at 24.
	''' </summary>
	Public Const OPTION_JPN_PDAKUTENHANDAKUTEN As Integer = 22
	Public Const OPTION_JPN_PYIYE As Integer = 23
	''' <summary>
	''' Slots 24 to 91 are 68 character slots, the same as JAPANESE_MAX_LETTERS. Only unvoiced kana,
	''' DAKUTEN and HANDAKUTEN have slots; voiced-kana flags such as BlOptionJp_GA have no
	''' OPTION_JPN_ index.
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
	''' <summary>
	''' This must stay equal to OPTIONS_JPN_MAX (91), and a zero-based array holding every Japanese
	''' option needs 92 elements.
	''' </summary>
	Public Const OPTION_JPN_RATA As Integer = 91
	
	
	'サウンドを遅延なく再生するための宣言文
	Public Const WAVE_SAMPLING As Integer = 8000
	''' <summary>
	''' Zero sets no bit, so a call is synchronous simply because SND_ASYNC is left out. PlaySound
	''' then returns only after the sound has finished.
	''' </summary>
	Public Const SND_SYNC As Integer = &H0
	Public Const SND_ASYNC As Integer = &H1
	Public Const SND_NODEFAULT As Integer = &H2
	''' <summary>
	''' With SND_MEMORY the first PlaySound argument is read as the address of a whole WAV image in
	''' memory. That is why the Declare takes it as ByRef Byte: passing the first element of one of
	''' the byte arrays below hands over the start of that image.
	''' </summary>
	Public Const SND_MEMORY As Integer = &H4
	Public Const SND_LOOP As Integer = &H8
	Public Const SND_NOSTOP As Integer = &H10
	
	'Windows Me以降のWin32環境
	Public Const SND_NOWAIT As Integer = &H2000
	'Windows NT 4.0以降のWin32環境
	Public Const SND_ALIAS As Integer = &H10000
	''' <summary>
	''' &amp;H110000 is SND_ALIAS (&amp;H10000) plus &amp;H100000, so this value already holds the
	''' SND_ALIAS bit. Combine flags with Or, not +, because adding SND_ALIAS to it would carry into
	''' another bit and give &amp;H120000.
	''' </summary>
	Public Const SND_ALIAS_ID As Integer = &H110000
	Public Const SND_FILENAME As Integer = &H20000
	''' <summary>
	''' &amp;H40004 is &amp;H40000 plus the SND_MEMORY bit &amp;H4, so a test like (flags And
	''' SND_MEMORY) &lt;&gt; 0 is also true when SND_RESOURCE is set.
	''' </summary>
	Public Const SND_RESOURCE As Integer = &H40004
	
	Public Const SND_PURGE As Integer = &H40
	Public Const SND_APPLICATION As Integer = &H80
	
	'API宣言
	Declare Function PlaySound Lib "winmm.dll" Alias "PlaySoundA" (ByRef lpszName As Byte, ByVal hModule As Integer, ByVal dwFlags As Integer) As Integer
	
	
	''' <summary>
	''' These arrays are declared without bounds, so each stays Nothing until it is loaded or
	''' ReDim'd, and reading Length or element 0 before then throws. When one is played with
	''' SND_ASYNC, PlaySound returns while the sound is still being read from the array, so the
	''' array must not be replaced or resized until playback has ended.
	''' </summary>
	Public fileBufferDot() As Byte
	Public fileBufferDash() As Byte
	
	
	
	'HoreHore 和文練習
	Public fileBufferHore_A() As Byte
	''' <summary>
	''' There are 68 fileBufferHore_ arrays, one per Japanese character slot, and like the English
	''' buffers they start as Nothing.
	''' </summary>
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
	''' <summary>
	''' A Date field starts at Date.MinValue and is never Nothing, so that value is the only sign it
	''' has not been set. The same holds for DateLoginTime.
	''' </summary>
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
	''' 68 equals the span from OPTION_JPN_A (24) to OPTION_JPN_RATA (91) and the number of
	''' fileBufferHore_ arrays. ENGLISH_MAX_LETTERS (49) likewise equals the span from
	''' OPTION_ENGLISH_A (22) to OPTION_ENGLISH_CORRECTION (70).
	''' </summary>
	Public Const JAPANESE_MAX_LETTERS As Integer = 68
	
	Public IntDot As Integer
	Public Const CW_SPACE As Integer = 3 'メイン画面のアイテムモード用CW_SPACE
	Public StrCorrectAnswer As String
	''' <summary>
	''' This count and the per-character Counter_ fields start at 0 once per program run; nothing in
	''' this module clears them between sessions.
	''' </summary>
	Public IntCountCorrectAnswer As Integer
	
	'英文　アイテム別正解数
	Public Counter_A As Integer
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
	
	Public FlagStopButton_On As Boolean
	
	Public IntTimeMogishiken As Integer
	
	Public IntCountStartEnd As Integer
	
	''' <summary>
	''' This field is typed String despite its prefix. Under Option Strict Off, a Boolean assigned
	''' here is stored as the text "True" or "False" and is converted back when read as a Boolean.
	''' </summary>
	Public BlMakeMogiText As String
	
	Public IntLowerBound As Integer
	Public IntUpperBound As Integer
	Public IntSelectEntryWordsFile As Integer
	''' <summary>
	''' This array stays Nothing until it is filled, as does StrExamWordWabun.
	''' </summary>
	Public StrExamWord() As String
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
	Public BlAutoStartEndAdd As Boolean
	
	Public IntMogisikenTextEditNumber As Integer
	
	Public FlagDialogOkButton_CommandOn As Boolean
	Public IntSelectedTextMogisiken As Integer
	
	'和文 Japanese
	Public IntMojiHanniWabun As Integer
	Public IntLowerBoundWabun As Integer
	Public IntUpperBoundWabun As Integer
	Public IntSelectEntryWordsFileWabun As Integer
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
