Module Obrilin

    Public Const APP_NAME As String = "Log Executed Programs"
    Public Const IS_TRIAL_VERSION As Boolean = True

    Public Sub INIT_OBRILIN()
        On Error Resume Next

        Main.Text = APP_NAME
        Main.lblTITLE.Text = APP_NAME
        Main.lblShortDesc.Text = "Logs the programs that start and close on this computer to .txt or .csv files."

    End Sub

    Public Sub OPEN_ORDERING_URL()
        OPEN_ON_DESKTOP(Main.lblURL.Text)
    End Sub

    ''' <summary>
    ''' Hands a folder or an address to the desktop to open: Windows opens it itself, other
    ''' desktops through xdg-open, with the backslashes of a path turned into slashes. A machine
    ''' with nothing to open it raises an error here, which is ignored.
    ''' </summary>
    Public Sub OPEN_ON_DESKTOP(target As String)
        On Error Resume Next

        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", """" & Replace(target, "\", "/") & """")
        Else
            Process.Start(target)
        End If

    End Sub

    Public Function RegLoad(key As String, default_value As String) As String
        Return GetSetting(APP_NAME, "Settings", key, default_value)
    End Function

    Public Sub RegSave(key As String, value As String)
        On Error Resume Next
        SaveSetting(APP_NAME, "Settings", key, value)
    End Sub

    ''' <summary>
    ''' Whole seconds since 2000 (UTC), so the count starts again neither at midnight nor when
    ''' the clock is put back for winter time.
    ''' </summary>
    Public Function Seconds_Counter() As Long
        Return DateDiff(DateInterval.Second, #1/1/2000#, Date.UtcNow)
    End Function

    Public Sub MakeADir(dir As String)
        On Error Resume Next
        Directory.CreateDirectory(dir)
    End Sub

    Public Function GetFileContents(full_path As String, ByRef error_info As String) As String
        Try
            Return File.ReadAllText(full_path)
        Catch ex As Exception
            error_info = ex.Message
            Return ""
        End Try
    End Function

    Public Function SaveTextToFile(text As String, full_path As String, ByRef error_info As String, append As Boolean, show_error As Boolean) As Boolean
        Try
            If append Then
                File.AppendAllText(full_path, text)
            Else
                File.WriteAllText(full_path, text)
            End If
            Return True
        Catch ex As Exception
            error_info = ex.Message
            If show_error Then
                MsgBox(error_info, vbCritical, "Error")
            End If
            Return False
        End Try
    End Function

    Public Function Date_String_Div() As String
        Return Format(Now, "yyyy\/MM\/dd")
    End Function

    Public Function Time_String_Div() As String
        Return Format(Now, "HH\:mm\:ss")
    End Function

    Public Function Date_String() As String
        Return Format(Now, "yyyyMMdd")
    End Function

    Public Function Hour_String() As String
        Return Format(Now, "HH")
    End Function

    Public Function Filename_Only(path As String) As String
        Return Mid(path, InStrRev(Replace(path, "/", "\"), "\") + 1)
    End Function

    Public Function GetFileExtension(file_name As String) As String
        Dim dot As Integer = InStrRev(file_name, ".")

        If dot = 0 Then
            Return ""
        End If

        Return LCase(Mid(file_name, dot + 1))
    End Function

    Public Function Last_Char(s As String) As String
        Return Right(s, 1)
    End Function

    Public Function Rem_Last_Char(s As String) As String
        If Len(s) = 0 Then
            Return ""
        End If

        Return Left(s, Len(s) - 1)
    End Function

    Public Function I(s As String) As String
        Return LCase(s)
    End Function

    ''' <summary>
    ''' The n-th piece, counted from 1. Without the delimiter, piece 1 is the whole text.
    ''' </summary>
    Public Function Get_Part(text As String, delimiter As String, n As Integer) As String
        Dim parts() As String = Split(text, delimiter)

        If n < 1 Or n > parts.Length Then
            Return ""
        End If

        Return parts(n - 1)
    End Function

    Public Function ReplaceAnyCase(text As String, find As String, replacement As String) As String
        Return Replace(text, find, replacement, 1, -1, CompareMethod.Text)
    End Function

End Module
