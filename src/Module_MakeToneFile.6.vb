Partial Module Module_MakeToneFile

    ''' <summary>
    ''' Same value as the winmm PlaySound flag SND_NOSTOP. Every Make_Jp_ procedure passes it to
    ''' writeWavHeader.
    ''' </summary>
    Public Const SND_NOSTOP = 16

#Region "Dot,Dashの設定"

#End Region

#Region "文字作成"

    ''' <summary>
    ''' Jp_ZE wav作成
    ''' </summary>
    ''' <param name="Speed">ＣＷ速度</param>
    ''' <param name="intFrequency">周波数</param>
    ''' <param name="lngSampling">サンプリング</param>
    ''' <remarks></remarks>
    Public Sub Make_Jp_ZE(ByVal Speed As Integer, _
                          ByVal intFrequency As Integer, ByVal lngSampling As Long)

        Dim strWav As String

        ' Each kana writes to its own file name in the Sound folder, so building one kana never
        ' replaces another kana's file.
        strWav = Application.StartupPath & "\Sound\Jp_ZE.wav"

        '■コピー
        Dim DotData() As Short
        Dim DotDataCount As Integer
        DotDataCount = UBound(Wav_Dot)
        ' DotData starts unassigned, so ReDim Preserve only allocates DotDataCount + 1 elements.
        ' For a UBound of 2399 that is 2400 elements, indices 0 to 2399.
        ReDim Preserve DotData(DotDataCount)
        ' Copying into a local buffer means the appends below work on DotData and not on the
        ' shared Wav_Dot, which the next procedure copies again.
        For i = 1 To DotDataCount
            DotData(i) = Wav_Dot(i)
        Next

        '■(Dash+Dash+Dash+Dot)追加
        Call Add5Data(DotData, Wav_Dash, Wav_Dash, Wav_Dash, Wav_Dot)

        '■最後に無音追加（１単語単位）
        Call AddSilence(DotData, lngSampling, 0, IntDot * 3)

        '■１文字単位の無音追加
        Call Add3Data(DotData, Wav_Dot, Wav_Dot)

        ' By this point the character is followed by a gap of IntDot * 3 (3600 for an IntDot of
        ' 1200) and then two dots, the Wabun voiced mark. The gap makes the mark sound as a
        ' separate character after the kana.
        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, strWav)
        ' writeData uses the same path and runs after writeWavHeader, so the samples follow the
        ' header. lngSampling is the rate given to both AddSilence and the header, so the gap
        ' length and the declared rate agree.
        Call writeData(DotData, strWav)

    End Sub

    ''' <summary>
    ''' Jp_ZO 作成
    ''' </summary>
    ''' <param name="Speed">ＣＷ速度</param>
    ''' <param name="intFrequency">周波数</param>
    ''' <param name="lngSampling">サンプリング</param>
    ''' <remarks></remarks>
    Public Sub Make_Jp_ZO(ByVal Speed As Integer, _
                       ByVal intFrequency As Integer, ByVal lngSampling As Long)

        Dim strWav As String

        strWav = Application.StartupPath & "\Sound\Jp_ZO.wav"

        '■コピー
        Dim DotData() As Short
        Dim DotDataCount As Integer
        DotDataCount = UBound(Wav_Dash)
        ReDim Preserve DotData(DotDataCount)
        For i = 1 To DotDataCount
            DotData(i) = Wav_Dash(i)
        Next

        '■(Dash+Dash+Dot) 追加
        Call Add4Data(DotData, Wav_Dash, Wav_Dash, Wav_Dot)

        '■最後に無音追加（１単語単位）
        Call AddSilence(DotData, lngSampling, 0, IntDot * 3)

        '■１文字単位の無音追加
        Call Add3Data(DotData, Wav_Dot, Wav_Dot)

        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, strWav)
        Call writeData(DotData, strWav)

    End Sub

    ''' <summary>
    ''' Jp_DA 作成
    ''' </summary>
    ''' <param name="Speed">ＣＷ速度</param>
    ''' <param name="intFrequency">周波数</param>
    ''' <param name="lngSampling">サンプリング</param>
    ''' <remarks></remarks>
    Public Sub Make_Jp_DA(ByVal Speed As Integer, _
                       ByVal intFrequency As Integer, ByVal lngSampling As Long)

        Dim strWav As String

        strWav = Application.StartupPath & "\Sound\Jp_DA.wav"

        '■コピー
        Dim DotData() As Short
        Dim DotDataCount As Integer
        DotDataCount = UBound(Wav_Dash)
        ReDim Preserve DotData(DotDataCount)
        For i = 1 To DotDataCount
            DotData(i) = Wav_Dash(i)
        Next

        '■(Dash + Dot) 追加
        Call Add2Data(DotData, Wav_Dot)

        '■最後に無音追加（１単語単位）
        Call AddSilence(DotData, lngSampling, 0, IntDot * 3)

        '■１文字単位の無音追加
        Call Add3Data(DotData, Wav_Dot, Wav_Dot)

        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, strWav)
        Call writeData(DotData, strWav)

    End Sub

    ''' <summary>
    ''' Jp_DI作成
    ''' </summary>
    ''' <param name="Speed">ＣＷ速度</param>
    ''' <param name="intFrequency">周波数</param>
    ''' <param name="lngSampling">サンプリング</param>
    ''' <remarks></remarks>
    Public Sub Make_Jp_DI(ByVal Speed As Integer, _
                       ByVal intFrequency As Integer, ByVal lngSampling As Long)

        Dim strWav As String

        strWav = Application.StartupPath & "\Sound\Jp_DI.wav"

        '■コピー
        Dim DotData() As Short
        Dim DotDataCount As Integer
        DotDataCount = UBound(Wav_Dot)
        ReDim Preserve DotData(DotDataCount)
        For i = 1 To DotDataCount
            DotData(i) = Wav_Dot(i)
        Next

        '■(Dot + Dash + Dot) 追加
        Call Add4Data(DotData, Wav_Dot, Wav_Dash, Wav_Dot)

        '■最後に無音追加（１単語単位）
        Call AddSilence(DotData, lngSampling, 0, IntDot * 3)

        '■１文字単位の無音追加
        Call Add3Data(DotData, Wav_Dot, Wav_Dot)

        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, strWav)
        Call writeData(DotData, strWav)

    End Sub

    ''' <summary>
    ''' Jp_DU 作成
    ''' </summary>
    ''' <param name="Speed">ＣＷ速度</param>
    ''' <param name="intFrequency">周波数</param>
    ''' <param name="lngSampling">サンプリング</param>
    ''' <remarks></remarks>
    Public Sub Make_Jp_DU(ByVal Speed As Integer, _
                           ByVal intFrequency As Integer, ByVal lngSampling As Long)

        Dim strWav As String

        strWav = Application.StartupPath & "\Sound\Jp_DU.wav"

        '■コピー
        Dim DotData() As Short
        Dim DotDataCount As Integer
        DotDataCount = UBound(Wav_Dot)
        ReDim Preserve DotData(DotDataCount)
        For i = 1 To DotDataCount
            DotData(i) = Wav_Dot(i)
        Next

        '■(Dash + Dash + Dot)　追加
        Call Add4Data(DotData, Wav_Dash, Wav_Dash, Wav_Dot)

        '■最後に無音追加（１単語単位）
        Call AddSilence(DotData, lngSampling, 0, IntDot * 3)

        '■１文字単位の無音追加
        Call Add3Data(DotData, Wav_Dot, Wav_Dot)

        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, strWav)
        Call writeData(DotData, strWav)

    End Sub

    ''' <summary>
    ''' Jp_DE 作成
    ''' </summary>
    ''' <param name="Speed">ＣＷ速度</param>
    ''' <param name="intFrequency">周波数</param>
    ''' <param name="lngSampling">サンプリング</param>
    ''' <remarks></remarks>
    Public Sub Make_Jp_DE(ByVal Speed As Integer, _
                   ByVal intFrequency As Integer, ByVal lngSampling As Long)

        Dim strWav As String

        strWav = Application.StartupPath & "\Sound\Jp_DE.wav"

        '■コピー
        Dim DotData() As Short
        Dim DotDataCount As Integer
        DotDataCount = UBound(Wav_Dot)
        ReDim Preserve DotData(DotDataCount)
        For i = 1 To DotDataCount
            DotData(i) = Wav_Dot(i)
        Next

        '■(Dash+Dot+Dash+Dash) 追加
        Call Add5Data(DotData, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dash)

        '■最後に無音追加（１単語単位）
        Call AddSilence(DotData, lngSampling, 0, IntDot * 3)

        '■１文字単位の無音追加
        Call Add3Data(DotData, Wav_Dot, Wav_Dot)

        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, strWav)
        Call writeData(DotData, strWav)

    End Sub

    ''' <summary>
    ''' Jp_DO 作成
    ''' </summary>
    ''' <param name="Speed">ＣＷ速度</param>
    ''' <param name="intFrequency">周波数</param>
    ''' <param name="lngSampling">サンプリング</param>
    ''' <remarks></remarks>
    Public Sub Make_Jp_DO(ByVal Speed As Integer, _
                    ByVal intFrequency As Integer, ByVal lngSampling As Long)

        Dim strWav As String

        strWav = Application.StartupPath & "\Sound\Jp_DO.wav"

        '■コピー
        Dim DotData() As Short
        Dim DotDataCount As Integer
        DotDataCount = UBound(Wav_Dot)
        ReDim Preserve DotData(DotDataCount)
        For i = 1 To DotDataCount
            DotData(i) = Wav_Dot(i)
        Next

        '■(Dot+Dash+Dot+Dot）追加
        Call Add5Data(DotData, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dot)

        '■最後に無音追加（１単語単位）
        Call AddSilence(DotData, lngSampling, 0, IntDot * 3)

        '■１文字単位の無音追加
        Call Add3Data(DotData, Wav_Dot, Wav_Dot)

        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, strWav)
        Call writeData(DotData, strWav)

    End Sub

    ''' <summary>
    ''' Jp_BA 作成
    ''' </summary>
    ''' <param name="Speed">ＣＷ速度</param>
    ''' <param name="intFrequency">周波数</param>
    ''' <param name="lngSampling">サンプリング</param>
    ''' <remarks></remarks>
    Public Sub Make_Jp_BA(ByVal Speed As Integer, _
                    ByVal intFrequency As Integer, ByVal lngSampling As Long)

        Dim strWav As String

        strWav = Application.StartupPath & "\Sound\Jp_BA.wav"

        '■コピー
        Dim DotData() As Short
        Dim DotDataCount As Integer
        DotDataCount = UBound(Wav_Dash)
        ReDim Preserve DotData(DotDataCount)
        For i = 1 To DotDataCount
            DotData(i) = Wav_Dash(i)
        Next

        '■(Dash+Dot+Dot+Dot) 追加
        Call Add4Data(DotData, Wav_Dot, Wav_Dot, Wav_Dot)

        '■最後に無音追加（１単語単位）
        Call AddSilence(DotData, lngSampling, 0, IntDot * 3)

        '■１文字単位の無音追加
        Call Add3Data(DotData, Wav_Dot, Wav_Dot)

        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, strWav)
        Call writeData(DotData, strWav)

    End Sub

    ''' <summary>
    ''' Jp_BI 作成
    ''' </summary>
    ''' <param name="Speed">ＣＷ速度</param>
    ''' <param name="intFrequency">周波数</param>
    ''' <param name="lngSampling">サンプリング</param>
    ''' <remarks></remarks>
    Public Sub Make_Jp_BI(ByVal Speed As Integer, _
                    ByVal intFrequency As Integer, ByVal lngSampling As Long)

        Dim strWav As String

        strWav = Application.StartupPath & "\Sound\Jp_BI.wav"

        '■コピー
        Dim DotData() As Short
        Dim DotDataCount As Integer
        DotDataCount = UBound(Wav_Dash)
        ReDim Preserve DotData(DotDataCount)
        For i = 1 To DotDataCount
            DotData(i) = Wav_Dash(i)
        Next

        '■(Dash + Dot + Dot + Dash)追加
        Call Add5Data(DotData, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dash)

        '■最後に無音追加（１単語単位）
        Call AddSilence(DotData, lngSampling, 0, IntDot * 3)

        '■１文字単位の無音追加
        Call Add3Data(DotData, Wav_Dot, Wav_Dot)

        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, strWav)
        Call writeData(DotData, strWav)

    End Sub

    ''' <summary>
    ''' Jp_BU 作成
    ''' </summary>
    ''' <param name="Speed">ＣＷ速度</param>
    ''' <param name="intFrequency">周波数</param>
    ''' <param name="lngSampling">サンプリング</param>
    ''' <remarks></remarks>
    Public Sub Make_Jp_BU(ByVal Speed As Integer, _
                    ByVal intFrequency As Integer, ByVal lngSampling As Long)

        Dim strWav As String

        strWav = Application.StartupPath & "\Sound\Jp_BU.wav"

        '■コピー
        Dim DotData() As Short
        Dim DotDataCount As Integer
        DotDataCount = UBound(Wav_Dash)
        ReDim Preserve DotData(DotDataCount)
        For i = 1 To DotDataCount
            DotData(i) = Wav_Dash(i)
        Next

        '■(Dash+Dash+Dot+Dot) 追加
        Call Add4Data(DotData, Wav_Dash, Wav_Dot, Wav_Dot)

        '■最後に無音追加（１単語単位）
        Call AddSilence(DotData, lngSampling, 0, IntDot * 3)

        '■１文字単位の無音追加
        Call Add3Data(DotData, Wav_Dot, Wav_Dot)

        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, strWav)
        Call writeData(DotData, strWav)

    End Sub

    ''' <summary>
    ''' Jp_BE 作成
    ''' </summary>
    ''' <param name="Speed">ＣＷ速度</param>
    ''' <param name="intFrequency">周波数</param>
    ''' <param name="lngSampling">サンプリング</param>
    ''' <remarks></remarks>
    Public Sub Make_Jp_BE(ByVal Speed As Integer, _
                    ByVal intFrequency As Integer, ByVal lngSampling As Long)

        Dim strWav As String

        strWav = Application.StartupPath & "\Sound\Jp_BE.wav"

        '■コピー
        Dim DotData() As Short
        Dim DotDataCount As Integer
        ' This kana is a single dot in Wabun, so nothing is appended before the gap.
        DotDataCount = UBound(Wav_Dot)
        ReDim Preserve DotData(DotDataCount)
        For i = 1 To DotDataCount
            DotData(i) = Wav_Dot(i)
        Next

        '■最後に無音追加（１単語単位）
        Call AddSilence(DotData, lngSampling, 0, IntDot * 3)

        '■１文字単位の無音追加
        Call Add3Data(DotData, Wav_Dot, Wav_Dot)

        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, strWav)
        Call writeData(DotData, strWav)

    End Sub

    ''' <summary>
    ''' Jp_BO 作成
    ''' </summary>
    ''' <param name="Speed">ＣＷ速度</param>
    ''' <param name="intFrequency">周波数</param>
    ''' <param name="lngSampling">サンプリング</param>
    ''' <remarks></remarks>
    Public Sub Make_Jp_BO(ByVal Speed As Integer, _
                    ByVal intFrequency As Integer, ByVal lngSampling As Long)

        Dim strWav As String

        strWav = Application.StartupPath & "\Sound\Jp_BO.wav"

        '■コピー
        Dim DotData() As Short
        Dim DotDataCount As Integer
        DotDataCount = UBound(Wav_Dash)
        ReDim Preserve DotData(DotDataCount)
        For i = 1 To DotDataCount
            DotData(i) = Wav_Dash(i)
        Next

        '■(Dash+Dot+Dot)追加
        Call Add3Data(DotData, Wav_Dot, Wav_Dot)

        '■最後に無音追加（１単語単位）
        Call AddSilence(DotData, lngSampling, 0, IntDot * 3)

        '■１文字単位の無音追加
        Call Add3Data(DotData, Wav_Dot, Wav_Dot)

        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, strWav)
        Call writeData(DotData, strWav)

    End Sub

    ''' <summary>
    ''' Jp_PA 作成
    ''' </summary>
    ''' <param name="Speed">ＣＷ速度</param>
    ''' <param name="intFrequency">周波数</param>
    ''' <param name="lngSampling">サンプリング</param>
    ''' <remarks></remarks>
    Public Sub Make_Jp_PA(ByVal Speed As Integer, _
                    ByVal intFrequency As Integer, ByVal lngSampling As Long)

        Dim strWav As String

        strWav = Application.StartupPath & "\Sound\Jp_PA.wav"

        '■コピー
        Dim DotData() As Short
        Dim DotDataCount As Integer
        ' The Jp_P procedures match their Jp_B counterparts step for step, except for the mark
        ' added after the gap.
        DotDataCount = UBound(Wav_Dash)
        ReDim Preserve DotData(DotDataCount)
        For i = 1 To DotDataCount
            DotData(i) = Wav_Dash(i)
        Next

        '■(Dash+Dot+Dot+Dot) 追加
        Call Add4Data(DotData, Wav_Dot, Wav_Dot, Wav_Dot)

        '■最後に無音追加（１単語単位）
        Call AddSilence(DotData, lngSampling, 0, IntDot * 3)

        '■(Dot+Dot+Dash+Dash+Dot) 追加
        Call Add6Data(DotData, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)

        ' After the gap this character gets the five-element Wabun half-voiced mark, dot dot dash
        ' dash dot, instead of the two dots used for voiced kana.
        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, strWav)
        Call writeData(DotData, strWav)


    End Sub

    ''' <summary>
    ''' Jp_PI 作成
    ''' </summary>
    ''' <param name="Speed">ＣＷ速度</param>
    ''' <param name="intFrequency">周波数</param>
    ''' <param name="lngSampling">サンプリング</param>
    ''' <remarks></remarks>
    Public Sub Make_Jp_PI(ByVal Speed As Integer, _
                    ByVal intFrequency As Integer, ByVal lngSampling As Long)

        Dim strWav As String

        strWav = Application.StartupPath & "\Sound\Jp_PI.wav"

        '■コピー
        Dim DotData() As Short
        Dim DotDataCount As Integer
        DotDataCount = UBound(Wav_Dash)
        ReDim Preserve DotData(DotDataCount)
        For i = 1 To DotDataCount
            DotData(i) = Wav_Dash(i)
        Next

        '■(Dash+Dot+Dot+Dash) 追加
        Call Add5Data(DotData, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dash)

        '■最後に無音追加（１単語単位）
        Call AddSilence(DotData, lngSampling, 0, IntDot * 3)

        '■(Dot+Dot+Dash+Dash+Dot) 追加
        Call Add6Data(DotData, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)

        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, strWav)
        Call writeData(DotData, strWav)

    End Sub

    ''' <summary>
    ''' Jp_PU 作成
    ''' </summary>
    ''' <param name="Speed">ＣＷ速度</param>
    ''' <param name="intFrequency">周波数</param>
    ''' <param name="lngSampling">サンプリング</param>
    ''' <remarks></remarks>
    Public Sub Make_Jp_PU(ByVal Speed As Integer, _
                    ByVal intFrequency As Integer, _
                    ByVal lngSampling As Long)

        Dim strWav As String

        strWav = Application.StartupPath & "\Sound\Jp_PU.wav"

        '■コピー
        Dim DotData() As Short
        Dim DotDataCount As Integer
        DotDataCount = UBound(Wav_Dash)
        ReDim Preserve DotData(DotDataCount)
        For i = 1 To DotDataCount
            DotData(i) = Wav_Dash(i)
        Next

        '■(Dash + Dash + Dot + Dot) 追加
        Call Add4Data(DotData, Wav_Dash, Wav_Dot, Wav_Dot)

        '■最後に無音追加（１単語単位）
        Call AddSilence(DotData, lngSampling, 0, IntDot * 3)

        '■(Dot+Dot+Dash+Dash+Dot) 追加
        Call Add6Data(DotData, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)

        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, strWav)
        Call writeData(DotData, strWav)

    End Sub

    ''' <summary>
    ''' Jp_PE 作成
    ''' </summary>
    ''' <param name="Speed">ＣＷ速度</param>
    ''' <param name="intFrequency">周波数</param>
    ''' <param name="lngSampling">サンプリング</param>
    ''' <remarks></remarks>
    Public Sub Make_Jp_PE(ByVal Speed As Integer, _
                    ByVal intFrequency As Integer, ByVal lngSampling As Long)

        Dim strWav As String

        strWav = Application.StartupPath & "\Sound\Jp_PE.wav"

        '■コピー
        Dim DotData() As Short
        Dim DotDataCount As Integer
        ' As in Make_Jp_BE, the tone is the copied dot alone. Only the gap and the half-voiced
        ' mark follow it.
        DotDataCount = UBound(Wav_Dot)
        ReDim Preserve DotData(DotDataCount)
        For i = 1 To DotDataCount
            DotData(i) = Wav_Dot(i)
        Next

        '■最後に無音追加（１単語単位）
        Call AddSilence(DotData, lngSampling, 0, IntDot * 3)

        '■(Dot+Dot+Dash+Dash+Dot) 追加
        Call Add6Data(DotData, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)

        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, strWav)
        Call writeData(DotData, strWav)

    End Sub

    ''' <summary>
    ''' Jp_PO 作成
    ''' </summary>
    ''' <param name="Speed">ＣＷ速度</param>
    ''' <param name="intFrequency">周波数</param>
    ''' <param name="lngSampling">サンプリング</param>
    ''' <remarks></remarks>
    Public Sub Make_Jp_PO(ByVal Speed As Integer, _
                             ByVal intFrequency As Integer, ByVal lngSampling As Long)

        Dim strWav As String

        strWav = Application.StartupPath & "\Sound\Jp_PO.wav"

        '■コピー
        Dim DotData() As Short
        Dim DotDataCount As Integer
        DotDataCount = UBound(Wav_Dash)
        ReDim Preserve DotData(DotDataCount)
        For i = 1 To DotDataCount
            DotData(i) = Wav_Dash(i)
        Next

        '■(Dash+Dot+Dot) 追加
        Call Add3Data(DotData, Wav_Dot, Wav_Dot)

        '■最後に無音追加（１単語単位）
        Call AddSilence(DotData, lngSampling, 0, IntDot * 3)

        '■(Dot+Dot+Dash+Dash+Dot) 追加
        Call Add6Data(DotData, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)

        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, strWav)
        Call writeData(DotData, strWav)

    End Sub

#End Region

#Region "未作成"

    Public Sub Make_Dash2(ByVal Speed As Integer, _
                    ByVal intFrequency As Integer, ByVal lngSampling As Long)

        '■日本語特殊文字は出力しない

    End Sub

#End Region

End Module
