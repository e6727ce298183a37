Option Strict Off
Option Explicit On

Imports Microsoft.DirectX.DirectSound


Imports DirectSoundSub

''' <summary>
''' Holds the raw bytes of every sound file in module-level arrays, so any form can reach them
''' without passing them around.
''' </summary>
Module Module_Ton2Dokushu


    ''' <summary>
    ''' Every buffer stays Nothing until PlMakeSoundBuffer has read its file. Code that plays a
    ''' sound has to allow for Nothing or a zero-length array.
    ''' </summary>
    Public fileBufferA() As Byte
    Public fileBufferB() As Byte
    Public fileBufferC() As Byte
    Public fileBufferD() As Byte
    Public fileBufferE() As Byte
    Public fileBufferF() As Byte
    Public fileBufferG() As Byte
    Public fileBufferH() As Byte
    Public fileBufferI() As Byte
    Public fileBufferJ() As Byte
    Public fileBufferK() As Byte
    Public fileBufferL() As Byte
    Public fileBufferM() As Byte
    Public fileBufferN() As Byte
    Public fileBufferO() As Byte
    Public fileBufferP() As Byte
    Public fileBufferQ() As Byte
    Public fileBufferR() As Byte
    Public fileBufferS() As Byte
    Public fileBufferT() As Byte
    Public fileBufferU() As Byte
    Public fileBufferV() As Byte
    Public fileBufferW() As Byte
    Public fileBufferX() As Byte
    Public fileBufferY() As Byte
    Public fileBufferZ() As Byte
    Public fileBuffer1() As Byte
    Public fileBuffer2() As Byte
    Public fileBuffer3() As Byte
    Public fileBuffer4() As Byte
    Public fileBuffer5() As Byte
    Public fileBuffer6() As Byte
    Public fileBuffer7() As Byte
    Public fileBuffer8() As Byte
    Public fileBuffer9() As Byte
    Public fileBuffer0() As Byte
    Public fileBufferPeriod() As Byte
    Public fileBufferComma() As Byte
    Public fileBufferQuestion() As Byte
    Public fileBufferSlash() As Byte
    Public fileBufferLeft_Parenthesis() As Byte
    Public fileBufferRight_Parenthesis() As Byte
    Public fileBufferEqual() As Byte
    Public fileBufferPlus() As Byte
    Public fileBufferMinus() As Byte
    Public fileBufferSuspension_Points() As Byte
    Public fileBufferQuotation_Mark() As Byte
    ''' <summary>
    ''' This is the correction signal, loaded last at index 47.
    ''' </summary>
    Public fileBufferCorrection() As Byte


    ''' <summary>
    ''' Reads all 48 sound files from the Sound folder under the program's start folder into the
    ''' buffers above. It creates the folder if it is missing. This sub never raises an error. A
    ''' file that fails to load only leaves its buffer unchanged, so callers cannot tell from here
    ''' which sounds arrived. Calling it again rereads every file and replaces each buffer that
    ''' loads successfully.
    ''' </summary>
    Public Sub PlMakeSoundBuffer()

        ' VB array bounds are inclusive, so 47 gives the 48 slots needed, one per loop index.
        Dim fileName(47) As String
        Dim nowFilenum As Integer

        ' FreeFile returns an Integer, which widens into this Long without loss.
        Dim fn As Long

        ' Errors are ignored from here to the end of the sub. MkDir raises one when the Sound
        ' folder already exists. A missing or unreadable file makes FileOpen fail, and then LOF,
        ' ReDim and FileGet for that file fail too and are skipped. That buffer keeps whatever it
        ' held before: Nothing on a first load, or the old sound on a later call.
        On Error Resume Next
        'WAVで保存するディレクトリ
        MkDir(Application.StartupPath & "\Sound") 'Soundフォルダの作成

        ' The index picks both the file name and the target buffer. Index 0 to 25 are A to Z, 26
        ' to 35 are digits 1 to 9 then 0, 36 to 46 are punctuation, and 47 is the correction
        ' sound.
        For nowFilenum = 0 To 47
            Select Case nowFilenum '読み込むサウンドファイル
                Case 0
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\A.wav"
                Case 1
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\B.wav"
                Case 2
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\C.wav"
                Case 3
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\D.wav"
                Case 4
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\E.wav"
                Case 5
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\F.wav"
                Case 6
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\G.wav"
                Case 7
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\H.wav"
                Case 8
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\I.wav"
                Case 9
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\J.wav"
                Case 10
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\K.wav"
                Case 11
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\L.wav"
                Case 12
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\M.wav"
                Case 13
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\N.wav"
                Case 14
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\O.wav"
                Case 15
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\P.wav"
                Case 16
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\Q.wav"
                Case 17
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\R.wav"
                Case 18
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\S.wav"
                Case 19
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\T.wav"
                Case 20
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\U.wav"
                Case 21
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\V.wav"
                Case 22
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\W.wav"
                Case 23
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\X.wav"
                Case 24
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\Y.wav"
                Case 25
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\Z.wav"
                Case 26
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\1.wav"
                Case 27
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\2.wav"
                Case 28
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\3.wav"
                Case 29
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\4.wav"
                Case 30
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\5.wav"
                Case 31
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\6.wav"
                Case 32
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\7.wav"
                Case 33
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\8.wav"
                Case 34
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\9.wav"
                Case 35
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\0.wav"
                Case 36
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\Period.wav"
                Case 37
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\Comma.wav"
                Case 38
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\Question.wav"
                Case 39
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\Slash.wav"
                Case 40
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\Left_Parenthesis.wav"
                Case 41
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\Right_Parenthesis.wav"
                Case 42
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\Equal.wav"
                Case 43
                    ' This entry loads Pluss.wav into fileBufferPlus, so the file in the Sound
                    ' folder must carry exactly that name for the plus sound to load.
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\Pluss.wav"
                Case 44
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\Minus.wav"
                Case 45
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\Suspension_Points.wav"
                Case 46
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\Quotation_Mark.wav"
                Case 47
                    fileName(nowFilenum) = Application.StartupPath & "\Sound\Correction.wav"
            End Select


            '利用可能なファイル番号を取得します
            fn = FreeFile()
            'ファイルをバイナリ－モードで開き、ファイルの内容を変数に入れます
            FileOpen(fn, fileName(nowFilenum), OpenMode.Binary, OpenAccess.Read)

            ' Each case here must use the same index as the file name chosen above. Reordering
            ' only one of the two Select blocks would load a sound into the wrong buffer.
            Select Case nowFilenum

                Case 0
                    ' Using LOF - 1 as the upper bound sizes the array to the file length. For
                    ' example, a 44,100-byte file gives indices 0 to 44,099. An empty file gives
                    ' bound -1, which makes a zero-length array.
                    ReDim fileBufferA(LOF(fn) - 1)
                    ' The file was just opened, so FileGet reads from the first byte and fills the
                    ' whole array. The buffer therefore holds the entire WAV file, header
                    ' included, not only the sample data.
                    FileGet(fn, fileBufferA)
                Case 1
                    ReDim fileBufferB(LOF(fn) - 1)
                    FileGet(fn, fileBufferB)
                Case 2
                    ReDim fileBufferC(LOF(fn) - 1)
                    FileGet(fn, fileBufferC)
                Case 3
                    ReDim fileBufferD(LOF(fn) - 1)
                    FileGet(fn, fileBufferD)
                Case 4
                    ReDim fileBufferE(LOF(fn) - 1)
                    FileGet(fn, fileBufferE)
                Case 5
                    ReDim fileBufferF(LOF(fn) - 1)
                    FileGet(fn, fileBufferF)
                Case 6
                    ReDim fileBufferG(LOF(fn) - 1)
                    FileGet(fn, fileBufferG)
                Case 7
                    ReDim fileBufferH(LOF(fn) - 1)
                    FileGet(fn, fileBufferH)
                Case 8
                    ReDim fileBufferI(LOF(fn) - 1)
                    FileGet(fn, fileBufferI)
                Case 9
                    ReDim fileBufferJ(LOF(fn) - 1)
                    FileGet(fn, fileBufferJ)
                Case 10
                    ReDim fileBufferK(LOF(fn) - 1)
                    FileGet(fn, fileBufferK)
                Case 11
                    ReDim fileBufferL(LOF(fn) - 1)
                    FileGet(fn, fileBufferL)
                Case 12
                    ReDim fileBufferM(LOF(fn) - 1)
                    FileGet(fn, fileBufferM)
                Case 13
                    ReDim fileBufferN(LOF(fn) - 1)
                    FileGet(fn, fileBufferN)
                Case 14
                    ReDim fileBufferO(LOF(fn) - 1)
                    FileGet(fn, fileBufferO)
                Case 15
                    ReDim fileBufferP(LOF(fn) - 1)
                    FileGet(fn, fileBufferP)
                Case 16
                    ReDim fileBufferQ(LOF(fn) - 1)
                    FileGet(fn, fileBufferQ)
                Case 17
                    ReDim fileBufferR(LOF(fn) - 1)
                    FileGet(fn, fileBufferR)
                Case 18
                    ReDim fileBufferS(LOF(fn) - 1)
                    FileGet(fn, fileBufferS)
                Case 19
                    ReDim fileBufferT(LOF(fn) - 1)
                    FileGet(fn, fileBufferT)
                Case 20
                    ReDim fileBufferU(LOF(fn) - 1)
                    FileGet(fn, fileBufferU)
                Case 21
                    ReDim fileBufferV(LOF(fn) - 1)
                    FileGet(fn, fileBufferV)
                Case 22
                    ReDim fileBufferW(LOF(fn) - 1)
                    FileGet(fn, fileBufferW)
                Case 23
                    ReDim fileBufferX(LOF(fn) - 1)
                    FileGet(fn, fileBufferX)
                Case 24
                    ReDim fileBufferY(LOF(fn) - 1)
                    FileGet(fn, fileBufferY)
                Case 25
                    ReDim fileBufferZ(LOF(fn) - 1)
                    FileGet(fn, fileBufferZ)
                Case 26
                    ReDim fileBuffer1(LOF(fn) - 1)
                    FileGet(fn, fileBuffer1)
                Case 27
                    ReDim fileBuffer2(LOF(fn) - 1)
                    FileGet(fn, fileBuffer2)
                Case 28
                    ReDim fileBuffer3(LOF(fn) - 1)
                    FileGet(fn, fileBuffer3)
                Case 29
                    ReDim fileBuffer4(LOF(fn) - 1)
                    FileGet(fn, fileBuffer4)
                Case 30
                    ReDim fileBuffer5(LOF(fn) - 1)
                    FileGet(fn, fileBuffer5)
                Case 31
                    ReDim fileBuffer6(LOF(fn) - 1)
                    FileGet(fn, fileBuffer6)
                Case 32
                    ReDim fileBuffer7(LOF(fn) - 1)
                    FileGet(fn, fileBuffer7)
                Case 33
                    ReDim fileBuffer8(LOF(fn) - 1)
                    FileGet(fn, fileBuffer8)
                Case 34
                    ReDim fileBuffer9(LOF(fn) - 1)
                    FileGet(fn, fileBuffer9)
                Case 35
                    ReDim fileBuffer0(LOF(fn) - 1)
                    FileGet(fn, fileBuffer0)
                Case 36
                    ReDim fileBufferPeriod(LOF(fn) - 1)
                    FileGet(fn, fileBufferPeriod)
                Case 37
                    ReDim fileBufferComma(LOF(fn) - 1)
                    FileGet(fn, fileBufferComma)
                Case 38
                    ReDim fileBufferQuestion(LOF(fn) - 1)
                    FileGet(fn, fileBufferQuestion)
                Case 39
                    ReDim fileBufferSlash(LOF(fn) - 1)
                    FileGet(fn, fileBufferSlash)
                Case 40
                    ReDim fileBufferLeft_Parenthesis(LOF(fn) - 1)
                    FileGet(fn, fileBufferLeft_Parenthesis)
                Case 41
                    ReDim fileBufferRight_Parenthesis(LOF(fn) - 1)
                    FileGet(fn, fileBufferRight_Parenthesis)
                Case 42
                    ReDim fileBufferEqual(LOF(fn) - 1)
                    FileGet(fn, fileBufferEqual)
                Case 43
                    ReDim fileBufferPlus(LOF(fn) - 1)
                    FileGet(fn, fileBufferPlus)
                Case 44
                    ReDim fileBufferMinus(LOF(fn) - 1)
                    FileGet(fn, fileBufferMinus)
                Case 45
                    ReDim fileBufferSuspension_Points(LOF(fn) - 1)
                    FileGet(fn, fileBufferSuspension_Points)
                Case 46
                    ReDim fileBufferQuotation_Mark(LOF(fn) - 1)
                    FileGet(fn, fileBufferQuotation_Mark)
                Case 47
                    ReDim fileBufferCorrection(LOF(fn) - 1)
                    FileGet(fn, fileBufferCorrection)

            End Select


            ' This frees the file number so FreeFile can hand it out again on the next pass.
            ' Without it, each of the 48 files would stay open.
            FileClose(fn)

        Next
    End Sub


End Module
