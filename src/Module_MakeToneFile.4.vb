Partial Module Module_MakeToneFile

    ''' <summary>
    ''' Builds one WAV file per Wabun kana signal from the shared dot and dash samples. Written
    ''' below as ".-", the seed plus the add arguments, read in order, spell each signal. Only
    ''' DAKUTEN and MU read Speed, and only to choose a silence tier.
    ''' </summary>
    Public Const SND_NOSTOP As Int32 = &H10


    '----------------------------------------
    'Make DOTs, DASHs, and SILENCE to Tones
    '----------------------------------------


    '-------------------------------
    ' Code: Necessary some attention
    ' Speed>80~:120: Use Silence1
    ' Speed>120~:160: Use Silence2
    ' Speed>160~: Use Silence3
    Public Sub Make_Jp_DAKUTEN(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        ' Writes Jp_DAKUTEN.wav as ".." followed by a silence call that depends on Speed.
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_DAKUTEN.wav"
        ' UBound gives the last index, not the count: a 4000-element sample gives size 3999. The
        ' size and the copy loop must read the same sample, or the loop runs past the shorter
        ' array.
        Dim size As Integer = UBound(Wav_Dot)
        Dim WaveDash() As Short
        ' ReDim Preserve on this still-empty local creates a fresh array of size + 1 elements
        ' (indices 0 to size). Writes into WaveDash therefore cannot reach the shared Wav_Dot.
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        ' The copy starts at index 1, so element 0 of WaveDash keeps its default of zero and
        ' elements 1 to size match Wav_Dot.
        For i = 1 To size
            WaveDash(i) = Wav_Dot(i)
        Next i

        Add2Data(WaveDash, Wav_Dot)
        ' Exactly one branch runs for any Speed. 80 still falls in the first tier, while 120 and
        ' 160 each open the next one. Speed 119 passes IntDot * 1, and Speed 120 passes IntDot *
        ' 2.
        If Speed <= 80 Then
            AddSilence(WaveDash, lngSampling, 0, 0)
        ElseIf Speed > 80 And Speed < 120 Then
            AddSilence(WaveDash, lngSampling, 0, IntDot * 1)
        ElseIf Speed >= 120 And Speed < 160 Then
            AddSilence(WaveDash, lngSampling, 0, IntDot * 2)
        ElseIf Speed >= 160 Then
            AddSilence(WaveDash, lngSampling, 0, IntDot * 3)
        End If

        ' Every builder calls writeWavHeader before writeData on the same file name beside the
        ' executable.
        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)
    End Sub
    ''' <summary>
    ''' Writes Jp_WO.wav: ".---".
    ''' </summary>
    Public Sub Make_Jp_WO(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_WO.wav"
        Dim size As Integer = UBound(Wav_Dot)
        Dim WaveDash() As Short
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        For i = 1 To size
            WaveDash(i) = Wav_Dot(i)
        Next i

        Add4Data(WaveDash, Wav_Dash, Wav_Dash, Wav_Dash)

        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
    ''' <summary>
    ''' Writes Jp_WA.wav: "-.-", seeded from the dash sample.
    ''' </summary>
    Public Sub Make_Jp_WA(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_WA.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WaveDash() As Short
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        For i = 1 To size
            WaveDash(i) = Wav_Dash(i)
        Next i

        Add3Data(WaveDash, Wav_Dot, Wav_Dash)
        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
    ''' <summary>
    ''' Writes Jp_KA.wav: ".-..".
    ''' </summary>
    Public Sub Make_Jp_KA(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_KA.wav"
        Dim size As Integer = UBound(Wav_Dot)
        Dim WaveDash() As Short
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        For i = 1 To size
            WaveDash(i) = Wav_Dot(i)
        Next i

        Add4Data(WaveDash, Wav_Dash, Wav_Dot, Wav_Dot)
        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
    ''' <summary>
    ''' Writes Jp_YO.wav: "--".
    ''' </summary>
    Public Sub Make_Jp_YO(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_YO.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WaveDash() As Short
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        For i = 1 To size
            WaveDash(i) = Wav_Dash(i)
        Next i

        Add2Data(WaveDash, Wav_Dash)
        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
    ''' <summary>
    ''' Writes Jp_TA.wav: "-.".
    ''' </summary>
    Public Sub Make_Jp_TA(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_TA.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WaveDash() As Short
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        For i = 1 To size
            WaveDash(i) = Wav_Dash(i)
        Next i

        Add2Data(WaveDash, Wav_Dot)
        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
    ''' <summary>
    ''' Writes Jp_RE.wav: "---".
    ''' </summary>
    Public Sub Make_Jp_RE(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_RE.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WaveDash() As Short
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        For i = 1 To size
            WaveDash(i) = Wav_Dash(i)
        Next i

        Add3Data(WaveDash, Wav_Dash, Wav_Dash)
        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
    ''' <summary>
    ''' Writes Jp_TSU.wav: ".--.".
    ''' </summary>
    Public Sub Make_Jp_TSU(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_TSU.wav"
        Dim size As Integer = UBound(Wav_Dot)
        Dim WaveDash() As Short
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        For i = 1 To size
            WaveDash(i) = Wav_Dot(i)
        Next i

        Add4Data(WaveDash, Wav_Dash, Wav_Dash, Wav_Dot)
        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
    ''' <summary>
    ''' Writes Jp_NE.wav: "--.-".
    ''' </summary>
    Public Sub Make_Jp_NE(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_NE.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WaveDash() As Short
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        For i = 1 To size
            WaveDash(i) = Wav_Dash(i)
        Next i

        Add4Data(WaveDash, Wav_Dash, Wav_Dot, Wav_Dash)
        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
    ''' <summary>
    ''' Writes Jp_NA.wav: ".-.".
    ''' </summary>
    Public Sub Make_Jp_NA(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_NA.wav"
        Dim size As Integer = UBound(Wav_Dot)
        Dim WaveDash() As Short
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        For i = 1 To size
            WaveDash(i) = Wav_Dot(i)
        Next i

        Add3Data(WaveDash, Wav_Dash, Wav_Dot)
        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
    ''' <summary>
    ''' Writes Jp_RA.wav: "...".
    ''' </summary>
    Public Sub Make_Jp_RA(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_RA.wav"
        Dim size As Integer = UBound(Wav_Dot)
        Dim WaveDash() As Short
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        For i = 1 To size
            WaveDash(i) = Wav_Dot(i)
        Next i

        Add3Data(WaveDash, Wav_Dot, Wav_Dot)
        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
    ''' <summary>
    ''' Writes Jp_MU.wav: a single dash, plus silence from 81 upward.
    ''' </summary>
    Public Sub Make_Jp_MU(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_MU.wav"
        Dim WaveDash() As Short
        ' WaveDash refers to the same array as Wav_Dash here, not a copy. Anything that writes
        ' into its existing elements therefore also changes the dash sample that every later
        ' builder copies from.
        WaveDash = Wav_Dash
        ' Below 81 no silence call is made at all, whereas Make_Jp_DAKUTEN passes zero. Above that
        ' the tiers match: 100 gives IntDot * 1, 150 gives IntDot * 2, and 160 or more gives
        ' IntDot * 3.
        If Speed > 80 And Speed < 120 Then
            AddSilence(WaveDash, lngSampling, 0, IntDot * 1)
        ElseIf Speed >= 120 And Speed < 160 Then
            AddSilence(WaveDash, lngSampling, 0, IntDot * 2)
        ElseIf Speed >= 160 Then
            AddSilence(WaveDash, lngSampling, 0, IntDot * 3)
        End If

        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
    ''' <summary>
    ''' Writes Jp_U.wav: "..-".
    ''' </summary>
    Public Sub Make_Jp_U(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_U.wav"
        Dim size As Integer = UBound(Wav_Dot)
        Dim WaveDash() As Short
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        For i = 1 To size
            WaveDash(i) = Wav_Dot(i)
        Next i

        Add3Data(WaveDash, Wav_Dot, Wav_Dash)
        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
    ''' <summary>
    ''' Writes Jp_KU.wav: "...-".
    ''' </summary>
    Public Sub Make_Jp_KU(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_KU.wav"
        Dim size As Integer = UBound(Wav_Dot)
        Dim WaveDash() As Short
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        For i = 1 To size
            WaveDash(i) = Wav_Dot(i)
        Next i

        Add4Data(WaveDash, Wav_Dot, Wav_Dot, Wav_Dash)

        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
    ''' <summary>
    ''' Writes Jp_YA.wav: ".--".
    ''' </summary>
    Public Sub Make_Jp_YA(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_YA.wav"
        Dim size As Integer = UBound(Wav_Dot)
        Dim WaveDash() As Short
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        For i = 1 To size
            WaveDash(i) = Wav_Dot(i)
        Next i

        Add3Data(WaveDash, Wav_Dash, Wav_Dash)
        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
    ''' <summary>
    ''' Writes Jp_MA.wav: "-..-".
    ''' </summary>
    Public Sub Make_Jp_MA(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_MA.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WaveDash() As Short
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        For i = 1 To size
            WaveDash(i) = Wav_Dash(i)
        Next i

        Add4Data(WaveDash, Wav_Dot, Wav_Dot, Wav_Dash)

        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
    ''' <summary>
    ''' Writes Jp_KE.wav: "-.--".
    ''' </summary>
    Public Sub Make_Jp_KE(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_KE.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WaveDash() As Short
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        For i = 1 To size
            WaveDash(i) = Wav_Dash(i)
        Next i

        Add4Data(WaveDash, Wav_Dot, Wav_Dash, Wav_Dash)

        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
    ''' <summary>
    ''' Writes Jp_HU.wav: "--..".
    ''' </summary>
    Public Sub Make_Jp_HU(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_HU.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WaveDash() As Short
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        For i = 1 To size
            WaveDash(i) = Wav_Dash(i)
        Next i

        Add4Data(WaveDash, Wav_Dash, Wav_Dot, Wav_Dot)
        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
    ''' <summary>
    ''' Writes Jp_A.wav: "--.--", the seed followed by four arguments.
    ''' </summary>
    Public Sub Make_Jp_A(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_A.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WaveDash() As Short
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        For i = 1 To size
            WaveDash(i) = Wav_Dash(i)
        Next i

        Add5Data(WaveDash, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dash)
        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
    ''' <summary>
    ''' Writes Jp_E.wav: "-.---".
    ''' </summary>
    Public Sub Make_Jp_E(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_E.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WaveDash() As Short
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        For i = 1 To size
            WaveDash(i) = Wav_Dash(i)
        Next i

        Add5Data(WaveDash, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dash)
        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
    ''' <summary>
    ''' Writes Jp_O.wav: ".-...".
    ''' </summary>
    Public Sub Make_Jp_O(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_O.wav"
        Dim size As Integer = UBound(Wav_Dot)
        Dim WaveDash() As Short
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        For i = 1 To size
            WaveDash(i) = Wav_Dot(i)
        Next i

        Add5Data(WaveDash, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dot)
        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
    ''' <summary>
    ''' Writes Jp_KI.wav: "-.-..".
    ''' </summary>
    Public Sub Make_Jp_KI(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_KI.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WaveDash() As Short
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        For i = 1 To size
            WaveDash(i) = Wav_Dash(i)
        Next i

        Add5Data(WaveDash, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dot)
        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
    ''' <summary>
    ''' Writes Jp_KO.wav: "----".
    ''' </summary>
    Public Sub Make_Jp_KO(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_KO.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WaveDash() As Short
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        For i = 1 To size
            WaveDash(i) = Wav_Dash(i)
        Next i

        Add4Data(WaveDash, Wav_Dash, Wav_Dash, Wav_Dash)

        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
    ''' <summary>
    ''' Writes Jp_SA.wav: "-.-.-".
    ''' </summary>
    Public Sub Make_Jp_SA(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_SA.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WaveDash() As Short
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        For i = 1 To size
            WaveDash(i) = Wav_Dash(i)
        Next i

        Add5Data(WaveDash, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dash)

        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
    ''' <summary>
    ''' Writes Jp_SHI.wav: "--.-.".
    ''' </summary>
    Public Sub Make_Jp_SHI(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_SHI.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WaveDash() As Short
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        For i = 1 To size
            WaveDash(i) = Wav_Dash(i)
        Next i

        Add5Data(WaveDash, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dot)

        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
    ''' <summary>
    ''' Writes Jp_SU.wav: "---.-".
    ''' </summary>
    Public Sub Make_Jp_SU(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_SU.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WaveDash() As Short
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        For i = 1 To size
            WaveDash(i) = Wav_Dash(i)
        Next i

        Add5Data(WaveDash, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dash)
        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
    ''' <summary>
    ''' Writes Jp_SE.wav: ".---.".
    ''' </summary>
    Public Sub Make_Jp_SE(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_SE.wav"
        Dim size As Integer = UBound(Wav_Dot)
        Dim WaveDash() As Short
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        For i = 1 To size
            WaveDash(i) = Wav_Dot(i)
        Next i

        Add5Data(WaveDash, Wav_Dash, Wav_Dash, Wav_Dash, Wav_Dot)
        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
    ''' <summary>
    ''' Writes Jp_SO.wav: "---.".
    ''' </summary>
    Public Sub Make_Jp_SO(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_SO.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WaveDash() As Short
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        For i = 1 To size
            WaveDash(i) = Wav_Dash(i)
        Next i

        Add4Data(WaveDash, Wav_Dash, Wav_Dash, Wav_Dot)

        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
    ''' <summary>
    ''' Writes Jp_TE.wav: ".-.--".
    ''' </summary>
    Public Sub Make_Jp_TE(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_TE.wav"
        Dim size As Integer = UBound(Wav_Dot)
        Dim WaveDash() As Short
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        For i = 1 To size
            WaveDash(i) = Wav_Dot(i)
        Next i

        Add5Data(WaveDash, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dash)

        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
    ''' <summary>
    ''' Writes Jp_TO.wav: "..-..".
    ''' </summary>
    Public Sub Make_Jp_TO(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_TO.wav"
        Dim size As Integer = UBound(Wav_Dot)
        Dim WaveDash() As Short
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        For i = 1 To size
            WaveDash(i) = Wav_Dot(i)
        Next i

        Add5Data(WaveDash, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dot)


        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
    ''' <summary>
    ''' Writes Jp_NO.wav: "..--".
    ''' </summary>
    Public Sub Make_Jp_NO(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_NO.wav"
        Dim size As Integer = UBound(Wav_Dot)
        Dim WaveDash() As Short
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        For i = 1 To size
            WaveDash(i) = Wav_Dot(i)
        Next i

        Add4Data(WaveDash, Wav_Dot, Wav_Dash, Wav_Dash)

        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
    ''' <summary>
    ''' Writes Jp_HI.wav: "--..-".
    ''' </summary>
    Public Sub Make_Jp_HI(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_HI.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WaveDash() As Short
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        For i = 1 To size
            WaveDash(i) = Wav_Dash(i)
        Next i

        Add5Data(WaveDash, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dash)
        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
    ''' <summary>
    ''' Writes Jp_MI.wav: "..-.-".
    ''' </summary>
    Public Sub Make_Jp_MI(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_MI.wav"
        Dim size As Integer = UBound(Wav_Dot)
        Dim WaveDash() As Short
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        For i = 1 To size
            WaveDash(i) = Wav_Dot(i)
        Next i

        Add5Data(WaveDash, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dash)
        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
    ''' <summary>
    ''' Writes Jp_ME.wav: "-...-".
    ''' </summary>
    Public Sub Make_Jp_ME(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_ME.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WaveDash() As Short
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        For i = 1 To size
            WaveDash(i) = Wav_Dash(i)
        Next i

        Add5Data(WaveDash, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dash)
        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
    ''' <summary>
    ''' Writes Jp_MO.wav: "-..-.".
    ''' </summary>
    Public Sub Make_Jp_MO(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_MO.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WaveDash() As Short
        ReDim Preserve WaveDash(size)
        Dim i As Integer
        For i = 1 To size
            WaveDash(i) = Wav_Dash(i)
        Next i

        Add5Data(WaveDash, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dot)
        writeWavHeader(lngSampling, 1, Module_MakeToneFile.SND_NOSTOP, filename)
        writeData(WaveDash, filename)

    End Sub
End Module
