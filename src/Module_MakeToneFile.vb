Partial Module Module_MakeToneFile
    'サウンドファイル再生用
    Public Declare Function timeGetTime Lib "winmm.dll" () As Long
    Public Declare Function PlaySound Lib "winmm.dll" Alias "PlaySoundA" (ByVal pszSound As String, ByVal hmod As Long, ByVal fdwSound As Long) As Long
    Public Const SND_ASYNC = &H1 ' play asynchronously
    Public Const SND_SYNC = &H0 ' play synchronously (default)
    ''' <summary>
    ''' With this flag, pszSound is taken as a file path.
    ''' </summary>
    Public Const SND_FILENAME = &H20000

    Public Switch_Sync As String

    Public Wav_Dot() As Short
    Public Wav_Dash() As Short
    Public Wav_Gap() As Integer
    Public Wav_Temp1() As Short
    Public Wav_Temp2() As Short

    Public CountLetter As Integer
    Public PathWave As String
    Public PathTestWave As String
    Public SpeedDot As Integer

#Region "Ampbit: amp in dB -> bit"
    Public Function Ampbit(ByVal Ampdb As Double, ByVal LevRef As Integer) As Integer
        ' Amplitude is LevRef·10^(dB/20). For example, 6 dB with LevRef 10000 gives 19953.
        Ampbit = CInt(LevRef * (10 ^ (Ampdb / 20)))
    End Function
#End Region

#Region "Ampdb: amp in bit -> dB"
    Public Function Ampdb(ByVal Ampbit As Integer, ByVal LevRef As Integer) As Double
        Ampdb = 20 * Math.Log(Ampbit / LevRef)
    End Function
#End Region

#Region "PI: Pi = 3.14"
    Public Function PI() As Double
        PI = Math.Atan(1) * 4
    End Function
#End Region

#Region "mkEmptyTime: no use time"
    Public Sub mkEmptyTime(ByVal Etime As Long)
        Dim EndTime As Long
        ' VBでの空loopは"For～Next"だと最適化される。
        ' そこで"For～Next"の使用を避けて下のようにする。
        EndTime = timeGetTime
        ' The wait lasts at least Etime ms, because the loop keeps spinning while the elapsed time
        ' is still equal to Etime.
        Do While timeGetTime - EndTime <= Etime
            Dim NouseLoopCount As Integer = 0 'dummy
        Loop
    End Sub
#End Region

#Region "riseFall: make envelope of rise and fall"
    '1:if argument between rt and ft is nega number,no treat
    '2:if argument between rt and ft is zero,no treat
    Public Sub riseFall(ByRef dat() As Short, ByVal smpFreq As Long, ByVal riseTime As Double, ByVal falltime As Double, ByVal flag As Integer)
        Dim t As Long
        Dim k As Double
        Dim r As Long
        Dim phi As Double
        ' A negative flag, or any flag other than 1 and 3, leaves dat unchanged. A rise or fall
        ' time of 0 skips only that edge.
        If flag < 0 Then
            Exit Sub
        Else
            Select Case flag
                Case 1 'linear
                    If riseTime <> 0 Then
                        For t = 0 To riseTime * smpFreq / 1000 - 1
                            ' The ramp length is riseTime * smpFreq / 1000 samples. For example, 8
                            ' ms at 44100 Hz gives 352.8, and the gain grows from 0 by 1/352.8 per
                            ' sample.
                            dat(t) = CShort(dat(t) * (t / (riseTime * smpFreq / 1000)))
                        Next t
                    End If
                    If falltime <> 0 Then
                        For t = UBound(dat) - falltime * smpFreq / 1000 To UBound(dat)
                            ' The gain reaches 0 on the last sample. Both ramps must fit inside
                            ' dat, so the tone must last at least as long as each edge.
                            dat(t) = CShort(dat(t) * ((UBound(dat) - t) / (falltime * smpFreq / 1000)))
                        Next t
                    End If
                Case 2 'empty
                Case 3 'consine
                    If riseTime <> 0 Then
                        k = 500 / riseTime
                        ' r = smpFreq / (2k) = riseTime * smpFreq / 1000, which is half a period
                        ' of k and so exactly the ramp length. For example, 20 ms at 44100 Hz
                        ' gives k = 25 and r = 882 samples.
                        r = smpFreq / (2 * Math.Abs(k))
                        For t = 0 To r
                            ' The gain (1 - cos)/2 climbs from 0 at t = 0 to 1 at t = r. The array
                            ' must hold at least r + 1 samples.
                            dat(t) = CShort(dat(t) * (1 - Math.Cos(2 * PI() * k * t / smpFreq)) / 2)
                        Next t
                    End If
                    If falltime <> 0 Then
                        k = 500 / falltime
                        r = smpFreq / (2 * Math.Abs(k))
                        ' phi is chosen so the argument is π at t = UBound - r, where the gain is
                        ' 1, and 2π at t = UBound, where the gain is 0. The fall therefore mirrors
                        ' the rise and ends on silence.
                        phi = 2 * PI() * k * (UBound(dat) - r) / smpFreq - PI()
                        For t = UBound(dat) - r To UBound(dat)
                            dat(t) = CShort(dat(t) * (1 - Math.Cos(2 * PI() * k * t / smpFreq - phi)) / 2)
                        Next t
                    End If
            End Select
        End If
    End Sub
#End Region

    '作成日　2006.9.3
    Public Sub riseFallDot(ByVal dat() As Short, ByVal smpFreq As Long, ByVal riseTime As Double, ByVal falltime As Double, ByVal flag As Integer)
        Dim t As Long
        Dim k As Double
        Dim r As Long
        Dim phi As Double
        If flag < 0 Then
            Exit Sub
        Else
            Select Case flag
                Case 1 'linear
                    If riseTime <> 0 Then
                        For t = 0 To riseTime * smpFreq / 1000 - 1
                            dat(t) = CShort(dat(t) * (t / (riseTime * smpFreq / 1000)))
                        Next t
                    End If
                    If falltime <> 0 Then
                        For t = UBound(dat) - falltime * smpFreq / 1000 To UBound(dat)
                            dat(t) = CShort(dat(t) * ((UBound(dat) - t) / (falltime * smpFreq / 1000)))
                        Next t
                    End If
                Case 2 'empty
                Case 3 'consine
                    If riseTime <> 0 Then
                        k = 500 / riseTime
                        r = smpFreq / (2 * Math.Abs(k))
                        For t = 0 To r
                            dat(t) = CShort(dat(t) * (1 - Math.Cos(2 * PI() * k * t / smpFreq)) / 2)
                        Next t
                    End If
                    If falltime <> 0 Then
                        k = 500 / falltime
                        r = smpFreq / (2 * Math.Abs(k))
                        phi = 2 * PI() * k * (UBound(dat) - r) / smpFreq - PI()
                        For t = UBound(dat) - r To UBound(dat)
                            dat(t) = CShort(dat(t) * (1 - Math.Cos(2 * PI() * k * t / smpFreq - phi)) / 2)
                        Next t
                    End If
            End Select
            ' Wav_Temp1 refers to the same array object as dat, not a copy.
            Wav_Temp1 = dat
        End If
    End Sub

    Public Sub riseFallDash(ByVal dat() As Short, ByVal smpFreq As Long, ByVal riseTime As Double, ByVal falltime As Double, ByVal flag As Integer)
        Dim t As Long
        Dim k As Double
        Dim r As Long
        Dim phi As Double
        If flag < 0 Then
            Exit Sub
        Else
            Select Case flag
                Case 1 'linear
                    If riseTime <> 0 Then
                        For t = 0 To riseTime * smpFreq / 1000 - 1
                            dat(t) = CShort(dat(t) * (t / (riseTime * smpFreq / 1000)))
                        Next t
                    End If
                    If falltime <> 0 Then
                        For t = UBound(dat) - falltime * smpFreq / 1000 To UBound(dat)
                            dat(t) = CShort(dat(t) * ((UBound(dat) - t) / (falltime * smpFreq / 1000)))
                        Next t
                    End If
                Case 2 'empty
                Case 3 'consine
                    If riseTime <> 0 Then
                        k = 500 / riseTime
                        r = smpFreq / (2 * Math.Abs(k))
                        For t = 0 To r
                            dat(t) = CShort(dat(t) * (1 - Math.Cos(2 * PI() * k * t / smpFreq)) / 2)
                        Next t
                    End If
                    If falltime <> 0 Then
                        k = 500 / falltime
                        r = smpFreq / (2 * Math.Abs(k))
                        phi = 2 * PI() * k * (UBound(dat) - r) / smpFreq - PI()
                        For t = UBound(dat) - r To UBound(dat)
                            dat(t) = CShort(dat(t) * (1 - Math.Cos(2 * PI() * k * t / smpFreq - phi)) / 2)
                        Next t
                    End If
            End Select
            ' Wav_Temp2 refers to the same array object as dat, not a copy.
            Wav_Temp2 = dat
        End If
    End Sub
#Region "puretone: Sin pure tone"
    Public Sub puretone(ByRef dat() As Short, ByVal smpFreq As Long, ByVal LevRef As Integer, ByVal Tone As tonePar, ByVal flg As Integer)
        Dim t As Long
        Dim coef As Double
        Dim fExpcoef As Double
        Dim maxAmp As Double
        Dim k As Double

        ' The gain is 1 up to 0.45·smpFreq and falls linearly to 0 at smpFreq/2. At 44100 Hz, full
        ' gain holds up to 19845 Hz, and above Nyquist the clip to 0 silences the tone.
        coef = (smpFreq / 2 - Tone.freq) * 20 / smpFreq
        If coef < 0 Then
            coef = 0
        ElseIf coef > 1 Then
            coef = 1
        End If

        ' This is x / sin(x) with x = π·freq/smpFreq, the inverse of sin(x)/x. It is just above 1;
        ' for example, 800 Hz at 44100 Hz gives about 1.0005. A freq of 0 makes this 0/0.
        fExpcoef = PI() * Tone.freq / smpFreq / (Math.Sin(PI() * Tone.freq / smpFreq))
        ' Duration is in ms. For example, 60 ms at 44100 Hz gives 2646 samples, indexes 0 to 2645.
        ReDim dat(CInt(Tone.dur * smpFreq / 1000 - 1))

        ' CShort throws on values beyond ±32767. With LevRef 10000, amp must stay below about 10.3
        ' dB; the largest preset, 10 dB, gives 31623.
        maxAmp = LevRef * (10 ^ (Tone.amp / 20))
        For t = 0 To Tone.dur * smpFreq / 1000 - 1
            ' Each sample is taken at the middle of its interval (t + 0.5).
            dat(t) = CShort(coef * fExpcoef * maxAmp * Math.Sin(2 * PI() * Tone.freq * (t + 0.5) / smpFreq + Tone.iniPhase))
        Next t

        Module_MakeToneFile.riseFall(dat, smpFreq, Tone.rt, Tone.ft, flg)
    End Sub
#End Region

    '作成日　2006/08/27
    Public Sub puretone_dot(ByVal dat() As Short, ByVal smpFreq As Long, ByVal LevRef As Integer, ByVal Tone As tonePar, ByVal flg As Integer)
        Dim t As Long
        Dim coef As Double
        Dim fExpcoef As Double
        Dim maxAmp As Double
        Dim k As Double

        coef = (smpFreq / 2 - Tone.freq) * 20 / smpFreq
        If coef < 0 Then
            coef = 0
        ElseIf coef > 1 Then
            coef = 1
        End If

        fExpcoef = PI() * Tone.freq / smpFreq / (Math.Sin(PI() * Tone.freq / smpFreq))
        ' ReDim gives the ByVal parameter a new array, so the caller's variable keeps its old
        ' array. The finished tone is reachable only through Wav_Temp1, set in riseFallDot.
        ReDim dat(CInt(Tone.dur * smpFreq / 1000 - 1))

        maxAmp = LevRef * (10 ^ (Tone.amp / 20))
        For t = 0 To Tone.dur * smpFreq / 1000 - 1
            dat(t) = CShort(coef * fExpcoef * maxAmp * Math.Sin(2 * PI() * Tone.freq * (t + 0.5) / smpFreq + Tone.iniPhase))
        Next t

        Module_MakeToneFile.riseFallDot(dat, smpFreq, Tone.rt, Tone.ft, flg)
    End Sub

    Public Sub puretone_dash(ByVal dat() As Short, ByVal smpFreq As Long, ByVal LevRef As Integer, ByVal Tone As tonePar, ByVal flg As Integer)
        Dim t As Long
        Dim coef As Double
        Dim fExpcoef As Double
        Dim maxAmp As Double
        Dim k As Double

        coef = (smpFreq / 2 - Tone.freq) * 20 / smpFreq
        If coef < 0 Then
            coef = 0
        ElseIf coef > 1 Then
            coef = 1
        End If

        fExpcoef = PI() * Tone.freq / smpFreq / (Math.Sin(PI() * Tone.freq / smpFreq))
        ReDim dat(CInt(Tone.dur * smpFreq / 1000 - 1))

        maxAmp = LevRef * (10 ^ (Tone.amp / 20))
        For t = 0 To Tone.dur * smpFreq / 1000 - 1
            dat(t) = CShort(coef * fExpcoef * maxAmp * Math.Sin(2 * PI() * Tone.freq * (t + 0.5) / smpFreq + Tone.iniPhase))
        Next t

        Module_MakeToneFile.riseFallDash(dat, smpFreq, Tone.rt, Tone.ft, flg)
    End Sub

#Region "Gap: make silence"
    Public Sub Gap(ByVal dat() As Integer, ByVal smpFreq As Long, ByVal dur As Double)
        Dim t As Long
        ReDim dat(CInt(dur * smpFreq / 1000 - 1))
        For t = 0 To dur * smpFreq / 1000 - 1
            dat(t) = 0
        Next t
    End Sub
#End Region

#Region "GenwavHeader: generete Wav type header"
    Public Structure wavHeader
        Dim riffLabel As String '1 "RIFF"
        Dim totalSize As Integer '2 riffsize:totalsize-8:
        Dim waveLabel As String '3"WAVE"
        Dim fmtLabel As String '4 "fmt " 
        Dim fmtChkSize As Integer '5 chunk size of fmt label  
        Dim fmtTag As Short '6 WAVE_FORMAT_PCM=1
        Dim channelTag As Short '7 mono:1,  stereo:2 
        Dim smplPerSec As Integer '8 sampling rate
        Dim avgByte As Integer 'average data trans rate:smplPerSec * block Align
        Dim blockAlign As Short '10 number of bytes about 1sample:channel*nbits/8
        Dim bitParSmpl As Short '11 number of bits for 1 sampling data
        Dim dataLabel As String '12 "data"
        Dim datasize As Integer '13 size of data chank
    End Structure

    Public Function genWavHeader(ByVal smpl As Long, ByVal ch As Integer, ByVal bitNum As Integer) As wavHeader
        Dim wHdr As wavHeader
        With wHdr
            .riffLabel = "RIFF"
            .waveLabel = "WAVE"
            .fmtLabel = "fmt "
            .dataLabel = "data"
            .totalSize = 0
            .datasize = 0
            ' SND_NOSTOP is &H10, which is 16, the size of a PCM fmt chunk. Changing that constant
            ' changes this header field, and also the bit depth that Make_Dot and Make_Dash pass
            ' in.
            .fmtChkSize = SND_NOSTOP
            .fmtTag = 1
            .channelTag = CShort(ch)
            .smplPerSec = CInt(smpl)
            .bitParSmpl = CShort(bitNum)
            ' For example, mono 16-bit at 44100 Hz gives 88200 bytes per second and a blockAlign
            ' of 2.
            .avgByte = CInt(.channelTag * .smplPerSec * .bitParSmpl / 8)
            .blockAlign = CShort(.channelTag * .bitParSmpl / 8)
        End With
        genWavHeader = wHdr
    End Function

    Public Function writeWavHeader(ByVal smpl As Long, ByVal ch As Integer, ByVal bitNum As Integer, ByVal FilePath As String) As Boolean
        Dim wHdr As wavHeader
        Dim errMsg As String
        Dim fN As Integer

        wHdr = genWavHeader(smpl, ch, bitNum)

        fN = FreeFile()
        Try
            FileOpen(fN, FilePath, OpenMode.Binary, OpenAccess.Write)
            FilePut(fN, wHdr)
            FileClose(fN)
        Catch iExp As IO.IOException
            errMsg = iExp.Message
            MsgBox(errMsg, MsgBoxStyle.Critical, "エラー")
        End Try
    End Function

    Public Sub writeData(ByRef dat() As Short, ByVal FilePath As String)
        Dim fN As Integer
        Dim datasize As Integer
        Dim totalsize As Integer

        ' Each Short sample is 2 bytes.
        datasize = (UBound(dat) - LBound(dat) + 1) * 2
        ' The RIFF size counts everything after its own 8 bytes, so it is 36 header bytes plus the
        ' data. For example, 2646 samples give datasize 5292 and totalsize 5328.
        totalsize = datasize + 36

        '1  "RIFF" { riff size }
        fN = FreeFile()
        FileOpen(fN, FilePath, OpenMode.Binary, OpenAccess.Write)
        ' Binary-mode positions are 1-based. Position 5 is byte 4 (the RIFF size), 41 is byte 40
        ' (the data size) and 45 is byte 44 (the first sample) of the standard 44-byte WAV header.
        Seek(fN, 41)
        FilePut(fN, datasize, 41)
        Seek(fN, 5)
        FilePut(fN, totalsize, 5)
        Seek(fN, 45)
        FilePut(fN, dat, 45)

        FileClose(fN)
    End Sub
#End Region

    '作成日 2006.8.28
    Public Sub Wave_Dot(ByVal Quality As Integer, ByVal Volume As Integer, ByVal Speed As Integer, _
                 ByVal Frequency As Integer, ByVal Bwd_Time As Integer, ByVal lngSampling As Long)

        Dim smpFreq As Long
        Dim LevRef As Integer
        Dim dur As Double
        Dim flg As Integer
        Dim GapLen As Double

        Dim Tone As tonePar

        ' Quality picks the rise and fall time in ms. Quality 5 gives 0, so both edges are skipped
        ' and the tone switches on and off hard. A value outside 1 to 5 leaves flg at 0, so no
        ' envelope is applied.
        Select Case Quality
            Case 1  '（ドット）
                flg = 1
                Tone.rt = 55
                Tone.ft = 55
            Case 2 '（ドッグ）
                flg = 1
                Tone.rt = 35
                Tone.ft = 35
            Case 3  '（短点）
                flg = 1
                Tone.rt = 20
                Tone.ft = 20
            Case 4 '（短点）
                flg = 1
                Tone.rt = 8
                Tone.ft = 8
            Case 5  '（短点）
                flg = 1
                Tone.rt = 0
                Tone.ft = 0
        End Select

        ' Volume is the gain in dB over LevRef. A value outside 1 to 5 leaves amp at 0 dB.
        Select Case Volume
            Case 1  '（小）
                Tone.amp = 0
            Case 2 '（小）
                Tone.amp = 2
            Case 3 '（中）
                Tone.amp = 5
            Case 4 '（大）
                Tone.amp = 8
            Case 5 '（大）
                Tone.amp = 10
        End Select

        smpFreq = lngSampling
        LevRef = 10000
        dur = Speed
        GapLen = Bwd_Time - Bwd_Time

        Tone.freq = Frequency
        Tone.dur = Speed

        ' The result lands in the module-level Wav_Dot, which Make_Dot writes out. Wave_Dot must
        ' therefore run before Make_Dot.
        puretone(Wav_Dot, lngSampling, LevRef, Tone, flg)
        ' A lead of 0 and a tail of Speed ms means each file ends with one dot length of silence.
        AddSilence(Wav_Dot, lngSampling, 0, Speed)

    End Sub

    Public Sub Wave_Dash(ByVal Quality As Integer, ByVal Volume As Integer, ByVal Speed As Integer, _
        ByVal Frequency As Integer, ByVal Bwd_Time As Integer, ByVal lngSampling As Long)

        Dim smpFreq As Long
        Dim LevRef As Integer
        Dim dur As Double
        Dim flg As Integer
        Dim GapLen As Double

        Dim Tone As tonePar

        Select Case Quality
            Case 1  '（ドット）
                flg = 1
                Tone.rt = 55
                Tone.ft = 55
            Case 2 '（ドッグ）
                flg = 1
                Tone.rt = 35
                Tone.ft = 35
            Case 3  '（短点）
                flg = 1
                Tone.rt = 20
                Tone.ft = 20
            Case 4 '（短点）
                flg = 1
                Tone.rt = 8
                Tone.ft = 8
            Case 5  '（短点）
                flg = 1
                Tone.rt = 0
                Tone.ft = 0
        End Select

        Select Case Volume
            Case 1  '（小）
                Tone.amp = 0
            Case 2 '（小）
                Tone.amp = 2
            Case 3 '（中）
                Tone.amp = 5
            Case 4 '（大）
                Tone.amp = 8
            Case 5 '（大）
                Tone.amp = 10
        End Select

        smpFreq = lngSampling
        LevRef = 10000
        dur = Speed
        GapLen = Bwd_Time - Bwd_Time

        Tone.freq = Frequency
        ' A dash lasts three dots. Both signals are followed by one dot length of silence, giving
        ' the 1:3 dot-to-dash ratio with a one-dot gap.
        Tone.dur = Speed * 3

        puretone(Wav_Dash, lngSampling, LevRef, Tone, flg)
        AddSilence(Wav_Dash, lngSampling, 0, Speed)

    End Sub

    Public Sub Make_Dot(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim iFilePath As String
        iFilePath = Application.StartupPath & "\Sound\dot.wav"

        ' The header must be written first. writeData then patches the two size fields that
        ' genWavHeader leaves at 0 and appends the samples.
        writeWavHeader(lngSampling, 1, SND_NOSTOP, iFilePath)
        writeData(Wav_Dot, iFilePath)
    End Sub

    Public Sub Make_Dash(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim iFilePath As String
        iFilePath = Application.StartupPath & "\Sound\dash.wav"

        writeWavHeader(lngSampling, 1, SND_NOSTOP, iFilePath)
        writeData(Wav_Dash, iFilePath)
    End Sub

    Public Sub Make_Dot2(ByVal Speed As Short, ByVal intFrequency As Integer, ByVal lngSampling As Long)

    End Sub
#Region "AddSilense: add silence outside apoint of data"
    Public Sub AddSilence(ByRef dat() As Short, ByVal smpFreq As Long, ByVal InitS As Double, ByVal TermS As Double)
        Dim t As Long
        Dim datLen As Long
        Dim InitData As Long
        Dim TermData As Long

        datLen = UBound(dat) + 1
        ' This is rounded to a whole sample count. For example, 1 ms at 44100 Hz gives 44, not
        ' 44.1.
        InitData = InitS * smpFreq / 1000
        TermData = TermS * smpFreq / 1000
        ReDim Preserve dat(datLen + InitData + TermData - 1)
        ' The tail is zeroed and the samples are moved from the end backwards. This keeps the
        ' shift by InitData from overwriting samples not yet copied.
        For t = datLen + InitData + TermData - 1 To datLen + InitData Step -1
            dat(t) = 0
        Next t
        For t = datLen + InitData - 1 To InitData Step -1
            dat(t) = dat(t - InitData)
        Next t
        For t = InitData - 1 To 0 Step -1
            dat(t) = 0
        Next t
    End Sub
#End Region


#Region "AddSilense: add silence outside apoint of data"
    '作成日　2006.9.3
    Public Sub AddSilenceDot(ByVal dat() As Short, ByVal smpFreq As Long, ByVal InitS As Double, ByVal TermS As Double)
        Dim t As Long
        Dim datLen As Long
        Dim InitData As Long
        Dim TermData As Long

        datLen = UBound(dat) + 1
        InitData = InitS * smpFreq / 1000
        TermData = TermS * smpFreq / 1000
        ReDim Preserve dat(datLen + InitData + TermData - 1)
        For t = datLen + InitData + TermData - 1 To datLen + InitData Step -1
            dat(t) = 0
        Next t
        For t = datLen + InitData - 1 To InitData Step -1
            dat(t) = dat(t - InitData)
        Next t
        For t = InitData - 1 To 0 Step -1
            dat(t) = 0
        Next t

        ' ReDim Preserve made a new local array. This assignment is the only way the padded data
        ' leaves this routine.
        Wav_Temp1 = dat
    End Sub
#End Region


#Region "AddSilense: add silence outside apoint of data"
    Public Sub AddSilenceDash(ByVal dat() As Short, ByVal smpFreq As Long, ByVal InitS As Double, ByVal TermS As Double)
        Dim t As Long
        Dim datLen As Long
        Dim InitData As Long
        Dim TermData As Long

        datLen = UBound(dat) + 1
        InitData = InitS * smpFreq / 1000
        TermData = TermS * smpFreq / 1000
        ReDim Preserve dat(datLen + InitData + TermData - 1)
        For t = datLen + InitData + TermData - 1 To datLen + InitData Step -1
            dat(t) = 0
        Next t
        For t = datLen + InitData - 1 To InitData Step -1
            dat(t) = dat(t - InitData)
        Next t
        For t = InitData - 1 To 0 Step -1
            dat(t) = 0
        Next t

        ' ReDim Preserve made a new local array. This assignment is the only way the padded data
        ' leaves this routine.
        Wav_Temp2 = dat
    End Sub
#End Region

#Region "AddData: add two data"
    Public Sub Add2Data(ByRef dat1() As Short, ByRef dat2() As Short)
        Dim t As Integer
        Dim datLen1 As Integer
        Dim datLen2 As Integer

        datLen1 = UBound(dat1) + 1
        datLen2 = UBound(dat2) + 1
        ' dat1 grows to hold dat2 after its own samples, and dat2 is only read. An empty array has
        ' UBound -1 and adds nothing.
        ReDim Preserve dat1(datLen1 + datLen2 - 1)
        For t = datLen1 To datLen1 + datLen2 - 1
            dat1(t) = dat2(t - datLen1)
        Next t
    End Sub

    Public Sub Add3Data(ByRef dat1() As Short, ByRef dat2() As Short, ByRef dat3() As Short)
        Dim t As Long
        Dim datLen1 As Long
        Dim datLen2 As Long
        Dim datLen3 As Long

        datLen1 = UBound(dat1) + 1
        datLen2 = UBound(dat2) + 1
        datLen3 = UBound(dat3) + 1
        ReDim Preserve dat1(datLen1 + datLen2 - 1)
        For t = datLen1 To datLen1 + datLen2 - 1
            dat1(t) = dat2(t - datLen1)
        Next t
        ' Each ReDim Preserve extends dat1 by one more block, so the blocks stay in argument
        ' order.
        ReDim Preserve dat1(datLen1 + datLen2 + datLen3 - 1)
        For t = datLen1 + datLen2 To datLen1 + datLen2 + datLen3 - 1
            dat1(t) = dat3(t - (datLen2 + datLen1))
        Next t
    End Sub

    Public Sub Add4Data(ByRef dat1() As Short, ByRef dat2() As Short, ByRef dat3() As Short, ByRef dat4() As Short)
        Dim t As Long
        Dim datLen1 As Long
        Dim datLen2 As Long
        Dim datLen3 As Long
        Dim datLen4 As Long

        datLen1 = UBound(dat1) + 1
        datLen2 = UBound(dat2) + 1
        datLen3 = UBound(dat3) + 1
        datLen4 = UBound(dat4) + 1
        ReDim Preserve dat1(datLen1 + datLen2 - 1)
        For t = datLen1 To datLen1 + datLen2 - 1
            dat1(t) = dat2(t - datLen1)
        Next t
        ReDim Preserve dat1(datLen1 + datLen2 + datLen3 - 1)
        For t = datLen1 + datLen2 To datLen1 + datLen2 + datLen3 - 1
            dat1(t) = dat3(t - (datLen2 + datLen1))
        Next t
        ReDim Preserve dat1(datLen1 + datLen2 + datLen3 + datLen4 - 1)
        For t = datLen1 + datLen2 + datLen3 To datLen1 + datLen2 + datLen3 + datLen4 - 1
            dat1(t) = dat4(t - (datLen3 + datLen2 + datLen1))
        Next t
    End Sub

    Public Sub Add5Data(ByRef dat1() As Short, ByRef dat2() As Short, ByRef dat3() As Short, ByRef dat4() As Short, ByRef dat5() As Short)
        Dim t As Long
        Dim datLen1 As Long
        Dim datLen2 As Long
        Dim datLen3 As Long
        Dim datLen4 As Long
        Dim datLen5 As Long

        datLen1 = UBound(dat1) + 1
        datLen2 = UBound(dat2) + 1
        datLen3 = UBound(dat3) + 1
        datLen4 = UBound(dat4) + 1
        datLen5 = UBound(dat5) + 1
        ReDim Preserve dat1(datLen1 + datLen2 - 1)
        For t = datLen1 To datLen1 + datLen2 - 1
            dat1(t) = dat2(t - datLen1)
        Next t
        ReDim Preserve dat1(datLen1 + datLen2 + datLen3 - 1)
        For t = datLen1 + datLen2 To datLen1 + datLen2 + datLen3 - 1
            dat1(t) = dat3(t - (datLen2 + datLen1))
        Next t
        ReDim Preserve dat1(datLen1 + datLen2 + datLen3 + datLen4 - 1)
        For t = datLen1 + datLen2 + datLen3 To datLen1 + datLen2 + datLen3 + datLen4 - 1
            dat1(t) = dat4(t - (datLen3 + datLen2 + datLen1))
        Next t
        ReDim Preserve dat1(datLen1 + datLen2 + datLen3 + datLen4 + datLen5 - 1)
        For t = datLen1 + datLen2 + datLen3 + datLen4 To datLen1 + datLen2 + datLen3 + datLen4 + datLen5 - 1
            dat1(t) = dat5(t - (datLen4 + datLen3 + datLen2 + datLen1))
        Next t
    End Sub
#End Region

End Module
