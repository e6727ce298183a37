' Builds Morse-code sound as 16-bit mono PCM WAV files. Wave_Dot and Wave_Dash synthesise one dot
' and one dash into the shared arrays Wav_Dot and Wav_Dash: a sine tone with a rise and fall
' envelope, followed by one element-length of silence. The Make_ procedures copy those arrays,
' join them with AddSilence and the AddNData helpers into the pattern for one character, and write
' it to a file named after that character in the Sound folder beside the executable.
' PlMakeWaveFileTotalSound does the same for every character of a string (Latin letters, digits,
' punctuation and kana) and writes a single file, with intDot·2 ms of silence after each
' character. The order of calls matters: Wave_Dot and Wave_Dash must fill the shared arrays before
' any builder reads them, and writeWavHeader must lay down the 44-byte header before writeData
' patches the sizes and appends the samples.
Imports System.IO
Partial Module Module_MakeToneFile
    'サウンドファイル再生用
    Public Declare Function timeGetTime Lib "winmm.dll" () As Integer
    ''' <summary>
    ''' Windows PlaySound from winmm.dll, bound to its ANSI entry point. The SND_ constants below
    ''' are its fdwSound flags and are combined with Or: SND_FILENAME Or SND_ASYNC plays the file
    ''' named by pszSound and returns at once.
    ''' </summary>
    Public Declare Function PlaySound Lib "winmm.dll" Alias "PlaySoundA" (ByVal pszSound As String, ByVal hmod As Long, ByVal fdwSound As Long) As Long
    ''' <summary>
    ''' SND_ASYNC makes PlaySound return as soon as playback has started. Without it the call
    ''' returns only when the sound has finished.
    ''' </summary>
    Public Const SND_ASYNC = &H1 ' play asynchronously
    ''' <summary>
    ''' Being zero, SND_SYNC adds nothing when combined with Or; it only names the default
    ''' behaviour.
    ''' </summary>
    Public Const SND_SYNC = &H0 ' play synchronously (default)
    ''' <summary>
    ''' SND_FILENAME tells PlaySound that pszSound is a path to a sound file rather than the name of
    ''' a resource or system sound.
    ''' </summary>
    Public Const SND_FILENAME = &H20000

    Public Switch_Sync As String

    ''' <summary>
    ''' Shared dot element: Speed ms of tone followed by Speed ms of silence. Wave_Dot writes it and
    ''' every builder below reads it. The builders copy it or only read it, so one Wave_Dot call
    ''' serves all characters until the next call replaces it.
    ''' </summary>
    Public Wav_Dot() As Short
    ''' <summary>
    ''' Shared dash element: 3×Speed ms of tone followed by a single Speed ms gap. Wave_Dash writes
    ''' it, and the builders read it the same way they read Wav_Dot.
    ''' </summary>
    Public Wav_Dash() As Short
    ''' <summary>
    ''' Holds Integer elements, the type Gap fills, unlike the Short sample arrays around it.
    ''' </summary>
    Public Wav_Gap() As Integer
    ''' <summary>
    ''' Receives the enveloped dot from riseFallDot and the padded array from AddSilenceDot. Both
    ''' procedures take their data ByVal, so this field is the way their newly allocated arrays
    ''' reach the rest of the module.
    ''' </summary>
    Public Wav_Temp1() As Short
    ''' <summary>
    ''' Counterpart of Wav_Temp1 for the dash path: riseFallDash and AddSilenceDash leave their
    ''' results here.
    ''' </summary>
    Public Wav_Temp2() As Short

    Public CountLetter As Integer
    Public PathWave As String
    Public PathTestWave As String
    Public SpeedDot As Integer

#Region "Ampbit: amp in dB -> bit"
    ''' <summary>
    ''' Converts a level in dB relative to LevRef into a linear sample amplitude, LevRef·10^(dB/20),
    ''' rounded by CInt. With LevRef 10000, 6 dB gives 19953 and −6 dB gives 5012. The result must
    ''' fit an Integer, or CInt throws.
    ''' </summary>
    Public Function Ampbit(ByVal Ampdb As Double, ByVal LevRef As Integer) As Integer
        Ampbit = CInt(LevRef * (10 ^ (Ampdb / 20)))
    End Function
#End Region

#Region "Ampdb: amp in bit -> dB"
    ''' <summary>
    ''' Inverse of Ampbit: 20·log10(Ampbit/LevRef), so 19953 against 10000 gives about 6.0 dB. The /
    ''' operator divides as Double, so no integer truncation happens. An Ampbit of 0 yields negative
    ''' infinity, and a negative Ampbit yields NaN.
    ''' </summary>
    Public Function Ampdb(ByVal Ampbit As Integer, ByVal LevRef As Integer) As Double
        Ampdb = 20 * Math.Log10(Ampbit / LevRef)
    End Function
#End Region

#Region "PI: Pi = 3.14"
    ''' <summary>
    ''' Returns π, about 3.14159265, from 4·atan(1). The tone and envelope code calls it on every
    ''' sample rather than holding a constant.
    ''' </summary>
    Public Function PI() As Double
        PI = Math.Atan(1) * 4
    End Function
#End Region

#Region "mkEmptyTime: no use time"
    ''' <summary>
    ''' Waits by spinning on the calling thread until timeGetTime, the system millisecond counter,
    ''' has moved more than Etime past its starting value. Nothing else runs on that thread during
    ''' the wait, so a window it owns does not repaint.
    ''' </summary>
    Public Sub mkEmptyTime(ByVal Etime As Long)
        Dim StartTime As Long
        ' VBでの空loopは"For～Next"だと最適化される。
        ' そこで"For～Next"の使用を避けて下のようにする。
        StartTime = timeGetTime
        ' The elapsed time is recomputed on every pass. An Etime of 0 still spins until the
        ' counter moves on by at least 1 ms, and a negative Etime ends on the first test.
        Do While timeGetTime - StartTime <= Etime
            Dim NouseLoopCount As Integer = 0 'dummy
        Loop
    End Sub
#End Region

#Region "riseFall: make envelope of rise and fall"
    '1:if argument between rt and ft is nega number,no treat
    '2:if argument between rt and ft is zero,no treat
    Public Sub riseFall(ByRef dat() As Short, ByVal smpFreq As Long, ByVal riseTime As Double, ByVal falltime As Double, ByVal flag As Integer)
        ' Shapes the start and end of dat in place, since dat is ByRef. flag 1 applies linear
        ' ramps, 2 leaves the data as it is, 3 applies raised-cosine ramps, and any other value
        ' does nothing (negative values leave at once). riseTime and falltime are milliseconds,
        ' turned into sample counts as ms·smpFreq/1000, and a time of zero skips that ramp.
        ' puretone calls this right after writing the sine.
        Dim t As Long
        Dim k As Double
        Dim r As Long
        Dim phi As Double
        If flag < 0 Then
            Exit Sub
        Else
            Select Case flag
                Case 1 'linear
                    ' An edge longer than the tone (quality 1 or 2 at a fast speed) is cut to the
                    ' tone's length, so that both ramps stay inside dat.
                    riseTime = Math.Min(riseTime, UBound(dat) * 1000 / smpFreq)
                    ' With 400 samples at 8000 Hz the cap is 399×1000/8000 = 49.875 ms, so a 55 ms
                    ' edge becomes a 399-sample ramp. When the two edges overlap like this, both
                    ' gains act on the same samples and multiply.
                    falltime = Math.Min(falltime, UBound(dat) * 1000 / smpFreq)
                    If riseTime <> 0 Then
                        ' t covers n = riseTime·smpFreq/1000 samples with gain t/n, rising from 0
                        ' to (n−1)/n; 8 ms at 8000 Hz gives n = 64 and gains 0, 1/64 … 63/64. The
                        ' Double bounds are rounded to the Long t, so 55 ms at 11025 Hz (606.375 −
                        ' 1) ends at 605.
                        For t = 0 To riseTime * smpFreq / 1000 - 1
                            dat(t) = CShort(dat(t) * (t / (riseTime * smpFreq / 1000)))
                        Next t
                    End If
                    If falltime <> 0 Then
                        ' The fall starts n samples before the end, where (UBound − t)/n is
                        ' exactly 1, so it spans n + 1 samples: 8 ms at 8000 Hz covers UBound−64
                        ' through UBound.
                        For t = UBound(dat) - falltime * smpFreq / 1000 To UBound(dat)
                            ' The gain reaches 0 on the last sample.
                            dat(t) = CShort(dat(t) * ((UBound(dat) - t) / (falltime * smpFreq / 1000)))
                        Next t
                    End If
                ' Flag 2 selects no envelope, and the tone keeps its hard edges.
                Case 2 'empty
                Case 3 'consine
                    If riseTime <> 0 Then
                        ' k is the frequency, in Hz, of a cosine whose half period is riseTime ms.
                        ' For example, 20 ms gives k = 25.
                        k = 500 / riseTime
                        ' r is the ramp length in samples, smpFreq/(2k) = riseTime·smpFreq/1000,
                        ' so 20 ms at 8000 Hz gives 160. dat must hold at least r + 1 samples,
                        ' because the loop below runs from 0 to r.
                        r = smpFreq / (2 * Math.Abs(k))
                        ' The gain (1 − cos(2πkt/fs))/2 climbs from 0 at t = 0 to 1 at t = r,
                        ' where the cosine argument reaches π. With r = 160 that is 161 scaled
                        ' samples.
                        For t = 0 To r
                            dat(t) = CShort(dat(t) * (1 - Math.Cos(2 * PI() * k * t / smpFreq)) / 2)
                        Next t
                    End If
                    If falltime <> 0 Then
                        k = 500 / falltime
                        r = smpFreq / (2 * Math.Abs(k))
                        ' phi shifts the cosine so that its argument is π (gain 1) at t = UBound −
                        ' r and 2π (gain 0) at t = UBound. With r = 160 the last 161 samples fade
                        ' out, and dat again needs more than r samples.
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
        ' Applies the same envelopes as riseFall to a dat passed ByVal. The ramps scale the
        ' caller's array in place anyway, because an array passed ByVal still shares its elements,
        ' and the result is also kept in Wav_Temp1. For linear ramps each edge must fit inside
        ' dat: riseTime·smpFreq/1000 must not exceed UBound(dat).
        Dim t As Long
        Dim k As Double
        Dim r As Long
        Dim phi As Double
        ' A negative flag returns before Wav_Temp1 is assigned, so the field keeps whatever it
        ' held before.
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
            ' Wav_Temp1 now refers to the same array as dat, so the enveloped samples outlive this
            ' call.
            Wav_Temp1 = dat
        End If
    End Sub

    ''' <summary>
    ''' Twin of riseFallDot that leaves its result in Wav_Temp2. The same rule applies: linear edges
    ''' must fit inside dat, and the caller's elements are scaled in place.
    ''' </summary>
    Public Sub riseFallDash(ByVal dat() As Short, ByVal smpFreq As Long, ByVal riseTime As Double, ByVal falltime As Double, ByVal flag As Integer)
        Dim t As Long
        Dim k As Double
        Dim r As Long
        Dim phi As Double
        ' A negative flag returns without touching Wav_Temp2.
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
            ' Wav_Temp2 takes the same array reference as dat, not a copy.
            Wav_Temp2 = dat
        End If
    End Sub
#Region "puretone: Sin pure tone"
    ''' <summary>
    ''' Fills dat with dur ms of a sine at Tone.freq, sampled at smpFreq and scaled to
    ''' LevRef·10^(amp/20) and two frequency-dependent factors, then applies the flg envelope
    ''' through riseFall. Because dat is ByRef, the caller's variable receives the newly allocated
    ''' array. Wave_Dot and Wave_Dash call it to make the shared dot and dash.
    ''' </summary>
    Public Sub puretone(ByRef dat() As Short, ByVal smpFreq As Long, ByVal LevRef As Integer, ByVal Tone As tonePar, ByVal flg As Integer)
        Dim t As Long
        Dim coef As Double
        Dim fExpcoef As Double
        Dim maxAmp As Double

        ' coef is 1 up to 0.45·smpFreq and falls linearly to 0 at smpFreq/2, via (fs/2 − f)·20/fs.
        ' At 8000 Hz, 800 Hz gives 8, which is clipped to 1; 3900 Hz gives 0.25; and 4000 Hz or
        ' above gives 0.
        coef = (smpFreq / 2 - Tone.freq) * 20 / smpFreq
        If coef < 0 Then
            coef = 0
        ElseIf coef > 1 Then
            coef = 1
        End If

        ' fExpcoef is x/sin x with x = π·f/fs. It is 1 as f nears 0 and grows with f: 800 Hz at
        ' 8000 Hz gives x = 0.314 and a factor of 1.0166. At f = 0 the ratio is 0/0, which is not
        ' a number.
        fExpcoef = PI() * Tone.freq / smpFreq / (Math.Sin(PI() * Tone.freq / smpFreq))
        ' The array holds dur·fs/1000 samples, so 50 ms at 8000 Hz is ReDim dat(399), 400 samples.
        ReDim dat(CInt(Tone.dur * smpFreq / 1000 - 1))

        ' Same formula as Ampbit: 10 dB over LevRef 10000 gives 31623.
        maxAmp = LevRef * (10 ^ (Tone.amp / 20))
        For t = 0 To Tone.dur * smpFreq / 1000 - 1
            ' Each sample is taken at the middle of its interval, (t + 0.5)/fs, with iniPhase in
            ' radians added to the argument. CShort throws OverflowException if
            ' coef·fExpcoef·maxAmp·sin leaves −32768..32767, so amp and LevRef must keep that
            ' product in range; 10 dB over 10000 already reaches 31623 before the factors.
            dat(t) = CShort(coef * fExpcoef * maxAmp * Math.Sin(2 * PI() * Tone.freq * (t + 0.5) / smpFreq + Tone.iniPhase))
        Next t

        ' The envelope is applied last, to the finished sine, and in place through the ByRef
        ' array.
        Module_MakeToneFile.riseFall(dat, smpFreq, Tone.rt, Tone.ft, flg)
    End Sub
#End Region

    '作成日　2006/08/27
    Public Sub puretone_dot(ByVal dat() As Short, ByVal smpFreq As Long, ByVal LevRef As Integer, ByVal Tone As tonePar, ByVal flg As Integer)
        ' Does the same synthesis as puretone, but dat is ByVal. The ReDim below gives only this
        ' local a new array, so the caller's variable is not changed. The tone leaves this
        ' procedure only through riseFallDot, which stores it in Wav_Temp1 unless flg is negative.
        Dim t As Long
        Dim coef As Double
        Dim fExpcoef As Double
        Dim maxAmp As Double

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

        ' Passes the new local array to riseFallDot; that call is the only route by which the
        ' samples leave this procedure.
        Module_MakeToneFile.riseFallDot(dat, smpFreq, Tone.rt, Tone.ft, flg)
    End Sub

    ''' <summary>
    ''' Twin of puretone_dot whose result reaches Wav_Temp2 through riseFallDash. The caller's own
    ''' array variable is not replaced.
    ''' </summary>
    Public Sub puretone_dash(ByVal dat() As Short, ByVal smpFreq As Long, ByVal LevRef As Integer, ByVal Tone As tonePar, ByVal flg As Integer)
        Dim t As Long
        Dim coef As Double
        Dim fExpcoef As Double
        Dim maxAmp As Double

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
    ''' <summary>
    ''' Makes dur ms of silence in an Integer array, not a Short one like the tone arrays. ReDim
    ''' already fills the array with zeros, and the loop writes zero again. 60 ms at 8000 Hz gives
    ''' 480 samples. A dur of 0 gives ReDim dat(−1), an empty array, and the loop does not run.
    ''' </summary>
    Public Sub Gap(ByRef dat() As Integer, ByVal smpFreq As Long, ByVal dur As Double)
        Dim t As Long
        ReDim dat(CInt(dur * smpFreq / 1000 - 1))
        For t = 0 To dur * smpFreq / 1000 - 1
            dat(t) = 0
        Next t
    End Sub
#End Region

