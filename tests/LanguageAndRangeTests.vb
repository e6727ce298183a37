Imports sybetro
Imports sybetro.My.MyProject

''' <summary>The 欧文/和文 switch, the character range, PlRandomCW and the main window's option controls.</summary>
Public Class LanguageAndRangeTests
    Inherits ProgramTest

    ''' <summary>The tokens 2000 calls of PlRandomCW draw from the range in use.</summary>
    Private Shared Function Draws(main As frmMain) As String()
        ' A set keeps each token once, so the result lists the distinct tokens drawn. 2000 draws
        ' is many times the largest range counted in these tests (64 + 4), so every token is
        ' expected to turn up, and the exact counts asserted below depend on that.
        Dim seen As New HashSet(Of String)
        For i = 1 To 2000
            ' The range follows BlOptionSelectedEnglishCw: StrOptionRange while it is True,
            ' StrJpOptionRange otherwise. 25 and 800 are passed unchanged to every draw.
            seen.Add(main.PlRandomCW(If(BlOptionSelectedEnglishCw, StrOptionRange, StrJpOptionRange), 25, 800))
        Next
        ' Sorted so the result can be compared with expected letters given in the same order, such
        ' as "K,M,R".
        Return seen.OrderBy(Function(s) s).ToArray()
    End Function

    <Fact>
    Public Sub SwitchingToJapaneseAndBackChangesPanelMenusBootFileAndToneFiles()
        Dim main = Start()
        ' PerformClick runs the menu item's Click handler as a user click would, so everything
        ' checked after it is the state that handler leaves.
        main.和文JToolStripMenuItem.PerformClick()
        Assert.True(main.PanelJapanese.Visible And Not main.PanelEnglish.Visible)
        Assert.True(main.ユーザー指定文字8ToolStripMenuItem.Available And Not main.ユーザー指定文字ZToolStripMenuItem.Available)
        Assert.True(main.和文JToolStripMenuItem.Checked And Not main.欧文EToolStripMenuItem.Checked)
        Assert.Equal("疑似和文", main.ComboBoxMogishikenMenu.Items(2))
        ' The whole file is compared, so ton2khbt.ini must hold exactly "BOOT=2", with no line
        ' break and no other keys.
        Assert.Equal("BOOT=2", File.ReadAllText(Path.Combine(Dir, "ton2khbt.ini")))
        Dim jp = Directory.GetFiles(Path.Combine(Dir, "Sound"), "Jp_*.wav")
        ' 93 Jp_ tone files must exist after the switch, and each one must pass
        ' StartAndCloseTests.CheckWave.
        Assert.Equal(93, jp.Length)
        For Each f In jp
            StartAndCloseTests.CheckWave(f)
        Next
        ' Switching back must undo each change: panel, own-choice menu, item 2 of the exam menu
        ' and the boot file.
        main.欧文EToolStripMenuItem.PerformClick()
        Assert.True(main.PanelEnglish.Visible And Not main.PanelJapanese.Visible)
        Assert.True(main.ユーザー指定文字ZToolStripMenuItem.Available And Not main.ユーザー指定文字8ToolStripMenuItem.Available)
        Assert.Equal("疑似英文", main.ComboBoxMogishikenMenu.Items(2))
        Assert.Equal("BOOT=1", File.ReadAllText(Path.Combine(Dir, "ton2khbt.ini")))
    End Sub

    <Fact>
    Public Sub ControlsKeepTheirOptionsForTheLanguageInUseAcrossSwitchAndRestart()
        Dim main = Start()
        main.NumericUpDownSpeed.Value = 30
        main.RadioButtonKikinagashi.Checked = True
        ' From here on the same controls edit the other language's options, so values set after
        ' the switch must not reach the ones set before it.
        main.和文JToolStripMenuItem.PerformClick()
        main.NumericUpDownSpeed.Value = 40
        main.RadioButton1Mojijushin.Checked = True
        main.CheckBoxShowAnswer.Checked = True
        main.CheckBoxHugoukakuninKeyOn.Checked = True
        main.NumericUpDown1MojijushinLimit.Value = 7
        main.ComboBoxMogishikenMenu.SelectedIndex = 1
        main.RadioButtonF2A.Checked = True
        ' Coming back must restore speed 30 and RadioButtonKikinagashi, and CheckBoxShowAnswer
        ' must be unchecked again.
        main.欧文EToolStripMenuItem.PerformClick()
        Assert.Equal(30D, main.NumericUpDownSpeed.Value)
        Assert.True(main.RadioButtonKikinagashi.Checked And Not main.CheckBoxShowAnswer.Checked)
        ' The second language is left in use, so Restart has to bring back its panel and its
        ' values from disk.
        main.和文JToolStripMenuItem.PerformClick()
        main = Restart()
        Assert.True(main.PanelJapanese.Visible)
        Assert.Equal(40D, main.NumericUpDownSpeed.Value)
        Assert.True(main.RadioButton1Mojijushin.Checked And main.CheckBoxShowAnswer.Checked And main.CheckBoxHugoukakuninKeyOn.Checked And main.RadioButtonF2A.Checked)
        Assert.Equal(7D, main.NumericUpDown1MojijushinLimit.Value)
        Assert.Equal(1, main.ComboBoxMogishikenMenu.SelectedIndex)
        ' ton2kh_j1.ini keeps what was set after the switch: RadioButton1Mojijushin is stored as
        ' PMODE 2, the limit 7 as LIMIT and SelectedIndex 1 as EXAMMODE.
        Assert.Equal({"2", "True", "7", "True", "1", "2"}, {"PMODE", "IKEY", "LIMIT", "LIST", "EXAMMODE", "TXMODE"}.Select(Function(k) ReadOption("ton2kh_j1.ini", k)).ToArray())
        ' ton2kh_e1.ini still has the first language's values: PMODE 3 from
        ' RadioButtonKikinagashi, LIST False and speed 30, not 40.
        Assert.Equal({"3", "False", "30"}, {"PMODE", "LIST", "SPEED"}.Select(Function(k) ReadOption("ton2kh_e1.ini", k)).ToArray())
    End Sub

    <Theory>
    <InlineData(True, "K,M,R")>
    <InlineData(False, "カ,ケ,ヲ")>
    Public Sub UsersOwnChoiceIsKeptAfterARestartAndIsAllPlRandomCwDraws(english As Boolean, chosen As String)
        Dim main = Start()
        ' English is in use at start-up, so only the Japanese case has to switch.
        If Not english Then main.和文JToolStripMenuItem.PerformClick()
        Dim letters = chosen.Split(","c)
        Dim panel = If(english, main.PanelEnglish, main.PanelJapanese)
        Dim ownMenu = If(english, main.ユーザー指定文字ZToolStripMenuItem, main.ユーザー指定文字8ToolStripMenuItem)
        ' The own-choice item is picked first; then each box is checked only if its Text is one of
        ' the letters, so exactly three end up checked.
        ownMenu.PerformClick()
        For Each b In panel.Controls.OfType(Of CheckBox)()
            b.Checked = letters.Contains(b.Text)
        Next
        ' Restarting waits until TimerUserChoseLetters has stopped, so whatever it does with the
        ' new choice has already run.
        WaitFor(Function() Not main.TimerUserChoseLetters.Enabled)
        main = Restart()
        ' Restart gives a new form, so the panel and the menu item are looked up again.
        panel = If(english, main.PanelEnglish, main.PanelJapanese)
        ownMenu = If(english, main.ユーザー指定文字ZToolStripMenuItem, main.ユーザー指定文字8ToolStripMenuItem)
        Assert.True(ownMenu.Checked And Not main.全ての文字AToolStripMenuItem.Checked)
        Assert.Equal(letters, panel.Controls.OfType(Of CheckBox)().Where(Function(b) b.Checked).Select(Function(b) b.Text).OrderBy(Function(s) s).ToArray())
        ' The count of chosen letters is kept apart for each language.
        Assert.Equal(3, If(english, IntCountUserChoseLetters, IntCountUserChoseJpLetters))
        ' With the own choice in use, PlRandomCW draws nothing but the three chosen letters.
        Assert.Equal(letters, Draws(main))
        main.全ての文字AToolStripMenuItem.PerformClick()
        ' Choosing all letters again gives 49 tokens in English and 64 in Japanese.
        Assert.Equal(If(english, 49, 64), Draws(main).Length)
    End Sub

    <Theory>
    <InlineData(False, False)>
    <InlineData(True, False)>
    <InlineData(False, True)>
    Public Sub JapanesePracticeBoxesDecideWhetherDakutenAndYiYeAreDrawn(dakuten As Boolean, yiye As Boolean)
        Dim main = Start()
        main.和文JToolStripMenuItem.PerformClick()
        main.CheckBoxPracticeDakutenHandakuten.Checked = dakuten
        main.CheckBoxPracticeYiYe.Checked = yiye
        Dim seen = Draws(main)
        ' Each checked box adds two tokens to the 64; for example dakuten on and yiye off gives
        ' 66.
        Assert.Equal(64 + If(dakuten, 2, 0) + If(yiye, 2, 0), seen.Length)
        ' PlCovFileNameToChar turns each tone file name into its token, so the test checks which
        ' two tokens belong to each box, not only how many there are.
        Assert.Equal({dakuten, dakuten, yiye, yiye}, {"Jp_DAKUTEN", "Jp_HANDAKUTEN", "Jp_YI", "Jp_YE"}.Select(Function(k) seen.Contains(PlCovFileNameToChar(k))).ToArray())
    End Sub

    <Fact>
    Public Sub MiniSizeWindowHidesThePanelsKeepsTheRestAndComesBackWhole()
        Dim main = Start()
        Dim full = main.ClientSize
        main.ミニサイズウィンドウWToolStripMenuItem.PerformClick()
        ' The checks come after a restart, so the mini-size choice must be saved.
        main = Restart()
        Assert.True(main.ミニサイズウィンドウWToolStripMenuItem.Checked)
        ' The height ends between the bottom of ButtonStart and the top of PanelEnglish: the
        ' panels are cut off and the start button stays.
        Assert.InRange(main.ClientSize.Height, main.ButtonStart.Bottom, main.PanelEnglish.Top)
        Assert.Equal(full.Width, main.ClientSize.Width)
        main.ミニサイズウィンドウWToolStripMenuItem.PerformClick()
        ' Clicking again gives back exactly the size from before, width and height.
        Assert.Equal(full, main.ClientSize)
    End Sub
End Class
