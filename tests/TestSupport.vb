Imports sybetro
Imports sybetro.My.MyProject

' Mono's WinForms is not safe with forms touched from two threads at once: every test runs in turn
' on the runner's main thread.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Base of the tests that run the program. Application.StartupPath is the folder of the test
''' runner, which .ci/run copies into a fresh folder with a marker file; before and after each test
''' everything there but the runner is deleted, the forms are dropped and the module fields that
''' decide a start are set back as a new process has them.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Private Const Marker As String = "harness-startup-dir"
    Private Shared ReadOnly RunnerFiles As New HashSet(Of String) From {Marker, "xunit.console.exe", "xunit.console.exe.config",
        "xunit.console.x86.exe", "xunit.console.x86.exe.config", "xunit.abstractions.dll", "xunit.runner.reporters.net452.dll", "xunit.runner.utility.net452.dll"}

    Protected ReadOnly Dir As String = System.Windows.Forms.Application.StartupPath

    Protected Sub New()
        Wipe()
        ResetProgram()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ResetProgram()
        Wipe()
    End Sub

    Private Sub Wipe()
        If Not File.Exists(Path.Combine(Dir, Marker)) Then Throw New InvalidOperationException("Run the tests through .ci/run: " & Dir & " has no " & Marker)
        For Each f In Directory.GetFiles(Dir)
            If Not RunnerFiles.Contains(Path.GetFileName(f)) Then File.Delete(f)
        Next
        For Each d In Directory.GetDirectories(Dir)
            Directory.Delete(d, True)
        Next
    End Sub

    ''' <summary>Drops every form and sets the fields that decide a start back as a new process has them.</summary>
    Protected Sub ResetProgram()
        For Each f In System.Windows.Forms.Application.OpenForms.Cast(Of Form)().Reverse().ToList()
            f.Dispose()
        Next
        Forms.frmMain = Nothing
        Forms.DialogOption = Nothing
        Forms.DialogOptionMogishiken = Nothing
        Forms.DialogAnswer = Nothing
        Forms.DialogListUpWrongAnswer = Nothing
        Forms.DialogMakeWaveFileOption = Nothing
        BlOptionSelectedEnglishCw = False
        StrOptionRange = Nothing
        StrJpOptionRange = Nothing
        Array.Clear(BlOptionEnglish, 0, BlOptionEnglish.Length)
        Array.Clear(BlOptionJapanese, 0, BlOptionJapanese.Length)
        StrOptionGijiEibunLoadName = Nothing : StrOptionGijiEibunLoadPath = Nothing : BlOptionGijiEibunLoadChecked = Nothing
        StrOptionGijiWabunLoadName = Nothing : StrOptionGijiWabunLoadPath = Nothing : BlOptionGijiWabunLoadChecked = Nothing
        FlagStopButton_On = False
        BlAbortMakeWaveFiles = False
    End Sub

    ''' <summary>Starts the program as its start-up does: the main window is shown and loaded.</summary>
    Protected Function Start() As frmMain
        Forms.frmMain.Show()
        System.Windows.Forms.Application.DoEvents()
        Return Forms.frmMain
    End Function

    ''' <summary>Closes the main window (its closing saves) and starts the program again.</summary>
    Protected Function Restart() As frmMain
        Forms.frmMain.Close()
        ResetProgram()
        Return Start()
    End Function

    ''' <summary>Lets the timers run until the condition holds.</summary>
    Protected Shared Sub WaitFor(condition As Func(Of Boolean), Optional timeoutMs As Integer = 20000)
        Dim sw = Stopwatch.StartNew()
        Do Until condition()
            If sw.ElapsedMilliseconds > timeoutMs Then Throw New TimeoutException("condition not met in " & timeoutMs & " ms")
            System.Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
    End Sub

    Protected Function ReadOption(fileName As String, key As String) As String
        Return File.ReadAllLines(Path.Combine(Dir, fileName)).First(Function(l) l.StartsWith(key & "=")).Substring(key.Length + 1)
    End Function
End Class

''' <summary>Answers modal dialogs (ShowDialog, MsgBox) that the code under test opens.</summary>
Public Module Dialogs
    ''' <summary>
    ''' A WinForms timer on the test's thread keeps ticking while a modal dialog waits; on the first
    ''' open form that matches, act runs. After the timeout every form opened since is closed.
    ''' </summary>
    Public Function WhenOpen(match As Func(Of Form, Boolean), act As Action(Of Form), Optional timeoutMs As Integer = 20000) As DialogWatcher
        Return New DialogWatcher(match, act, timeoutMs)
    End Function

    Public Sub ClickButton(f As Form, text As String)
        Flatten(f).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = text).PerformClick()
    End Sub

    Private Function Flatten(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(Flatten(x)))
    End Function

    ''' <summary>MsgBox under Mono is a MessageBoxForm whose Text is the title.</summary>
    Public Function IsMsgBox(title As String) As Func(Of Form, Boolean)
        Return Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.Text = title
    End Function
End Module

Public NotInheritable Class DialogWatcher
    Implements IDisposable
    Private ReadOnly timer As New Timer With {.Interval = 50}
    Public Property Fired As Boolean

    Friend Sub New(match As Func(Of Form, Boolean), act As Action(Of Form), timeoutMs As Integer)
        Dim before = System.Windows.Forms.Application.OpenForms.Cast(Of Form)().ToList()
        Dim deadline = Date.UtcNow.AddMilliseconds(timeoutMs)
        AddHandler timer.Tick,
            Sub()
                Dim f = System.Windows.Forms.Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso match(x))
                If f IsNot Nothing Then
                    timer.Stop() : Fired = True : act(f)
                ElseIf Date.UtcNow > deadline Then
                    timer.Stop()
                    For Each o In System.Windows.Forms.Application.OpenForms.Cast(Of Form)().Except(before).ToList()
                        o.DialogResult = DialogResult.Abort : o.Close()
                    Next
                End If
            End Sub
        timer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Stop() : timer.Dispose()
    End Sub
End Class
