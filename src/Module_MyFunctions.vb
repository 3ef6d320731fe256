'Module_MyFunctions

Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports Microsoft.Win32

''' <summary>
''' Shared helpers for a Windows Forms program: path setup, settings storage, logging, registry
''' autostart, form hiding and showing, MD5 hashing and AES string encryption. Init_PRG_Data has to
''' run first, because it fills DAT_Path, DAT_PathTemp, DAT_Config and DAT_LOG, and the config, log
''' and temp routines build their paths from these. Settings go through Config_Read and Config_Save.
''' These retry the file routines up to five times, and Config_Save also writes each value to the
''' registry under PRG_REGISTRY. PRV_ConfigReadError is how My_Config_Read tells Config_Read that a
''' retry is needed. Hide_Form and show_myForm share HT_Forms, which remembers where each form was
''' before it was hidden.
''' </summary>
Module Module_MyFunctions
    Public PRG_Loading As Boolean = True
    Public PRG_Loaded As Boolean = False
    ''' <summary>
    ''' Checked by my_Pause on each 50 ms round, so a pending exit cuts a pause short.
    ''' </summary>
    Public PRG_Exit As Boolean = False
    ''' <summary>
    ''' Starts True and is changed only by Admin_Rights_Check: True after its write test succeeds,
    ''' False when it fails.
    ''' </summary>
    Public PRG_AdminRights As Boolean = True
    ''' <summary>
    ''' Ends in a backslash once Init_PRG_Data has run, so other paths are built by plain
    ''' concatenation.
    ''' </summary>
    Public DAT_Path As String = ""
    ''' <summary>
    ''' Root folder for get_Temp_Dir, which deletes and recreates this whole tree on each call.
    ''' </summary>
    Public DAT_PathTemp As String = ""
    Public DAT_Config As String = ""
    ''' <summary>
    ''' Starts empty. While it stays empty, File.Exists is False for it, so Config_MPS_Read returns
    ''' empty text.
    ''' </summary>
    Public DAT_MPS_Config As String = ""
    Public DAT_LOG As String = ""
    Public DAT_Autostart As Boolean = False
    ''' <summary>
    ''' The value written into the Run registry entry by the autostart routines; it is set from the
    ''' argument to Init_PRG_Data.
    ''' </summary>
    Public DAT_Autostart_EXE As String = ""
    Public DAT_Dialog As Boolean = False
    ''' <summary>
    ''' Kept in step by Hide_Form and show_myForm whenever the form's Name is Form_Main, compared
    ''' case-insensitively.
    ''' </summary>
    Public GLB_FRM_Main_Visible As Boolean = True
    Public GLB_Timer_CK_count As Integer = 0
    ''' <summary>
    ''' Set to True by PRG_CheckUpdates only when its startup update check returns True.
    ''' </summary>
    Public GLB_Timer_CK_onlyStats As Boolean
    ''' <summary>
    ''' Set by My_Config_Read on an exception and cleared at the start of each call; Config_Read
    ''' reads it to decide whether to retry.
    ''' </summary>
    Private PRV_ConfigReadError As Boolean
    ''' <summary>
    ''' Turned on when a .debugDev file sits next to the executable. It stops AutoStartup_Verify
    ''' from rewriting the Run entry and enables tag-not-found logging in Parse_Page_Data.
    ''' </summary>
    Public DEBUG_DEV As Boolean = False
    Public DEBUG_MODE As Boolean = False
    ''' <summary>
    ''' Maps a form's Name to its Location at the moment it was hidden. Forms that share a Name
    ''' share one entry.
    ''' </summary>
    Private HT_Forms As New Hashtable

    'FOR REBUILD SYSTEM TRAY ICON
    Public ICON_SysTray_Recreate As Integer = 0

    ''' <summary>
    ''' Builds every file path from the executable's folder and name, then reads DEBUG, which needs
    ''' DAT_Config to be set already. Example: an executable at C:\Apps\Tool.exe gives DAT_Config
    ''' C:\Apps\Tool.ini and DAT_LOG C:\Apps\Tool.log.
    ''' </summary>
    Public Sub Init_PRG_Data(my_Autostart_EXE As String)
        PRG_Title = PRG_Name & " v" & PRG_Version

        'DIRECTORY //
        DAT_Path = Path.GetDirectoryName(Application.ExecutablePath)
        ' GetDirectoryName already returns a trailing backslash for a drive root such as C:\, so
        ' one is added only when it is missing.
        If DAT_Path.EndsWith("\") = False Then DAT_Path &= "\"
        DAT_PathTemp = DAT_Path & "temp\"

        'CONFIG/LOG FILE //
        DAT_Config = DAT_Path & Path.GetFileNameWithoutExtension(Application.ExecutablePath) & ".ini"
        DAT_LOG = DAT_Path & Path.GetFileNameWithoutExtension(Application.ExecutablePath) & ".log"

        'AUTOSTARTUP KEY //
        DAT_Autostart_EXE = my_Autostart_EXE

        'DEBUG MODE //
        If Config_Read("DEBUG") = "Y" Then
            ' Reached only when the value is exactly uppercase Y. An empty file value has already
            ' been replaced by the registry value inside Config_Read.
            DEBUG_MODE = True
            PRG_Title &= " ** DEBUG **"
        End If
        If File.Exists(DAT_Path & Path.GetFileNameWithoutExtension(Application.ExecutablePath) & ".debugDev") = True Then
            DEBUG_DEV = True
        End If

        'Delete 'updater.bat' and '.upd' file if exists
        Try
            ' Leftover update files are removed at every start. A failure, such as a file still in
            ' use, is shown only in debug mode and does not stop startup.
            If IO.File.Exists(DAT_Path & "updater.bat") = True Then IO.File.Delete(DAT_Path & "updater.bat")
        Catch ex As Exception
            If DEBUG_MODE Then my_MsgBox("updater.delete: " & ex.Message, MessageBoxIcon.Exclamation)
        End Try
        Try
            ' Same cleanup for the executable-named .upd file, with the same debug-only error
            ' report.
            If IO.File.Exists(DAT_Path & IO.Path.GetFileNameWithoutExtension(Application.ExecutablePath) & ".upd") = True Then IO.File.Delete(DAT_Path & IO.Path.GetFileNameWithoutExtension(Application.ExecutablePath) & ".upd")
        Catch ex As Exception
            If DEBUG_MODE Then my_MsgBox("upd.delete: " & ex.Message, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    'VERIFY USER HAS ADMIN RIGHTS TO RUN //
    Public Function Admin_Rights_Check() As Boolean
        ' Tests write access by creating and removing a scratch folder in DAT_Path. Any exception,
        ' not only a permission error, leads to the message and a False result.
        Try
            'TRY CREATE DIR IN 'PRG_PATH'
            If Directory.Exists(DAT_Path & "tmpTestAdmRht") = True Then Directory.Delete(DAT_Path & "tmpTestAdmRht")
            ' CreateDirectory does not fail on a folder that already exists, so any leftover is
            ' deleted first and this call really has to create one. A non-empty leftover makes
            ' that Delete throw, which also leads to the error branch.
            Directory.CreateDirectory(DAT_Path & "tmpTestAdmRht")
            If Directory.Exists(DAT_Path & "tmpTestAdmRht") = True Then Directory.Delete(DAT_Path & "tmpTestAdmRht")
            PRG_AdminRights = True
            Return True
        Catch ex As Exception
            MessageBox.Show("ERROR: to run " & PRG_Name & " in this directory, your user must have administrator rights." & vbCrLf & vbCrLf &
                "To use " & PRG_Name & " with your account, you can copy it to another directory." & vbCrLf & vbCrLf &
                "Otherwise if you want to use it in this directory, you should start " & PRG_Name & " using 'run as administrator'.",
                PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Callers can read this flag later instead of repeating the test.
            PRG_AdminRights = False
            Return False
        End Try
    End Function

    Public Sub PRG_CheckUpdates()
        ' Runs one forced update check and then starts Form_Main's Timer_Update. If the check
        ' throws, the exception is only logged and the timer is not started.
        Try
            'CHECK PROGRAM UPDATES SILENTLY //
            GLB_Timer_CK_onlyStats = False
            'FORCE_CHECK=TRUE (now the programs always checks for program update at startup)
            If WEB_CheckUpdate(True, Nothing) = True Then GLB_Timer_CK_onlyStats = True

            'ENABLE CHECK UPDATES TIMER //
            Form_Main.Timer_Update.Interval = 2000
            ' The 2000 ms interval applies from here on; the first tick comes about two seconds
            ' after startup.
            Form_Main.Timer_Update.Enabled = True
        Catch ex As Exception
            Update_LOG("ERROR [PRG_CheckUpdates] [" & ex.Message & "]")
        End Try
    End Sub

    'MyMsgBox
    Public Function my_MsgBox(my_Msg As String, my_MBIcon As MessageBoxIcon, Optional my_Question As Boolean = False) As DialogResult
        ' DoEvents lets pending UI messages run before the modal box appears. Only question mode
        ' returns the user's Yes or No; plain boxes and any failure to show one return OK.
        Try
            Application.DoEvents()
            ' In question mode the second button, No, is the default, so pressing Enter declines.
            If my_Question = True Then
                Return MessageBox.Show(my_Msg, PRG_Name, MessageBoxButtons.YesNo, my_MBIcon, MessageBoxDefaultButton.Button2)
            Else
                MessageBox.Show(my_Msg, PRG_Name, MessageBoxButtons.OK, my_MBIcon, MessageBoxDefaultButton.Button2)
                Return DialogResult.OK
            End If
        Catch ex As Exception
            Return DialogResult.OK
        End Try
    End Function

    'PAUSE PROGRAM IN SECONDS //
    Public Sub my_Pause(my_Seconds As Integer)
        ' Sleeps in 50 ms steps and pumps messages between them, so the UI keeps responding. It
        ' ends when the given seconds have passed or PRG_Exit turns True. With 0 seconds it runs
        ' about one step, and a negative value returns at once.
        Dim runUntil As DateTime = DateTime.Now
        While (runUntil.AddSeconds(CDbl(my_Seconds)) >= DateTime.Now)
            If PRG_Exit = True Then Exit While
            Threading.Thread.Sleep(50)
            Application.DoEvents()
        End While
    End Sub

    'CLEAN PATH //
    Public Function my_Get_Path(my_Path As String) As String
        ' Reduces a command line, such as a Run registry value, to its path. Example: "C:\A\T.exe"
        ' /min loses its leading quote, is cut at the next quote, and gives C:\A\T.exe; unquoted
        ' C:\A\T.exe -x is cut at " -".
        Dim my_path_temp As String = my_Path
        Try
            'STRIP PATH OR DATA
            If my_path_temp.StartsWith(ControlChars.Quote) Then my_path_temp = Mid(my_path_temp, 2)
            If my_path_temp.EndsWith(ControlChars.Quote) Then my_path_temp = Left(my_path_temp, my_path_temp.Length - 1)
            ' Once the outer quotes are gone, any quote left marks the end of the path, and
            ' everything after it is dropped.
            If my_path_temp.Contains(ControlChars.Quote) Then my_path_temp = Left(my_path_temp, InStr(my_path_temp, ControlChars.Quote, CompareMethod.Binary) - 1)
            ' Only one of the two switch markers is applied, and " /" wins. The cut is made at the
            ' first such pair wherever it appears.
            If my_path_temp.Contains(" /") Then
                my_path_temp = Left(my_path_temp, InStr(my_path_temp, " /", CompareMethod.Binary) - 1)
            ElseIf my_path_temp.Contains(" -") Then
                my_path_temp = Left(my_path_temp, InStr(my_path_temp, " -", CompareMethod.Binary) - 1)
            End If
            Return my_path_temp
        Catch ex As Exception
            ' A Nothing argument throws at StartsWith and ends here. The error is shown in a box
            ' and the input is returned unchanged.
            Update_LOG("ERROR [my_Get_Path(" & my_Path & ")] [" & ex.Message & "]", True)
            Return my_Path
        End Try
    End Function

    'GET CURRENT TEMP DIRECTORY //
    Public Function get_Temp_Dir(Optional ByVal my_ShowError As Boolean = True) As String
        ' Each call first wipes the whole DAT_PathTemp tree, including folders returned by earlier
        ' calls. It then creates a fresh subfolder named from unpadded date and time parts plus a
        ' random number below 9999999. Returns that path with a trailing backslash, or "" on
        ' failure.
        Try
            Dim my_Random As New Random
            Dim my_Temp_Dir As String = Now.Year & Now.Month & Now.Day & Now.Hour & Now.Minute & Now.Second & Now.Millisecond & my_Random.Next(9999999) & "\"
            'DELETE OLD DIRECTORY
            Try
                ' A failed wipe, for example from a locked file, is only logged, and the call goes
                ' on to reuse the existing folder.
                If IO.Directory.Exists(DAT_PathTemp) = True Then IO.Directory.Delete(DAT_PathTemp, True)
            Catch ex As Exception
                Update_LOG("ERROR [get_Temp_Dir.Delete] [" & ex.Message & "]")
            End Try
            'CREATE MAIN TEMP DIR
            Try
                If IO.Directory.Exists(DAT_PathTemp) = False Then IO.Directory.CreateDirectory(DAT_PathTemp)
            Catch ex As Exception
                ' Inner failures are rethrown with the path in the message, so the outer handler
                ' logs one message that shows the path.
                Throw New Exception("Cannot create temp directory [" & DAT_PathTemp & "]: " & ex.Message)
            End Try

            'CREATE UNIQUE TEMP DIR
            Try
                IO.Directory.CreateDirectory(DAT_PathTemp & my_Temp_Dir)
            Catch ex As Exception
                Throw New Exception("Cannot create temp directory [" & DAT_PathTemp & my_Temp_Dir & "]: " & ex.Message)
            End Try
            Return DAT_PathTemp & my_Temp_Dir
        Catch ex As Exception
            ' my_ShowError decides whether that log entry also pops up a box.
            Update_LOG("ERROR [get_Temp_Dir()] [" & ex.Message & "]", my_ShowError)
            Return ""
        End Try
    End Function

    'GET UNIQUE FILENAME WITH GIVEN EXTENSION //
    Public Function Get_Unique_Filename(my_Path As String, my_Extension As String) As String
        ' Builds my_Path plus date and time digits, such as ..._090507.txt at 9:05:07. If that
        ' file exists, it waits 500 ms and tries again until the second changes. my_Path is
        ' concatenated directly, so it must end with a separator. The loop has no attempt limit.
        Do
            Dim my_Filename As String = my_Path & my_Get_Date.Replace("-", "") & "_" & my_Get_Time.Replace(":", "") & "." & my_Extension
            If IO.File.Exists(my_Filename) = False Then
                Return my_Filename
            End If
            Threading.Thread.Sleep(500)
        Loop
    End Function

    'GET TIME //
    Public Function my_Get_Time(Optional my_Date As Date = Nothing) As String
        ' Nothing for a Date is its zero value, so leaving the argument out uses the current time.
        ' Right("0" & n, 2) pads: 7 gives 07, and 12 gives 012, cut to 12.
        If my_Date = Nothing Then my_Date = Now
        Return Right("0" & my_Date.Hour, 2) & ":" & Right("0" & my_Date.Minute, 2) & ":" & Right("0" & my_Date.Second, 2)
    End Function

    'GET DATE //
    Public Function my_Get_Date(Optional my_NotYearDate As Date = Nothing) As String
        ' Two formats. With no argument it returns the current date as year-month-day with dashes;
        ' with a date it returns only month/day with a slash, so 3 February gives 02/03.
        If my_NotYearDate = Nothing Then
            'RETURN CURRENT DATE WITH YEAR
            Return Now.Year & "-" & Right("0" & Now.Month, 2) & "-" & Right("0" & Now.Day, 2)
        Else
            'RETURN PASSED DATE WITHOUT YEAR
            Return Right("0" & my_NotYearDate.Month, 2) & "/" & Right("0" & my_NotYearDate.Day, 2)
        End If
    End Function

    'UPDATE LOG//
    Public Sub Update_LOG(my_Msg As String, Optional my_ShowError As Boolean = False, Optional my_LOGFile As String = "", Optional my_AlsoDate As Boolean = False)
        ' Appends one line per call. The default log gets a date and time prefix; a custom log
        ' gets it only when my_AlsoDate is True. Every failure, including in the message box, is
        ' swallowed, so logging never throws to callers.
        Try
            Dim my_LOG_Date As String = my_Get_Date() & " " & my_Get_Time() & " "
            If my_LOGFile = "" Then
                my_LOGFile = DAT_LOG
            Else
                If my_AlsoDate = False Then my_LOG_Date = ""
            End If
            ' The box is shown before the file write, so the user sees the message even if the
            ' write then fails.
            If my_ShowError = True Then MessageBox.Show(my_Msg, PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
            'UPDATE LOG FILE
            Dim my_SW As StreamWriter = New StreamWriter(my_LOGFile, True)
            my_SW.WriteLine(my_LOG_Date & my_Msg)
            my_SW.Close()
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Sets the menu check to whether a Run entry named PRG_Name exists, looking in Run first and
    ''' then in its AutorunsDelayed subkey. When the stored value differs from the running
    ''' executable's path and DEBUG_DEV is off, the entry is rewritten in the subkey where it was
    ''' found.
    ''' </summary>
    Public Sub AutoStartup_Verify(ByRef my_TSM As ToolStripMenuItem)
        Dim my_AutoUpdate As Boolean
        Dim my_Autorun_Path As String = ""
        Dim my_Autorun As String = Registry_ReadKey("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run", PRG_Name)
        If my_Autorun Is Nothing Then
            my_Autorun = Registry_ReadKey("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run\AutorunsDelayed", PRG_Name)
            my_Autorun_Path = "\AutorunsDelayed"
        End If
        If my_Autorun Is Nothing Then
            my_TSM.Checked = False
        Else
            ' my_AutoUpdate starts False, so only this branch can trigger the rewrite. The value
            ' is compared with Application.ExecutablePath but replaced with DAT_Autostart_EXE, so
            ' when those two differ the rewrite happens on every call.
            If my_Autorun <> Application.ExecutablePath And DEBUG_DEV = False Then my_AutoUpdate = True
            my_TSM.Checked = True
        End If
        If my_AutoUpdate = True Then
            ' my_Autorun_Path sends the write to the same subkey where the entry was found.
            ' Passing False for my_Silence means a failure also shows the registry error box.
            Registry_CreateKey("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run" & my_Autorun_Path, PRG_Name, DAT_Autostart_EXE, False)
        End If
    End Sub

    'SET AUTORUN ON REGISTRY //
    Public Sub AutoStartup_AddRemove(ByRef my_TSM As ToolStripMenuItem)
        ' Toggles autostart. With no entry in either location, it creates one in plain Run, not
        ' the delayed subkey. Otherwise it deletes the entry from the subkey where it was found.
        ' The menu check changes only when the registry call succeeds.
        Dim my_Autorun As String = Registry_ReadKey("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run", PRG_Name)
        Dim my_Autorun_Path As String = ""
        If my_Autorun Is Nothing Then
            my_Autorun = Registry_ReadKey("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run\AutorunsDelayed", PRG_Name)
            my_Autorun_Path = "\AutorunsDelayed"
        End If
        If my_Autorun Is Nothing Then
            If Registry_CreateKey("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run", PRG_Name, DAT_Autostart_EXE) = True Then
                my_TSM.Checked = True
            End If
        Else
            ' Registry_DeleteKey takes a hive plus a relative subkey path, unlike the read and
            ' create helpers, which take the full HKEY_ path.
            If Registry_DeleteKey(My.Computer.Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Run" & my_Autorun_Path, PRG_Name) = True Then
                my_TSM.Checked = False
            End If
        End If
    End Sub

    'HIDE FORM //
    Public Sub Hide_Form(ByRef my_Form As Form)
        ' Saves the current Location under the form's Name, overwriting any earlier entry, and
        ' then moves the form fully off-screen. Example: a 400x300 form goes to (-500, -400)
        ' before it is hidden.
        If HT_Forms.ContainsKey(my_Form.Name) = False Then
            HT_Forms.Add(my_Form.Name, my_Form.Location)
        Else
            HT_Forms.Item(my_Form.Name) = my_Form.Location
        End If
        my_Form.Location = New Point(-my_Form.Width - 100, -my_Form.Height - 100)
        my_Form.ShowInTaskbar = False
        my_Form.Visible = False
        If my_Form.Name.ToUpper = "FORM_MAIN" Then GLB_FRM_Main_Visible = False
    End Sub

    'SHOW FORM//
    Public Sub show_myForm(ByRef my_Form As Form, Optional my_FormPos As String = "C", Optional my_ShowInTaskBar As Boolean = False)
        ' A form with no saved entry is placed by my_FormPos: BR puts it 1 pixel inside the
        ' bottom-right of the primary working area, and anything else centres it. With a 1920x1040
        ' area and a 400x300 form, that gives (1519, 739) or (760, 370). After the first hide, the
        ' saved position is always used and my_FormPos is ignored.
        Dim my_point As Point = Nothing
        If HT_Forms.ContainsKey(my_Form.Name) = False Then
            'CENTER FORM
            Select Case my_FormPos
                Case "BR"
                    my_point = New Point(Screen.PrimaryScreen.WorkingArea.Width - my_Form.Size.Width - 1, Screen.PrimaryScreen.WorkingArea.Height - my_Form.Size.Height - 1)
                Case Else
                    my_point = New Point(CInt((Screen.PrimaryScreen.WorkingArea.Width - my_Form.Size.Width) / 2), CInt((Screen.PrimaryScreen.WorkingArea.Height - my_Form.Size.Height) / 2))
            End Select
        Else
            my_point = CType(HT_Forms.Item(my_Form.Name), Point)
        End If
        my_Form.Location = my_point
        my_Form.ShowInTaskbar = my_ShowInTaskBar
        ' Restores a minimised or maximised form to normal, so the saved or computed Location
        ' applies.
        my_Form.WindowState = FormWindowState.Normal
        my_Form.Visible = True
        If my_Form.Name.ToUpper = "FORM_MAIN" Then GLB_FRM_Main_Visible = True
    End Sub

    'MD5 - CALCULATE MD5 //
    Public Function Calculate_MD5(my_StringData As String) As String
        ' Hashes the UTF-8 bytes and returns the 16-byte digest as Base64, which is 24 characters
        ' ending in ==, not hex. Nothing equals "" in VB comparison, so both give "", and so does
        ' any failure.
        Try
            Dim my_MD5 As New MD5CryptoServiceProvider
            If my_StringData <> "" Then
                Dim my_bytes As Byte() = Encoding.UTF8.GetBytes(my_StringData)
                Dim my_hash As Byte() = my_MD5.ComputeHash(my_bytes)
                Dim my_b64 As String = Convert.ToBase64String(my_hash)
                Return my_b64
            Else
                Return ""
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function

    'ENCRYPT STRING (AES, BASE64) //
    Public Function my_Encrypt(my_Text As String, my_Key As Byte()) As String
        ' Empty or Nothing text gives "", matching what my_Decrypt returns for such input.
        If my_Text Is Nothing OrElse my_Text = "" Then Return ""
        ' A Nothing key falls back to CFG_PwdBytes. The key must be a valid AES size, 16, 24 or 32
        ' bytes, or setting Key throws, and this function has no handler, so that exception
        ' reaches the caller.
        If my_Key Is Nothing Then my_Key = CFG_PwdBytes
        ' The random IV is stored in front of the cipher text, so the same text gives a different
        ' value each time and still fits one .ini line.
        Using my_AES As Aes = Aes.Create()
            my_AES.Key = my_Key
            Dim my_Plain As Byte() = Encoding.UTF8.GetBytes(my_Text)
            Dim my_Cipher As Byte() = my_AES.CreateEncryptor().TransformFinalBlock(my_Plain, 0, my_Plain.Length)
            ' Aes.Create defaults to CBC with PKCS7 padding, so the cipher text is padded up to a
            ' multiple of 16 bytes. Example: 5 ASCII characters become 16 cipher bytes, 32 bytes
            ' with the IV, and 44 Base64 characters.
            Return Convert.ToBase64String(my_AES.IV.Concat(my_Cipher).ToArray())
        End Using
    End Function

    'DECRYPT STRING //
    Public Function my_Decrypt(my_Text As String, my_Key As Byte()) As String
        If my_Key Is Nothing Then my_Key = CFG_PwdBytes
        Try
            Dim my_Data As Byte() = Convert.FromBase64String(my_Text)
            Using my_AES As Aes = Aes.Create()
                my_AES.Key = my_Key
                ' The first 16 bytes are the IV that my_Encrypt put in front, so decryption starts
                ' at offset 16. Input shorter than 16 bytes gives a negative count, which throws.
                my_AES.IV = my_Data.Take(16).ToArray()
                Return Encoding.UTF8.GetString(my_AES.CreateDecryptor().TransformFinalBlock(my_Data, 16, my_Data.Length - 16))
            End Using
        Catch ex As Exception
            ' Nothing, "" and text that does not decrypt all give "".
            Return ""
        End Try
    End Function

    'CALCULATE MD5 FILE //
    Public Function Calculate_File_MD5(my_File As String, Optional my_FilterChars As Boolean = False) As String
        ' Returns the file's MD5 as Base64, or "-" when the file is missing or hashing fails. A
        ' failure is also logged with a message box.
        Try
            If File.Exists(my_File) = True Then
                Dim my_MD5 As New MD5CryptoServiceProvider
                ' Opened read-only and closed right after hashing, so the file is not held open.
                Dim my_FS As New IO.FileStream(my_File, FileMode.Open, FileAccess.Read)
                Dim my_Content As String = Convert.ToBase64String(my_MD5.ComputeHash(my_FS))
                my_FS.Close()
                'FILTER CAN BE USED IN HTML POST WITHOUT USING '%' CHARS
                If my_FilterChars = True Then my_Content = my_Content.Replace("+", "-").Replace("/", "_").Replace("=", "")
                Return my_Content
            Else
                Return "-"
            End If
        Catch ex As Exception
            Update_LOG("ERROR [Calculate_File_MD5] [" & ex.Message & "]", True)
            Return "-"
        End Try
    End Function

    'PARSE  PAGE DATA //
    Public Function Parse_Page_Data(ByRef my_Data As String, my_Tag As String, Optional my_StripData As Boolean = False, Optional my_ShowErr As Boolean = False, Optional my_RightData As Boolean = False, Optional my_CaseSensitive As Boolean = True) As String
        ' Extracts text using |-separated tags. Each tag except the last moves the start past that
        ' tag, and the last tag ends the result, so A|B returns the text between A and B. A single
        ' tag returns the text before it, or after it when my_RightData is True. When my_StripData
        ' is True, my_Data is consumed by reference up to the end of the last tag.
        Dim my_DataReturn As String
        Dim my_ptrDataReturn As Integer
        Dim my_ptrData As Integer

        Try
            'REMOVE 'my_Tag' INVALID CHAR
            my_Tag = my_Tag.Replace("&numbersign;", "#")

            'GET DATA
            Dim my_TagArray() As String = Split(my_Tag, "|", , CompareMethod.Binary)
            my_DataReturn = my_Data
            For i As Integer = 0 To my_TagArray.Length - 1
                If my_DataReturn.Contains(my_TagArray(i)) = True Or (my_CaseSensitive = False And my_DataReturn.ToUpper.Contains(my_TagArray(i).ToUpper) = True) Then
                    'GET POSITION
                    If my_CaseSensitive = True Then
                        ' my_ptrData is found in my_Data. It matches my_DataReturn only when
                        ' stripping, because then my_Data is kept equal to my_DataReturn after
                        ' each earlier tag, and it is used only when stripping.
                        my_ptrDataReturn = InStr(my_DataReturn, my_TagArray(i), CompareMethod.Binary)
                        my_ptrData = InStr(my_Data, my_TagArray(i), CompareMethod.Binary)
                    Else
                        ' Case-insensitive mode searches uppercased copies but cuts the original
                        ' strings, so the returned text keeps its own casing.
                        my_ptrDataReturn = InStr(my_DataReturn.ToUpper, my_TagArray(i).ToUpper, CompareMethod.Binary)
                        my_ptrData = InStr(my_Data.ToUpper, my_TagArray(i).ToUpper, CompareMethod.Binary)
                    End If

                    If i = my_TagArray.Length - 1 Then
                        'LAST TAG
                        If my_ptrDataReturn > 1 Then
                            If my_TagArray.Length = 1 And my_RightData = True Then
                                my_DataReturn = Mid(my_DataReturn, my_ptrDataReturn + my_TagArray(i).Length)
                            Else
                                my_DataReturn = Left(my_DataReturn, my_ptrDataReturn - 1)
                            End If
                        Else
                            my_DataReturn = ""
                        End If
                        'STRIP IF REQUESTED
                        If my_StripData = True And my_ptrData > 0 Then my_Data = Mid(my_Data, my_ptrData + my_TagArray(i).Length)
                    Else
                        'ADJUST MY_DATA
                        my_DataReturn = Mid(my_DataReturn, my_ptrDataReturn + my_TagArray(i).Length)
                        If my_StripData = True Then my_Data = my_DataReturn
                    End If
                Else
                    'TAG NOT FOUND
                    If DEBUG_DEV = True Or DEBUG_MODE = True Or my_ShowErr = True Then
                        Update_LOG("ERROR [Parse_Page_Data (" & my_Tag & ")] [(" & my_TagArray(i) & ") tag not found]", my_ShowErr)
                    End If
                    ' Any missing tag aborts the whole parse with "", and my_Data keeps whatever
                    ' was stripped by earlier tags.
                    Return ""
                End If
            Next
            Return my_DataReturn
        Catch ex As Exception
            Update_LOG("ERROR [Parse_Page_Data (" & my_Tag & ")] [" & ex.Message & "]", my_ShowErr)
            Return ""
        End Try
    End Function

    'READ CONFIG FILE //
    Public Function Config_Read(my_Key As String, Optional my_ConfigFile As String = "", Optional my_ShowError As Boolean = False) As String
        ' Tries My_Config_Read up to five times, 250 ms apart, but retries only while
        ' PRV_ConfigReadError reports a read failure. A missing file or key is not a failure: it
        ' returns empty, and the registry value under PRG_REGISTRY is used instead, which is
        ' Nothing when that is absent too.
        Dim my_Value As String
        Dim i As Integer = 0
        Do
            i += 1
            ' (i = 5) turns on logging only for the last attempt, so retries that later succeed
            ' leave no log entries.
            my_Value = My_Config_Read(my_Key, my_ConfigFile, (i = 5))
            If PRV_ConfigReadError = False Then
                If my_Value = "" Then my_Value = Registry_ReadKey(PRG_REGISTRY, my_Key)
                Return my_Value
            Else
                If i > 4 Then
                    ' After about one second of failed reads it gives up, returns "", and shows
                    ' the box only if my_ShowError is True.
                    If my_ShowError = True Then my_MsgBox("Fatal error: cannot read config key [" & my_Key & "] in [" & Path.GetFileName(DAT_Config) & "]" & vbCrLf & vbCrLf & "Verify the log.", MessageBoxIcon.Error)
                    Exit Do
                Else
                    Threading.Thread.Sleep(250)
                End If
            End If
        Loop
        Return ""
    End Function

    'SAVE CONFIG KEY //
    Public Function Config_Save(my_Key As String, my_Value As String, Optional my_ConfigFile As String = "", Optional my_RemoveKey As Boolean = False, Optional my_ShowError As Boolean = False) As Boolean
        ' The registry copy is written first, on every call, even when my_RemoveKey is True, and a
        ' failure there shows boxes. The file is then tried up to five times, 500 ms apart, and
        ' only the file result is returned.
        Dim i As Integer = 0
        Registry_CreateKey(PRG_REGISTRY, my_Key, my_Value)
        Do
            i += 1
            If My_Config_Save(my_Key, my_Value, my_ConfigFile, my_RemoveKey, (i = 5)) = True Then
                Return True
            Else
                If i > 4 Then
                    If my_ShowError = True Then my_MsgBox("Fatal error: cannot save config key [" & my_Key & "] to [" & Path.GetFileName(DAT_Config) & "]" & vbCrLf & vbCrLf & "Probably your user doesn't have administrator rights.", MessageBoxIcon.Error)
                    Exit Do
                Else
                    Threading.Thread.Sleep(500)
                End If
            End If
        Loop
        Return False
    End Function

    'SAVE CONFIG FILE //
    Private Function My_Config_Save(my_Key As String, my_Value As String, Optional my_ConfigFile As String = "", Optional my_RemoveKey As Boolean = False, Optional my_UpdateLOG As Boolean = True) As Boolean
        ' Rewrites the whole file. Blank lines are dropped, and the first line for the key is
        ' replaced with the new value. Later duplicates are dropped, and a missing key is appended
        ' at the end. Example: saving b=3 into a file with B=2 matches case-insensitively and
        ' writes b=3, taking the caller's key casing.
        Try
            If my_ConfigFile = "" Then my_ConfigFile = DAT_Config
            Dim my_Config_tmp As String = ""
            Dim my_SubAdded As Boolean = False
            ' When removing, marking the key as already written means no line is produced for it,
            ' so every matching line disappears.
            If my_RemoveKey = True Then my_SubAdded = True
            If File.Exists(my_ConfigFile) Then
                ' False turns off byte-order-mark detection, so the file is read as UTF-8.
                Dim my_SR As New StreamReader(my_ConfigFile, False)
                Dim my_Contents As String() = Split(my_SR.ReadToEnd, vbNewLine)
                my_SR.Close()
                For Each reg As String In my_Contents
                    If Trim(reg) <> "" Then
                        reg = reg.Replace(vbCr, "").Replace(vbLf, "")
                        If Trim(reg) <> "" Then
                            ' Comparing with KEY= rather than KEY keeps key A from matching a line
                            ' such as AB=1.
                            If Left(reg, my_Key.Length + 1).ToUpper = UCase(my_Key & "=") Then
                                ' If the stored line already equals key=value exactly, including
                                ' case, it returns True without writing the file.
                                If reg = my_Key & "=" & my_Value And my_RemoveKey = False Then
                                    Return True
                                Else
                                    If my_SubAdded = False Then
                                        my_SubAdded = True
                                        my_Config_tmp &= my_Key & "=" & my_Value & vbNewLine
                                    End If
                                End If
                            Else
                                my_Config_tmp &= reg & vbNewLine
                            End If
                        End If
                    End If
                Next
            End If
            If my_SubAdded = False Then my_Config_tmp &= my_Key & "=" & my_Value & vbNewLine
            ' False overwrites the file with the rebuilt text.
            Dim my_SW As StreamWriter = New StreamWriter(my_ConfigFile, False)
            my_SW.Write(my_Config_tmp)
            my_SW.Close()
            Return True
        Catch ex As Exception
            If my_UpdateLOG = True Then Update_LOG("ERROR [Config_Save] [" & my_Key & "] [" & my_Value & "] " & ex.Message)
            Return False
        End Try
    End Function

    'READ CONFIG FILE //
    Public Function My_Config_Read(my_Key As String, Optional my_ConfigFile As String = "", Optional my_UpdateLOG As Boolean = True) As String
        ' Clears the error flag first so an earlier failure does not stick. The first matching
        ' line wins, and the value is everything after KEY=, so key port on the line Port=8080
        ' returns 8080, and a = inside the value is kept.
        Try
            PRV_ConfigReadError = False
            If my_ConfigFile = "" Then my_ConfigFile = DAT_Config
            ' A missing file returns "" with the flag clear, which makes Config_Read fall back to
            ' the registry rather than retry.
            If File.Exists(my_ConfigFile) = False Then Return ""
            Dim my_SR As New StreamReader(my_ConfigFile, False)
            Dim my_Content As String() = Split(my_SR.ReadToEnd, vbNewLine)
            my_SR.Close()
            For Each reg As String In my_Content
                If Trim(reg) <> "" Then
                    reg = reg.Replace(vbCr, "").Replace(vbLf, "")
                    If Trim(reg) <> "" Then
                        If Left(reg, my_Key.Length + 1).ToUpper = UCase(my_Key & "=") Then
                            Return Mid(reg, my_Key.Length + 2)
                        End If
                    End If
                End If
            Next
            Return ""

        Catch ex As Exception
            PRV_ConfigReadError = True
            If my_UpdateLOG = True Then Update_LOG("ERROR [Config_Read] [" & my_Key & "] " & ex.Message)
            ' Config_Read relies on the flag, not on this marker text, but a direct caller of this
            ' public function receives the marker as the value.
            Return "[cfg.readerror]"
        End Try
    End Function

    'READ MPS CONFIG //
    Public Function Config_MPS_Read(Optional my_Key As String = "") As String
        ' With no key it returns the whole file with carriage returns removed. Otherwise it
        ' returns the first line that contains the key anywhere, case-insensitively, so key port
        ' also matches a line Export=1.
        Dim my_Content As String
        Dim my_Line As String = ""
        Try
            If File.Exists(DAT_MPS_Config) = False Then Return ""
            Dim my_SR As New StreamReader(DAT_MPS_Config)
            my_Content = my_SR.ReadToEnd
            my_SR.Close()
            my_Content = my_Content.Replace(vbCr, "")
            If my_Key = "" Then Return my_Content

            Dim my_content_splitted As String() = Split(my_Content, vbLf)
            For Each my_Line In my_content_splitted
                If my_Line.ToUpper.Contains(my_Key.ToUpper) Then
                    Return my_Line
                End If
            Next
            Return ""
        Catch ex As Exception
            Update_LOG("ERROR [Config_MPS_Read] [" & my_Key & "] " & ex.Message)
            Return ""
        End Try
    End Function

    'SAVE MPS CONFIG //
    Public Function Config_MPS_Save(my_Data As String, my_Key As String, Optional my_DeleteKey As Boolean = False, Optional my_AddKeyUnique As Boolean = False) As Boolean
        ' Rebuilds the file, dropping blank lines and every line that contains my_Key
        ' case-insensitively, then appends my_Data unless my_DeleteKey is True. With
        ' my_AddKeyUnique, any match returns False and nothing is written. An empty key matches
        ' every line.
        Try
            Dim my_content As String = ""
            If File.Exists(DAT_MPS_Config) = True Then
                Dim my_SR As New StreamReader(DAT_MPS_Config)
                Dim my_content_splitted As String() = my_SR.ReadToEnd.Replace(vbCr, "").Split(vbLf)
                Dim my_line As String = ""
                my_SR.Close()
                For Each my_line In my_content_splitted
                    If Trim(my_line) <> "" Then
                        If my_line.ToUpper.Contains(my_Key.ToUpper) = False Then
                            my_content &= my_line & vbCrLf
                        Else
                            If my_line.ToUpper.Contains(my_Key.ToUpper) = True And my_AddKeyUnique = True Then
                                'KEY FOUND, DON'T ADD
                                Return False
                            End If
                        End If
                    End If
                Next
            End If
            ' Overwrites the file. The lines kept end in CR LF, and the new entry always goes
            ' last.
            Dim my_SW As New StreamWriter(DAT_MPS_Config)
            my_SW.Write(my_content)
            'WRITE NEW KEY
            If my_DeleteKey = False Then my_SW.WriteLine(my_Data)
            my_SW.Close()
            Return True
        Catch ex As Exception
            Update_LOG("ERROR [Config_MPS_Save] [" & my_Data & "] [" & my_Key & "] [" & my_DeleteKey & "]" & ex.Message)
            Return False
        End Try
    End Function

    'READ REGISTRY KEY//
    Private Function Registry_ReadKey(ByVal my_Tree As String, ByVal my_Key As String) As String
        ' GetValue takes the full HKEY_ path and returns Nothing when the key or the value is
        ' absent. CStr turns a non-string value, such as a DWORD, into text, and an invalid path
        ' ends in the handler as Nothing.
        Try
            Return CStr(My.Computer.Registry.GetValue(my_Tree, my_Key, Nothing))
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    'WRITE REGISTRY KEY //
    Private Function Registry_CreateKey(ByVal my_Tree As String, ByVal my_Key As String, ByVal my_Value As String, Optional my_Silence As Boolean = False) As Boolean
        ' SetValue creates any missing subkey and stores the text as a string value.
        Try
            My.Computer.Registry.SetValue(my_Tree, my_Key, my_Value)
            Return True
        Catch ex As Exception
            ' Update_LOG is called with True, so a failure always shows one box. my_Silence only
            ' suppresses the second, more detailed box.
            Update_LOG("ERROR [Registry_CreateKey (" & my_Tree & ", " & my_Key & ", " & my_Value & ")] [" & ex.Message & "]", True)
            If my_Silence = False Then MessageBox.Show("Fatal error: cannot create registry key. Probably your user does not have administrator rights." & vbCrLf & vbCrLf & "Error details:" & vbCrLf & ex.Message, PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    'DELETE REGISTRY KEY//
    Public Function Registry_DeleteKey(my_Registry As RegistryKey, ByVal my_Tree As String, ByVal my_Key As String, Optional my_Silence As Boolean = False) As Boolean
        ' Deleting a value that is already absent still returns True. Only a failure of the actual
        ' delete returns False.
        Try
            Dim my_OpenRegistryKey As Object = Nothing
            Try
                ' OpenSubKey returns Nothing for a missing subkey, so GetValue then throws. That
                ' is caught and treated as the value being absent.
                my_OpenRegistryKey = my_Registry.OpenSubKey(my_Tree, False).GetValue(my_Key)
            Catch ex As Exception
                my_OpenRegistryKey = Nothing
            End Try
            If Not my_OpenRegistryKey Is Nothing Then my_Registry.OpenSubKey(my_Tree, True).DeleteValue(my_Key)
            Return True
        Catch ex As Exception
            Update_LOG("ERROR [Registry_DeleteKey (" & my_Tree & ", " & my_Key & ")] [" & ex.Message & "]", True)
            If my_Silence = False Then MessageBox.Show("Fatal error: cannot delete registry key. Probably your user does not have administrator rights." & vbCrLf & vbCrLf & "Error details:" & vbCrLf & ex.Message, PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

End Module
