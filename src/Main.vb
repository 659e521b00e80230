' Polls the list of running processes on a timer and reports each process that appears or
' disappears, optionally appending one line per event to a log file named by date under a
' user-chosen base directory. On load, every process already running is copied into the fixed
' Programs table without being reported. Each tmrLog tick then adds unseen processes through
' NewProcess and stamps every seen entry with the tick's second count, and entries left with an
' older stamp go to ProcessClosed, which logs them and frees the slot. Entries in R, kept in
' chkfile1.txt between separators, suppress both kinds of event, and IS_LOGGING_TO_FILE decides
' whether events reach disk or only the on-screen lists.
Imports System
Imports System.IO
Imports System.Math
Imports System.Diagnostics

Public Class Main

    ''' <summary>
    ''' One slot per tracked process; an ID of 0 marks the slot as free, and DetectedAtSeconds holds
    ''' the Seconds_Counter value from the last tick that saw the process.
    ''' </summary>
    Structure RunningProgram
        Dim ID As String
        Dim ProcessName As String
        Dim DetectedAtSeconds As String
        Dim DetectedDate As String
        Dim DetectedTime As String
        Dim ShortFile As String
        Dim FullFile As String
    End Structure

    Public TOTAL_RESULTS As Integer = 0
    Private PerformanceCounter As PerformanceCounter
    ''' <summary>
    ''' Read by LoadExclusions at startup and rewritten in full by SaveExclusions after every
    ''' change.
    ''' </summary>
    Public chkFile1 As String = Application.StartupPath & "\chkfile1.txt"
    ''' <summary>
    ''' Captured once at load, so the trial hour is measured from program start, not from when
    ''' Button2 turns file logging on.
    ''' </summary>
    Public LOGSTARTTIME As Double
    Public IS_LOGGING_TO_FILE As Boolean = False
    ''' <summary>
    ''' Holds 2000 slots, indices 0 to 1999, but every search starts at 1, because 0 is the "not
    ''' found" result and slot 0 serves as the blank template in ProcessClosed.
    ''' </summary>
    Dim Programs(1999) As RunningProgram

    ''' <summary>
    ''' End stops the whole application, timer included, as soon as the form closes.
    ''' </summary>
    Private Sub Main_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        End
    End Sub

    Private Sub Main_Load(sender As Object, e As EventArgs) Handles Me.Load
        On Error Resume Next

        INIT_OBRILIN()
        Say("Welcome to " & APP_NAME & ".")
        ' Falls back to the default folder when no base directory has been saved by Button4.
        tBase.Text = RegLoad("basedir", "C:\Program Logs\")
        LOGSTARTTIME = Seconds_Counter()

        PerformanceCounter = New PerformanceCounter("Processor", "% Processor Time", "_Total")

        ' The snapshot runs before the timer is started, so processes that were already running
        ' are stored with onStartup True and never reported as executed.
        ListRunningPrograms()

        ' The timer runs from startup even while file logging is off, so the monitor list updates
        ' and the table stays current before Button2 is pressed.
        tmrLog.Enabled = True

        LoadExclusions()
    End Sub

    Public Sub LoadExclusions()
        On Error Resume Next

        If Not File.Exists(chkFile1) Then
            Exit Sub
        End If

        Dim contents As String = GetFileContents(chkFile1, "")
        ' For example "notepad<<<###>>>calc<<<###>>>" splits into "notepad", "calc" and "".
        Dim dataArray() As String = Split(contents, "<<<###>>>")
        Dim trecord As String = ""

        Dim count As Integer
        For count = 0 To UBound(dataArray)

            trecord = dataArray(count)
            If Len(trecord) > 0 Then
                R.Items.Add(trecord)
            End If

        Next count

    End Sub

    Sub ListRunningPrograms()
        On Error Resume Next
        Dim full_path As String

        Dim programList As Process() = Process.GetProcesses()

        For Each program As Process In programList

            ' Reset before each read because MainModule can raise for some processes, and under
            ' Resume Next the failed assignment would otherwise leave the previous process's path
            ' in place.
            full_path = ""
            full_path = program.MainModule.FileName
            NewProcess(program.Id, program.ProcessName, full_path, True)

        Next

        NEWEXEC.Items.Add("Watching for File Executions...")

    End Sub

    ''' <summary>
    ''' Linear scan that returns the first slot from 1 upward whose ID is 0, or 0 when all 1999
    ''' usable slots are taken.
    ''' </summary>
    Function NextEmptyProcess() As Integer

        For cou = 1 To UBound(Programs)
            If Programs(cou).ID = 0 Then
                Return cou
            End If
        Next

        Return 0

    End Function

    Private Sub lblURL_Click(sender As Object, e As EventArgs) Handles lblURL.Click
        OPEN_ORDERING_URL()
    End Sub

    Private Sub ORDERBUTTON_Click(sender As Object, e As EventArgs) Handles ORDERBUTTON.Click
        OPEN_ORDERING_URL()
    End Sub

    Sub Say(s As String)
        On Error Resume Next

        ' Newest entries go to the top; once the list passes 1000 items, the item at index 1000
        ' (the oldest) is removed, keeping the count at 1000.
        RESULTS.Items.Insert(0, TimeOfDay.ToLongTimeString & " - " & s)
        Dim del_num As Integer = 1000

        If RESULTS.Items.Count > del_num Then
            RESULTS.Items.RemoveAt(del_num)
        End If

        ' Lets the list repaint during long loops, but pending events such as clicks can run
        ' before Say returns.
        Application.DoEvents()

    End Sub

    Sub SayMonitor(s As String)
        On Error Resume Next

        NEWEXEC.Items.Insert(0, TimeOfDay.ToLongTimeString & " - " & s)
        Dim del_num As Integer = 1000

        If NEWEXEC.Items.Count > del_num Then
            NEWEXEC.Items.RemoveAt(del_num)
        End If

        Application.DoEvents()

    End Sub

    Private Sub RESULTS_DoubleClick(sender As Object, e As EventArgs) Handles RESULTS.DoubleClick
        Button1.PerformClick()
    End Sub

    Private Sub RESULTS_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RESULTS.SelectedIndexChanged

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        On Error Resume Next

        ' In the trial build this only warns; logging still starts, and the one-hour cut-off is
        ' enforced later in tmrLog_Tick.
        If IS_TRIAL_VERSION Then
            If MsgBox("Upgrade to enable logging for more than 1 hour.", vbYesNo + vbInformation, "Notice") = vbYes Then
                OPEN_ORDERING_URL()
            End If
            Say("Upgrade to enable logging for more than 1 hour.")
        End If

        Dim dir As String = ""

        dir = tBase.Text
        ' Appending a separator and then collapsing doubled ones gives exactly one trailing
        ' backslash: "C:\Logs" becomes "C:\Logs\", and "C:\Logs\" passes through "C:\Logs\\" back
        ' to "C:\Logs\".
        dir &= "\"
        dir = ReplaceAnyCase(dir, "\\", "\")

        MakeADir(dir)

        ' Errors from MakeADir are swallowed, so this existence check is the real test that the
        ' folder is usable.
        If Not Directory.Exists(dir) Then
            MsgBox("Base Directory not found!" & vbCrLf & vbCrLf & dir, vbCritical, "Error")
            Exit Sub
        End If

        lStatus.Text = "Logging Enabled"
        lStatus.ForeColor = Color.Green

        Button2.Enabled = False
        Button3.Enabled = True

        Say("Logging Started.")
        IS_LOGGING_TO_FILE = True
        tmrLog.Enabled = True

    End Sub

    Private Sub Main_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        On Error Resume Next

        Dim b As Brush
        Dim i As Integer = 2

        b = New SolidBrush(NEWEXEC.BackColor)

        ' Fills a rectangle 2 pixels larger on every side behind NEWEXEC in the list's own back
        ' color, which draws a border around the control on the form.
        e.Graphics.FillRectangle(b, NEWEXEC.Left - i, NEWEXEC.Top - i, _
            NEWEXEC.ClientRectangle.Width + i * 2, NEWEXEC.ClientRectangle.Height + i * 2)
        b.Dispose()

    End Sub

    Private Sub Main_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
    End Sub

    ''' <summary>
    ''' Hides the form and its taskbar button behind a tray icon; NotifyIcon1_DoubleClick undoes
    ''' each of these steps.
    ''' </summary>
    Sub SendToTray()
        On Error Resume Next
        NotifyIcon1.Visible = True
        NotifyIcon1.Icon = Me.Icon
        NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
        NotifyIcon1.BalloonTipTitle = APP_NAME
        NotifyIcon1.BalloonTipText = "Minimized to Tray"
        NotifyIcon1.ShowBalloonTip(1000)

        Me.Hide()
        ShowInTaskbar = False
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        SendToTray()
    End Sub

    Private Sub NotifyIcon1_DoubleClick(sender As Object, e As EventArgs) Handles NotifyIcon1.DoubleClick

        ShowInTaskbar = True
        Me.Show()
        WindowState = FormWindowState.Normal
        NotifyIcon1.Visible = False

    End Sub

    Private Sub chkCores_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub tBase_TextChanged(sender As Object, e As EventArgs) Handles tBase.TextChanged

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        On Error Resume Next
        MakeADir(tBase.Text)
        OPEN_ON_DESKTOP(tBase.Text)
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        On Error Resume Next

        If (FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            ' RegSave stores the folder under the same key that Main_Load reads at startup.
            tBase.Text = FolderBrowserDialog1.SelectedPath & "\"
            RegSave("basedir", tBase.Text)
        End If

    End Sub

    Private Sub tmrLog_Tick(sender As Object, e As EventArgs) Handles tmrLog.Tick
        On Error Resume Next

        If IS_TRIAL_VERSION Then
            ' Seconds elapsed since load, truncated to Integer; once past 3600, the timer and both
            ' logging buttons are turned off and the tick ends before scanning.
            Dim now As Integer = Seconds_Counter() - LOGSTARTTIME
            Dim max_seconds As Integer = 3600

            If (now > max_seconds) Then
                Say("Upgrade to enable logging for more than 1 hour.")

                lStatus.Text = "Stopped"
                lStatus.ForeColor = Color.Maroon
                tmrLog.Enabled = False
                Button3.Enabled = False
                Button2.Enabled = False
                Exit Sub

            End If
        End If

        Dim fl As String
        Dim proc_id As Integer
        Dim proc_name As String
        Dim pi As Integer = 0
        Dim run_counter As String

        Dim programList As Process() = Process.GetProcesses()

        ' One stamp is shared by the whole tick, so the sweep below can tell which slots were seen
        ' in this listing.
        run_counter = Seconds_Counter()

        For Each program As Process In programList

            proc_id = program.Id
            proc_name = program.ProcessName

            ' Id 0 is skipped because 0 means "free" or "not found" in the Programs table.
            If proc_id = 0 Then
                Continue For
            End If

            ' A match needs both the id and the name (through I), so if id 1234 closes and a
            ' different program reuses 1234 within one interval, the new one gets its own slot and
            ' the old slot is swept as closed.
            pi = ProcessExists(proc_id, proc_name)

            If pi = 0 Then
                fl = ""
                ' Cleared for the same reason as in ListRunningPrograms: an unreadable MainModule
                ' must not inherit the previous path.
                fl = program.MainModule.FileName
                NewProcess(proc_id, proc_name, fl, False)
                ' NewProcess stamps the clock of its own moment, which may already be the next
                ' second; the sweep below needs this tick's stamp.
                Programs(ProcessExists(proc_id, proc_name)).DetectedAtSeconds = run_counter
            Else
                Programs(pi).DetectedAtSeconds = run_counter
            End If

        Next

        Dim x As Integer

        ' Any occupied slot whose stamp differs from this tick's was absent from the listing; a
        ' slot still holding "4999" when run_counter is "5000" is closed.
        For x = 1 To UBound(Programs)
            If Programs(x).ID > 0 Then
                If (Not Programs(x).DetectedAtSeconds = run_counter) Then
                    ProcessClosed(x)
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Every path, including an exclusion, logging being off and an empty line, jumps to
    ''' clearProgNow, so the slot is always freed once the process is gone.
    ''' </summary>
    Sub ProcessClosed(pIndex As Integer)
        On Error Resume Next

        If IsExcluded(Programs(pIndex).ShortFile, Programs(pIndex).ProcessName) Then
            GoTo clearProgNow
        End If

        Dim s As String
        Dim logm As String
        Dim ext As String
        Dim short_file As String
        Dim file_name As String

        If chkLogClosing.Checked Then
            s = "Closed = " & Programs(pIndex).ProcessName & " [id:" & Programs(pIndex).ID & "] " & Programs(pIndex).FullFile
            SayMonitor(s)
        End If

        If Not IS_LOGGING_TO_FILE Then
            GoTo clearProgNow
        End If

        file_name = LogFileName()
        short_file = Filename_Only(file_name)
        ' The current log file's extension picks the format: "txt" separates fields with spaces,
        ' anything else (the csv name from LogFileName) with commas.
        ext = GetFileExtension(short_file)
        logm = ""

        If ext = "txt" Then
            If chkDate.Checked Then
                logm &= Date_String_Div() & " "
            End If

            If chkTime.Checked Then
                logm &= Time_String_Div() & " "
            End If

            If chkProcessID.Checked Then
                logm &= Programs(pIndex).ID & " "
            End If

            logm &= "Closed "
            logm &= Programs(pIndex).ProcessName & " "

            If chkFilePath.Checked Then
                logm &= Programs(pIndex).FullFile & " "
            End If
        Else

            If chkDate.Checked Then
                logm &= Date_String_Div() & ", "
            End If

            If chkTime.Checked Then
                logm &= Time_String_Div() & ", "
            End If

            If chkProcessID.Checked Then
                logm &= Programs(pIndex).ID & ", "
            End If

            logm &= "Closed, "
            logm &= Programs(pIndex).ProcessName & ", "

            If chkFilePath.Checked Then
                logm &= Programs(pIndex).FullFile & ", "
            End If
        End If

        ' With commas, every field leaves ", " behind; Trim reduces the end to "," and the next
        ' step removes it, so "…, notepad, " becomes "…, notepad".
        logm = Trim(logm)

        If Last_Char(logm) = "," Then
            logm = Rem_Last_Char(logm)
        End If

        If Trim(logm) = "" Then
            GoTo clearProgNow
        End If

        Say("LOGGED: " & logm)

        SaveTextToFile(logm & vbCrLf, file_name, "", True, False)

clearProgNow:
        ' Copying slot 0 overwrites every field, including the dates and stamp; the identifying
        ' fields are then set explicitly so the slot reads as free.
        Programs(pIndex) = Programs(0)

        Programs(pIndex).ID = 0
        Programs(pIndex).ProcessName = ""
        Programs(pIndex).FullFile = ""
        Programs(pIndex).ShortFile = ""

    End Sub

    ''' <summary>
    ''' The slot is filled before any check, so excluded processes and startup processes are still
    ''' tracked and later swept without being reported.
    ''' </summary>
    Sub NewProcess(pID As Integer, pName As String, fullPath As String, onStartup As Boolean)

        If pID = 0 Then
            Exit Sub
        End If

        Dim pInd As Integer = 0
        Dim msg As String
        Dim ext As String
        Dim short_file As String
        Dim file_name As String
        Dim logm As String

        pInd = NextEmptyProcess()

        Programs(pInd).ID = pID
        Programs(pInd).ProcessName = pName
        Programs(pInd).DetectedAtSeconds = Seconds_Counter()

        Programs(pInd).DetectedTime = Time_String_Div()
        Programs(pInd).DetectedDate = Date_String_Div()
        Programs(pInd).ShortFile = Filename_Only(fullPath)
        Programs(pInd).FullFile = fullPath

        ' Startup snapshot entries are stored silently, with no monitor line and no file line.
        If onStartup Then
            Exit Sub
        End If

        If IsExcluded(Programs(pInd).ShortFile, Programs(pInd).ProcessName) Then
            Exit Sub
        End If

        If chkLogOpening.Checked Then
            msg = "Executed = " & pName & " [id:" & pID & "] " & Programs(pInd).FullFile
            SayMonitor(msg)
        End If

        If Not IS_LOGGING_TO_FILE Then
            Exit Sub
        End If

        ' Builds the line the same way as ProcessClosed, with "Executed" in place of "Closed".
        file_name = LogFileName()
        short_file = Filename_Only(file_name)
        ext = GetFileExtension(short_file)
        logm = ""

        If ext = "txt" Then
            If chkDate.Checked Then
                logm &= Date_String_Div() & " "
            End If

            If chkTime.Checked Then
                logm &= Time_String_Div() & " "
            End If

            If chkProcessID.Checked Then
                logm &= pID & " "
            End If

            logm &= "Executed "
            logm &= pName & " "

            If chkFilePath.Checked Then
                logm &= fullPath & " "
            End If
        Else

            If chkDate.Checked Then
                logm &= Date_String_Div() & ", "
            End If

            If chkTime.Checked Then
                logm &= Time_String_Div() & ", "
            End If

            If chkProcessID.Checked Then
                logm &= pID & ", "
            End If

            logm &= "Executed, "
            logm &= pName & ", "

            If chkFilePath.Checked Then
                logm &= fullPath & ", "
            End If
        End If

        logm = Trim(logm)

        If Last_Char(logm) = "," Then
            logm = Rem_Last_Char(logm)
        End If

        If Trim(logm) = "" Then
            Exit Sub
        End If

        Say("LOGGED: " & logm)
        SaveTextToFile(logm & vbCrLf, file_name, "", True, False)

    End Sub

    ''' <summary>
    ''' With chkDaily off and rCSV on, the result is the base folder plus Date_String, "_",
    ''' Hour_String and ".csv". Each event calls this afresh, so writing moves to a new file once
    ''' the date or hour string changes.
    ''' </summary>
    Function LogFileName() As String

        Dim extn As String
        Dim file_name As String = ""
        Dim dir As String

        dir = tBase.Text & "\"
        extn = "txt"

        If rCSV.Checked Then
            extn = "csv"
        End If

        dir = ReplaceAnyCase(dir, "\\", "\")

        If chkDaily.Checked Then
            file_name = Date_String()
        Else
            file_name = Date_String() & "_" & Hour_String()
        End If

        file_name &= "." & extn
        dir &= file_name

        Return dir

    End Function

    ''' <summary>
    ''' Returns the slot index (1 or more) holding this id and name, or 0 when none does.
    ''' </summary>
    Function ProcessExists(pID As Integer, pName As String) As Integer

        If pID = 0 Then
            Return 0
        End If

        Dim x As Integer

        For x = 1 To UBound(Programs)
            If Programs(x).ID = pID Then
                If I(pName) = I(Programs(x).ProcessName) Then
                    Return x
                End If
            End If
        Next

        Return 0

    End Function

    ''' <summary>
    ''' Partial match, not equality: an entry found anywhere within either the file name or the
    ''' process name, after both pass through I, excludes the process.
    ''' </summary>
    Function IsExcluded(filenameonly As String, procname As String) As Boolean
        On Error Resume Next

        If R.Items.Count = 0 Then
            Return False
        End If

        filenameonly = I(filenameonly)
        procname = I(procname)

        Dim ss As String
        Dim x As Integer

        For x = 0 To R.Items.Count - 1
            ss = I(R.Items(x).ToString)

            If InStr(filenameonly, ss) > 0 Or InStr(procname, ss) > 0 Then
                Return True
            End If

        Next

        Return False

    End Function
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        On Error Resume Next

        Dim temp_string As String
        temp_string = Trim(InputBox("Exclude names that contain:"))

        If Trim(temp_string) = "" Then
            Exit Sub
        End If

        ' The whole list is saved after each addition, so the file always mirrors R.
        R.Items.Add(temp_string)
        SaveExclusions()

    End Sub

    ''' <summary>
    ''' Rewrites the file from scratch, so an empty list leaves an empty file and nothing is loaded
    ''' next start.
    ''' </summary>
    Sub SaveExclusions()
        On Error Resume Next

        Dim contents As String = ""
        Dim x As Integer

        If R.Items.Count > 0 Then
            For x = 0 To R.Items.Count - 1
                ' A separator follows every entry, including the last. LoadExclusions skips the
                ' resulting empty piece.
                contents &= R.Items(x).ToString & "<<<###>>>"
            Next
        End If

        SaveTextToFile(contents, chkFile1, "", False, False)

    End Sub

    Private Sub chkLogOpening_CheckedChanged(sender As Object, e As EventArgs) Handles chkLogOpening.CheckedChanged

    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        DeleteSelectedExclusion()
    End Sub

    Sub DeleteSelectedExclusion()
        On Error Resume Next

        Dim temp_string As String
        temp_string = Trim(Get_Part(R.Text, "<>", 1))

        ' Returns without change when the text taken from R is blank, for example when nothing is
        ' selected.
        If Trim(temp_string) = "" Then
            Exit Sub
        End If

        R.Items.RemoveAt(R.SelectedIndex)

        SaveExclusions()

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        StopLog()
    End Sub

    ''' <summary>
    ''' Only file writing stops; the timer keeps running, so processes are still tracked and shown
    ''' in the monitor list, and Button2 can resume logging.
    ''' </summary>
    Sub StopLog()
        On Error Resume Next

        lStatus.Text = "Stopped"
        lStatus.ForeColor = Color.Maroon
        Button2.Enabled = True
        Button3.Enabled = False
        IS_LOGGING_TO_FILE = False
        Say("Logging Paused.")

    End Sub

End Class