#Region "GenwavHeader: generete Wav type header"

    ''' <summary>
    ''' Returns a 44-byte canonical PCM WAV header for smpl samples per second, ch channels and
    ''' bitNum bits. Mono 16-bit at 8000 Hz gives avgByte 16000 and blockAlign 2.
    ''' </summary>
    Public Function genWavHeader(ByVal smpl As Long, ByVal ch As Integer, ByVal bitNum As Integer) As wavHeader
        Dim wHdr As wavHeader
        With wHdr
            .riffLabel = "RIFF"
            .waveLabel = "WAVE"
            .fmtLabel = "fmt "
            .dataLabel = "data"
            ' Both sizes are unknown until the samples are written; writeData overwrites them at
            ' byte offsets 4 and 40.
            .totalSize = 0
            .datasize = 0
            ' 16 is the size of a PCM fmt chunk.
            .fmtChkSize = 16
            ' Format tag 1 marks uncompressed PCM.
            .fmtTag = 1
            .channelTag = CShort(ch)
            .smplPerSec = CInt(smpl)
            .bitParSmpl = CShort(bitNum)
            ' Bytes per second: channels × rate × bits / 8.
            .avgByte = CInt(.channelTag * .smplPerSec * .bitParSmpl / 8)
            ' Bytes per sample frame. writeData counts 2 bytes per sample, which matches this for
            ' 16-bit mono, the format every call to writeWavHeader here requests.
            .blockAlign = CShort(.channelTag * .bitParSmpl / 8)
        End With
        genWavHeader = wHdr
    End Function

    ''' <summary>
    ''' Opens FilePath and writes the header from genWavHeader at its start, then returns True. An
    ''' IOException shows its message in a box, and the result stays at its default of False.
    ''' Make_Dot and Make_Dash write samples only on True; the other builders call writeData without
    ''' checking.
    ''' </summary>
    Public Function writeWavHeader(ByVal smpl As Long, ByVal ch As Integer, ByVal bitNum As Integer, ByVal FilePath As String) As Boolean
        Dim wHdr As wavHeader
        Dim fN As Integer

        wHdr = genWavHeader(smpl, ch, bitNum)

        ' FreeFile returns the next unused VB file number, which the FileOpen, FilePut and
        ' FileClose calls below share.
        fN = FreeFile()
        Try
            FileOpen(fN, FilePath, OpenMode.Binary, OpenAccess.Write)
            ' FilePut writes the structure's fields back to back in declaration order. The
            ' VBFixedString(4) labels take exactly four bytes each, so the header is 44 bytes,
            ' with the sizes at offsets 4 and 40.
            FilePut(fN, wHdr)
            FileClose(fN)
            writeWavHeader = True
        Catch iExp As IO.IOException
            MsgBox(iExp.Message, MsgBoxStyle.Critical, "エラー")
        End Try
    End Function

    ''' <summary>
    ''' Patches the RIFF size and the data size into a file whose 44-byte header writeWavHeader has
    ''' already written, then writes dat after it. Each sample is 2 bytes, so 4800 samples give a
    ''' datasize of 9600 and a totalsize of 9636, which is the file length minus the 8-byte RIFF
    ''' preamble.
    ''' </summary>
    Public Sub writeData(ByRef dat() As Short, ByVal FilePath As String)
        Dim fN As Integer
        Dim datasize As Integer
        Dim totalsize As Integer

        ' Counts from LBound, so every element of dat, including index 0, is written to the file.
        datasize = (UBound(dat) - LBound(dat) + 1) * 2
        totalsize = datasize + 36

        '1  "RIFF" { riff size }
        fN = FreeFile()
        FileOpen(fN, FilePath, OpenMode.Binary, OpenAccess.Write)
        ' Positions in Binary mode are 1-based byte positions: 41 is offset 40 (the data chunk
        ' size), 5 is offset 4 (the RIFF size) and 45 is offset 44, where the first sample goes.
        Seek(fN, 41)
        FilePut(fN, datasize, 41)
        Seek(fN, 5)
        FilePut(fN, totalsize, 5)
        Seek(fN, 45)
        ' With ArrayIsDynamic left at its default of False, FilePut writes the elements as raw
        ' little-endian 16-bit values with no length prefix.
        FilePut(fN, dat, 45)

        FileClose(fN)
    End Sub
