Option Strict On
Option Explicit On

Imports System
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.DirectX
Imports Microsoft.DirectX.DirectSound
Imports System.Windows.Forms
Imports System.Drawing

Partial Module Module_MakeToneFile

#Region "Make_Jp_"

    ''' <summary>
    ''' Builds Jp_YI.wav in the Sound folder under the program's startup folder; lngSampling goes
    ''' into the header.
    ''' </summary>
    Sub Make_Jp_YI(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_YI.wav"

        ' UBound throws if Wav_Dot is Nothing, so the samples must be prepared before this call.
        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ' ReDim Preserve on an array that is still Nothing just allocates it; a dot with UBound
        ' 1000 gives 1001 elements.
        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        ' The copy starts at index 1, so WavSave(0) is never set here and stays zero.
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        ' Full code: dot, dash, dot, dot, dash. The first element was copied above, so only the
        ' other four are passed.
        Add5Data(WavSave, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dash)

        ' Header first, then samples, because a WAV file starts with its header and the sample
        ' data follows it.
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FName)
        writeData(WavSave, FName)
    End Sub

    Sub Make_Jp_YU(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_YU.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dash(i)
        Next i

        ' Full code: dash, dot, dot, dash, dash.
        Add5Data(WavSave, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash)

        writeWavHeader(lngSampling, 1, SND_NOSTOP, FName)
        writeData(WavSave, FName)
    End Sub

    Sub Make_Jp_YE(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_YE.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        ' Full code: dot, dash, dash, dot, dot.
        Add5Data(WavSave, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dot)

        writeWavHeader(lngSampling, 1, SND_NOSTOP, FName)
        writeData(WavSave, FName)
    End Sub

    Sub Make_Jp_RU(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_RU.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dash(i)
        Next i

        ' Full code: dash, dot, dash, dash, dot.
        Add5Data(WavSave, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)

        writeWavHeader(lngSampling, 1, SND_NOSTOP, FName)
        writeData(WavSave, FName)
    End Sub

    Sub Make_Jp_RO(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_RO.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        ' Full code: dot, dash, dot, dash.
        Add4Data(WavSave, Wav_Dash, Wav_Dot, Wav_Dash)

        writeWavHeader(lngSampling, 1, SND_NOSTOP, FName)
        writeData(WavSave, FName)
    End Sub

    Sub Make_Jp_N(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_N.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        ' Full code: dot, dash, dot, dash, dot.
        Add5Data(WavSave, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dot)

        writeWavHeader(lngSampling, 1, SND_NOSTOP, FName)
        writeData(WavSave, FName)
    End Sub

    Sub Make_Jp_1(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_1.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        ' Full code: dot, dash, dash, dash, dash.
        Add5Data(WavSave, Wav_Dash, Wav_Dash, Wav_Dash, Wav_Dash)

        writeWavHeader(lngSampling, 1, SND_NOSTOP, FName)
        writeData(WavSave, FName)
    End Sub

    Sub Make_Jp_2(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_2.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        ' Full code: dot, dot, dash, dash, dash.
        Add5Data(WavSave, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dash)

        writeWavHeader(lngSampling, 1, SND_NOSTOP, FName)
        writeData(WavSave, FName)
    End Sub

    Sub Make_Jp_3(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_3.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        ' Full code: dot, dot, dot, dash, dash.
        Add5Data(WavSave, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash)

        writeWavHeader(lngSampling, 1, SND_NOSTOP, FName)
        writeData(WavSave, FName)
    End Sub

    Sub Make_Jp_4(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_4.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        ' Full code: dot, dot, dot, dot, dash.
        Add5Data(WavSave, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dash)

        writeWavHeader(lngSampling, 1, SND_NOSTOP, FName)
        writeData(WavSave, FName)
    End Sub

    Sub Make_Jp_5(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_5.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        ' Full code: five dots.
        Add5Data(WavSave, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dot)

        writeWavHeader(lngSampling, 1, SND_NOSTOP, FName)
        writeData(WavSave, FName)
    End Sub

    Sub Make_Jp_6(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_6.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dash(i)
        Next i

        ' Full code: dash, dot, dot, dot, dot.
        Add5Data(WavSave, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dot)

        writeWavHeader(lngSampling, 1, SND_NOSTOP, FName)
        writeData(WavSave, FName)
    End Sub

    Sub Make_Jp_7(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_7.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dash(i)
        Next i

        ' Full code: dash, dash, dot, dot, dot.
        Add5Data(WavSave, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dot)

        writeWavHeader(lngSampling, 1, SND_NOSTOP, FName)
        writeData(WavSave, FName)
    End Sub

    Sub Make_Jp_8(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_8.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dash(i)
        Next i

        ' Full code: dash, dash, dash, dot, dot.
        Add5Data(WavSave, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dot)

        writeWavHeader(lngSampling, 1, SND_NOSTOP, FName)
        writeData(WavSave, FName)
    End Sub

    Sub Make_Jp_9(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_9.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dash(i)
        Next i

        ' Full code: dash, dash, dash, dash, dot.
        Add5Data(WavSave, Wav_Dash, Wav_Dash, Wav_Dash, Wav_Dot)

        writeWavHeader(lngSampling, 1, SND_NOSTOP, FName)
        writeData(WavSave, FName)
    End Sub

    Sub Make_Jp_0(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_0.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dash(i)
        Next i

        ' Full code: five dashes.
        Add5Data(WavSave, Wav_Dash, Wav_Dash, Wav_Dash, Wav_Dash)

        writeWavHeader(lngSampling, 1, SND_NOSTOP, FName)
        writeData(WavSave, FName)
    End Sub

    Sub Make_Jp_HANDAKUTEN(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_HANDAKUTEN.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        ' Full code: dot, dot, dash, dash, dot.
        Add5Data(WavSave, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)

        writeWavHeader(lngSampling, 1, SND_NOSTOP, FName)
        writeData(WavSave, FName)
    End Sub

    Sub Make_Jp_CHOUON(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_CHOUON.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        ' Full code: dot, dash, dash, dot, dash.
        Add5Data(WavSave, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dash)

        writeWavHeader(lngSampling, 1, SND_NOSTOP, FName)
        writeData(WavSave, FName)
    End Sub

    Sub Make_Jp_KUGIRITEN(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_KUGIRITEN.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        ' Six elements: dot, dash, dot, dash, dot, dash.
        Add6Data(WavSave, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dash)

        writeWavHeader(lngSampling, 1, SND_NOSTOP, FName)
        writeData(WavSave, FName)
    End Sub

    Sub Make_Jp_DANRAKU(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_DANRAKU.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        ' Six elements: dot, dash, dot, dash, dot, dot.
        Add6Data(WavSave, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dot)

        writeWavHeader(lngSampling, 1, SND_NOSTOP, FName)
        writeData(WavSave, FName)
    End Sub

    Sub Make_Jp_HAJIMEKAKKO(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_HAJIMEKAKKO.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dash(i)
        Next i

        ' Six elements: dash, dot, dash, dash, dot, dash.
        Add6Data(WavSave, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dash)

        writeWavHeader(lngSampling, 1, SND_NOSTOP, FName)
        writeData(WavSave, FName)
    End Sub

    Sub Make_Jp_OWARIKAKKO(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_OWARIKAKKO.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        ' Six elements: dot, dash, dot, dot, dash, dot.
        Add6Data(WavSave, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dot)

        writeWavHeader(lngSampling, 1, SND_NOSTOP, FName)
        writeData(WavSave, FName)
    End Sub

    Sub Make_Jp_GIMONHU(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_GIMONHU.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        ' Six elements: dot, dot, dash, dash, dot, dot.
        Add6Data(WavSave, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dot)

        writeWavHeader(lngSampling, 1, SND_NOSTOP, FName)
        writeData(WavSave, FName)
    End Sub

    Sub Make_Jp_HORE(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_HORE.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dash(i)
        Next i

        ' Six elements: dash, dot, dot, dash, dash, dash.
        Add6Data(WavSave, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dash)

        writeWavHeader(lngSampling, 1, SND_NOSTOP, FName)
        writeData(WavSave, FName)
    End Sub

    Sub Make_Jp_RATA(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_RATA.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        ' Full code: dot, dot, dot, dash, dot.
        Add5Data(WavSave, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dot)

        writeWavHeader(lngSampling, 1, SND_NOSTOP, FName)
        writeData(WavSave, FName)
    End Sub

    ''' <summary>
    ''' Voiced GA: dot, dash, dot, dot, then a pause, then the two-dot voicing mark.
    ''' </summary>
    Sub Make_Jp_GA(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_GA.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        Add4Data(WavSave, Wav_Dash, Wav_Dot, Wav_Dot)
        ' The base sign ends here. A gap of three times IntDot comes before the voicing mark so
        ' the two are heard as separate signs; an IntDot of 60 gives a gap of 180.
        AddSilence(WavSave, lngSampling, 0, (IntDot * 3))

        ' The voicing mark is two dots, added after the gap.
        Add3Data(WavSave, Wav_Dot, Wav_Dot)

        writeWavHeader(lngSampling, 1, SND_NOSTOP, FName)
        writeData(WavSave, FName)
    End Sub

    Sub Make_Jp_GI(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_GI.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dash(i)
        Next i

        ' Base sign: dash, dot, dash, dot, dot.
        Add5Data(WavSave, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dot)
        ' Same gap of three times IntDot before the voicing mark as in Make_Jp_GA.
        AddSilence(WavSave, lngSampling, 0, (IntDot * 3))

        Add3Data(WavSave, Wav_Dot, Wav_Dot)

        writeWavHeader(lngSampling, 1, SND_NOSTOP, FName)
        writeData(WavSave, FName)
    End Sub

    Sub Make_Jp_GU(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_GU.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        ' Base sign: dot, dot, dot, dash.
        Add4Data(WavSave, Wav_Dot, Wav_Dot, Wav_Dash)
        ' Same gap of three times IntDot before the voicing mark as in Make_Jp_GA.
        AddSilence(WavSave, lngSampling, 0, (IntDot * 3))

        Add3Data(WavSave, Wav_Dot, Wav_Dot)

        writeWavHeader(lngSampling, 1, SND_NOSTOP, FName)
        writeData(WavSave, FName)
    End Sub

    Sub Make_Jp_GE(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_GE.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dash(i)
        Next i

        ' Base sign: dash, dot, dash, dash.
        Add4Data(WavSave, Wav_Dot, Wav_Dash, Wav_Dash)
        ' Same gap of three times IntDot before the voicing mark as in Make_Jp_GA.
        AddSilence(WavSave, lngSampling, 0, (IntDot * 3))

        Add3Data(WavSave, Wav_Dot, Wav_Dot)

        writeWavHeader(lngSampling, 1, SND_NOSTOP, FName)
        writeData(WavSave, FName)
    End Sub

    Sub Make_Jp_GO(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_GO.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dash(i)
        Next i

        ' Base sign: four dashes.
        Add4Data(WavSave, Wav_Dash, Wav_Dash, Wav_Dash)
        ' Same gap of three times IntDot before the voicing mark as in Make_Jp_GA.
        AddSilence(WavSave, lngSampling, 0, (IntDot * 3))

        Add3Data(WavSave, Wav_Dot, Wav_Dot)

        writeWavHeader(lngSampling, 1, SND_NOSTOP, FName)
        writeData(WavSave, FName)
    End Sub

    Sub Make_Jp_ZA(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_ZA.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dash(i)
        Next i

        ' Base sign: dash, dot, dash, dot, dash.
        Add5Data(WavSave, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dash)
        ' Same gap of three times IntDot before the voicing mark as in Make_Jp_GA.
        AddSilence(WavSave, lngSampling, 0, (IntDot * 3))

        Add3Data(WavSave, Wav_Dot, Wav_Dot)

        writeWavHeader(lngSampling, 1, SND_NOSTOP, FName)
        writeData(WavSave, FName)
    End Sub

    Sub Make_Jp_ZI(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_ZI.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dash(i)
        Next i

        ' Base sign: dash, dash, dot, dash, dot.
        Add5Data(WavSave, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dot)
        ' Same gap of three times IntDot before the voicing mark as in Make_Jp_GA.
        AddSilence(WavSave, lngSampling, 0, (IntDot * 3))

        Add3Data(WavSave, Wav_Dot, Wav_Dot)

        writeWavHeader(lngSampling, 1, SND_NOSTOP, FName)
        writeData(WavSave, FName)
    End Sub

    Sub Make_Jp_ZU(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_ZU.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dash(i)
        Next i

        ' Base sign: dash, dash, dash, dot, dash.
        Add5Data(WavSave, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dash)
        ' Same gap of three times IntDot before the voicing mark as in Make_Jp_GA.
        AddSilence(WavSave, lngSampling, 0, (IntDot * 3))

        Add3Data(WavSave, Wav_Dot, Wav_Dot)

        writeWavHeader(lngSampling, 1, SND_NOSTOP, FName)
        writeData(WavSave, FName)
    End Sub

#End Region

End Module
