''' <summary>
''' The jobs of the program, run through its main form as the program makes it (My.Forms.Main)
''' and loads it. Dialogs are answered by a timer on the form's thread; xdg-open is replaced on
''' the PATH by a script that writes down what it was handed.
''' </summary>
Public Class MainTests
    Implements IDisposable

    ''' <summary>
    ''' Folder for the xdg-open script that is put first on the PATH; Opened is the file that script
    ''' appends each argument to, so a test can read what OPEN_ON_DESKTOP handed over.
    ''' </summary>
    Private Shared ReadOnly Desktop As String = Path.Combine(Path.GetTempPath(), "lep-desktop")
    Private Shared ReadOnly Opened As String = Path.Combine(Desktop, "opened.txt")
    ''' <summary>
    ''' Exclusions are read from this file beside the program, so it is deleted before and after
    ''' each test to keep one test's exclusions from reaching the next.
    ''' </summary>
    Private Shared ReadOnly ExclusionFile As String = Path.Combine(Application.StartupPath, "chkfile1.txt")

    ''' <summary>
    ''' Each test object gets its own log folder from a new GUID, so log files of different tests
    ''' never mix; Dispose deletes it with everything in it.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "lep-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Answered As New List(Of String)
    Private form As Main

    ''' <summary>
    ''' Runs once, before the first test: the script must exist and be executable before anything
    ''' calls xdg-open, hence the wait on chmod, and the PATH change makes Process.Start find this
    ''' script ahead of the system one.
    ''' </summary>
    Shared Sub New()
        Directory.CreateDirectory(Desktop)
        ' The script appends its first argument and a newline; OPEN_ON_DESKTOP quotes the target,
        ' so a path with spaces still arrives as one argument.
        File.WriteAllText(Path.Combine(Desktop, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & Opened & """" & vbLf)
        Process.Start("chmod", "+x """ & Path.Combine(Desktop, "xdg-open") & """").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", Desktop & ":" & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    ''' <summary>
    ''' xUnit makes a new object for each test, so deleting Opened here means a later
    ''' File.Exists(Opened) only sees what this test handed to the desktop.
    ''' </summary>
    Public Sub New()
        File.Delete(ExclusionFile)
        File.Delete(Opened)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If form IsNot Nothing Then form.Dispose()
        File.Delete(ExclusionFile)
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
    End Sub

    Private Sub Start()
        If form IsNot Nothing Then form.Dispose()
        ' The My.Forms default instance makes a new form once the earlier one is disposed, so a
        ' second Start reloads the form and rereads saved settings, as the folder test relies on.
        form = Global.Log_Executed_Programs.My.MyProject.Forms.Main
        form.Show()
    End Sub

    ''' <summary>
    ''' Polls every 20 ms and pumps messages with DoEvents, so the form's timers and the answering
    ''' timer keep firing on this thread; the last check decides the result, so a time-out returns
    ''' False to Assert.True.
    ''' </summary>
    Private Function WaitFor(condition As Func(Of Boolean), Optional seconds As Double = 10) As Boolean
        Dim until As Date = Date.Now.AddSeconds(seconds)
        Do Until condition() OrElse Date.Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return condition()
    End Function

    ''' <summary>Answers the next dialogs, one button each, typing into a text box first.</summary>
    Private Sub Answer(typed As String, ParamArray buttons As String())
        ' Captured by the tick handler: how many of the buttons have been used so far.
        Dim count As Integer = 0
        Dim answerer As New Timer With {.Interval = 100}
        AddHandler answerer.Tick,
            Sub()
                ' Copied to a list because a click closes the dialog and changes OpenForms during
                ' the loop.
                For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
                    ' Only modal forms (the message boxes and dialogs) are answered, never the
                    ' main form, and none once every button has been used.
                    If Not dialog.Modal OrElse count = buttons.Length Then Continue For
                    Dim button As String = buttons(count)
                    count += 1
                    ' Stopping after the last button means a later dialog is left for a later
                    ' Answer call; Answered keeps each dialog's title for the tests to compare.
                    If count = buttons.Length Then answerer.Stop()
                    Answered.Add(dialog.Text)
                    For Each c As Control In dialog.Controls
                        ' Nothing leaves a text box as it is, while "" clears it, as the
                        ' empty-exclusion check needs.
                        If TypeOf c Is TextBox AndAlso typed IsNot Nothing Then c.Text = typed
                    Next
                    For Each c As Control In dialog.Controls
                        ' The "&" of an access key is dropped first, so "&Yes" matches "Yes".
                        If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = button Then CType(c, Button).PerformClick()
                    Next
                Next
            End Sub
        ' Started before the click that opens the dialog, because that click blocks until the
        ' dialog closes and the timer ticks inside the dialog's message loop.
        answerer.Start()
    End Sub

    ''' <summary>
    ''' The folder is given with a trailing backslash as the form keeps it; the notice is answered
    ''' "No" unless a test asks otherwise.
    ''' </summary>
    Private Sub StartLogging(Optional notice As String = "No")
        form.tBase.Text = Folder & "\"
        Answer(Nothing, notice)
        form.Button2.PerformClick()
    End Sub

    ''' <summary>Runs a short program while the timer ticks, until a tick has seen it end.</summary>
    Private Function RunToEnd() As Process
        ' The second wait can never succeed, so it pumps messages for 1.5 s after the exit, giving
        ' the log timer ticks that see the program gone.
        Dim child As Process = Process.Start("sleep", "1.5")
        WaitFor(Function() child.HasExited)
        WaitFor(Function() False, 1.5)
        Return child
    End Function

    Private Shared Function Shows(list As ListBox, text As String) As Boolean
        ' Contains rather than equality, because list lines carry text before the program's entry.
        Return list.Items.Cast(Of Object).Any(Function(item) item.ToString().Contains(text))
    End Function

    Private Function Logged() As String
        Return String.Join("", Directory.GetFiles(Folder).Select(Function(f) File.ReadAllText(f)))
    End Function

    Private Shared Sub Raise(target As Object, handler As String, ParamArray args As Object())
        ' Reaches non-public handlers such as tmrLog_Tick and OnDoubleClick, which cannot be
        ' raised from outside.
        target.GetType().GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, args)
    End Sub

    <Fact>
    Public Sub Start_ShowsNameWelcomeFolderMonitorAndSavedExclusions()
        File.WriteAllText(ExclusionFile, "alpha<<<###>>>beta<<<###>>>")

        Start()

        Assert.Equal("Log Executed Programs", form.Text)
        Assert.Equal("Log Executed Programs", form.lblTITLE.Text)
        Assert.EndsWith(" - Welcome to Log Executed Programs.", form.RESULTS.Items(0).ToString())
        ' Expected folder is the saved basedir, or "C:\Program Logs\" when nothing is saved.
        Assert.Equal(GetSetting("Log Executed Programs", "Settings", "basedir", "C:\Program Logs\"), form.tBase.Text)
        Assert.Equal("Watching for File Executions...", form.NEWEXEC.Items(form.NEWEXEC.Items.Count - 1).ToString())
        Assert.Equal({"alpha", "beta"}, form.R.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub Monitor_ShowsAProgramStartedLaterAndItsClose()
        Start()
        Dim child As Process = Process.Start("sleep", "2")

        Assert.True(WaitFor(Function() Shows(form.NEWEXEC, "Executed = sleep [id:" & child.Id & "]")))
        Assert.True(WaitFor(Function() Shows(form.NEWEXEC, "Closed = sleep [id:" & child.Id & "]")))
    End Sub

    <Fact>
    Public Sub Monitor_KeepsProgramsFoundAsTheSecondTurnsRunning()
        Start()
        ' With the timer off, only the one tick raised by hand below scans for programs.
        form.tmrLog.Enabled = False
        ' Twenty programs of 5 s each are still running at that tick, so any Closed line would be
        ' wrong.
        Dim children As List(Of Process) = Enumerable.Range(1, 20).Select(Function(n) Process.Start("sleep", "5")).ToList()
        Dim second As Long = Seconds_Counter()
        ' Busy-waits until the second changes, so the sleep below starts at a known point in the
        ' second.
        Do While Seconds_Counter() = second
        Loop
        ' The tick starts just before the next second, so the new programs are found on both sides of it.
        Threading.Thread.Sleep(960)
        Raise(form, "tmrLog_Tick", form.tmrLog, EventArgs.Empty)

        Assert.True(children.All(Function(child) Shows(form.NEWEXEC, "Executed = sleep [id:" & child.Id & "]")))
        Assert.False(Shows(form.NEWEXEC, "Closed = sleep"))
    End Sub

    <Fact>
    Public Sub Monitor_ShowsNeitherLineWhileTheirBoxesAreUnticked()
        Start()
        form.chkLogOpening.Checked = False
        form.chkLogClosing.Checked = False
        Dim child As Process = RunToEnd()

        Assert.False(Shows(form.NEWEXEC, "[id:" & child.Id & "]"))
    End Sub

    <Fact>
    Public Sub StartLogging_AfterTheNoticeWritesEachLaterStartToTheLogFile()
        Start()
        StartLogging("Yes")

        Assert.Equal({"Notice"}, Answered)
        Assert.True(WaitFor(Function() File.Exists(Opened)))
        Assert.Equal("Logging Enabled", form.lStatus.Text)
        Dim child As Process = Process.Start("sleep", "2")
        ' In the text log, the id stands between spaces before the event and the program name.
        Assert.True(WaitFor(Function() Logged().Contains(" " & child.Id & " Closed sleep ")))
        Assert.Contains(" " & child.Id & " Executed sleep ", Logged())
        Assert.True(Shows(form.RESULTS, "LOGGED: "))
    End Sub

    <Fact>
    Public Sub StartLogging_WithAFolderThatCannotBeMadeStaysOff()
        Start()
        ' Nothing can be created under /proc, so the folder cannot be made; "No" answers the
        ' notice and "OK" the error.
        form.tBase.Text = "/proc/lep-cannot-be-made"
        Answer(Nothing, "No", "OK")
        form.Button2.PerformClick()

        Assert.Equal({"Notice", "Error"}, Answered)
        Assert.Equal("Idle", form.lStatus.Text)
        Assert.False(form.IS_LOGGING_TO_FILE)
        Assert.True(form.Button2.Enabled)
    End Sub

    <Fact>
    Public Sub LogFileFormat_FollowsTheFormatFileAndFieldChoices()
        Start()
        form.tBase.Text = Folder & "\"
        ' The text log name is the folder, then the date and hour (yyyyMMdd_HH), then .txt.
        Assert.Equal(Folder & "\" & Format(Now, "yyyyMMdd_HH") & ".txt", form.LogFileName())

        form.rCSV.Checked = True
        form.chkDaily.Checked = True
        form.chkProcessID.Checked = False
        StartLogging()
        Dim child As Process = Process.Start("sleep", "2")

        ' With chkDaily ticked, the CSV name holds only the date.
        Dim csv As String = Path.Combine(Folder, Format(Now, "yyyyMMdd") & ".csv")
        Assert.True(WaitFor(Function() File.Exists(csv) AndAlso File.ReadAllText(csv).Contains("Closed, sleep, ")))
        Dim line As String = File.ReadAllLines(csv).First(Function(l) l.Contains("Executed, sleep, "))
        ' Each CSV line is date with slashes, time with colons, event, name and full path; with
        ' chkProcessID off no id field appears, which the next check confirms.
        Assert.Matches("^\d{4}/\d\d/\d\d, \d\d:\d\d:\d\d, Executed, sleep, /\S*sleep$", line)
        Assert.DoesNotContain(child.Id.ToString(), File.ReadAllText(csv))
    End Sub

    <Fact>
    Public Sub Pause_StopsTheFileButNotTheMonitor()
        Start()
        StartLogging()
        form.Button3.PerformClick()

        Assert.Equal("Stopped", form.lStatus.Text)
        Assert.EndsWith("Logging Paused.", form.RESULTS.Items(0).ToString())
        Dim child As Process = Process.Start("sleep", "2")
        Assert.True(WaitFor(Function() Shows(form.NEWEXEC, "Closed = sleep [id:" & child.Id & "]")))
        Assert.DoesNotContain("sleep", Logged())
    End Sub

    <Fact>
    Public Sub OutputFolder_SelectShowsAndSavesTheFolderForTheNextStart()
        Directory.CreateDirectory(Folder)
        Start()
        ' The dialog opens on this path and "OK" accepts it; the form adds the trailing backslash.
        form.FolderBrowserDialog1.SelectedPath = Folder
        Answer(Nothing, "OK")
        form.Button4.PerformClick()

        Assert.Equal(Folder & "\", form.tBase.Text)
        Start()
        Assert.Equal(Folder & "\", form.tBase.Text)
    End Sub

    <Fact>
    Public Sub Explore_MakesTheFolderAndHandsItToTheDesktop()
        Start()
        form.tBase.Text = Folder & "\"
        form.Button5.PerformClick()

        Assert.True(Directory.Exists(Folder))
        Assert.True(WaitFor(Function() File.Exists(Opened)))
        ' Backslashes become slashes before xdg-open gets the path; Trim drops the newline the
        ' script wrote.
        Assert.Equal(Folder & "/", File.ReadAllText(Opened).Trim())
    End Sub

    <Fact>
    Public Sub Exclusions_AreSavedRemovedAndKeepMatchingProgramsOutOfMonitorAndLog()
        Start()
        Answer("", "OK")
        form.Button7.PerformClick()
        Assert.Equal(0, form.R.Items.Count)

        ' "SlEe" keeps sleep out, so an entry matches by part of the name and in any case; it is
        ' saved as typed, followed by the separator.
        Answer("SlEe", "OK")
        form.Button7.PerformClick()
        Assert.Equal("SlEe<<<###>>>", File.ReadAllText(ExclusionFile))

        StartLogging()
        Dim child As Process = RunToEnd()
        Assert.False(Shows(form.NEWEXEC, "[id:" & child.Id & "]"))
        Assert.DoesNotContain("sleep", Logged())

        ' With nothing selected, the click removes nothing; after selecting the one entry, it and
        ' the file's text are both removed.
        form.Button6.PerformClick()
        Assert.Equal(1, form.R.Items.Count)
        form.R.SelectedIndex = 0
        form.Button6.PerformClick()
        Assert.Equal(0, form.R.Items.Count)
        Assert.Equal("", File.ReadAllText(ExclusionFile))
    End Sub

    <Fact>
    Public Sub Tray_HidesTheWindowAndTheIconBringsItBack()
        Start()
        form.Button1.PerformClick()
        Assert.False(form.Visible)
        Assert.True(form.NotifyIcon1.Visible)

        ' Double-clicking the tray icon brings the window back and hides the icon; double-clicking
        ' the results list hides the window again.
        Raise(form.NotifyIcon1, "OnDoubleClick", EventArgs.Empty)
        Assert.True(form.Visible)
        Assert.False(form.NotifyIcon1.Visible)

        Raise(form.RESULTS, "OnDoubleClick", EventArgs.Empty)
        Assert.False(form.Visible)
    End Sub

    <Fact>
    Public Sub OrderingPage_IsHandedToTheDesktop()
        Start()
        form.ORDERBUTTON.PerformClick()

        Assert.True(WaitFor(Function() File.Exists(Opened)))
        Assert.Equal(form.lblURL.Text, File.ReadAllText(Opened).Trim())
    End Sub

    <Fact>
    Public Sub TrialLimit_StopsLoggingAnHourAfterTheStart()
        Start()
        StartLogging()
        ' Moves the start back 3601 seconds, an hour and one second, so the next tick finds the
        ' trial's hour used up.
        form.LOGSTARTTIME -= 3601

        Assert.True(WaitFor(Function() Not form.tmrLog.Enabled))
        Assert.EndsWith("Upgrade to enable logging for more than 1 hour.", form.RESULTS.Items(0).ToString())
        Assert.Equal("Stopped", form.lStatus.Text)
        Assert.False(form.Button2.Enabled)
        Assert.False(form.Button3.Enabled)
    End Sub

End Class
