Option Strict Off
Option Explicit On

Partial Module Module_MakeToneFile


    Public Const SND_NOSTOP As Integer = &H10

    ''''''''''''''''''''''''''''''
    ''6件結合
    ''''''''''''''''''''''''''''''
    Public Sub Add6Data(ByRef dat1() As Short, ByRef dat2() As Short, ByRef dat3() As Short, ByRef dat4() As Short, _
     ByRef dat5() As Short, ByRef dat6() As Short)

        ' Appends dat2 to dat6 to the end of dat1 in argument order. Only dat1 is changed, and
        ' because it is ByRef the caller's variable ends up holding the joined array.
        Dim size1, size2, size3, size4, size5, size6 As Long
        Dim i As Long

        ' All sizes are read before dat1 grows, so size1 is the caller's original length. Every
        ' array must be allocated, because UBound of Nothing throws. A zero-length array gives
        ' size 0 and adds nothing.
        size1 = UBound(dat1) + 1
        size2 = UBound(dat2) + 1
        size3 = UBound(dat3) + 1
        size4 = UBound(dat4) + 1
        size5 = UBound(dat5) + 1
        size6 = UBound(dat6) + 1

        ' Each stage grows dat1 by the next array's length and copies that array into the new
        ' tail. Example: sizes 4 and 2 give dat1 six elements, with dat1(4) = dat2(0) and dat1(5)
        ' = dat2(1).
        ReDim Preserve dat1(size1 + size2 - 1)
        For i = size1 To size1 + size2 - 1
            dat1(i) = dat2(i - size1)
        Next
        ReDim Preserve dat1(size1 + size2 + size3 - 1)
        For i = size1 + size2 To size1 + size2 + size3 - 1
            dat1(i) = dat3(i - (size2 + size1))
        Next
        ReDim Preserve dat1(size1 + size2 + size3 + size4 - 1)
        For i = size1 + size2 + size3 To size1 + size2 + size3 + size4 - 1
            dat1(i) = dat4(i - (size3 + size2 + size1))
        Next
        ReDim Preserve dat1(size1 + size2 + size3 + size4 + size5 - 1)
        For i = size1 + size2 + size3 + size4 To size1 + size2 + size3 + size4 + size5 - 1
            dat1(i) = dat5(i - (size4 + size3 + size2 + size1))
        Next
        ReDim Preserve dat1(size1 + size2 + size3 + size4 + size5 + size6 - 1)
        For i = size1 + size2 + size3 + size4 + size5 To size1 + size2 + size3 + size4 + size5 + size6 - 1
            dat1(i) = dat6(i - (size5 + size4 + size3 + size2 + size1))
        Next
    End Sub

    ''''''''''''''''''''''''''''''
    ''7件結合
    ''''''''''''''''''''''''''''''
    Public Sub Add7Data(ByRef dat1() As Short, ByRef dat2() As Short, ByRef dat3() As Short, ByRef dat4() As Short, _
     ByRef dat5() As Short, ByRef dat6() As Short, ByRef dat7() As Short)

        ' Same as Add6Data with a seventh part. Each offset subtracts the sum of every earlier
        ' size, so a new stage needs the full running total.
        Dim size1, size2, size3, size4, size5, size6, size7 As Long
        Dim i As Long

        size1 = UBound(dat1) + 1
        size2 = UBound(dat2) + 1
        size3 = UBound(dat3) + 1
        size4 = UBound(dat4) + 1
        size5 = UBound(dat5) + 1
        size6 = UBound(dat6) + 1
        size7 = UBound(dat7) + 1

        ReDim Preserve dat1(size1 + size2 - 1)
        For i = size1 To size1 + size2 - 1
            dat1(i) = dat2(i - size1)
        Next
        ReDim Preserve dat1(size1 + size2 + size3 - 1)
        For i = size1 + size2 To size1 + size2 + size3 - 1
            dat1(i) = dat3(i - (size2 + size1))
        Next
        ReDim Preserve dat1(size1 + size2 + size3 + size4 - 1)
        For i = size1 + size2 + size3 To size1 + size2 + size3 + size4 - 1
            dat1(i) = dat4(i - (size3 + size2 + size1))
        Next
        ReDim Preserve dat1(size1 + size2 + size3 + size4 + size5 - 1)
        For i = size1 + size2 + size3 + size4 To size1 + size2 + size3 + size4 + size5 - 1
            dat1(i) = dat5(i - (size4 + size3 + size2 + size1))
        Next
        ReDim Preserve dat1(size1 + size2 + size3 + size4 + size5 + size6 - 1)
        For i = size1 + size2 + size3 + size4 + size5 To size1 + size2 + size3 + size4 + size5 + size6 - 1
            dat1(i) = dat6(i - (size5 + size4 + size3 + size2 + size1))
        Next
        ReDim Preserve dat1(size1 + size2 + size3 + size4 + size5 + size6 + size7 - 1)
        For i = size1 + size2 + size3 + size4 + size5 + size6 To size1 + size2 + size3 + size4 + size5 + size6 + size7 - 1
            dat1(i) = dat7(i - (size6 + size5 + size4 + size3 + size2 + size1))
        Next
    End Sub

    ''''''''''''''''''''''''''''''
    ''8件結合
    ''''''''''''''''''''''''''''''
    Public Sub Add8Data(ByRef dat1() As Short, ByRef dat2() As Short, ByRef dat3() As Short, ByRef dat4() As Short, _
     ByRef dat5() As Short, ByRef dat6() As Short, ByRef dat7() As Short, ByRef dat8() As Short)

        ' Same as Add6Data with eight parts. Afterwards dat1 has size1 + size2 + ... + size8
        ' elements.
        Dim size1, size2, size3, size4, size5, size6, size7, size8 As Long
        Dim i As Long

        size1 = UBound(dat1) + 1
        size2 = UBound(dat2) + 1
        size3 = UBound(dat3) + 1
        size4 = UBound(dat4) + 1
        size5 = UBound(dat5) + 1
        size6 = UBound(dat6) + 1
        size7 = UBound(dat7) + 1
        size8 = UBound(dat8) + 1

        ReDim Preserve dat1(size1 + size2 - 1)
        For i = size1 To size1 + size2 - 1
            dat1(i) = dat2(i - size1)
        Next
        ReDim Preserve dat1(size1 + size2 + size3 - 1)
        For i = size1 + size2 To size1 + size2 + size3 - 1
            dat1(i) = dat3(i - (size2 + size1))
        Next
        ReDim Preserve dat1(size1 + size2 + size3 + size4 - 1)
        For i = size1 + size2 + size3 To size1 + size2 + size3 + size4 - 1
            dat1(i) = dat4(i - (size3 + size2 + size1))
        Next
        ReDim Preserve dat1(size1 + size2 + size3 + size4 + size5 - 1)
        For i = size1 + size2 + size3 + size4 To size1 + size2 + size3 + size4 + size5 - 1
            dat1(i) = dat5(i - (size4 + size3 + size2 + size1))
        Next
        ReDim Preserve dat1(size1 + size2 + size3 + size4 + size5 + size6 - 1)
        For i = size1 + size2 + size3 + size4 + size5 To size1 + size2 + size3 + size4 + size5 + size6 - 1
            dat1(i) = dat6(i - (size5 + size4 + size3 + size2 + size1))
        Next
        ReDim Preserve dat1(size1 + size2 + size3 + size4 + size5 + size6 + size7 - 1)
        For i = size1 + size2 + size3 + size4 + size5 + size6 To size1 + size2 + size3 + size4 + size5 + size6 + size7 - 1
            dat1(i) = dat7(i - (size6 + size5 + size4 + size3 + size2 + size1))
        Next
        ReDim Preserve dat1(size1 + size2 + size3 + size4 + size5 + size6 + size7 + size8 - 1)
        For i = size1 + size2 + size3 + size4 + size5 + size6 + size7 To size1 + size2 + size3 + size4 + size5 + size6 + size7 + size8 - 1
            dat1(i) = dat8(i - (size7 + size6 + size5 + size4 + size3 + size2 + size1))
        Next
    End Sub

    Public Sub Make_Start(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim wavDummy() As Short
        fname = Application.StartupPath & "\Sound\start.wav"
        ' One zero sample, so the array is allocated before it reaches AddSilence. The start file
        ' holds nothing but silence.
        ReDim wavDummy(0)
        AddSilence(wavDummy, lngSampling, 1000, 0)
        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, fname)
        Call writeData(wavDummy, fname)
    End Sub

    Public Sub Make_A(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim wavDash() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\A.wav"
        ' wavDash gets the same upper bound as Wav_Dot before the remaining elements are appended.
        size1 = UBound(Wav_Dot)
        ReDim Preserve wavDash(size1)
        For i = 1 To size1
            wavDash(i) = Wav_Dot(i)
        Next
        ' A: dot dash.
        Call Add2Data(wavDash, Wav_Dash)
        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, fname)
        Call writeData(wavDash, fname)
    End Sub
    Public Sub Make_B(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim wavDash() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\B.wav"
        size1 = UBound(Wav_Dash)
        ReDim Preserve wavDash(size1)
        For i = 1 To size1
            wavDash(i) = Wav_Dash(i)
        Next
        ' B: dash dot dot dot.
        Call Add4Data(wavDash, Wav_Dot, Wav_Dot, Wav_Dot)
        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, fname)
        Call writeData(wavDash, fname)
    End Sub
    Public Sub Make_C(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim wavDash() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\C.wav"
        size1 = UBound(Wav_Dash)                                                                                                                        ''使用データと同じ数のバイト分配列を準備する
        ReDim Preserve wavDash(size1)
        For i = 1 To size1
            wavDash(i) = Wav_Dash(i)
        Next
        ' C: dash dot dash dot.
        Call Add4Data(wavDash, Wav_Dot, Wav_Dash, Wav_Dot)
        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, fname)
        Call writeData(wavDash, fname)
    End Sub

    Public Sub Make_D(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim wavDash() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\D.wav"
        size1 = UBound(Wav_Dash)
        ReDim Preserve wavDash(size1)
        For i = 1 To size1
            wavDash(i) = Wav_Dash(i)
        Next
        ' D: dash dot dot.
        Call Add3Data(wavDash, Wav_Dot, Wav_Dot)
        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, fname)
        Call writeData(wavDash, fname)
    End Sub
    Public Sub Make_E(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim wavDash() As Short

        fname = Application.StartupPath & "\Sound\E.wav"
        ' Assigning an array copies only the reference, so wavDash and Wav_Dot are the same array
        ' until wavDash is given a new one.
        wavDash = Wav_Dot
        If Speed <= 80 Then
            Call AddSilence(wavDash, lngSampling, 0, 0)
        ElseIf Speed > 80 And Speed < 120 Then
            Call AddSilence(wavDash, lngSampling, 0, IntDot * 1)
        ElseIf Speed >= 120 And Speed < 160 Then
            Call AddSilence(wavDash, lngSampling, 0, IntDot * 2)
        ElseIf Speed >= 160 Then
            Call AddSilence(wavDash, lngSampling, 0, IntDot * 3)
        End If
        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, fname)
        Call writeData(wavDash, fname)
    End Sub

    Public Sub Make_F(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim wavDash() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\F.wav"
        size1 = UBound(Wav_Dot)
        ReDim Preserve wavDash(size1)
        For i = 1 To size1
            wavDash(i) = Wav_Dot(i)
        Next
        ' F: dot dot dash dot.
        Call Add4Data(wavDash, Wav_Dot, Wav_Dash, Wav_Dot)
        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, fname)
        Call writeData(wavDash, fname)
    End Sub

    Public Sub Make_G(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim wavDash() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\G.wav"
        size1 = UBound(Wav_Dash)
        ReDim Preserve wavDash(size1)
        For i = 1 To size1
            wavDash(i) = Wav_Dash(i)
        Next
        ' G: dash dash dot.
        Call Add3Data(wavDash, Wav_Dash, Wav_Dot)
        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, fname)
        Call writeData(wavDash, fname)
    End Sub
    Public Sub Make_H(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim wavDash() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\H.wav"
        size1 = UBound(Wav_Dot)
        ReDim Preserve wavDash(size1)
        For i = 1 To size1
            wavDash(i) = Wav_Dot(i)
        Next
        ' H: dot dot dot dot.
        Call Add4Data(wavDash, Wav_Dot, Wav_Dot, Wav_Dot)
        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, fname)
        Call writeData(wavDash, fname)
    End Sub
    Public Sub Make_I(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim wavDash() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\I.wav"
        size1 = UBound(Wav_Dot)
        ReDim Preserve wavDash(size1)
        For i = 1 To size1
            wavDash(i) = Wav_Dot(i)
        Next
        ' I: dot dot.
        Call Add2Data(wavDash, Wav_Dot)
        ' Same speed bands as Make_E. The silence goes after both dots.
        If Speed <= 80 Then
            Call AddSilence(wavDash, lngSampling, 0, 0)
        ElseIf Speed > 80 And Speed < 120 Then
            Call AddSilence(wavDash, lngSampling, 0, IntDot * 1)
        ElseIf Speed >= 120 And Speed < 160 Then
            Call AddSilence(wavDash, lngSampling, 0, IntDot * 2)
        ElseIf Speed >= 160 Then
            Call AddSilence(wavDash, lngSampling, 0, IntDot * 3)
        End If
        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, fname)
        Call writeData(wavDash, fname)
    End Sub

    Public Sub Make_J(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim wavDash() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\J.wav"
        size1 = UBound(Wav_Dot)
        ReDim Preserve wavDash(size1)
        For i = 1 To size1
            wavDash(i) = Wav_Dot(i)
        Next
        ' J: dot dash dash dash.
        Call Add4Data(wavDash, Wav_Dash, Wav_Dash, Wav_Dash)
        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, fname)
        Call writeData(wavDash, fname)
    End Sub

    Public Sub Make_K(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim wavDash() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\K.wav"
        size1 = UBound(Wav_Dash)
        ReDim Preserve wavDash(size1)
        For i = 1 To size1
            wavDash(i) = Wav_Dash(i)
        Next
        ' K: dash dot dash.
        Call Add3Data(wavDash, Wav_Dot, Wav_Dash)
        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, fname)
        Call writeData(wavDash, fname)
    End Sub

    Public Sub Make_L(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim wavDash() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\L.wav"
        size1 = UBound(Wav_Dot)
        ReDim Preserve wavDash(size1)
        For i = 1 To size1
            wavDash(i) = Wav_Dot(i)
        Next
        ' L: dot dash dot dot.
        Call Add4Data(wavDash, Wav_Dash, Wav_Dot, Wav_Dot)
        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, fname)
        Call writeData(wavDash, fname)
    End Sub
    Public Sub Make_M(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim wavDash() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\M.wav"
        size1 = UBound(Wav_Dash)
        ReDim Preserve wavDash(size1)
        For i = 1 To size1
            wavDash(i) = Wav_Dash(i)
        Next
        ' M: dash dash.
        Call Add2Data(wavDash, Wav_Dash)
        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, fname)
        Call writeData(wavDash, fname)
    End Sub
    Public Sub Make_N(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim wavDash() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\N.wav"
        size1 = UBound(Wav_Dash)
        ReDim Preserve wavDash(size1)
        For i = 1 To size1
            wavDash(i) = Wav_Dash(i)
        Next
        ' N: dash dot.
        Call Add2Data(wavDash, Wav_Dot)
        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, fname)
        Call writeData(wavDash, fname)
    End Sub

    Public Sub Make_O(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim wavDash() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\O.wav"
        size1 = UBound(Wav_Dash)
        ReDim Preserve wavDash(size1)
        For i = 1 To size1
            wavDash(i) = Wav_Dash(i)
        Next
        ' O: dash dash dash.
        Call Add3Data(wavDash, Wav_Dash, Wav_Dash)
        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, fname)
        Call writeData(wavDash, fname)
    End Sub

    Public Sub Make_P(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim wavDash() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\P.wav"
        size1 = UBound(Wav_Dot)
        ReDim Preserve wavDash(size1)
        For i = 1 To size1
            wavDash(i) = Wav_Dot(i)
        Next
        ' P: dot dash dash dot.
        Call Add4Data(wavDash, Wav_Dash, Wav_Dash, Wav_Dot)
        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, fname)
        Call writeData(wavDash, fname)
    End Sub

    Public Sub Make_Q(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim wavDash() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\Q.wav"
        size1 = UBound(Wav_Dash)
        ReDim Preserve wavDash(size1)
        For i = 1 To size1
            wavDash(i) = Wav_Dash(i)
        Next
        ' Q: dash dash dot dash.
        Call Add4Data(wavDash, Wav_Dash, Wav_Dot, Wav_Dash)
        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, fname)
        Call writeData(wavDash, fname)
    End Sub

    Public Sub Make_R(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim wavDash() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\R.wav"
        size1 = UBound(Wav_Dot)
        ReDim Preserve wavDash(size1)
        For i = 1 To size1
            wavDash(i) = Wav_Dot(i)
        Next
        ' R: dot dash dot.
        Call Add3Data(wavDash, Wav_Dash, Wav_Dot)
        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, fname)
        Call writeData(wavDash, fname)
    End Sub
    Public Sub Make_S(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim wavDash() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\S.wav"
        size1 = UBound(Wav_Dot)
        ReDim Preserve wavDash(size1)
        For i = 1 To size1
            wavDash(i) = Wav_Dot(i)
        Next
        ' S: dot dot dot.
        Call Add3Data(wavDash, Wav_Dot, Wav_Dot)
        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, fname)
        Call writeData(wavDash, fname)
    End Sub
    Public Sub Make_T(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim wavDash() As Short

        fname = Application.StartupPath & "\Sound\T.wav"
        ' As in Make_E, wavDash starts as the very array held in Wav_Dash, not a copy.
        wavDash = Wav_Dash
        ' At speed 80 or below AddSilence is not called at all. The other bands match Make_E: 81
        ' to 119 adds IntDot once, 120 to 159 twice, and 160 and up three times.
        If Speed > 80 And Speed < 120 Then
            Call AddSilence(wavDash, lngSampling, 0, IntDot * 1)
        ElseIf Speed >= 120 And Speed < 160 Then
            Call AddSilence(wavDash, lngSampling, 0, IntDot * 2)
        ElseIf Speed >= 160 Then
            Call AddSilence(wavDash, lngSampling, 0, IntDot * 3)
        End If
        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, fname)
        Call writeData(wavDash, fname)
    End Sub
    Public Sub Make_U(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim wavDash() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\U.wav"
        size1 = UBound(Wav_Dot)
        ReDim Preserve wavDash(size1)
        For i = 1 To size1
            wavDash(i) = Wav_Dot(i)
        Next
        ' U: dot dot dash.
        Call Add3Data(wavDash, Wav_Dot, Wav_Dash)
        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, fname)
        Call writeData(wavDash, fname)
    End Sub

    Public Sub Make_V(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim wavDash() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\V.wav"
        size1 = UBound(Wav_Dot)
        ReDim Preserve wavDash(size1)
        For i = 1 To size1
            wavDash(i) = Wav_Dot(i)
        Next
        ' V: dot dot dot dash.
        Call Add4Data(wavDash, Wav_Dot, Wav_Dot, Wav_Dash)
        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, fname)
        Call writeData(wavDash, fname)
    End Sub

    Public Sub Make_W(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim wavDash() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\W.wav"
        size1 = UBound(Wav_Dot)
        ReDim Preserve wavDash(size1)
        For i = 1 To size1
            wavDash(i) = Wav_Dot(i)
        Next
        ' W: dot dash dash.
        Call Add3Data(wavDash, Wav_Dash, Wav_Dash)
        Call writeWavHeader(lngSampling, 1, SND_NOSTOP, fname)
        Call writeData(wavDash, fname)
    End Sub

End Module
