' Stand-in for Managed DirectX's DirectSound, which is Windows only and served by no registry.
' It holds only the members the program calls. There is no sound device: a SecondaryBuffer reads
' the WAVE file it is given, reports Playing for as long as that file lasts (from its header), and
' writes one line a play to standard error: the file and its length in ms.

Public Enum CooperativeLevel
    Normal = 1
    Priority = 2
End Enum

Public Enum BufferPlayFlags
    [Default] = 0
End Enum

Public Structure BufferStatus
    Public Playing As Boolean
End Structure

Public Class Device
    Public Sub SetCooperativeLevel(ByVal owner As System.Windows.Forms.Control, ByVal level As CooperativeLevel)
    End Sub
End Class

Public Class SecondaryBuffer
    Implements System.IDisposable

    Private ReadOnly fileName As String
    Private ReadOnly lengthMs As Long
    Private started As System.Diagnostics.Stopwatch

    Public Sub New(ByVal fileName As String, ByVal parent As Device)
        Dim header(43) As Byte
        Using stream As New System.IO.FileStream(fileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            If stream.Read(header, 0, 44) < 44 OrElse System.Text.Encoding.ASCII.GetString(header, 0, 4) <> "RIFF" Then
                Throw New System.ArgumentException("Not a WAVE file: " & fileName)
            End If
        End Using
        Me.fileName = fileName
        Dim bytesPerSecond As Integer = System.BitConverter.ToInt32(header, 28)
        Dim dataSize As Integer = System.BitConverter.ToInt32(header, 40)
        If bytesPerSecond > 0 Then lengthMs = CLng(dataSize) * 1000 \ bytesPerSecond
    End Sub

    Public Sub Play(ByVal priority As Integer, ByVal flags As BufferPlayFlags)
        started = System.Diagnostics.Stopwatch.StartNew()
        System.Console.Error.WriteLine("play " & fileName & " " & lengthMs & " ms")
    End Sub

    Public Sub [Stop]()
        started = Nothing
    End Sub

    Public ReadOnly Property Status As BufferStatus
        Get
            Dim result As BufferStatus
            result.Playing = started IsNot Nothing AndAlso started.ElapsedMilliseconds < lengthMs
            Return result
        End Get
    End Property

    Public Sub Dispose() Implements System.IDisposable.Dispose
        started = Nothing
    End Sub
End Class
