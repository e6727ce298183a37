Imports System.Timers
Imports Microsoft.DirectX.DirectSound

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

		' The flag picks one table: English mode counts only the English keys below, and Japanese
		' mode counts only the kana keys. A character from the other mode's set, an unknown
		' string, an empty string or Nothing matches no Case and changes no counter.
		If BlOptionSelectedEnglishCw = True Then


			' Each Case compares the whole string, so the caller must pass exactly one token. A
			' string like "AB" or a padded " A" matches nothing and is dropped silently.
			Select Case str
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
				' This counter is keyed by the single apostrophe character, so the caller must
				' send that exact character for it to move.
				Case "'"
					Counter_Suspension_Points = Counter_Suspension_Points + 1
				Case """"
					Counter_Quotation_Mark = Counter_Quotation_Mark + 1
				Case "@"
					Counter_AT_Marker = Counter_AT_Marker + 1
				' The correction key is the single kanji 訂, not a Latin string. It is tallied in
				' English mode only.
				Case "訂"
					Counter_Correction = Counter_Correction + 1

			End Select


		ElseIf BlOptionSelectedEnglishCw = False Then

			' This branch also runs for every call in Japanese mode. The ElseIf test is the only
			' other value a Boolean can take.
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
				' ヰ and ヱ fill the YI and YE slots, so the row keeps five entries like the other
				' rows.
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

				' Dakuten is keyed by the two-character word 濁点, while handakuten is keyed by the
				' lone mark ゜. Both forms must match what the caller sends.
				Case "濁点"
					Counter_Jpn_DAKUTEN = Counter_Jpn_DAKUTEN + 1
				Case "゜"
					Counter_Jpn_HANDAKUTEN = Counter_Jpn_HANDAKUTEN + 1

				' Japanese numerals are keyed by kanji, with 〇 for zero. ASCII digits reaching
				' this branch are ignored, and the English digit counters never move in this mode.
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

				' ー (long vowel mark) looks like the kanji 一 used for one and like the ASCII "-".
				' Each is a separate key, so editing these literals needs care.
				Case "ー"
					Counter_Jpn_CHOUON = Counter_Jpn_CHOUON + 1
				Case "、"
					Counter_Jpn_KUGIRITEN = Counter_Jpn_KUGIRITEN + 1
				Case "」"
					Counter_Jpn_DANRAKU = Counter_Jpn_DANRAKU + 1
				' Full-width parentheses and question mark are used here. The ASCII ones only
				' count in English mode.
				Case "（"
					Counter_Jpn_HAJIMEKAKKO = Counter_Jpn_HAJIMEKAKKO + 1
				Case "）"
					Counter_Jpn_OWARIKAKKO = Counter_Jpn_OWARIKAKKO + 1
				Case "？"
					Counter_Jpn_GIMONHU = Counter_Jpn_GIMONHU + 1
				' ﾎﾚ and ﾗﾀ are two-character half-width katakana tokens. Full-width ホレ or ラタ will
				' not match.
				Case "ﾎﾚ"
					Counter_Jpn_HORE = Counter_Jpn_HORE + 1

				Case "ﾗﾀ"
					Counter_Jpn_RATA = Counter_Jpn_RATA + 1

			End Select

		End If


	End Sub

End Module
