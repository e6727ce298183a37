Option Strict Off
Option Explicit On
Partial Module Module_MakeToneFile
	''' <summary>
	''' Every Make_ routine passes this value as the third argument of writeWavHeader, so changing
	''' it affects every sign file generated here.
	''' </summary>
	Public Const SND_NOSTOP As Integer = 16 'sndPlaySoundのfuOptionに指定する定数

    ''' <summary>
    ''' Each Make_ routine follows one pattern. It copies the sign's first element into Wave3 and
    ''' appends the remaining elements in sending order with an AddNData call. It then writes the
    ''' header and the samples to a fixed file under the Sound folder beside the executable. The N
    ''' in AddNData counts the seeded element too, so it is always one more than the number of
    ''' arrays passed after Wave3.
    ''' </summary>
    Public Sub Make_X(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long)
        Dim Size As Integer
        Dim FileName As String
        Dim Wave3() As Short

        ' StartupPath has no trailing separator, which is why the relative part begins with a
        ' backslash.
        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\X.wav"

        ' Size is the highest index of Wav_Dash, not its length; for a 0-based array of 1000
        ' samples it is 999.
        Size = UBound(Wav_Dash)
        ' Wave3 is unassigned here, so Preserve has nothing to keep and this simply allocates
        ' indexes 0 through Size, all zero.
        ReDim Preserve Wave3(Size)
        ' The copy starts at index 1, so Wave3(0) stays 0 and Wav_Dash(0) is never read; every
        ' Make_ routine copies this way.
        For i As Integer = 1 To Size
            Wave3(i) = Wav_Dash(i)
        Next
        ' Arguments are appended in sending order: with the dash already in Wave3 this yields
        ' dash, dot, dot, dash. The trailing comment lists only the appended part.
        Add4Data(Wave3, Wav_Dot, Wav_Dot, Wav_Dash) '・・－
        ' The header goes first and both calls name the same file, so the samples land after the
        ' header as the WAV layout requires; keep this order.
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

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
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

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
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Digits are five-element signs. Here the seed is Wav_Dot, so Size follows the dot sample's
    ''' upper bound and Add5Data appends four elements.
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
        ' The trailing comment here shows the whole sign, seed included, unlike the letters above;
        ' the call itself appends only the four dashes.
        Add5Data(Wave3, Wav_Dash, Wav_Dash, Wav_Dash, Wav_Dash) '・－－－－
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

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
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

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
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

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
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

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
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' From 6 on the seed is Wav_Dash, so the copied length follows the dash sample instead.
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
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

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
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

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
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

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
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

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
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' Six-element signs use Add6Data with five arrays appended after the seed; here the seed is a
    ''' dot.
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
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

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
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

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
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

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
        ' The header comment gives the full sign; the call appends dot, dot, dash, dot after the
        ' dash seed.
        Add5Data(Wave3, Wav_Dot, Wav_Dot, Wav_Dash, Wav_Dot) '－・・－・
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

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
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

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
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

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
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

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
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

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
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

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
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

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
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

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
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' The only eight-element sign here: seven dots appended by Add8Data after the seeded dot.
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
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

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
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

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
        ' Two-element sign: Add2Data appends one dash after the dot seed, giving dot dash.
        Add2Data(Wave3, Wav_Dash)
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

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
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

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
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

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
        ' Three-element signs use Add3Data with two arrays appended after the seed.
        Add3Data(Wave3, Wav_Dot, Wav_Dot) '－・・
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

    ''' <summary>
    ''' The only one-element sign here, so nothing is appended. Instead AddSilence pads the single
    ''' dot by an amount that grows with Speed.
    ''' </summary>
    Public Sub Make_Jp_HE(ByVal Speed As Integer, ByVal intFrequency As Integer, ByVal lngSampling As Long) '・
        Dim FileName As String

        FileName = System.Windows.Forms.Application.StartupPath & "\Sound\Jp_HE.wav"
        ' Array assignment copies the reference. Wave3 and Wav_Dot are the same array here, so any
        ' write into Wave3's elements would also change the dot used by every later sign.
        Dim Wave3() As Short = Wav_Dot

        ' The bands cover every Integer with no gap. 80 and below (including zero or negative)
        ' adds none, 81 to 119 adds IntDot * 1, 120 to 159 adds IntDot * 2, and 160 and up adds
        ' IntDot * 3. For example Speed 119 gives IntDot * 1 and Speed 120 gives IntDot * 2. The
        ' third argument stays 0 in every band.
        If Speed <= 80 Then
            AddSilence(Wave3, lngSampling, 0, 0)
        ElseIf Speed > 80 And Speed < 120 Then
            AddSilence(Wave3, lngSampling, 0, IntDot * 1)
        ElseIf Speed >= 120 And Speed < 160 Then
            AddSilence(Wave3, lngSampling, 0, IntDot * 2)
        ElseIf Speed >= 160 Then
            AddSilence(Wave3, lngSampling, 0, IntDot * 3)
        End If
        ' AddSilence runs before these calls, so the file receives the padded samples.
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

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
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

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
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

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
        ' Four dots: the seeded dot plus three appended by Add4Data.
        Add4Data(Wave3, Wav_Dot, Wav_Dot, Wav_Dot) '・・・・
        writeWavHeader(lngSampling, 1, SND_NOSTOP, FileName)
        writeData(Wave3, FileName)
    End Sub

End Module
