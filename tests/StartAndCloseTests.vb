Imports sybetro
Imports sybetro.My.MyProject

''' <summary>Start-up, closing and the speed and tone controls of the main window.</summary>
Public Class StartAndCloseTests
    Inherits ProgramTest

    ''' <summary>
    ''' After a first start the sound folder must hold exactly these names as .wav files, since the
    ''' test compares the file count with this array's length; adding or removing a tone file means
    ''' changing this list too.
    ''' </summary>
    Private Shared ReadOnly EnglishToneFiles() As String = {"start", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z",
        "1", "2", "3", "4", "5", "6", "7", "8", "9", "0", "Period", "Comma", "Question", "Slash", "Left_Parenthesis", "Right_Parenthesis",
        "Equal", "Pluss", "Minus", "Suspension_Points", "Quotation_Mark", "At_Marker", "Correction"}

    ''' <summary>
    ''' A valid 44-byte RIFF header whose sizes agree and fit the file (a file written again over a
    ''' longer one keeps its old tail); returns the data size.
    ''' </summary>
    Friend Shared Function CheckWave(fileName As String) As Integer
        ' The offsets follow the 44-byte PCM header: the RIFF size at 4 counts everything after
        ' its first 8 bytes, so it must equal the data size plus 36; for example, a data size of
        ' 1000 needs a RIFF size of 1036.
        Dim bytes = File.ReadAllBytes(fileName)
        Assert.True(bytes.Length >= 44, fileName)
        Assert.Equal("RIFF", Text.Encoding.ASCII.GetString(bytes, 0, 4))
        Assert.Equal("WAVEfmt ", Text.Encoding.ASCII.GetString(bytes, 8, 8))
        Assert.Equal("data", Text.Encoding.ASCII.GetString(bytes, 36, 4))
        Dim dataSize = BitConverter.ToInt32(bytes, 40)
        Assert.Equal(dataSize + 36, BitConverter.ToInt32(bytes, 4))
        Assert.Equal(16, BitConverter.ToInt32(bytes, 16))
        ' The upper bound allows extra tail bytes but never a declared size beyond the bytes
        ' present: a 1044-byte file allows at most 1000.
        Assert.InRange(dataSize, 2, bytes.Length - 44)
        Return dataSize
    End Function

    <Fact>
    Public Sub StartInAnEmptyFolderMakesTheOptionFilesAndTheEnglishToneFiles()
        ' ProgramTest has wiped the folder, so the two ini files and every tone file can only have
        ' been written by this start.
        Dim main = Start()
        Assert.True(main.PanelEnglish.Visible)
        Assert.True(File.Exists(Path.Combine(Dir, "ton2khbt.ini")))
        Assert.True(File.Exists(Path.Combine(Dir, "ton2kh_e1.ini")))
        Dim sound = Path.Combine(Dir, "Sound")
        Assert.Equal(EnglishToneFiles.Length, Directory.GetFiles(sound, "*.wav").Length)
        For Each name In EnglishToneFiles
            CheckWave(Path.Combine(sound, name & ".wav"))
        Next
    End Sub

    <Fact>
    Public Sub OptionsSavedAtClosingComeBackAtTheNextStart()
        Dim main = Start()
        ' These changes exist only in memory until Restart closes the window, whose closing saves
        ' them. The reset module fields then make the new start read them back from the files.
        main.NumericUpDownSpeed.Value = 30
        main.RadioButtonKikinagashi.Checked = True
        main = Restart()
        Assert.Equal("BOOT=1", File.ReadAllText(Path.Combine(Dir, "ton2khbt.ini")))
        Assert.Equal("30", ReadOption("ton2kh_e1.ini", "SPEED"))
        Assert.Equal(30D, main.NumericUpDownSpeed.Value)
        Assert.True(main.RadioButtonKikinagashi.Checked)
    End Sub

    <Fact>
    Public Sub ChangingTheSpeedRemakesTheToneFiles()
        Dim main = Start()
        ' This size at the starting speed is the baseline, and the data at speed 100 must come out
        ' under half of it.
        Dim slow = CheckWave(Path.Combine(Dir, "Sound", "E.wav"))
        main.NumericUpDownSpeed.Value = 100
        Assert.True(CheckWave(Path.Combine(Dir, "Sound", "E.wav")) < slow / 2)
        ' Quality 1 rises and falls in 55 ms, longer than a dot at speed 150 (40 ms).
        Forms.DialogOption.TrackBarSoundQuality.Value = 1
        ' Only CheckWave's header checks matter here, for a dot shorter than the quality-1 ramp.
        main.NumericUpDownSpeed.Value = 150
        CheckWave(Path.Combine(Dir, "Sound", "E.wav"))
    End Sub

    <Fact>
    Public Sub TheWaveDialogsSoundCheckPlaysV()
        Dim main = Start()
        Dim playing As Boolean
        ' Checking the box opens a modal dialog. The watcher's timer clicks テスト, reads the
        ' playback status while the dialog is still open, and then closes it.
        Using WhenOpen(Function(f) TypeOf f Is DialogMakeWaveFileOption,
                       Sub(f)
                           ClickButton(f, "テスト")
                           playing = main._buffer.Status.Playing
                           f.Close()
                       End Sub)
            main.CheckBoxMakeWaveOption.Checked = True
        End Using
        Assert.True(playing)
        Assert.False(main.CheckBoxMakeWaveOption.Checked)
    End Sub
End Class
