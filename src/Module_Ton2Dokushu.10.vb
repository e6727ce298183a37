Option Strict Off
Option Explicit On

Partial Module Module_Ton2Dokushu
    ''' <summary>
    ''' Converts str one character at a time. blWabun only changes the codes for brackets and the
    ''' equals sign. Latin letters match in either case and width, and kana match hiragana, katakana
    ''' and half-width forms where they are listed.
    ''' </summary>
    Function PlLetterToDotDash(ByVal str As String, ByVal blWabun As Boolean) As String
        Dim ii As Integer
        Dim c As String

        ' h is not local, so it is cleared here on each call and still holds the result
        ' afterwards. The output uses "." for a dot, "/" for a dash, "+" after each letter and a
        ' bare " " for a word gap. For example, "Ab 1" gives "./+/...+ .////+". An empty or
        ' Nothing str skips the loop and returns "".
        h = ""
        ' Len and Mid are 1-based, so ii runs from 1 to Len(str).
        For ii = 1 To Len(str)
            c = Mid(str, ii, 1)
            ' Select Case takes only the first Case that matches. A character listed twice, such
            ' as "や" under W and Y or "」" in two places, always gets the earlier code. A character
            ' in no Case adds nothing to h.
            Select Case c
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
                Case "Y", "y", "Ｙ", "ｙ", "や", "ヤ", "ﾔ", "ｬ"
                    h = h & "/.//+"
                Case "Z", "z", "Ｚ", "ｚ", "ふ", "フ"
                    h = h & "//..+"
                ' Kanji numerals share the codes of the digits.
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
                ' "、" shares the code of the Latin full stop.
                Case ".", "、"
                    h = h & "./././+"
                Case ","
                    h = h & "//..//+"
                Case "?", "？"
                    h = h & "..//..+"
                Case "/", "／", "も", "モ", "ﾓ"
                    h = h & "/../.+"
                Case "(", "（"
                    ' Wabun mode swaps in the Japanese forms, which reuse Latin patterns. Wabun
                    ' "(" gives "/.//./+", the same as Latin ")", and wabun ")" gives the same
                    ' code as a Latin double quote. The output therefore cannot be read back
                    ' without knowing the mode.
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
                ' Wabun "=" is "/..///+", the same code the "[ﾎﾚ]" token emits below. Non-wabun
                ' "=" is "/.../+", the same as "め".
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
                Case "が", "ガ", "ｶ"
                    ' Half-width kana carry voicing as a separate "ﾞ" after the base. So the base
                    ' code is written first, then the next character is peeked. If it is the mark,
                    ' "..+" is appended and ii moves past it. Full-width voiced forms are one
                    ' character and get "..+" directly in the Else branch. Either way, "ｶﾞ" and
                    ' "が" both give "./..+..+".
                    If c = "ｶ" Then
                        ' At the last character Mid returns "", so the peek never reads past the
                        ' end of the string.
                        c = Mid(str, ii + 1, 1)
                        h = h & "./..+"
                        If c = "ﾞ" Then
                            h = h & "..+"
                            ' VB honours a change to the For counter inside the loop, so the mark
                            ' is not visited again. A stray "ﾞ" on its own matches no Case and is
                            ' dropped.
                            ii = ii + 1
                        End If
                    Else
                        ' The voicing mark is sent as its own letter "..+" after the base code.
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
                Case "づ", "ヅ", "ﾂ", "ｯ"
                    ' Half-width small "ｯ" shares the code of "ﾂ" and takes the same voicing peek.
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
                Case "ぱ", "パ"
                    If c = "ﾊ" Then
                        c = Mid(str, ii + 1, 1)
                        h = h & "/...+"
                        If c = "ﾞ" Then
                            h = h & "..//.+"
                            ii = ii + 1
                        End If
                    Else
                        ' The semi-voicing mark is sent as its own letter "..//.+" after the base,
                        ' so "ぱ" gives "/...+..//.+".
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
                ' ASCII and ideographic spaces both give one " " with no "+", which marks a word
                ' gap.
                Case " ", "　"
                    h = h & " "
                Case "」"
                    h = h & "././..+"
                Case "["
                    ' Reads the bracket and the next three characters as one token, for example
                    ' "[ﾎﾚ]". On a match, ii skips the three so the whole token emits a single
                    ' code. If no label matches, the "[" emits nothing and scanning resumes at the
                    ' next character.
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
        PlLetterToDotDash = h
    End Function
End Module
