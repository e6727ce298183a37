Imports System.Media

Partial Module Module_Ton2Dokushu

    '----------（ファイルから読み込む方式）----------
    '----------（ファイルから読み込む方式）----------

    Private i As String


    'PLAY（PLAY）
    Public Sub PlPlaySoundBuffer(ByVal str As String, ByVal intDot As Integer)
        ' Plays one recorded sound per recognized character; any character other than these
        ' letters, digits, "+" and space is skipped without a pause.
        Dim i As Integer
        Dim waveChar As String
        For i = 1 To Len(str)
            waveChar = Mid(str, i, 1)
            Select Case waveChar
                Case "A", "a"
                    ' Background play returns at once, so the next letter's Play call cuts this
                    ' sound off; only "+" and space add waiting time.
                    My.Computer.Audio.Play(fileBufferA, AudioPlayMode.Background)
                Case "B", "b"
                    My.Computer.Audio.Play(fileBufferB, AudioPlayMode.Background)
                Case "C", "c"
                    My.Computer.Audio.Play(fileBufferC, AudioPlayMode.Background)
                Case "D", "d"
                    My.Computer.Audio.Play(fileBufferD, AudioPlayMode.Background)
                Case "E", "e"
                    My.Computer.Audio.Play(fileBufferE, AudioPlayMode.Background)
                Case "F", "f"
                    My.Computer.Audio.Play(fileBufferF, AudioPlayMode.Background)
                Case "I", "i"
                    My.Computer.Audio.Play(fileBufferI, AudioPlayMode.Background)
                Case "M", "m"
                    My.Computer.Audio.Play(fileBufferM, AudioPlayMode.Background)
                Case "N", "n"
                    My.Computer.Audio.Play(fileBufferN, AudioPlayMode.Background)
                Case "O", "o"
                    My.Computer.Audio.Play(fileBufferO, AudioPlayMode.Background)
                Case "P", "p"
                    My.Computer.Audio.Play(fileBufferP, AudioPlayMode.Background)
                Case "Q", "q"
                    My.Computer.Audio.Play(fileBufferQ, AudioPlayMode.Background)
                Case "1", "1"
                    My.Computer.Audio.Play(fileBuffer1, AudioPlayMode.Background)
                Case "7", "7"
                    My.Computer.Audio.Play(fileBuffer7, AudioPlayMode.Background)

                ' "+" is the gap between letters and space the gap between words; with intDot =
                ' 100 they wait 100 and 600.
                Case "+"
                    '無音
                    Delay(intDot)
                Case " "
                    '無音
                    Delay(intDot * 6)

            End Select
        Next
    End Sub


    ''' <summary>
    ''' Loads all of dot.wav from the program folder into fileBufferDot; this must run before
    ''' PlPlayToneDotDash plays a dot.
    ''' </summary>
    Public Sub PlMakeDotSoundBuffer()
        Dim wavFile As String
        Dim hFile As Long
        wavFile = Application.StartupPath & "\" & "dot.wav"
        hFile = FreeFile()
        FileOpen(hFile, wavFile, OpenMode.Binary, OpenAccess.Read)
        ' Sized to the file length so that FileGet fills the array with exactly the file's bytes.
        ReDim fileBufferDot(0 To LOF(hFile) - 1)
        FileGet(hFile, fileBufferDot)
        FileClose(hFile)
    End Sub

    ''' <summary>
    ''' Loads dash.wav into fileBufferDash the same way; this must run before a dash is played.
    ''' </summary>
    Public Sub PlMakeDashSoundBuffer()
        Dim wavFile As String
        Dim hFile As Long
        wavFile = Application.StartupPath & "\" & "dash.wav"
        hFile = FreeFile()
        FileOpen(hFile, wavFile, OpenMode.Binary, OpenAccess.Read)
        ReDim fileBufferDash(0 To LOF(hFile) - 1)
        FileGet(hFile, fileBufferDash)
        FileClose(hFile)
    End Sub

    'PlayToneDotDash
    Public Sub PlPlayToneDotDash(ByVal str As String, ByVal intDot As Integer)
        ' "." plays the dot tone and "/" the dash tone; other characters except "+" and space are
        ' ignored.
        Dim i As Integer
        Dim waveChar As String
        Dim zero As Object

        For i = 1 To Len(str)
            waveChar = Mid(str, i, 1)
            Select Case waveChar
                Case "."
                    zero = PlaySound(fileBufferDot(0), 0, &H4)
                    ' With intDot = 100 this waits 30 after each tone, 200 for "+" and 400 for a
                    ' space, shorter gaps than PlPlaySoundBuffer uses.
                    Delay(intDot * 0.3)
                Case "/"
                    zero = PlaySound(fileBufferDash(0), 0, &H4)
                    Delay(intDot * 0.3)
                Case "+"
                    '無音
                    Delay(intDot * 2)
                Case " "
                    '無音
                    Delay(intDot * 4)
            End Select
        Next
    End Sub


End Module