#End Region

    '作成日 2006.8.28
    Public Sub Wave_Dot(ByVal Quality As Integer, ByVal Volume As Integer, ByVal Speed As Integer, _
                 ByVal Frequency As Integer, ByVal Bwd_Time As Integer, ByVal lngSampling As Long)

        ' Synthesises the shared dot into Wav_Dot: a Speed ms tone at Frequency Hz, sampled at
        ' lngSampling, followed by Speed ms of silence, so the gap between elements travels with
        ' each dot. Speed 60 at 8000 Hz gives 480 tone samples plus 480 silent ones, UBound 959.
        ' This must run before any Make_ builder reads Wav_Dot.
        Dim smpFreq As Long
        Dim LevRef As Integer
        Dim dur As Double
        Dim flg As Integer
        Dim GapLen As Double

        Dim Tone As tonePar

        ' Quality picks equal rise and fall times for the linear envelope: 55, 35, 20, 8 or 0 ms
        ' for values 1 to 5. Any other value leaves flg at 0, which riseFall does not act on, so
        ' the tone keeps hard edges.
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

        ' Volume gives the level in dB over LevRef 10000: 0, 2, 5, 8 or 10 dB for values 1 to 5,
        ' which means peaks of about 10000, 12589, 17783, 25119 or 31623 before puretone's
        ' frequency factors. Any other value stays at 0 dB.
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
        ' Tone.dur is the element length in ms. iniPhase is left at its default of 0, so every dot
        ' starts at the same phase.
        Tone.dur = Speed

        ' puretone takes Wav_Dot ByRef, so the module field receives the newly allocated tone.
        puretone(Wav_Dot, lngSampling, LevRef, Tone, flg)
        ' Appends Speed ms of trailing silence only; InitS is 0, so nothing is added in front.
        AddSilence(Wav_Dot, lngSampling, 0, Speed)

    End Sub

    ''' <summary>
    ''' Like Wave_Dot, but the tone lasts 3×Speed ms and is still followed by a single Speed ms gap.
    ''' At Speed 60 and 8000 Hz, Wav_Dash gets 1440 + 480 = 1920 samples.
    ''' </summary>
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
        ' Three dot-lengths of tone give the dash its length.
        Tone.dur = Speed * 3

        puretone(Wav_Dash, lngSampling, LevRef, Tone, flg)
        AddSilence(Wav_Dash, lngSampling, 0, Speed)

    End Sub

    ''' <summary>
    ''' Writes the current Wav_Dot samples to Sound\dot.wav in the program folder, and writes the
    ''' samples only if the header succeeded. It synthesises nothing itself, so Wave_Dot must have
    ''' filled Wav_Dot first.
    ''' </summary>
    Public Sub Make_Dot(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim iFilePath As String
        iFilePath = Application.StartupPath & "\Sound\dot.wav"

        If writeWavHeader(lngSampling, 1, 16, iFilePath) Then writeData(Wav_Dot, iFilePath)
    End Sub

    ''' <summary>
    ''' Writes the current Wav_Dash to Sound\dash.wav on the same terms as Make_Dot.
    ''' </summary>
    Public Sub Make_Dash(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim iFilePath As String
        iFilePath = Application.StartupPath & "\Sound\dash.wav"

        If writeWavHeader(lngSampling, 1, 16, iFilePath) Then writeData(Wav_Dash, iFilePath)
    End Sub

    Public Sub Make_Dot2(ByVal Speed As Short, ByVal intFrequency As Integer, ByVal lngSampling As Long)

    End Sub
#Region "AddSilense: add silence outside apoint of data"
    ''' <summary>
    ''' Pads dat with InitS ms of zeros in front and TermS ms behind, converting milliseconds to
    ''' samples as ms·smpFreq/1000 rounded to Long. dat is ByRef, so the caller's variable receives
    ''' the longer array. In Make_Start, one sample with InitS 1000 at 8000 Hz becomes 8001 samples,
    ''' the original now at index 8000. With both times 0 the length is unchanged, but ReDim
    ''' Preserve still returns a fresh copy.
    ''' </summary>
    Public Sub AddSilence(ByRef dat() As Short, ByVal smpFreq As Long, ByVal InitS As Double, ByVal TermS As Double)
        Dim t As Long
        Dim datLen As Long
        Dim InitData As Long
        Dim TermData As Long

        datLen = UBound(dat) + 1
        InitData = InitS * smpFreq / 1000
        TermData = TermS * smpFreq / 1000
        ReDim Preserve dat(datLen + InitData + TermData - 1)
        ' The new tail is zeroed first, walking down from the end to datLen + InitData.
        For t = datLen + InitData + TermData - 1 To datLen + InitData Step -1
            dat(t) = 0
        Next t
        ' Moves the samples right by InitData, walking from the top down so that each sample is
        ' read before a later step overwrites its slot. Walking upward would copy data that had
        ' already been shifted whenever InitData is smaller than datLen.
        For t = datLen + InitData - 1 To InitData Step -1
            dat(t) = dat(t - InitData)
        Next t
        ' Finally clears the InitData leading slots, which still hold original samples after the
        ' shift.
        For t = InitData - 1 To 0 Step -1
            dat(t) = 0
        Next t
    End Sub
#End Region


#Region "AddSilense: add silence outside apoint of data"
    '作成日　2006.9.3
    Public Sub AddSilenceDot(ByVal dat() As Short, ByVal smpFreq As Long, ByVal InitS As Double, ByVal TermS As Double)
        ' Pads like AddSilence, but dat is ByVal. ReDim Preserve gives only the local a new array,
        ' so the caller's variable keeps its old length, and the padded result is available only
        ' in Wav_Temp1.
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

        Wav_Temp1 = dat
    End Sub
#End Region


#Region "AddSilense: add silence outside apoint of data"
    ''' <summary>
    ''' Twin of AddSilenceDot that leaves its padded array in Wav_Temp2; the caller's array variable
    ''' keeps its old length.
    ''' </summary>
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

        Wav_Temp2 = dat
    End Sub
#End Region

#Region "AddData: add two data"
    ''' <summary>
    ''' Appends dat2 to the end of dat1, which is ByRef and so ends up as a new, longer array; dat2
    ''' is only read. 960 + 1920 samples give UBound 2879, with dat2 starting at index 960. Both
    ''' lengths are taken before the ReDim.
    ''' </summary>
    Public Sub Add2Data(ByRef dat1() As Short, ByRef dat2() As Short)
        Dim t As Integer
        Dim datLen1 As Integer
        Dim datLen2 As Integer

        datLen1 = UBound(dat1) + 1
        datLen2 = UBound(dat2) + 1
        ReDim Preserve dat1(datLen1 + datLen2 - 1)
        For t = datLen1 To datLen1 + datLen2 - 1
            dat1(t) = dat2(t - datLen1)
        Next t
    End Sub

    ''' <summary>
    ''' Appends dat2 and then dat3 to dat1 in two ReDim Preserve steps, each of which copies
    ''' everything collected so far. Element k of dat3 lands at datLen1 + datLen2 + k.
    ''' </summary>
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
        ReDim Preserve dat1(datLen1 + datLen2 + datLen3 - 1)
        For t = datLen1 + datLen2 To datLen1 + datLen2 + datLen3 - 1
            dat1(t) = dat3(t - (datLen2 + datLen1))
        Next t
    End Sub

    ''' <summary>
    ''' Appends three arrays in order. For B with Speed 60 at 8000 Hz, 1920 + 960 + 960 + 960 gives
    ''' 4800 samples, with the dots starting at 1920, 2880 and 3840.
    ''' </summary>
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

    ''' <summary>
    ''' Appends four arrays. Each one starts at the sum of all the lengths before it, so the fifth
    ''' begins at datLen1 + datLen2 + datLen3 + datLen4. The five-element codes, such as the digits,
    ''' use it.
    ''' </summary>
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

Partial Module Module_MakeToneFile

    ''''''''''''''''''''''''''''''
    ''6件結合
    ''''''''''''''''''''''''''''''
    Public Sub Add6Data(ByRef dat1() As Short, ByRef dat2() As Short, ByRef dat3() As Short, ByRef dat4() As Short, _
     ByRef dat5() As Short, ByRef dat6() As Short)

        ' Appends five arrays to dat1; the six-element codes, such as the period and the
        ' handakuten suffix, go through it. In this Dim, As Long applies to all six names, not
        ' only size6.
        Dim size1, size2, size3, size4, size5, size6 As Long
        Dim i As Long

        size1 = UBound(dat1) + 1
        size2 = UBound(dat2) + 1
        size3 = UBound(dat3) + 1
        size4 = UBound(dat4) + 1
        size5 = UBound(dat5) + 1
        size6 = UBound(dat6) + 1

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

        ' Seven-part version of the same concatenation. Each stage begins at the sum of all
        ' earlier sizes, and dat1 is reallocated once per stage.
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

        ' Eight-part version. Make_Correction and the 訂 character use it for eight dots, which is
        ' 8 × 960 = 7680 samples at Speed 60 and 8000 Hz.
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

    ''' <summary>
    ''' Writes Sound\start.wav holding only silence: a one-sample zero array padded with 1000 ms in
    ''' front, which is 8001 samples at 8000 Hz.
    ''' </summary>
    Public Sub Make_Start(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim wavDummy() As Short
        fname = Application.StartupPath & "\Sound\start.wav"
        ' ReDim wavDummy(0) gives a single zero sample, so AddSilence has an element to shift.
        ReDim wavDummy(0)
        AddSilence(wavDummy, lngSampling, 1000, 0)
        Call writeWavHeader(lngSampling, 1, 16, fname)
        Call writeData(wavDummy, fname)
    End Sub

    ''' <summary>
    ''' Writes Sound\A.wav as ・－, a dot then a dash, each carrying its own one-unit gap. At Speed 60
    ''' and 8000 Hz that is 960 + 1920 = 2880 samples. WavSave is a new local array, so the append
    ''' does not touch Wav_Dot.
    ''' </summary>
    Public Sub Make_A(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim WavSave() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\A.wav"
        ' WavSave gets the same upper bound as Wav_Dot before the remaining elements are appended.
        size1 = UBound(Wav_Dot)
        ReDim Preserve WavSave(size1)
        For i = 1 To size1
            WavSave(i) = Wav_Dot(i)
        Next
        Call Add2Data(WavSave, Wav_Dash)
        Call writeWavHeader(lngSampling, 1, 16, fname)
        Call writeData(WavSave, fname)
    End Sub
    ''' <summary>
    ''' Writes Sound\B.wav as －・・・, the dash followed by three dots, 4800 samples at Speed 60 and
    ''' 8000 Hz.
    ''' </summary>
    Public Sub Make_B(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim WavSave() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\B.wav"
        size1 = UBound(Wav_Dash)
        ReDim Preserve WavSave(size1)
        For i = 1 To size1
            WavSave(i) = Wav_Dash(i)
        Next
        Call Add4Data(WavSave, Wav_Dot, Wav_Dot, Wav_Dot)
        Call writeWavHeader(lngSampling, 1, 16, fname)
        Call writeData(WavSave, fname)
    End Sub
    ''' <summary>
    ''' Writes Sound\C.wav as －・－・, which alternates dash and dot four times.
    ''' </summary>
    Public Sub Make_C(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim WavSave() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\C.wav"
        size1 = UBound(Wav_Dash)                                                                                                                        ''使用データと同じ数のバイト分配列を準備する
        ReDim Preserve WavSave(size1)
        For i = 1 To size1
            WavSave(i) = Wav_Dash(i)
        Next
        Call Add4Data(WavSave, Wav_Dot, Wav_Dash, Wav_Dot)
        Call writeWavHeader(lngSampling, 1, 16, fname)
        Call writeData(WavSave, fname)
    End Sub

    ''' <summary>
    ''' Writes Sound\D.wav as －・・: the dash, then two dots through Add3Data.
    ''' </summary>
    Public Sub Make_D(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim WavSave() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\D.wav"
        size1 = UBound(Wav_Dash)
        ReDim Preserve WavSave(size1)
        For i = 1 To size1
            WavSave(i) = Wav_Dash(i)
        Next
        Call Add3Data(WavSave, Wav_Dot, Wav_Dot)
        Call writeWavHeader(lngSampling, 1, 16, fname)
        Call writeData(WavSave, fname)
    End Sub
    ''' <summary>
    ''' Writes Sound\E.wav: a single dot whose tail is lengthened according to Speed.
    ''' </summary>
    Public Sub Make_E(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim WavSave() As Short

        fname = Application.StartupPath & "\Sound\E.wav"
        ' Assigning an array copies only the reference, so WavSave and Wav_Dot are the same array
        ' until WavSave is given a new one.
        WavSave = Wav_Dot
        ' The tail depends on Speed: 80 or less adds nothing, 81–119 adds IntDot ms, 120–159 adds
        ' 2×IntDot ms, and 160 or more adds 3×IntDot ms. With IntDot 60 at 8000 Hz, Speed 130
        ' appends 960 zero samples. AddSilence replaces WavSave with a new array, so Wav_Dot
        ' itself keeps its length.
        If Speed <= 80 Then
            Call AddSilence(WavSave, lngSampling, 0, 0)
        ElseIf Speed > 80 And Speed < 120 Then
            Call AddSilence(WavSave, lngSampling, 0, IntDot * 1)
        ElseIf Speed >= 120 And Speed < 160 Then
            Call AddSilence(WavSave, lngSampling, 0, IntDot * 2)
        ElseIf Speed >= 160 Then
            Call AddSilence(WavSave, lngSampling, 0, IntDot * 3)
        End If
        Call writeWavHeader(lngSampling, 1, 16, fname)
        Call writeData(WavSave, fname)
    End Sub

    ''' <summary>
    ''' Writes Sound\F.wav as ・・－・, starting from the dot.
    ''' </summary>
    Public Sub Make_F(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim WavSave() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\F.wav"
        size1 = UBound(Wav_Dot)
        ReDim Preserve WavSave(size1)
        For i = 1 To size1
            WavSave(i) = Wav_Dot(i)
        Next
        Call Add4Data(WavSave, Wav_Dot, Wav_Dash, Wav_Dot)
        Call writeWavHeader(lngSampling, 1, 16, fname)
        Call writeData(WavSave, fname)
    End Sub

    ''' <summary>
    ''' Writes Sound\G.wav as －－・: two dashes, then a dot.
    ''' </summary>
    Public Sub Make_G(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim WavSave() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\G.wav"
        size1 = UBound(Wav_Dash)
        ReDim Preserve WavSave(size1)
        For i = 1 To size1
            WavSave(i) = Wav_Dash(i)
        Next
        Call Add3Data(WavSave, Wav_Dash, Wav_Dot)
        Call writeWavHeader(lngSampling, 1, 16, fname)
        Call writeData(WavSave, fname)
    End Sub
    ''' <summary>
    ''' Writes Sound\H.wav as four dots, ・・・・, which is 3840 samples at Speed 60 and 8000 Hz.
    ''' </summary>
    Public Sub Make_H(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim WavSave() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\H.wav"
        size1 = UBound(Wav_Dot)
        ReDim Preserve WavSave(size1)
        For i = 1 To size1
            WavSave(i) = Wav_Dot(i)
        Next
        Call Add4Data(WavSave, Wav_Dot, Wav_Dot, Wav_Dot)
        Call writeWavHeader(lngSampling, 1, 16, fname)
        Call writeData(WavSave, fname)
    End Sub
    ''' <summary>
    ''' Writes Sound\I.wav as ・・, then lengthens the tail by the same Speed bands as Make_E.
    ''' </summary>
    Public Sub Make_I(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim WavSave() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\I.wav"
        size1 = UBound(Wav_Dot)
        ReDim Preserve WavSave(size1)
        For i = 1 To size1
            WavSave(i) = Wav_Dot(i)
        Next
        Call Add2Data(WavSave, Wav_Dot)
        If Speed <= 80 Then
            Call AddSilence(WavSave, lngSampling, 0, 0)
        ElseIf Speed > 80 And Speed < 120 Then
            Call AddSilence(WavSave, lngSampling, 0, IntDot * 1)
        ElseIf Speed >= 120 And Speed < 160 Then
            Call AddSilence(WavSave, lngSampling, 0, IntDot * 2)
        ElseIf Speed >= 160 Then
            Call AddSilence(WavSave, lngSampling, 0, IntDot * 3)
        End If
        Call writeWavHeader(lngSampling, 1, 16, fname)
        Call writeData(WavSave, fname)
    End Sub

    ''' <summary>
    ''' Writes Sound\J.wav as ・－－－, a dot followed by three dashes.
    ''' </summary>
    Public Sub Make_J(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim WavSave() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\J.wav"
        size1 = UBound(Wav_Dot)
        ReDim Preserve WavSave(size1)
        For i = 1 To size1
            WavSave(i) = Wav_Dot(i)
        Next
        Call Add4Data(WavSave, Wav_Dash, Wav_Dash, Wav_Dash)
        Call writeWavHeader(lngSampling, 1, 16, fname)
        Call writeData(WavSave, fname)
    End Sub

    ''' <summary>
    ''' Writes Sound\K.wav as －・－.
    ''' </summary>
    Public Sub Make_K(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim WavSave() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\K.wav"
        size1 = UBound(Wav_Dash)
        ReDim Preserve WavSave(size1)
        For i = 1 To size1
            WavSave(i) = Wav_Dash(i)
        Next
        Call Add3Data(WavSave, Wav_Dot, Wav_Dash)
        Call writeWavHeader(lngSampling, 1, 16, fname)
        Call writeData(WavSave, fname)
    End Sub

    ''' <summary>
    ''' Writes Sound\L.wav as ・－・・.
    ''' </summary>
    Public Sub Make_L(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim WavSave() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\L.wav"
        size1 = UBound(Wav_Dot)
        ReDim Preserve WavSave(size1)
        For i = 1 To size1
            WavSave(i) = Wav_Dot(i)
        Next
        Call Add4Data(WavSave, Wav_Dash, Wav_Dot, Wav_Dot)
        Call writeWavHeader(lngSampling, 1, 16, fname)
        Call writeData(WavSave, fname)
    End Sub
    ''' <summary>
    ''' Writes Sound\M.wav as －－, two dashes, 3840 samples at Speed 60 and 8000 Hz.
    ''' </summary>
    Public Sub Make_M(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim WavSave() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\M.wav"
        size1 = UBound(Wav_Dash)
        ReDim Preserve WavSave(size1)
        For i = 1 To size1
            WavSave(i) = Wav_Dash(i)
        Next
        Call Add2Data(WavSave, Wav_Dash)
        Call writeWavHeader(lngSampling, 1, 16, fname)
        Call writeData(WavSave, fname)
    End Sub
    ''' <summary>
    ''' Writes Sound\N.wav as －・.
    ''' </summary>
    Public Sub Make_N(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim WavSave() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\N.wav"
        size1 = UBound(Wav_Dash)
        ReDim Preserve WavSave(size1)
        For i = 1 To size1
            WavSave(i) = Wav_Dash(i)
        Next
        Call Add2Data(WavSave, Wav_Dot)
        Call writeWavHeader(lngSampling, 1, 16, fname)
        Call writeData(WavSave, fname)
    End Sub

    ''' <summary>
    ''' Writes Sound\O.wav as －－－, three dashes.
    ''' </summary>
    Public Sub Make_O(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim WavSave() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\O.wav"
        size1 = UBound(Wav_Dash)
        ReDim Preserve WavSave(size1)
        For i = 1 To size1
            WavSave(i) = Wav_Dash(i)
        Next
        Call Add3Data(WavSave, Wav_Dash, Wav_Dash)
        Call writeWavHeader(lngSampling, 1, 16, fname)
        Call writeData(WavSave, fname)
    End Sub

    ''' <summary>
    ''' Writes Sound\P.wav as ・－－・.
    ''' </summary>
    Public Sub Make_P(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim WavSave() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\P.wav"
        size1 = UBound(Wav_Dot)
        ReDim Preserve WavSave(size1)
        For i = 1 To size1
            WavSave(i) = Wav_Dot(i)
        Next
        Call Add4Data(WavSave, Wav_Dash, Wav_Dash, Wav_Dot)
        Call writeWavHeader(lngSampling, 1, 16, fname)
        Call writeData(WavSave, fname)
    End Sub

    ''' <summary>
    ''' Writes Sound\Q.wav as －－・－.
    ''' </summary>
    Public Sub Make_Q(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim WavSave() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\Q.wav"
        size1 = UBound(Wav_Dash)
        ReDim Preserve WavSave(size1)
        For i = 1 To size1
            WavSave(i) = Wav_Dash(i)
        Next
        Call Add4Data(WavSave, Wav_Dash, Wav_Dot, Wav_Dash)
        Call writeWavHeader(lngSampling, 1, 16, fname)
        Call writeData(WavSave, fname)
    End Sub

    ''' <summary>
    ''' Writes Sound\R.wav as ・－・.
    ''' </summary>
    Public Sub Make_R(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim WavSave() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\R.wav"
        size1 = UBound(Wav_Dot)
        ReDim Preserve WavSave(size1)
        For i = 1 To size1
            WavSave(i) = Wav_Dot(i)
        Next
        Call Add3Data(WavSave, Wav_Dash, Wav_Dot)
        Call writeWavHeader(lngSampling, 1, 16, fname)
        Call writeData(WavSave, fname)
    End Sub
    ''' <summary>
    ''' Writes Sound\S.wav as ・・・, three dots, 2880 samples at Speed 60 and 8000 Hz.
    ''' </summary>
    Public Sub Make_S(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim WavSave() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\S.wav"
        size1 = UBound(Wav_Dot)
        ReDim Preserve WavSave(size1)
        For i = 1 To size1
            WavSave(i) = Wav_Dot(i)
        Next
        Call Add3Data(WavSave, Wav_Dot, Wav_Dot)
        Call writeWavHeader(lngSampling, 1, 16, fname)
        Call writeData(WavSave, fname)
    End Sub
    ''' <summary>
    ''' Writes Sound\T.wav: a single dash, with its tail lengthened by Speed.
    ''' </summary>
    Public Sub Make_T(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim WavSave() As Short

        fname = Application.StartupPath & "\Sound\T.wav"
        ' As in Make_E, WavSave starts as the very array held in Wav_Dash, not a copy.
        WavSave = Wav_Dash
        ' Speed 80 or less makes no AddSilence call here, so the file then holds Wav_Dash exactly;
        ' the higher bands add IntDot, 2×IntDot or 3×IntDot ms as in Make_E.
        If Speed > 80 And Speed < 120 Then
            Call AddSilence(WavSave, lngSampling, 0, IntDot * 1)
        ElseIf Speed >= 120 And Speed < 160 Then
            Call AddSilence(WavSave, lngSampling, 0, IntDot * 2)
        ElseIf Speed >= 160 Then
            Call AddSilence(WavSave, lngSampling, 0, IntDot * 3)
        End If
        Call writeWavHeader(lngSampling, 1, 16, fname)
        Call writeData(WavSave, fname)
    End Sub
    ''' <summary>
    ''' Writes Sound\U.wav as ・・－.
    ''' </summary>
    Public Sub Make_U(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim WavSave() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\U.wav"
        size1 = UBound(Wav_Dot)
        ReDim Preserve WavSave(size1)
        For i = 1 To size1
            WavSave(i) = Wav_Dot(i)
        Next
        Call Add3Data(WavSave, Wav_Dot, Wav_Dash)
        Call writeWavHeader(lngSampling, 1, 16, fname)
        Call writeData(WavSave, fname)
    End Sub

    ''' <summary>
    ''' Writes Sound\V.wav as ・・・－.
    ''' </summary>
    Public Sub Make_V(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim WavSave() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\V.wav"
        size1 = UBound(Wav_Dot)
        ReDim Preserve WavSave(size1)
        For i = 1 To size1
            WavSave(i) = Wav_Dot(i)
        Next
        Call Add4Data(WavSave, Wav_Dot, Wav_Dot, Wav_Dash)
        Call writeWavHeader(lngSampling, 1, 16, fname)
        Call writeData(WavSave, fname)
    End Sub

    ''' <summary>
    ''' Writes Sound\W.wav as ・－－.
    ''' </summary>
    Public Sub Make_W(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim fname As String
        Dim size1 As Integer
        Dim WavSave() As Short
        Dim i As Integer

        fname = Application.StartupPath & "\Sound\W.wav"
        size1 = UBound(Wav_Dot)
        ReDim Preserve WavSave(size1)
        For i = 1 To size1
            WavSave(i) = Wav_Dot(i)
        Next
        Call Add3Data(WavSave, Wav_Dash, Wav_Dash)
        Call writeWavHeader(lngSampling, 1, 16, fname)
        Call writeData(WavSave, fname)
    End Sub

End Module

Partial Module Module_MakeToneFile

    ''' <summary>
    ''' Writes Sound\X.wav as －・・－. Wave3 is a new local array sized to Wav_Dash, so the appends
    ''' leave the shared dash untouched.
    ''' </summary>
    Public Sub Make_X(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\X.wav"

        Size = UBound(Wav_Dash)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dash(i)
        Next
        Add4Data(Wave3, Wav_Dot, Wav_Dot, Wav_Dash) '・・－
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Y.wav as －・－－.
    ''' </summary>
    Public Sub Make_Y(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\Y.wav"

        Size = UBound(Wav_Dash)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dash(i)
        Next
        Add4Data(Wave3, Wav_Dot, Wav_Dash, Wav_Dash) '・－－
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Z.wav as －－・・.
    ''' </summary>
    Public Sub Make_Z(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\Z.wav"

        Size = UBound(Wav_Dash)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dash(i)
        Next
        Add4Data(Wave3, Wav_Dash, Wav_Dot, Wav_Dot) '－・・
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\1.wav as ・－－－－, five elements through Add5Data: 960 + 4×1920 = 8640 samples at
    ''' Speed 60 and 8000 Hz.
    ''' </summary>
    Public Sub Make_1(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\1.wav"

        Size = UBound(Wav_Dot)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dot(i)
        Next
        Add5Data(Wave3, Wav_Dash, Wav_Dash, Wav_Dash, Wav_Dash) '・－－－－
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\2.wav as ・・－－－.
    ''' </summary>
    Public Sub Make_2(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\2.wav"

        Size = UBound(Wav_Dot)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dot(i)
        Next
        Add5Data(Wave3, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dash) '・・－－－
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\3.wav as ・・・－－.
    ''' </summary>
    Public Sub Make_3(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\3.wav"

        Size = UBound(Wav_Dot)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dot(i)
        Next
        Add5Data(Wave3, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash) '・・・－－
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\4.wav as ・・・・－.
    ''' </summary>
    Public Sub Make_4(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\4.wav"

        Size = UBound(Wav_Dot)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dot(i)
        Next
        Add5Data(Wave3, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dash) '・・・・－
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\5.wav as five dots, 4800 samples at Speed 60 and 8000 Hz.
    ''' </summary>
    Public Sub Make_5(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\5.wav"

        Size = UBound(Wav_Dot)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dot(i)
        Next
        Add5Data(Wave3, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dot) '・・・・・
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\6.wav as －・・・・, which starts from the dash.
    ''' </summary>
    Public Sub Make_6(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\6.wav"

        Size = UBound(Wav_Dash)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dash(i)
        Next
        Add5Data(Wave3, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dot) '－・・・・
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\7.wav as －－・・・.
    ''' </summary>
    Public Sub Make_7(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\7.wav"

        Size = UBound(Wav_Dash)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dash(i)
        Next
        Add5Data(Wave3, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dot) '－－・・・
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\8.wav as －－－・・.
    ''' </summary>
    Public Sub Make_8(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\8.wav"

        Size = UBound(Wav_Dash)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dash(i)
        Next
        Add5Data(Wave3, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dot) '－－－・・
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\9.wav as －－－－・.
    ''' </summary>
    Public Sub Make_9(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\9.wav"

        Size = UBound(Wav_Dash)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dash(i)
        Next
        Add5Data(Wave3, Wav_Dash, Wav_Dash, Wav_Dash, Wav_Dot) '－－－－・
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\0.wav as five dashes, 9600 samples at Speed 60 and 8000 Hz.
    ''' </summary>
    Public Sub Make_0(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\0.wav"

        Size = UBound(Wav_Dash)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dash(i)
        Next
        Add5Data(Wave3, Wav_Dash, Wav_Dash, Wav_Dash, Wav_Dash) '－－－－－
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Period.wav as ・－・－・－, six elements through Add6Data.
    ''' </summary>
    Public Sub Make_Period(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long) '・－・－・－
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\Period.wav"

        Size = UBound(Wav_Dot)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dot(i)
        Next
        Add6Data(Wave3, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dash) '・－・－・－
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Comma.wav as －－・・－－.
    ''' </summary>
    Public Sub Make_Comma(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long) '－－・・－－
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\Comma.wav"

        Size = UBound(Wav_Dash)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dash(i)
        Next
        Add6Data(Wave3, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash) '－－・・－－
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Question.wav as ・・－－・・.
    ''' </summary>
    Public Sub Make_Question(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long) '・・－－・・
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\Question.wav"

        Size = UBound(Wav_Dot)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dot(i)
        Next
        Add6Data(Wave3, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dot) '・・－－・・
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Slash.wav as －・・－・.
    ''' </summary>
    Public Sub Make_Slash(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long) '－・・－・
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\Slash.wav"

        Size = UBound(Wav_Dash)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dash(i)
        Next
        Add5Data(Wave3, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dot) '－・・－・
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Left_Parenthesis.wav as －・－－・, a five-element code.
    ''' </summary>
    Public Sub Make_Left_Parenthesis(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long) '－・－－・
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\Left_Parenthesis.wav"

        Size = UBound(Wav_Dash)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dash(i)
        Next
        Add5Data(Wave3, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot) '－・－－・
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Right_Parenthesis.wav as －・－－・－, the same start as the left parenthesis with
    ''' one more dash.
    ''' </summary>
    Public Sub Make_Right_Parenthesis(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long) '－・－－・－
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\Right_Parenthesis.wav"

        Size = UBound(Wav_Dash)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dash(i)
        Next
        Add6Data(Wave3, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dash) '－・－－・－
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Equal.wav as －・・・－.
    ''' </summary>
    Public Sub Make_Equal(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long) '－・・・－
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\Equal.wav"

        Size = UBound(Wav_Dash)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dash(i)
        Next
        Add5Data(Wave3, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dash) '－・・・－
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Pluss.wav as ・－・－・.
    ''' </summary>
    Public Sub Make_Pluss(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long) '・－・－・
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\Pluss.wav"

        Size = UBound(Wav_Dot)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dot(i)
        Next
        Add5Data(Wave3, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dot) '・－・－・
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Minus.wav as －・・・・－.
    ''' </summary>
    Public Sub Make_Minus(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long) '－・・・・－
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\Minus.wav"

        Size = UBound(Wav_Dash)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dash(i)
        Next
        Add6Data(Wave3, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dash) '－・・・・－
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Suspension_Points.wav as ・－－－－・.
    ''' </summary>
    Public Sub Make_Suspension_Points(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long) '・－－－－・
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\Suspension_Points.wav"

        Size = UBound(Wav_Dot)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dot(i)
        Next
        Add6Data(Wave3, Wav_Dash, Wav_Dash, Wav_Dash, Wav_Dash, Wav_Dot) '・－－－－・
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Quotation_Mark.wav as ・－・・－・.
    ''' </summary>
    Public Sub Make_Quotation_Mark(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long) '・－・・－・
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\Quotation_Mark.wav"

        Size = UBound(Wav_Dot)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dot(i)
        Next
        Add6Data(Wave3, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dot) '・－・・－・
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\At_Marker.wav as ・－－・－・.
    ''' </summary>
    Public Sub Make_At_Marker(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long) '・－－・－・
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\At_Marker.wav"

        Size = UBound(Wav_Dot)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dot(i)
        Next
        Add6Data(Wave3, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dot) '・－－・－・
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Correction.wav as eight dots, the longest pattern here, through Add8Data.
    ''' </summary>
    Public Sub Make_Correction(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long) '・・・・・・・・
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\Correction.wav"

        Size = UBound(Wav_Dot)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dot(i)
        Next
        Add8Data(Wave3, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dot) '・・・・・・・・
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\End.wav as ・・・－・－.
    ''' </summary>
    Public Sub Make_End(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long) '・・・－・－
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\End.wav"

        Size = UBound(Wav_Dot)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dot(i)
        Next
        Add6Data(Wave3, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dash) '・・・－・－
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_I.wav as ・－, the same pattern as A.
    ''' </summary>
    Public Sub Make_Jp_I(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\Jp_I.wav"

        Size = UBound(Wav_Dot)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dot(i)
        Next
        Add2Data(Wave3, Wav_Dash)
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_HA.wav as －・・・.
    ''' </summary>
    Public Sub Make_Jp_HA(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long) '－・・・
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\Jp_HA.wav"

        Size = UBound(Wav_Dash)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dash(i)
        Next
        Add4Data(Wave3, Wav_Dot, Wav_Dot, Wav_Dot) '－・・・
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_NI.wav as －・－・.
    ''' </summary>
    Public Sub Make_Jp_NI(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long) '－・－・
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\Jp_NI.wav"

        Size = UBound(Wav_Dash)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dash(i)
        Next
        Add4Data(Wave3, Wav_Dot, Wav_Dash, Wav_Dot) '－・－・
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_HO.wav as －・・.
    ''' </summary>
    Public Sub Make_Jp_HO(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long) '－・・
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\Jp_HO.wav"

        Size = UBound(Wav_Dash)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dash(i)
        Next
        Add3Data(Wave3, Wav_Dot, Wav_Dot) '－・・
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_HE.wav: a single dot with the Speed-banded tail of Make_E.
    ''' </summary>
    Public Sub Make_Jp_HE(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long) '・
        Dim FileName As String

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\Jp_HE.wav"
        ' Wave3 starts as the very array held in Wav_Dot. The AddSilence call below runs in every
        ' Speed band and always replaces Wave3 with a new array.
        Dim Wave3() As Short = Wav_Dot

        If Speed <= 80 Then
            AddSilence(Wave3, lngSampling, 0, 0)
        ElseIf Speed > 80 And Speed < 120 Then
            AddSilence(Wave3, lngSampling, 0, IntDot * 1)
        ElseIf Speed >= 120 And Speed < 160 Then
            AddSilence(Wave3, lngSampling, 0, IntDot * 2)
        ElseIf Speed >= 160 Then
            AddSilence(Wave3, lngSampling, 0, IntDot * 3)
        End If
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_CHI.wav as ・・－・.
    ''' </summary>
    Public Sub Make_Jp_CHI(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long) '・・－・
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\Jp_CHI.wav"

        Size = UBound(Wav_Dot)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dot(i)
        Next
        Add4Data(Wave3, Wav_Dot, Wav_Dash, Wav_Dot) '・・－・
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_RI.wav as －－・.
    ''' </summary>
    Public Sub Make_Jp_RI(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long) '－－・
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\Jp_RI.wav"

        Size = UBound(Wav_Dash)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dash(i)
        Next
        Add3Data(Wave3, Wav_Dash, Wav_Dot) '－－・
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_NU.wav as four dots.
    ''' </summary>
    Public Sub Make_Jp_NU(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long) '・・・・
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\Jp_NU.wav"

        Size = UBound(Wav_Dot)
        ReDim Preserve Wave3(Size)
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dot(i)
        Next
        Add4Data(Wave3, Wav_Dot, Wav_Dot, Wav_Dot) '・・・・
        writeWavHeader(lngSampling, 1, 16, FileName)
        writeData(Wave3, FileName)
    End Sub

End Module

Partial Module Module_MakeToneFile



    '----------------------------------------
    'Make DOTs, DASHs, and SILENCE to Tones
    '----------------------------------------


    '-------------------------------
    ' Code: Necessary some attention
    ' Speed>80~:120: Use Silence1
    ' Speed>120~:160: Use Silence2
    ' Speed>160~: Use Silence3
    Public Sub Make_Jp_DAKUTEN(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        ' Writes Sound\Jp_DAKUTEN.wav, the voicing mark on its own: ・・, with the Speed-banded tail
        ' used by Make_E.
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_DAKUTEN.wav"
        Dim size As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short
        ' ReDim Preserve on this still-empty local creates a fresh array of size + 1 elements
        ' (indices 0 to size). Writes into WavSave therefore cannot reach the shared Wav_Dot.
        ReDim Preserve WavSave(size)
        Dim i As Integer
        ' The copy starts at index 1, so element 0 of WavSave keeps its default of zero and
        ' elements 1 to size match Wav_Dot.
        For i = 1 To size
            WavSave(i) = Wav_Dot(i)
        Next i

        Add2Data(WavSave, Wav_Dot)
        If Speed <= 80 Then
            AddSilence(WavSave, lngSampling, 0, 0)
        ElseIf Speed > 80 And Speed < 120 Then
            AddSilence(WavSave, lngSampling, 0, IntDot * 1)
        ElseIf Speed >= 120 And Speed < 160 Then
            AddSilence(WavSave, lngSampling, 0, IntDot * 2)
        ElseIf Speed >= 160 Then
            AddSilence(WavSave, lngSampling, 0, IntDot * 3)
        End If

        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)
    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_WO.wav as ・－－－.
    ''' </summary>
    Public Sub Make_Jp_WO(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_WO.wav"
        Dim size As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short
        ReDim Preserve WavSave(size)
        Dim i As Integer
        For i = 1 To size
            WavSave(i) = Wav_Dot(i)
        Next i

        Add4Data(WavSave, Wav_Dash, Wav_Dash, Wav_Dash)

        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_WA.wav as －・－.
    ''' </summary>
    Public Sub Make_Jp_WA(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_WA.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short
        ReDim Preserve WavSave(size)
        Dim i As Integer
        For i = 1 To size
            WavSave(i) = Wav_Dash(i)
        Next i

        Add3Data(WavSave, Wav_Dot, Wav_Dash)
        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_KA.wav as ・－・・.
    ''' </summary>
    Public Sub Make_Jp_KA(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_KA.wav"
        Dim size As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short
        ReDim Preserve WavSave(size)
        Dim i As Integer
        For i = 1 To size
            WavSave(i) = Wav_Dot(i)
        Next i

        Add4Data(WavSave, Wav_Dash, Wav_Dot, Wav_Dot)
        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_YO.wav as －－.
    ''' </summary>
    Public Sub Make_Jp_YO(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_YO.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short
        ReDim Preserve WavSave(size)
        Dim i As Integer
        For i = 1 To size
            WavSave(i) = Wav_Dash(i)
        Next i

        Add2Data(WavSave, Wav_Dash)
        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_TA.wav as －・.
    ''' </summary>
    Public Sub Make_Jp_TA(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_TA.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short
        ReDim Preserve WavSave(size)
        Dim i As Integer
        For i = 1 To size
            WavSave(i) = Wav_Dash(i)
        Next i

        Add2Data(WavSave, Wav_Dot)
        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_RE.wav as －－－.
    ''' </summary>
    Public Sub Make_Jp_RE(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_RE.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short
        ReDim Preserve WavSave(size)
        Dim i As Integer
        For i = 1 To size
            WavSave(i) = Wav_Dash(i)
        Next i

        Add3Data(WavSave, Wav_Dash, Wav_Dash)
        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_TSU.wav as ・－－・.
    ''' </summary>
    Public Sub Make_Jp_TSU(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_TSU.wav"
        Dim size As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short
        ReDim Preserve WavSave(size)
        Dim i As Integer
        For i = 1 To size
            WavSave(i) = Wav_Dot(i)
        Next i

        Add4Data(WavSave, Wav_Dash, Wav_Dash, Wav_Dot)
        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_NE.wav as －－・－.
    ''' </summary>
    Public Sub Make_Jp_NE(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_NE.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short
        ReDim Preserve WavSave(size)
        Dim i As Integer
        For i = 1 To size
            WavSave(i) = Wav_Dash(i)
        Next i

        Add4Data(WavSave, Wav_Dash, Wav_Dot, Wav_Dash)
        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_NA.wav as ・－・.
    ''' </summary>
    Public Sub Make_Jp_NA(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_NA.wav"
        Dim size As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short
        ReDim Preserve WavSave(size)
        Dim i As Integer
        For i = 1 To size
            WavSave(i) = Wav_Dot(i)
        Next i

        Add3Data(WavSave, Wav_Dash, Wav_Dot)
        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_RA.wav as ・・・.
    ''' </summary>
    Public Sub Make_Jp_RA(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_RA.wav"
        Dim size As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short
        ReDim Preserve WavSave(size)
        Dim i As Integer
        For i = 1 To size
            WavSave(i) = Wav_Dot(i)
        Next i

        Add3Data(WavSave, Wav_Dot, Wav_Dot)
        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_MU.wav: a single dash, with the tail lengthened by Speed.
    ''' </summary>
    Public Sub Make_Jp_MU(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_MU.wav"
        Dim WavSave() As Short
        ' WavSave refers to the same array as Wav_Dash here, not a copy. Anything that writes
        ' into its existing elements therefore also changes the dash sample that every later
        ' builder copies from.
        WavSave = Wav_Dash
        ' Same Speed bands as Make_T: at 80 or less no call is made, and the file is Wav_Dash
        ' unchanged; otherwise AddSilence hands WavSave a new, longer array.
        If Speed > 80 And Speed < 120 Then
            AddSilence(WavSave, lngSampling, 0, IntDot * 1)
        ElseIf Speed >= 120 And Speed < 160 Then
            AddSilence(WavSave, lngSampling, 0, IntDot * 2)
        ElseIf Speed >= 160 Then
            AddSilence(WavSave, lngSampling, 0, IntDot * 3)
        End If

        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_U.wav as ・・－.
    ''' </summary>
    Public Sub Make_Jp_U(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_U.wav"
        Dim size As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short
        ReDim Preserve WavSave(size)
        Dim i As Integer
        For i = 1 To size
            WavSave(i) = Wav_Dot(i)
        Next i

        Add3Data(WavSave, Wav_Dot, Wav_Dash)
        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_KU.wav as ・・・－.
    ''' </summary>
    Public Sub Make_Jp_KU(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_KU.wav"
        Dim size As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short
        ReDim Preserve WavSave(size)
        Dim i As Integer
        For i = 1 To size
            WavSave(i) = Wav_Dot(i)
        Next i

        Add4Data(WavSave, Wav_Dot, Wav_Dot, Wav_Dash)

        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_YA.wav as ・－－.
    ''' </summary>
    Public Sub Make_Jp_YA(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_YA.wav"
        Dim size As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short
        ReDim Preserve WavSave(size)
        Dim i As Integer
        For i = 1 To size
            WavSave(i) = Wav_Dot(i)
        Next i

        Add3Data(WavSave, Wav_Dash, Wav_Dash)
        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_MA.wav as －・・－.
    ''' </summary>
    Public Sub Make_Jp_MA(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_MA.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short
        ReDim Preserve WavSave(size)
        Dim i As Integer
        For i = 1 To size
            WavSave(i) = Wav_Dash(i)
        Next i

        Add4Data(WavSave, Wav_Dot, Wav_Dot, Wav_Dash)

        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_KE.wav as －・－－.
    ''' </summary>
    Public Sub Make_Jp_KE(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_KE.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short
        ReDim Preserve WavSave(size)
        Dim i As Integer
        For i = 1 To size
            WavSave(i) = Wav_Dash(i)
        Next i

        Add4Data(WavSave, Wav_Dot, Wav_Dash, Wav_Dash)

        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_HU.wav as －－・・.
    ''' </summary>
    Public Sub Make_Jp_HU(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_HU.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short
        ReDim Preserve WavSave(size)
        Dim i As Integer
        For i = 1 To size
            WavSave(i) = Wav_Dash(i)
        Next i

        Add4Data(WavSave, Wav_Dash, Wav_Dot, Wav_Dot)
        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_A.wav as －－・－－, five elements.
    ''' </summary>
    Public Sub Make_Jp_A(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_A.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short
        ReDim Preserve WavSave(size)
        Dim i As Integer
        For i = 1 To size
            WavSave(i) = Wav_Dash(i)
        Next i

        Add5Data(WavSave, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dash)
        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_E.wav as －・－－－.
    ''' </summary>
    Public Sub Make_Jp_E(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_E.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short
        ReDim Preserve WavSave(size)
        Dim i As Integer
        For i = 1 To size
            WavSave(i) = Wav_Dash(i)
        Next i

        Add5Data(WavSave, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dash)
        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_O.wav as ・－・・・.
    ''' </summary>
    Public Sub Make_Jp_O(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_O.wav"
        Dim size As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short
        ReDim Preserve WavSave(size)
        Dim i As Integer
        For i = 1 To size
            WavSave(i) = Wav_Dot(i)
        Next i

        Add5Data(WavSave, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dot)
        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_KI.wav as －・－・・.
    ''' </summary>
    Public Sub Make_Jp_KI(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_KI.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short
        ReDim Preserve WavSave(size)
        Dim i As Integer
        For i = 1 To size
            WavSave(i) = Wav_Dash(i)
        Next i

        Add5Data(WavSave, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dot)
        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_KO.wav as four dashes, 7680 samples at Speed 60 and 8000 Hz.
    ''' </summary>
    Public Sub Make_Jp_KO(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_KO.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short
        ReDim Preserve WavSave(size)
        Dim i As Integer
        For i = 1 To size
            WavSave(i) = Wav_Dash(i)
        Next i

        Add4Data(WavSave, Wav_Dash, Wav_Dash, Wav_Dash)

        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_SA.wav as －・－・－.
    ''' </summary>
    Public Sub Make_Jp_SA(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_SA.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short
        ReDim Preserve WavSave(size)
        Dim i As Integer
        For i = 1 To size
            WavSave(i) = Wav_Dash(i)
        Next i

        Add5Data(WavSave, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dash)

        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_SHI.wav as －－・－・.
    ''' </summary>
    Public Sub Make_Jp_SHI(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_SHI.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short
        ReDim Preserve WavSave(size)
        Dim i As Integer
        For i = 1 To size
            WavSave(i) = Wav_Dash(i)
        Next i

        Add5Data(WavSave, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dot)

        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_SU.wav as －－－・－.
    ''' </summary>
    Public Sub Make_Jp_SU(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_SU.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short
        ReDim Preserve WavSave(size)
        Dim i As Integer
        For i = 1 To size
            WavSave(i) = Wav_Dash(i)
        Next i

        Add5Data(WavSave, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dash)
        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_SE.wav as ・－－－・.
    ''' </summary>
    Public Sub Make_Jp_SE(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_SE.wav"
        Dim size As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short
        ReDim Preserve WavSave(size)
        Dim i As Integer
        For i = 1 To size
            WavSave(i) = Wav_Dot(i)
        Next i

        Add5Data(WavSave, Wav_Dash, Wav_Dash, Wav_Dash, Wav_Dot)
        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_SO.wav as －－－・.
    ''' </summary>
    Public Sub Make_Jp_SO(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_SO.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short
        ReDim Preserve WavSave(size)
        Dim i As Integer
        For i = 1 To size
            WavSave(i) = Wav_Dash(i)
        Next i

        Add4Data(WavSave, Wav_Dash, Wav_Dash, Wav_Dot)

        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_TE.wav as ・－・－－.
    ''' </summary>
    Public Sub Make_Jp_TE(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_TE.wav"
        Dim size As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short
        ReDim Preserve WavSave(size)
        Dim i As Integer
        For i = 1 To size
            WavSave(i) = Wav_Dot(i)
        Next i

        Add5Data(WavSave, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dash)

        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_TO.wav as ・・－・・.
    ''' </summary>
    Public Sub Make_Jp_TO(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_TO.wav"
        Dim size As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short
        ReDim Preserve WavSave(size)
        Dim i As Integer
        For i = 1 To size
            WavSave(i) = Wav_Dot(i)
        Next i

        Add5Data(WavSave, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dot)


        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_NO.wav as ・・－－.
    ''' </summary>
    Public Sub Make_Jp_NO(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_NO.wav"
        Dim size As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short
        ReDim Preserve WavSave(size)
        Dim i As Integer
        For i = 1 To size
            WavSave(i) = Wav_Dot(i)
        Next i

        Add4Data(WavSave, Wav_Dot, Wav_Dash, Wav_Dash)

        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_HI.wav as －－・・－.
    ''' </summary>
    Public Sub Make_Jp_HI(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_HI.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short
        ReDim Preserve WavSave(size)
        Dim i As Integer
        For i = 1 To size
            WavSave(i) = Wav_Dash(i)
        Next i

        Add5Data(WavSave, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dash)
        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_MI.wav as ・・－・－.
    ''' </summary>
    Public Sub Make_Jp_MI(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_MI.wav"
        Dim size As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short
        ReDim Preserve WavSave(size)
        Dim i As Integer
        For i = 1 To size
            WavSave(i) = Wav_Dot(i)
        Next i

        Add5Data(WavSave, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dash)
        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_ME.wav as －・・・－, the same pattern as Make_Equal.
    ''' </summary>
    Public Sub Make_Jp_ME(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_ME.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short
        ReDim Preserve WavSave(size)
        Dim i As Integer
        For i = 1 To size
            WavSave(i) = Wav_Dash(i)
        Next i

        Add5Data(WavSave, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dash)
        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
    ''' <summary>
    ''' Writes Sound\Jp_MO.wav as －・・－・, the same pattern as Make_Slash.
    ''' </summary>
    Public Sub Make_Jp_MO(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim filename As String = Application.StartupPath & "\" & "Sound" & "\" & "Jp_MO.wav"
        Dim size As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short
        ReDim Preserve WavSave(size)
        Dim i As Integer
        For i = 1 To size
            WavSave(i) = Wav_Dash(i)
        Next i

        Add5Data(WavSave, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dot)
        writeWavHeader(lngSampling, 1, 16, filename)
        writeData(WavSave, filename)

    End Sub
End Module

Partial Module Module_MakeToneFile

#Region "Make_Jp_"

    ''' <summary>
    ''' Writes Sound\Jp_YI.wav as ・－・・－.
    ''' </summary>
    Sub Make_Jp_YI(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_YI.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        Add5Data(WavSave, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dash)

        writeWavHeader(lngSampling, 1, 16, FName)
        writeData(WavSave, FName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_YU.wav as －・・－－.
    ''' </summary>
    Sub Make_Jp_YU(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_YU.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dash(i)
        Next i

        Add5Data(WavSave, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash)

        writeWavHeader(lngSampling, 1, 16, FName)
        writeData(WavSave, FName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_YE.wav as ・－－・・.
    ''' </summary>
    Sub Make_Jp_YE(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_YE.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        Add5Data(WavSave, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dot)

        writeWavHeader(lngSampling, 1, 16, FName)
        writeData(WavSave, FName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_RU.wav as －・－－・, the same pattern as the left parenthesis.
    ''' </summary>
    Sub Make_Jp_RU(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_RU.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dash(i)
        Next i

        Add5Data(WavSave, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)

        writeWavHeader(lngSampling, 1, 16, FName)
        writeData(WavSave, FName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_RO.wav as ・－・－.
    ''' </summary>
    Sub Make_Jp_RO(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_RO.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        Add4Data(WavSave, Wav_Dash, Wav_Dot, Wav_Dash)

        writeWavHeader(lngSampling, 1, 16, FName)
        writeData(WavSave, FName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_N.wav as ・－・－・, the same pattern as Make_Pluss.
    ''' </summary>
    Sub Make_Jp_N(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_N.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        Add5Data(WavSave, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dot)

        writeWavHeader(lngSampling, 1, 16, FName)
        writeData(WavSave, FName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_1.wav with the same pattern as Make_1, ・－－－－, under the Jp_ name.
    ''' </summary>
    Sub Make_Jp_1(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_1.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        Add5Data(WavSave, Wav_Dash, Wav_Dash, Wav_Dash, Wav_Dash)

        writeWavHeader(lngSampling, 1, 16, FName)
        writeData(WavSave, FName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_2.wav as ・・－－－.
    ''' </summary>
    Sub Make_Jp_2(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_2.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        Add5Data(WavSave, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dash)

        writeWavHeader(lngSampling, 1, 16, FName)
        writeData(WavSave, FName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_3.wav as ・・・－－.
    ''' </summary>
    Sub Make_Jp_3(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_3.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        Add5Data(WavSave, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash)

        writeWavHeader(lngSampling, 1, 16, FName)
        writeData(WavSave, FName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_4.wav as ・・・・－.
    ''' </summary>
    Sub Make_Jp_4(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_4.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        Add5Data(WavSave, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dash)

        writeWavHeader(lngSampling, 1, 16, FName)
        writeData(WavSave, FName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_5.wav as five dots.
    ''' </summary>
    Sub Make_Jp_5(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_5.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        Add5Data(WavSave, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dot)

        writeWavHeader(lngSampling, 1, 16, FName)
        writeData(WavSave, FName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_6.wav as －・・・・.
    ''' </summary>
    Sub Make_Jp_6(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_6.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dash(i)
        Next i

        Add5Data(WavSave, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dot)

        writeWavHeader(lngSampling, 1, 16, FName)
        writeData(WavSave, FName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_7.wav as －－・・・.
    ''' </summary>
    Sub Make_Jp_7(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_7.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dash(i)
        Next i

        Add5Data(WavSave, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dot)

        writeWavHeader(lngSampling, 1, 16, FName)
        writeData(WavSave, FName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_8.wav as －－－・・.
    ''' </summary>
    Sub Make_Jp_8(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_8.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dash(i)
        Next i

        Add5Data(WavSave, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dot)

        writeWavHeader(lngSampling, 1, 16, FName)
        writeData(WavSave, FName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_9.wav as －－－－・.
    ''' </summary>
    Sub Make_Jp_9(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_9.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dash(i)
        Next i

        Add5Data(WavSave, Wav_Dash, Wav_Dash, Wav_Dash, Wav_Dot)

        writeWavHeader(lngSampling, 1, 16, FName)
        writeData(WavSave, FName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_0.wav as five dashes.
    ''' </summary>
    Sub Make_Jp_0(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_0.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dash(i)
        Next i

        Add5Data(WavSave, Wav_Dash, Wav_Dash, Wav_Dash, Wav_Dash)

        writeWavHeader(lngSampling, 1, 16, FName)
        writeData(WavSave, FName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_HANDAKUTEN.wav as ・・－－・, the same suffix that the Jp_PA row appends after
    ''' its base kana.
    ''' </summary>
    Sub Make_Jp_HANDAKUTEN(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_HANDAKUTEN.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        Add5Data(WavSave, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)

        writeWavHeader(lngSampling, 1, 16, FName)
        writeData(WavSave, FName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_CHOUON.wav as ・－－・－.
    ''' </summary>
    Sub Make_Jp_CHOUON(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_CHOUON.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        Add5Data(WavSave, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dash)

        writeWavHeader(lngSampling, 1, 16, FName)
        writeData(WavSave, FName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_KUGIRITEN.wav as ・－・－・－, the same pattern as Make_Period.
    ''' </summary>
    Sub Make_Jp_KUGIRITEN(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_KUGIRITEN.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        Add6Data(WavSave, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dash)

        writeWavHeader(lngSampling, 1, 16, FName)
        writeData(WavSave, FName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_DANRAKU.wav as ・－・－・・.
    ''' </summary>
    Sub Make_Jp_DANRAKU(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_DANRAKU.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        Add6Data(WavSave, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dot)

        writeWavHeader(lngSampling, 1, 16, FName)
        writeData(WavSave, FName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_HAJIMEKAKKO.wav as －・－－・－, the same pattern as Make_Right_Parenthesis.
    ''' </summary>
    Sub Make_Jp_HAJIMEKAKKO(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_HAJIMEKAKKO.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dash(i)
        Next i

        Add6Data(WavSave, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dash)

        writeWavHeader(lngSampling, 1, 16, FName)
        writeData(WavSave, FName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_OWARIKAKKO.wav as ・－・・－・.
    ''' </summary>
    Sub Make_Jp_OWARIKAKKO(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_OWARIKAKKO.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        Add6Data(WavSave, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dot)

        writeWavHeader(lngSampling, 1, 16, FName)
        writeData(WavSave, FName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_GIMONHU.wav as ・・－－・・, the same pattern as Make_Question.
    ''' </summary>
    Sub Make_Jp_GIMONHU(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_GIMONHU.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        Add6Data(WavSave, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dot)

        writeWavHeader(lngSampling, 1, 16, FName)
        writeData(WavSave, FName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_HORE.wav as －・・－－－.
    ''' </summary>
    Sub Make_Jp_HORE(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_HORE.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dash(i)
        Next i

        Add6Data(WavSave, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dash)

        writeWavHeader(lngSampling, 1, 16, FName)
        writeData(WavSave, FName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_RATA.wav as ・・・－・.
    ''' </summary>
    Sub Make_Jp_RATA(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_RATA.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        Add5Data(WavSave, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dot)

        writeWavHeader(lngSampling, 1, 16, FName)
        writeData(WavSave, FName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_GA.wav in three parts: the カ code ・－・・, a silence, then the voicing mark ・・.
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
        ' Places IntDot·3 ms between the base kana and the voicing mark: 1440 samples at IntDot 60
        ' and 8000 Hz, on top of the one-unit gap the last element already carries.
        AddSilence(WavSave, lngSampling, 0, (IntDot * 3))

        ' Appends the voicing mark after the silence, so the mark is heard as a separate
        ' character.
        Add3Data(WavSave, Wav_Dot, Wav_Dot)

        writeWavHeader(lngSampling, 1, 16, FName)
        writeData(WavSave, FName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_GI.wav as the キ code －・－・・, IntDot·3 ms of silence, then ・・.
    ''' </summary>
    Sub Make_Jp_GI(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_GI.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dash(i)
        Next i

        Add5Data(WavSave, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dot)
        AddSilence(WavSave, lngSampling, 0, (IntDot * 3))

        Add3Data(WavSave, Wav_Dot, Wav_Dot)

        writeWavHeader(lngSampling, 1, 16, FName)
        writeData(WavSave, FName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_GU.wav as the ク code ・・・－, IntDot·3 ms of silence, then ・・.
    ''' </summary>
    Sub Make_Jp_GU(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_GU.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dot)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dot(i)
        Next i

        Add4Data(WavSave, Wav_Dot, Wav_Dot, Wav_Dash)
        AddSilence(WavSave, lngSampling, 0, (IntDot * 3))

        Add3Data(WavSave, Wav_Dot, Wav_Dot)

        writeWavHeader(lngSampling, 1, 16, FName)
        writeData(WavSave, FName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_GE.wav as the ケ code －・－－, IntDot·3 ms of silence, then ・・.
    ''' </summary>
    Sub Make_Jp_GE(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_GE.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dash(i)
        Next i

        Add4Data(WavSave, Wav_Dot, Wav_Dash, Wav_Dash)
        AddSilence(WavSave, lngSampling, 0, (IntDot * 3))

        Add3Data(WavSave, Wav_Dot, Wav_Dot)

        writeWavHeader(lngSampling, 1, 16, FName)
        writeData(WavSave, FName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_GO.wav as the コ code, four dashes, then IntDot·3 ms of silence and ・・.
    ''' </summary>
    Sub Make_Jp_GO(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_GO.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dash(i)
        Next i

        Add4Data(WavSave, Wav_Dash, Wav_Dash, Wav_Dash)
        AddSilence(WavSave, lngSampling, 0, (IntDot * 3))

        Add3Data(WavSave, Wav_Dot, Wav_Dot)

        writeWavHeader(lngSampling, 1, 16, FName)
        writeData(WavSave, FName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_ZA.wav as the サ code －・－・－, IntDot·3 ms of silence, then ・・.
    ''' </summary>
    Sub Make_Jp_ZA(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_ZA.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dash(i)
        Next i

        Add5Data(WavSave, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dash)
        AddSilence(WavSave, lngSampling, 0, (IntDot * 3))

        Add3Data(WavSave, Wav_Dot, Wav_Dot)

        writeWavHeader(lngSampling, 1, 16, FName)
        writeData(WavSave, FName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_ZI.wav as the シ code －－・－・, IntDot·3 ms of silence, then ・・.
    ''' </summary>
    Sub Make_Jp_ZI(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_ZI.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dash(i)
        Next i

        Add5Data(WavSave, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dot)
        AddSilence(WavSave, lngSampling, 0, (IntDot * 3))

        Add3Data(WavSave, Wav_Dot, Wav_Dot)

        writeWavHeader(lngSampling, 1, 16, FName)
        writeData(WavSave, FName)
    End Sub

    ''' <summary>
    ''' Writes Sound\Jp_ZU.wav as the ス code －－－・－, IntDot·3 ms of silence, then ・・.
    ''' </summary>
    Sub Make_Jp_ZU(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim FName As String = Application.StartupPath & "\Sound\Jp_ZU.wav"

        Dim lngWavSize As Integer = UBound(Wav_Dash)
        Dim WavSave() As Short

        ReDim Preserve WavSave(lngWavSize)

        Dim i As Integer
        For i = 1 To lngWavSize
            WavSave(i) = Wav_Dash(i)
        Next i

        Add5Data(WavSave, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dash)
        AddSilence(WavSave, lngSampling, 0, (IntDot * 3))

        Add3Data(WavSave, Wav_Dot, Wav_Dot)

        writeWavHeader(lngSampling, 1, 16, FName)
        writeData(WavSave, FName)
    End Sub

#End Region

End Module

Partial Module Module_MakeToneFile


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

        ' Writes Sound\Jp_ZE.wav as the セ code ・－－－・, IntDot·3 ms of silence, then the voicing
        ' mark ・・.
        Dim strWav As String

        strWav = Application.StartupPath & "\Sound\Jp_ZE.wav"

        '■コピー
        Dim WavSave() As Short
        Dim DotDataCount As Integer
        DotDataCount = UBound(Wav_Dot)
        ' WavSave starts unassigned, so ReDim Preserve only allocates DotDataCount + 1 elements.
        ' For a UBound of 2399 that is 2400 elements, indices 0 to 2399.
        ReDim Preserve WavSave(DotDataCount)
        ' Copying into a local buffer means the appends below work on WavSave and not on the
        ' shared Wav_Dot, which the next procedure copies again.
        For i = 1 To DotDataCount
            WavSave(i) = Wav_Dot(i)
        Next

        '■(Dash+Dash+Dash+Dot)追加
        Call Add5Data(WavSave, Wav_Dash, Wav_Dash, Wav_Dash, Wav_Dot)

        '■最後に無音追加（１単語単位）
        Call AddSilence(WavSave, lngSampling, 0, IntDot * 3)

        '■１文字単位の無音追加
        Call Add3Data(WavSave, Wav_Dot, Wav_Dot)

        Call writeWavHeader(lngSampling, 1, 16, strWav)
        Call writeData(WavSave, strWav)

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

        ' Writes Sound\Jp_ZO.wav as the ソ code －－－・, IntDot·3 ms of silence, then ・・.
        Dim strWav As String

        strWav = Application.StartupPath & "\Sound\Jp_ZO.wav"

        '■コピー
        Dim WavSave() As Short
        Dim DotDataCount As Integer
        DotDataCount = UBound(Wav_Dash)
        ReDim Preserve WavSave(DotDataCount)
        For i = 1 To DotDataCount
            WavSave(i) = Wav_Dash(i)
        Next

        '■(Dash+Dash+Dot) 追加
        Call Add4Data(WavSave, Wav_Dash, Wav_Dash, Wav_Dot)

        '■最後に無音追加（１単語単位）
        Call AddSilence(WavSave, lngSampling, 0, IntDot * 3)

        '■１文字単位の無音追加
        Call Add3Data(WavSave, Wav_Dot, Wav_Dot)

        Call writeWavHeader(lngSampling, 1, 16, strWav)
        Call writeData(WavSave, strWav)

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

        ' Writes Sound\Jp_DA.wav as the タ code －・, IntDot·3 ms of silence, then ・・.
        Dim strWav As String

        strWav = Application.StartupPath & "\Sound\Jp_DA.wav"

        '■コピー
        Dim WavSave() As Short
        Dim DotDataCount As Integer
        DotDataCount = UBound(Wav_Dash)
        ReDim Preserve WavSave(DotDataCount)
        For i = 1 To DotDataCount
            WavSave(i) = Wav_Dash(i)
        Next

        '■(Dash + Dot) 追加
        Call Add2Data(WavSave, Wav_Dot)

        '■最後に無音追加（１単語単位）
        Call AddSilence(WavSave, lngSampling, 0, IntDot * 3)

        '■１文字単位の無音追加
        Call Add3Data(WavSave, Wav_Dot, Wav_Dot)

        Call writeWavHeader(lngSampling, 1, 16, strWav)
        Call writeData(WavSave, strWav)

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

        ' Writes Sound\Jp_DI.wav as the チ code ・・－・, IntDot·3 ms of silence, then ・・.
        Dim strWav As String

        strWav = Application.StartupPath & "\Sound\Jp_DI.wav"

        '■コピー
        Dim WavSave() As Short
        Dim DotDataCount As Integer
        DotDataCount = UBound(Wav_Dot)
        ReDim Preserve WavSave(DotDataCount)
        For i = 1 To DotDataCount
            WavSave(i) = Wav_Dot(i)
        Next

        '■(Dot + Dash + Dot) 追加
        Call Add4Data(WavSave, Wav_Dot, Wav_Dash, Wav_Dot)

        '■最後に無音追加（１単語単位）
        Call AddSilence(WavSave, lngSampling, 0, IntDot * 3)

        '■１文字単位の無音追加
        Call Add3Data(WavSave, Wav_Dot, Wav_Dot)

        Call writeWavHeader(lngSampling, 1, 16, strWav)
        Call writeData(WavSave, strWav)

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

        ' Writes Sound\Jp_DU.wav as the ツ code ・－－・, IntDot·3 ms of silence, then ・・.
        Dim strWav As String

        strWav = Application.StartupPath & "\Sound\Jp_DU.wav"

        '■コピー
        Dim WavSave() As Short
        Dim DotDataCount As Integer
        DotDataCount = UBound(Wav_Dot)
        ReDim Preserve WavSave(DotDataCount)
        For i = 1 To DotDataCount
            WavSave(i) = Wav_Dot(i)
        Next

        '■(Dash + Dash + Dot)　追加
        Call Add4Data(WavSave, Wav_Dash, Wav_Dash, Wav_Dot)

        '■最後に無音追加（１単語単位）
        Call AddSilence(WavSave, lngSampling, 0, IntDot * 3)

        '■１文字単位の無音追加
        Call Add3Data(WavSave, Wav_Dot, Wav_Dot)

        Call writeWavHeader(lngSampling, 1, 16, strWav)
        Call writeData(WavSave, strWav)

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

        ' Writes Sound\Jp_DE.wav as the テ code ・－・－－, IntDot·3 ms of silence, then ・・.
        Dim strWav As String

        strWav = Application.StartupPath & "\Sound\Jp_DE.wav"

        '■コピー
        Dim WavSave() As Short
        Dim DotDataCount As Integer
        DotDataCount = UBound(Wav_Dot)
        ReDim Preserve WavSave(DotDataCount)
        For i = 1 To DotDataCount
            WavSave(i) = Wav_Dot(i)
        Next

        '■(Dash+Dot+Dash+Dash) 追加
        Call Add5Data(WavSave, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dash)

        '■最後に無音追加（１単語単位）
        Call AddSilence(WavSave, lngSampling, 0, IntDot * 3)

        '■１文字単位の無音追加
        Call Add3Data(WavSave, Wav_Dot, Wav_Dot)

        Call writeWavHeader(lngSampling, 1, 16, strWav)
        Call writeData(WavSave, strWav)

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

        ' Writes Sound\Jp_DO.wav as the ト code ・・－・・, IntDot·3 ms of silence, then ・・.
        Dim strWav As String

        strWav = Application.StartupPath & "\Sound\Jp_DO.wav"

        '■コピー
        Dim WavSave() As Short
        Dim DotDataCount As Integer
        DotDataCount = UBound(Wav_Dot)
        ReDim Preserve WavSave(DotDataCount)
        For i = 1 To DotDataCount
            WavSave(i) = Wav_Dot(i)
        Next

        '■(Dot+Dash+Dot+Dot）追加
        Call Add5Data(WavSave, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dot)

        '■最後に無音追加（１単語単位）
        Call AddSilence(WavSave, lngSampling, 0, IntDot * 3)

        '■１文字単位の無音追加
        Call Add3Data(WavSave, Wav_Dot, Wav_Dot)

        Call writeWavHeader(lngSampling, 1, 16, strWav)
        Call writeData(WavSave, strWav)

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

        ' Writes Sound\Jp_BA.wav as the ハ code －・・・, IntDot·3 ms of silence, then ・・.
        Dim strWav As String

        strWav = Application.StartupPath & "\Sound\Jp_BA.wav"

        '■コピー
        Dim WavSave() As Short
        Dim DotDataCount As Integer
        DotDataCount = UBound(Wav_Dash)
        ReDim Preserve WavSave(DotDataCount)
        For i = 1 To DotDataCount
            WavSave(i) = Wav_Dash(i)
        Next

        '■(Dash+Dot+Dot+Dot) 追加
        Call Add4Data(WavSave, Wav_Dot, Wav_Dot, Wav_Dot)

        '■最後に無音追加（１単語単位）
        Call AddSilence(WavSave, lngSampling, 0, IntDot * 3)

        '■１文字単位の無音追加
        Call Add3Data(WavSave, Wav_Dot, Wav_Dot)

        Call writeWavHeader(lngSampling, 1, 16, strWav)
        Call writeData(WavSave, strWav)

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

        ' Writes Sound\Jp_BI.wav as the ヒ code －－・・－, IntDot·3 ms of silence, then ・・.
        Dim strWav As String

        strWav = Application.StartupPath & "\Sound\Jp_BI.wav"

        '■コピー
        Dim WavSave() As Short
        Dim DotDataCount As Integer
        DotDataCount = UBound(Wav_Dash)
        ReDim Preserve WavSave(DotDataCount)
        For i = 1 To DotDataCount
            WavSave(i) = Wav_Dash(i)
        Next

        '■(Dash + Dot + Dot + Dash)追加
        Call Add5Data(WavSave, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dash)

        '■最後に無音追加（１単語単位）
        Call AddSilence(WavSave, lngSampling, 0, IntDot * 3)

        '■１文字単位の無音追加
        Call Add3Data(WavSave, Wav_Dot, Wav_Dot)

        Call writeWavHeader(lngSampling, 1, 16, strWav)
        Call writeData(WavSave, strWav)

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

        ' Writes Sound\Jp_BU.wav as the フ code －－・・, IntDot·3 ms of silence, then ・・.
        Dim strWav As String

        strWav = Application.StartupPath & "\Sound\Jp_BU.wav"

        '■コピー
        Dim WavSave() As Short
        Dim DotDataCount As Integer
        DotDataCount = UBound(Wav_Dash)
        ReDim Preserve WavSave(DotDataCount)
        For i = 1 To DotDataCount
            WavSave(i) = Wav_Dash(i)
        Next

        '■(Dash+Dash+Dot+Dot) 追加
        Call Add4Data(WavSave, Wav_Dash, Wav_Dot, Wav_Dot)

        '■最後に無音追加（１単語単位）
        Call AddSilence(WavSave, lngSampling, 0, IntDot * 3)

        '■１文字単位の無音追加
        Call Add3Data(WavSave, Wav_Dot, Wav_Dot)

        Call writeWavHeader(lngSampling, 1, 16, strWav)
        Call writeData(WavSave, strWav)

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

        ' ヘ is a single dot, so there is no append step before the silence: ・, then IntDot·3 ms,
        ' then ・・.
        Dim strWav As String

        strWav = Application.StartupPath & "\Sound\Jp_BE.wav"

        '■コピー
        Dim WavSave() As Short
        Dim DotDataCount As Integer
        DotDataCount = UBound(Wav_Dot)
        ReDim Preserve WavSave(DotDataCount)
        For i = 1 To DotDataCount
            WavSave(i) = Wav_Dot(i)
        Next

        '■最後に無音追加（１単語単位）
        Call AddSilence(WavSave, lngSampling, 0, IntDot * 3)

        '■１文字単位の無音追加
        Call Add3Data(WavSave, Wav_Dot, Wav_Dot)

        Call writeWavHeader(lngSampling, 1, 16, strWav)
        Call writeData(WavSave, strWav)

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

        ' Writes Sound\Jp_BO.wav as the ホ code －・・, IntDot·3 ms of silence, then ・・.
        Dim strWav As String

        strWav = Application.StartupPath & "\Sound\Jp_BO.wav"

        '■コピー
        Dim WavSave() As Short
        Dim DotDataCount As Integer
        DotDataCount = UBound(Wav_Dash)
        ReDim Preserve WavSave(DotDataCount)
        For i = 1 To DotDataCount
            WavSave(i) = Wav_Dash(i)
        Next

        '■(Dash+Dot+Dot)追加
        Call Add3Data(WavSave, Wav_Dot, Wav_Dot)

        '■最後に無音追加（１単語単位）
        Call AddSilence(WavSave, lngSampling, 0, IntDot * 3)

        '■１文字単位の無音追加
        Call Add3Data(WavSave, Wav_Dot, Wav_Dot)

        Call writeWavHeader(lngSampling, 1, 16, strWav)
        Call writeData(WavSave, strWav)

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

        ' Writes Sound\Jp_PA.wav as the ハ code －・・・, IntDot·3 ms of silence, then the handakuten
        ' ・・－－・, which Add6Data appends as five pieces.
        Dim strWav As String

        strWav = Application.StartupPath & "\Sound\Jp_PA.wav"

        '■コピー
        Dim WavSave() As Short
        Dim DotDataCount As Integer
        DotDataCount = UBound(Wav_Dash)
        ReDim Preserve WavSave(DotDataCount)
        For i = 1 To DotDataCount
            WavSave(i) = Wav_Dash(i)
        Next

        '■(Dash+Dot+Dot+Dot) 追加
        Call Add4Data(WavSave, Wav_Dot, Wav_Dot, Wav_Dot)

        '■最後に無音追加（１単語単位）
        Call AddSilence(WavSave, lngSampling, 0, IntDot * 3)

        '■(Dot+Dot+Dash+Dash+Dot) 追加
        Call Add6Data(WavSave, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)

        Call writeWavHeader(lngSampling, 1, 16, strWav)
        Call writeData(WavSave, strWav)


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

        ' Writes Sound\Jp_PI.wav as the ヒ code －－・・－, IntDot·3 ms of silence, then ・・－－・.
        Dim strWav As String

        strWav = Application.StartupPath & "\Sound\Jp_PI.wav"

        '■コピー
        Dim WavSave() As Short
        Dim DotDataCount As Integer
        DotDataCount = UBound(Wav_Dash)
        ReDim Preserve WavSave(DotDataCount)
        For i = 1 To DotDataCount
            WavSave(i) = Wav_Dash(i)
        Next

        '■(Dash+Dot+Dot+Dash) 追加
        Call Add5Data(WavSave, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dash)

        '■最後に無音追加（１単語単位）
        Call AddSilence(WavSave, lngSampling, 0, IntDot * 3)

        '■(Dot+Dot+Dash+Dash+Dot) 追加
        Call Add6Data(WavSave, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)

        Call writeWavHeader(lngSampling, 1, 16, strWav)
        Call writeData(WavSave, strWav)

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

        ' Writes Sound\Jp_PU.wav as the フ code －－・・, IntDot·3 ms of silence, then ・・－－・.
        Dim strWav As String

        strWav = Application.StartupPath & "\Sound\Jp_PU.wav"

        '■コピー
        Dim WavSave() As Short
        Dim DotDataCount As Integer
        DotDataCount = UBound(Wav_Dash)
        ReDim Preserve WavSave(DotDataCount)
        For i = 1 To DotDataCount
            WavSave(i) = Wav_Dash(i)
        Next

        '■(Dash + Dash + Dot + Dot) 追加
        Call Add4Data(WavSave, Wav_Dash, Wav_Dot, Wav_Dot)

        '■最後に無音追加（１単語単位）
        Call AddSilence(WavSave, lngSampling, 0, IntDot * 3)

        '■(Dot+Dot+Dash+Dash+Dot) 追加
        Call Add6Data(WavSave, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)

        Call writeWavHeader(lngSampling, 1, 16, strWav)
        Call writeData(WavSave, strWav)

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

        ' Writes Sound\Jp_PE.wav as a single dot, IntDot·3 ms of silence, then the handakuten
        ' ・・－－・.
        Dim strWav As String

        strWav = Application.StartupPath & "\Sound\Jp_PE.wav"

        '■コピー
        Dim WavSave() As Short
        Dim DotDataCount As Integer
        DotDataCount = UBound(Wav_Dot)
        ReDim Preserve WavSave(DotDataCount)
        For i = 1 To DotDataCount
            WavSave(i) = Wav_Dot(i)
        Next

        '■最後に無音追加（１単語単位）
        Call AddSilence(WavSave, lngSampling, 0, IntDot * 3)

        '■(Dot+Dot+Dash+Dash+Dot) 追加
        Call Add6Data(WavSave, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)

        Call writeWavHeader(lngSampling, 1, 16, strWav)
        Call writeData(WavSave, strWav)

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

        ' Writes Sound\Jp_PO.wav as the ホ code －・・, IntDot·3 ms of silence, then ・・－－・.
        Dim strWav As String

        strWav = Application.StartupPath & "\Sound\Jp_PO.wav"

        '■コピー
        Dim WavSave() As Short
        Dim DotDataCount As Integer
        DotDataCount = UBound(Wav_Dash)
        ReDim Preserve WavSave(DotDataCount)
        For i = 1 To DotDataCount
            WavSave(i) = Wav_Dash(i)
        Next

        '■(Dash+Dot+Dot) 追加
        Call Add3Data(WavSave, Wav_Dot, Wav_Dot)

        '■最後に無音追加（１単語単位）
        Call AddSilence(WavSave, lngSampling, 0, IntDot * 3)

        '■(Dot+Dot+Dash+Dash+Dot) 追加
        Call Add6Data(WavSave, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)

        Call writeWavHeader(lngSampling, 1, 16, strWav)
        Call writeData(WavSave, strWav)

    End Sub

#End Region

#Region "未作成"

    Public Sub Make_Dash2(ByVal Speed As Integer, _
                    ByVal intFrequency As Integer, ByVal lngSampling As Long)

        '■日本語特殊文字は出力しない

    End Sub

#End Region

End Module

Partial Module Module_MakeToneFile


    ''' <summary>UBound of the output PlMakeWaveFileTotalSound is building; 0 while it is still empty.</summary>
    Public intArrayLength As Integer

    ''' <summary>
    ''' Converts str into one WAV file at strPath. Each recognised character becomes its dot and
    ''' dash pattern built from Wav_Dot and Wav_Dash, followed by intDot·2 ms of silence, and the
    ''' whole output is written once after the loop. blWabun switches the full-width brackets to
    ''' their Wabun codes. The procedure yields to the message loop on each character so that
    ''' BlAbortMakeWaveFiles can stop it, and it drives the progress bars on frmMain and
    ''' DialogMakeWaveFileOption. intArrayLength must be 0 on entry; both the abort path and the
    ''' normal end reset it.
    ''' </summary>
    Public Sub PlMakeWaveFileTotalSound(ByVal strPath As String, ByVal str As String, ByVal intDot As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long, ByVal blWabun As Boolean)

        ' '文字列より モールスふう　サウンド　にする。
        Make_Dot(intDot, intFrequency, lngSampling)
        ' Together with the Make_Dot call above, this rewrites dot.wav and dash.wav from the
        ' current Wav_Dot and Wav_Dash. Neither call synthesises samples, so Wave_Dot and
        ' Wave_Dash must already have run; intDot goes in as their Speed argument.
        Make_Dash(intDot, intFrequency, lngSampling)

        ' IntCountMakingWave counts the files made in a batch of IntCountTotalMakeWave. It is
        ' raised only while it is below the total, so it never passes it, and the end of this
        ' procedure resets it once the two meet.
        If IntCountMakingWave < IntCountTotalMakeWave Then
            IntCountMakingWave = IntCountMakingWave + 1
        End If

        ' In a multi-file run the status label shows "n/total" followed by the Japanese for
        ' "creating files".
        If BlMakeMogishikenMultiWaveFile Then
            frmMain.ToolStripStatusLabelMain.Visible = True
            frmMain.ToolStripStatusLabelMain.Text = CStr(IntCountMakingWave) & "/" & CStr(IntCountTotalMakeWave) & "ファイル作成中"
        End If
        Dim i, j As Integer
        ' Len counts UTF-16 characters, and the Mid(str, i, 1) below takes the i-th one, counting
        ' from 1.
        Dim intLengthOfSerif As Integer = Len(str)
        Dim pintLengthOfOne As Integer
        ' pshtToneToMakeFile gathers the whole output. pshtTempToneToMakeFile holds one character
        ' and is reused on every pass, with ReDim Preserve resizing it each time.
        Dim pshtToneToMakeFile() As Short
        Dim pshtTempToneToMakeFile() As Short
        Dim chrOne As String
        ' Some Cases move i forward inside the body, by 1 or by 3, to consume extra characters.
        ' VB's Next then adds 1 to the changed value, so the consumed characters are not visited
        ' again.
        For i = 1 To intLengthOfSerif
            ' Lets the UI handle clicks and repaint once per character; that is how an abort
            ' request can arrive while this loop runs.
            System.Windows.Forms.Application.DoEvents()
            ' On abort nothing is written. The bars are hidden, both status labels say that WAVE
            ' file creation was cancelled, intArrayLength and the partial output are cleared, and
            ' the procedure returns.
            If BlAbortMakeWaveFiles Then
                DialogMakeWaveFileOption.PvAbortMakeWaveFiles()
                frmMain.ToolStripProgressBarMain.Visible = False
                frmMain.ToolStripStatusLabelMain.Text = "WAVEファイルの作成を中止しました."
                DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Visible = False
                DialogMakeWaveFileOption.ToolStripStatusLabelMakeWave.Text = "WAVEファイルの作成を中止しました."
                frmMain.timerStatusLabelMain.Enabled = True
                intArrayLength = 0
                Erase pshtToneToMakeFile
                Exit Sub
            End If
            chrOne = Mid(str, i, 1)
            Select Case chrOne


                ' Each Case copies its first element, a dot or a dash, into the temp buffer and
                ' appends the rest with an AddNData call. A and い both give ・－.
                Case "A", "a", "Ａ", "ａ", "い", "ぃ", "イ", "ｲ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j

                    Add2Data(pshtTempToneToMakeFile, Wav_Dash)
                    ' Re-reading UBound after the appends gives the character's last index, which
                    ' the copy after the Select Case relies on.
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' B and は give －・・・.
                Case "B", "b", "Ｂ", "ｂ", "は", "ハ", "ﾊ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' C and に give －・－・.
                Case "C", "c", "Ｃ", "ｃ", "に", "ニ", "ﾆ" 'に
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' D and ほ give －・・.
                Case "D", "d", "Ｄ", "ｄ", "ほ", "ホ", "ﾎ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' E and へ are a single dot. Nothing is appended, so the buffer's UBound stays that
                ' of Wav_Dot.
                Case "E", "e", "Ｅ", "ｅ", "へ", "ヘ", "ﾍ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' F and ち give ・・－・.
                Case "F", "f", "Ｆ", "ｆ", "ち", "チ", "ﾁ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' G and り give －－・.
                Case "G", "g", "Ｇ", "ｇ", "り", "リ", "ﾘ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add3Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' H and ぬ give four dots.
                Case "H", "h", "Ｈ", "ｈ", "ぬ", "ヌ", "ﾇ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "I", "i", "Ｉ", "ｉ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add2Data(pshtTempToneToMakeFile, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' J and を give ・－－－.
                Case "J", "j", "Ｊ", "ｊ", "を", "ヲ", "ｦ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' K and わ give －・－.
                Case "K", "k", "Ｋ", "ｋ", "わ", "ワ", "ﾜ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' L and か give ・－・・.
                Case "L", "l", "Ｌ", "ｌ", "か", "カ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' M and よ, including the small ょ, give －－.
                Case "M", "m", "Ｍ", "ｍ", "よ", "ょ", "ヨ", "ョ", "ﾖ", "ｮ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add2Data(pshtTempToneToMakeFile, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' N and た give －・.
                Case "N", "n", "Ｎ", "ｎ", "た", "タ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add2Data(pshtTempToneToMakeFile, Wav_Dot) 'ー・
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' O and れ give －－－.
                Case "O", "o", "Ｏ", "ｏ", "れ", "レ", "ﾚ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add3Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' P and つ, including the small っ, give ・－－・.
                Case "P", "p", "Ｐ", "ｐ", "つ", "っ", "ツ", "ッ", "ﾂ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' Q and ね give －－・－.
                Case "Q", "q", "Ｑ", "ｑ", "ね", "ネ", "ﾈ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' R and な give ・－・.
                Case "R", "r", "Ｒ", "ｒ", "な", "ナ", "ﾅ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add3Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' S and ら give ・・・.
                Case "S", "s", "Ｓ", "ｓ", "ら", "ラ", "ﾗ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' T and む are a single dash, with no append.
                Case "T", "t", "Ｔ", "ｔ", "む", "ム", "ﾑ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' U and う give ・・－.
                Case "U", "u", "Ｕ", "ｕ", "う", "ぅ", "ウ", "ｳ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' V and く give ・・・－.
                Case "V", "v", "Ｖ", "ｖ", "く", "ク", "ｸ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash) '、・・・ー
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' W and や, including the small ゃ, give ・－－.
                Case "W", "w", "Ｗ", "ｗ", "や", "ゃ", "ヤ", "ャ", "ｬ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add3Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' X and ま give －・・－.
                Case "X", "x", "Ｘ", "ｘ", "ま", "マ", "ﾏ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' Y and け give －・－－.
                Case "Y", "y", "Ｙ", "ｙ", "け", "ケ", "ｹ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' Z and ふ give －－・・.
                Case "Z", "z", "Ｚ", "ｚ", "ふ", "フ", "ﾌ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' Digits match in half width, full width and as kanji numerals. 1 gives ・－－－－.
                Case "1", "１", "一"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dash, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' 2 gives ・・－－－.
                Case "2", "２", "二"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' 3 gives ・・・－－.
                Case "3", "３", "三"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' 4 gives ・・・・－.
                Case "4", "４", "四"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' 5 gives five dots.
                Case "5", "５", "五"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' 6 gives －・・・・.
                Case "6", "６", "六"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' 7 gives －－・・・.
                Case "7", "７", "七"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' 8 gives －－－・・.
                Case "8", "８", "八"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' 9 gives －－－－・.
                Case "9", "９", "九"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' 0 and 〇 give five dashes.
                Case "0", "０", "〇"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dash, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' The period and both forms of 、 give ・－・－・－.
                Case ".", "、", "､"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add6Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' The comma gives －－・・－－.
                Case ","
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add6Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' ? and ？ give ・・－－・・.
                Case "?", "？"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' The slash and も give －・・－・.
                Case "/", "／", "も", "モ", "ﾓ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' The full-width brackets are left to the Cases further down, which give them
                ' the Wabun codes when blWabun is set.
                Case "("
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' The half-width ")" gives －・－－・－ whatever blWabun says.
                Case ")"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' = and め share －・・・－.
                Case "=", "＝", "め", "メ", "ﾒ" 'ー・・・ー
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' + and ん give ・－・－・.
                Case "+", "＋", "ん", "ン", "ﾝ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' - and － give －・・・・－.
                Case "-", "－"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "'", "’" '・ーーーー・
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add6Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dash, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' Chr(34), the double quote, gives ・－・・－・.
                Case Chr(34)
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add6Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' @ gives ・－－・－・.
                Case "@", "＠"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add6Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' 訂 gives eight dots through Add8Data.
                Case "訂"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add8Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' あ gives －－・－－.
                Case "あ", "ア", "ｱ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' え gives －・－－－.
                Case "え", "エ", "ｴ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' お gives ・－・・・.
                Case "お", "オ", "ｵ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' き gives －・－・・.
                Case "き", "キ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' こ gives four dashes.
                Case "こ", "コ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "さ", "サ" 'ー・ー・ー
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' し gives －－・－・.
                Case "し", "シ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' す gives －－－・－.
                Case "す", "ス"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' せ gives ・－－－・.
                Case "せ", "セ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                Case "そ", "ソ" 'ーーー・
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' て gives ・－・－－.
                Case "て", "テ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' と gives ・・－・・.
                Case "と", "ト"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' の gives ・・－－.
                Case "の", "ノ", "ﾉ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' ひ gives －－・・－.
                Case "ひ", "ヒ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' み gives ・・－・－.
                Case "み", "ミ", "ﾐ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' ゐ gives ・－・・－.
                Case "ゐ", "ヰ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' ゆ, including the small ゅ, gives －・・－－.
                Case "ゆ", "ゅ", "ユ", "ュ", "ﾕ", "ｭ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' ゑ gives ・－－・・.
                Case "ゑ", "ヱ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' ろ gives ・－・－.
                Case "ろ", "ロ", "ﾛ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' 」 gives ・－・－・・.
                Case "」", "｣"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add6Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' が and ガ always get the カ code ・－・・, then intDot·2 ms of silence, then the
                ' voicing mark ・・. Half-width ｶ gets that suffix only when the next character is
                ' the half-width ﾞ, and i then steps over the ﾞ. Otherwise ｶ is a plain カ,
                ' including at the end of str, where Mid returns an empty string.
                Case "が", "ガ", "ｶ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dot)
                    If chrOne = "ｶ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' ぎ: the キ code －・－・・, followed by the same silence and ・・ suffix as が.
                Case "ぎ", "ギ", "ｷ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dot)
                    If chrOne = "ｷ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)


                ' ぐ: the ク code ・・・－ with the voicing suffix.
                Case "ぐ", "グ", "ｸ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash)

                    If chrOne = "ｸ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' げ: the ケ code －・－－ with the voicing suffix.
                Case "げ", "ゲ", "ｹ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dash)
                    If chrOne = "ｹ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' ご: four dashes with the voicing suffix.
                Case "ご", "ゴ", "ｺ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dash)
                    If chrOne = "ｺ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' ざ: the サ code －・－・－ with the voicing suffix.
                Case "ざ", "ザ", "ｻ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dash)
                    If chrOne = "ｻ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' じ: the シ code －－・－・ with the voicing suffix.
                Case "じ", "ジ", "ｼ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dot)
                    If chrOne = "ｼ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' ず: the ス code －－－・－ with the voicing suffix.
                Case "ず", "ズ", "ｽ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dash)
                    If chrOne = "ｽ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' ぜ: the セ code ・－－－・ with the voicing suffix.
                Case "ぜ", "ゼ", "ｾ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dash, Wav_Dot)
                    If chrOne = "ｾ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' ぞ: the ソ code －－－・ with the voicing suffix.
                Case "ぞ", "ゾ", "ｿ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dot)
                    If chrOne = "ｿ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' だ: the タ code －・ with the voicing suffix.
                Case "だ", "ダ", "ﾀ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add2Data(pshtTempToneToMakeFile, Wav_Dot)
                    If chrOne = "ﾀ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' ぢ: the チ code ・・－・ with the voicing suffix.
                Case "ぢ", "ヂ", "ﾁ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dot)
                    If chrOne = "ﾁ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' づ: the ツ code ・－－・ with the voicing suffix; the half-width small ｯ is treated
                ' like ﾂ here.
                Case "づ", "ヅ", "ﾂ", "ｯ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dot)
                    If chrOne = "ﾂ" Or chrOne = "ｯ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' で: the テ code ・－・－－ with the voicing suffix.
                Case "で", "デ", "ﾃ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dash, Wav_Dash)
                    If chrOne = "ﾃ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' ど: the ト code ・・－・・ with the voicing suffix.
                Case "ど", "ド", "ﾄ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dot)
                    If chrOne = "ﾄ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' ば and バ: the ハ code －・・・, intDot·2 ms of silence, then ・・.
                Case "ば", "バ", "ﾊ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dot)
                    If chrOne = "ﾊ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        ElseIf chrOne = "ﾟ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' び: the ヒ code －－・・－. A half-width ﾋ followed by ﾟ takes the handakuten ・・－－・
                ' after the silence instead, giving ピ, and i steps over the mark.
                Case "び", "ビ", "ﾋ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dash)
                    If chrOne = "ﾋ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        ElseIf chrOne = "ﾟ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' ぶ and ブ: the フ code －－・・, then the silence and ・・.
                Case "ぶ", "ブ", "ﾌ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dot)
                    If chrOne = "ﾌ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        ElseIf chrOne = "ﾟ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' べ and ベ: a single dot, then the silence and ・・.
                Case "べ", "ベ", "ﾍ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    If chrOne = "ﾍ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        ElseIf chrOne = "ﾟ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' ぼ and ボ: the ホ code －・・, then the silence and ・・.
                Case "ぼ", "ボ", "ﾎ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    If chrOne = "ﾎ" Then
                        chrOne = Mid(str, i + 1, 1)
                        If chrOne = "ﾞ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                            i = i + 1
                        ElseIf chrOne = "ﾟ" Then
                            AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                            Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)
                            i = i + 1
                        End If
                    Else
                        AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                        Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' ぱ: the ハ code －・・・, intDot·2 ms of silence, then the handakuten ・・－－・.
                Case "ぱ", "パ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dot)
                    AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                    Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' ぴ: the ヒ code －－・・－, the silence, then ・・－－・.
                Case "ぴ", "ピ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dash)
                    AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                    Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' ぷ: the フ code －－・・, the silence, then ・・－－・.
                Case "ぷ", "プ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add4Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dot)
                    AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                    Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' ぺ: a single dot, the silence, then ・・－－・.
                Case "ぺ", "ペ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                    Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' ぽ: the ホ code －・・, the silence, then ・・－－・.
                Case "ぽ", "ポ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    Add3Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot)
                    AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                    Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' A half-width or full-width space makes one zero sample plus intDot·2 ms, and the
                ' common step after the Select Case adds another intDot·2 ms. At intDot 60 and
                ' 8000 Hz that is 961 + 960 samples of silence.
                Case " ", "　"
                    ReDim pshtTempToneToMakeFile(0)
                    AddSilence(pshtTempToneToMakeFile, lngSampling, 0, intDot * 2)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' Reads four characters starting at the bracket, so the whole tag, such as 「ほれ」 or
                ' [ﾗﾀ], is compared at once. A matching tag moves i past its last character with i
                ' + 3.
                Case "「", "["
                    chrOne = Mid(str, i, 4)
                    Select Case chrOne

                        ' ほれ gives －・・－－－.
                        Case "「ほれ」", "「ホレ」", "[ﾎﾚ]"
                            pintLengthOfOne = UBound(Wav_Dash)
                            ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                            For j = 1 To pintLengthOfOne
                                pshtTempToneToMakeFile(j) = Wav_Dash(j)
                            Next j
                            Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dash)
                            pintLengthOfOne = UBound(pshtTempToneToMakeFile)
                            i = i + 3

                        ' らた gives ・・・－・.
                        Case "「らた」", "「ラタ」", "[ﾗﾀ]"
                            pintLengthOfOne = UBound(Wav_Dot)
                            ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                            For j = 1 To pintLengthOfOne
                                pshtTempToneToMakeFile(j) = Wav_Dot(j)
                            Next j
                            Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dot)
                            pintLengthOfOne = UBound(pshtTempToneToMakeFile)
                            i = i + 3

                        ' VA gives ・・・－・－.
                        Case "「ＶＡ」", "「ｖａ」", "[VA]", "[va]"
                            pintLengthOfOne = UBound(Wav_Dot)
                            ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                            For j = 1 To pintLengthOfOne
                                pshtTempToneToMakeFile(j) = Wav_Dot(j)
                            Next j
                            Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dot, Wav_Dash)
                            pintLengthOfOne = UBound(pshtTempToneToMakeFile)
                            i = i + 3

                    End Select

                ' Reached by the full-width （ and by る, ル and ﾙ, all of which start from a dash.
                Case "(", "（", "る", "ル", "ﾙ"
                    pintLengthOfOne = UBound(Wav_Dash)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dash(j)
                    Next j
                    ' With blWabun set, "（" takes the six-element code of 始め括弧. Otherwise, and
                    ' always for ル, the five-element code is used.
                    If blWabun And InStr("るルﾙ", chrOne) = 0 Then
                        Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dash)
                    Else
                        Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' Reached by the full-width ）. Without blWabun it gets －・－－・－, the same code as
                ' the half-width Case above.
                Case ")", "）"
                    ' Wabun 終わり括弧 starts with a dot: ・－・・－・.
                    pintLengthOfOne = UBound(If(blWabun, Wav_Dot, Wav_Dash))
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = If(blWabun, Wav_Dot, Wav_Dash)(j)
                    Next j
                    If blWabun Then
                        Add6Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dot)
                    Else
                        Add6Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dash)
                    End If
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' The long-vowel mark, in both widths, gives ・－－・－.
                Case "ー", "ｰ"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dash, Wav_Dash, Wav_Dot, Wav_Dash)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)

                ' 濁 is written as the voicing mark ・・, and i + 1 also skips the character after
                ' it.
                Case "濁"
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add2Data(pshtTempToneToMakeFile, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)
                    i = i + 1

                ' The standalone handakuten gives ・・－－・, the same suffix the ぱ row appends.
                Case "゜" 'ー・・ー
                    pintLengthOfOne = UBound(Wav_Dot)
                    ReDim Preserve pshtTempToneToMakeFile(pintLengthOfOne)
                    For j = 1 To pintLengthOfOne
                        pshtTempToneToMakeFile(j) = Wav_Dot(j)
                    Next j
                    Add5Data(pshtTempToneToMakeFile, Wav_Dot, Wav_Dash, Wav_Dash, Wav_Dot)
                    pintLengthOfOne = UBound(pshtTempToneToMakeFile)
                ' A character no Case knows ("!", ":") adds nothing.
                Case Else
                    Continue For
            End Select

            j = 0
            ' The first character, while intArrayLength is still 0, sizes the output to its own
            ' length. Later characters grow the output by pintLengthOfOne + 1 and are copied after
            ' the current last index: UBound 2399 plus a 960-sample character gives UBound 3359,
            ' with the new samples at 2400–3359.
            If intArrayLength = 0 Then
                ReDim Preserve pshtToneToMakeFile(pintLengthOfOne + intArrayLength)
                For j = 0 To pintLengthOfOne
                    pshtToneToMakeFile(j) = pshtTempToneToMakeFile(j)
                Next j
            Else
                intArrayLength = UBound(pshtToneToMakeFile)
                ReDim Preserve pshtToneToMakeFile(pintLengthOfOne + intArrayLength + 1)
                For j = 0 To pintLengthOfOne
                    pshtToneToMakeFile(intArrayLength + j + 1) = pshtTempToneToMakeFile(j)
                Next j
            End If

            ' Inter-character gap of intDot·2 ms, on top of the one-unit gap the last element
            ' already carries: 960 samples at intDot 60 and 8000 Hz.
            AddSilence(pshtToneToMakeFile, lngSampling, 0, intDot * 2)


            ' From here on intArrayLength holds the output's UBound, so the test above sees a
            ' non-zero value after the first character.
            intArrayLength = UBound(pshtToneToMakeFile)
            frmMain.ToolStripProgressBarMain.Visible = True
            ' Progress is shown in tenths: the highest threshold that i has reached sets the
            ' value. With 25 characters, i = 20 reaches 0.8×25 = 20 and shows 8. The last
            ' character sets 10 and hides the bar.
            If i = intLengthOfSerif Then
                frmMain.ToolStripProgressBarMain.Value = 10
                frmMain.ToolStripProgressBarMain.Visible = False
            ElseIf (intLengthOfSerif * 0.9) <= i Then

                frmMain.ToolStripProgressBarMain.Value = 9

            ElseIf (intLengthOfSerif * 0.8) <= i Then

                frmMain.ToolStripProgressBarMain.Value = 8

            ElseIf (intLengthOfSerif * 0.7) <= i Then

                frmMain.ToolStripProgressBarMain.Value = 7

            ElseIf (intLengthOfSerif * 0.6) <= i Then

                frmMain.ToolStripProgressBarMain.Value = 6

            ElseIf (intLengthOfSerif * 0.5) <= i Then

                frmMain.ToolStripProgressBarMain.Value = 5

            ElseIf (intLengthOfSerif * 0.4) <= i Then

                frmMain.ToolStripProgressBarMain.Value = 4

            ElseIf (intLengthOfSerif * 0.3) <= i Then

                frmMain.ToolStripProgressBarMain.Value = 3

            ElseIf (intLengthOfSerif * 0.2) <= i Then

                frmMain.ToolStripProgressBarMain.Value = 2

            ElseIf (intLengthOfSerif * 0.1) <= i Then

                frmMain.ToolStripProgressBarMain.Value = 1

            End If


            ' The dialog's own bar follows the same tenths and is hidden after the last character.
            DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Visible = True
            If i = intLengthOfSerif Then
                DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Value = 10
                DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Visible = False
            ElseIf (intLengthOfSerif * 0.9) <= i Then

                DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Value = 9

            ElseIf (intLengthOfSerif * 0.8) <= i Then

                DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Value = 8

            ElseIf (intLengthOfSerif * 0.7) <= i Then

                DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Value = 7

            ElseIf (intLengthOfSerif * 0.6) <= i Then

                DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Value = 6

            ElseIf (intLengthOfSerif * 0.5) <= i Then

                DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Value = 5

            ElseIf (intLengthOfSerif * 0.4) <= i Then

                DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Value = 4

            ElseIf (intLengthOfSerif * 0.3) <= i Then

                DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Value = 3

            ElseIf (intLengthOfSerif * 0.2) <= i Then

                DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Value = 2

            ElseIf (intLengthOfSerif * 0.1) <= i Then

                DialogMakeWaveFileOption.ToolStripProgressBarMakeWave.Value = 1

            End If
        Next i

        ' The header and the samples are written only once, after the loop. writeWavHeader handles
        ' its own IOException, so this Catch covers writeData.
        Try
            writeWavHeader(lngSampling, 1, 16, strPath)
            writeData(pshtToneToMakeFile, strPath)
        Catch ex As IOException
            MsgBox(ex.Message, MsgBoxStyle.Critical, "エラー")
        End Try

        ' Clears the module state so that the next call starts a new output from nothing.
        intArrayLength = 0
        Erase pshtToneToMakeFile

        ' After the last file of a batch, the main form reports that WAVE file creation is
        ' complete, and the counter goes back to 0 for the next batch.
        If IntCountMakingWave = IntCountTotalMakeWave Then
            frmMain.ToolStripProgressBarMain.Visible = False
            frmMain.ToolStripStatusLabelMain.Text = "WAVEファイル作成完了."
            frmMain.timerStatusLabelMain.Enabled = True
            IntCountMakingWave = 0
        End If

    End Sub

End Module

Partial Module Module_MakeToneFile

	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'マーカーファイルのヘッダを表す構造体
	'   Title:ファイル名（拡張子は「MK」）
	'   Subject:題（特に定義はない／未使用）　　　
	'   Num:マーカーの総数
	'   Point：マーカーが入っている順番のポインタ（InitInSmp順）
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Structure MkHead
		''' <summary>
		''' Going by the byte counts in the trailing comments, the header takes 16 + 16 + 4 = 36
		''' bytes plus 4·Num for the Point table.
		''' </summary>
		Private Title As String     '16
		Private Subject As String       '16
		Private Num As Integer          '4
		Private Point() As Integer       'Num*4
	End Structure

	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'p-t-simファイルのヘッダを表す構造体
	'   Title:ファイル名（拡張子は「PTR」）
	'   Num:音の総数
	'   InitS：冒頭からここまでのサンプル数（実際は未使用？）
	'   TermS：末尾からここまでのサンプル数（実際は未使用？）
	'   Point：p-t-simがファイル内に入っている順番のポインタ
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Structure PtHead
		''' <summary>
		''' Going by the byte counts in the trailing comments, 16 + 4 + 8 + 8 = 36 bytes come before
		''' the Point table, and the table takes 8 bytes per entry because its elements are Long.
		''' </summary>
		Private Title As String     '16
		Private Num As Integer          '4
		Private InitS As Double         '8
		Private TermS As Double         '8
		Private Point() As Long          'Num*8
	End Structure

	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'p-t-simファイルの各パートを表す構造体
	'   MkNum：マーカーの数
	'   Marker：マーカーの番号（配列に入れている）
	'   IOI：IOIの時間(msec)（配列に入れている）
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Structure PtPar
		''' <summary>
		''' Going by the byte counts in the trailing comments, a part takes 4 bytes of count plus
		''' MkNum Integers and MkNum Doubles, 4 + 12·MkNum bytes in all.
		''' </summary>
		Private MkNum As Integer            '4
		Private Marker() As Integer         'MNum*4
		Private IOI() As Double             'MNum*8
	End Structure

	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'AMPLファイルを表す構造体
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Structure WavAmp
		''' <summary>
		''' The single field is a public Short array, the same sample type the tone procedures
		''' produce.
		''' </summary>
		Dim dat() As Short
	End Structure
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'調波性構造音のパラメータを表す構造体
	'   freq:基本周波数
	'   lowest,highest:最低次と最高次
	'   dur:持続時間（msec）
	'   rt,ft:立上りと立ち下がり(dur*100分率）
	'   peak:振幅山のありか（dur*100分率）
	'   amp:平均振幅（最高値に対する分率）
	'   hslope:各倍音の振幅傾斜$（先頭要素が基本周波数、以下それより："t"もあり）
	'   stretching:ストレッチング^
	'   nadd:ノイズ付加率$
	'           （以上３つに対するソフトは音色ファイルにて定義する）
	'   oddlevel：有標/非標レベル（実際は未使用）
	'   iniPhase：初期位相
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Structure harmPar
		Private freq As Double
		Private lowest As Integer
		Private highest As Integer
		Private dur As Double
		Private rt As Double
		Private ft As Double
		Private peak As Integer
		Private amp As Double
		''' <summary>
		''' hslope is declared without a size, so it must be given one with ReDim before any element
		''' is written.
		''' </summary>
		Private hslope() As Double
		Private stretching As Double
		Private nadd As Double
		Private oddlevel As Double
		Private iniPhase As Double
	End Structure

	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'基本周波数の動き(LFT)パラメータを表す構造体
	'   （以下引数同様）
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Structure lftPar
		Private freq As Double
		Private dur As Double
		Private rt As Double
		Private ft As Double
		Private iniPhase As Double
	End Structure

	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'推移パラメータを表す構造体
	'   ifreq：基準基本周波数比
	'   lfreq：最終基本周波数比
	'   ilevel：初期累積変動レベル
	'   llevel:最終累積変動レベル
	'   （以下引数同様）
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Structure movePar
		Private ifreq As Double
		Private lfreq As Double
		Private ilevel As Double
		Private llevel As Double
		Private dur As Double
		Private rt As Double
		Private ft As Double
		Private iniPhase As Double
	End Structure

	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'狭帯域雑音のパラメータを表す構造体
	'   dur:持続時間
	'   rt,ft:立ち上がりと立ち下がり区間長
	'   amp:振幅
	'   ifreq:中心周波数
	'   lfreq:雑音のフィルタ帯域の幅……だが、ソフト「DB0-Band_sub_Make」への実引数
	'    では比（対数）を与えている（？）
	'   nc:クラス(1 or 2)
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Structure noisePar
		Private dur As Double
		Private rt As Double
		Private ft As Double
		Private amp As Double
		Private ifreq As Double
		Private lfreq As Double
		Private nc As Integer
	End Structure

	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'単純音のパラメータを表す構造体
	'   以下引数同様：ipはiniPhase
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Structure tonePar
		''' <summary>
		''' Frequency in Hz. puretone uses it for the sine and for its coef and fExpcoef factors.
		''' </summary>
		Dim freq As Double
		''' <summary>
		''' Length in ms; puretone makes dur·smpFreq/1000 samples from it.
		''' </summary>
		Dim dur As Double
		''' <summary>
		''' The envelope code reads rt and ft as milliseconds and multiplies them by smpFreq/1000 to
		''' get sample counts.
		''' </summary>
		Dim rt As Double
		Dim ft As Double
		''' <summary>
		''' Level in dB relative to LevRef, where 0 dB is LevRef itself.
		''' </summary>
		Dim amp As Double
		''' <summary>
		''' Radians added to the sine argument. Wave_Dot and Wave_Dash leave it at 0.
		''' </summary>
		Dim iniPhase As Double
	End Structure

	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'WAVファイルのヘッダを表す構造体（音色コード，内部定義）
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Structure wavHeader
		''' <summary>
		''' FilePut lays these fields out back to back in this order, 44 bytes in all, and the
		''' fixed-length strings keep each label at exactly 4 bytes. Offsets: RIFF 0, totalSize 4,
		''' WAVE 8, fmt 12, fmtChkSize 16, fmtTag 20, channelTag 22, smplPerSec 24, avgByte 28,
		''' blockAlign 32, bitParSmpl 34, data 36, datasize 40.
		''' </summary>
		<VBFixedString(4)> Dim riffLabel As String
		''' <summary>
		''' Number of bytes after this field to the end of the file, which is datasize + 36.
		''' writeData patches it at file position 5.
		''' </summary>
		Dim totalSize As Integer
		<VBFixedString(4)> Dim waveLabel As String
		<VBFixedString(4)> Dim fmtLabel As String
		Dim fmtChkSize As Integer
		Dim fmtTag As Short
		Dim channelTag As Short
		Dim smplPerSec As Integer
		Dim avgByte As Integer
		Dim blockAlign As Short
		Dim bitParSmpl As Short
		<VBFixedString(4)> Dim dataLabel As String
		''' <summary>
		''' Number of sample bytes. writeData patches it at file position 41, byte offset 40, just
		''' before the samples.
		''' </summary>
		Dim datasize As Integer
	End Structure

End Module
