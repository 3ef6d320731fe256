''' <summary>
''' Fetches web content for update checks and license lookups. WEB_Download either streams a URL
''' into a file, with an optional progress bar, or returns the body as bytes. WEB_Get returns a page
''' as UTF-8 text, logging any failure and returning an empty string. Both can pass the URL through
''' WEB_GetSID, which adds a random query value so each request differs. WEB_CheckUpdate calls
''' WEB_Init_DATA to fill the shared WEB_Site_DATA text and copies the update fields from it into
''' the WEB_EXEUPD_ values. When the published version differs, it loads WEB_Updater_DATA before
''' opening the update window.
''' </summary>
Module Module_Internet
    ''' <summary>
    ''' Timeout in seconds for file downloads. It is multiplied by 1000 for the request unless the
    ''' caller asks for the fixed 5-second timeout.
    ''' </summary>
    Public WEB_Timeout As Integer = 10
    Public WEB_Error_Proxy As Boolean = False
    Public WEB_Error_MSG As String = ""

    Public WEB_Site_URL As String = "https://diskled.example"
    Public WEB_Site_Updates_URL As String = "https://diskled.example/data/app-data.txt"
    Public WEB_Updater_URL As String = "https://diskled.example/data/updater.txt"
    ''' <summary>
    ''' Holds the last downloaded data text that passed the marker check in WEB_Init_DATA.
    ''' WEB_CheckUpdate reads every update field and the published version from it.
    ''' </summary>
    Public WEB_Site_DATA As String = ""
    Public WEB_Updater_DATA As String = ""

    ''' <summary>
    ''' Filled by WEB_CheckUpdate. Each value is replaced only by a non-empty parsed value, so a
    ''' field missing from a later response keeps its earlier value.
    ''' </summary>
    Public WEB_EXEUPD_URL As String = ""
    Public WEB_EXEUPD_DAT As String = ""
    Public WEB_EXEUPD_MD5 As String = ""
    Public WEB_EXEUPD_NEW As String = ""

    Public WEB_Site_Buy_License_URL As String = "https://diskled.example/buylicense.aspx"


    ''' <summary>
    ''' Works in two modes. With a save path, the response is streamed to that file in 5000-byte
    ''' chunks and a one-element byte array is returned as a success marker. Without one, the whole
    ''' body is returned as bytes. Any failure closes whatever was opened, hides the progress bar
    ''' and returns Nothing, so callers test for Nothing instead of catching.
    ''' </summary>
    Public Function WEB_Download(ByVal my_URL As String, Optional ByVal my_SavePATH As String = "", Optional ByVal my_UseFilenameUrl As Boolean = False, Optional ByRef my_ProgressBar As ProgressBar = Nothing, Optional ByVal my_ShowError As Boolean = False, Optional ByVal my_StandardTimeout As Boolean = False, Optional ByRef my_Error404 As Boolean = False, Optional ByRef my_ErrorTimeout As Boolean = False, Optional ByVal my_NoCache As Boolean = False, Optional ByVal my_Send_UserAgent As Boolean = True) As Byte()
        Dim mypageData As Byte() = Nothing
        Dim myFileWriter As System.IO.BinaryWriter = Nothing
        Dim my_Response As System.Net.HttpWebResponse = Nothing

        Try
            ' This length-1 array is both the success value of the file mode and the seed that
            ' lets the read loop below start.
            Dim my_tmpResponse() As Byte = New Byte(0) {}
            Application.DoEvents()

            If my_SavePATH <> "" Then

                If my_UseFilenameUrl = True Then
                    If my_SavePATH.EndsWith("\") = False Then my_SavePATH = my_SavePATH & "\"
                    ' Appends the last URL segment as the file name. For example, folder "C:\tmp"
                    ' with a URL ending "/pkg/app.zip" becomes "C:\tmp\app.zip".
                    my_SavePATH = my_SavePATH & my_URL.Substring(my_URL.LastIndexOf("/") + 1)
                End If

                If my_ProgressBar IsNot Nothing Then
                    my_ProgressBar.Value = 0
                    my_ProgressBar.Visible = True
                    my_ProgressBar.BringToFront()
                End If

                Dim my_Request As System.Net.HttpWebRequest = Nothing
                Try
                    my_Request = CType(System.Net.WebRequest.Create(WEB_GetSID(my_URL, my_NoCache)), Net.HttpWebRequest)
                    If my_StandardTimeout Then my_Request.Timeout = 5000 Else my_Request.Timeout = WEB_Timeout * 1000
                    my_Response = CType(my_Request.GetResponse(), Net.HttpWebResponse)
                Catch exhttp As Exception
                    ' Every request or connection failure is rewrapped with a "[TIMEOUT]" prefix,
                    ' whatever its cause, and ends in the outer catch.
                    Throw New Exception("[TIMEOUT] " & exhttp.Message)
                End Try

                Dim my_FileSize As Long = my_Response.ContentLength
                Dim my_BytesDownloaded As Long = 0
                Dim my_FilePercent As Double = 0.0
                Application.DoEvents()
                Dim my_Stream As System.IO.Stream = my_Response.GetResponseStream()
                Dim myFileReader As New System.IO.BinaryReader(my_Stream)
                Application.DoEvents()
                myFileWriter = New System.IO.BinaryWriter(System.IO.File.Create(my_SavePATH))

                mypageData = my_tmpResponse
                ' The loop stops only when ReadBytes returns an empty array at end of stream.
                ' Shorter chunks before that are still written.
                Do While mypageData.Length <> 0
                    mypageData = myFileReader.ReadBytes(5000)
                    If mypageData.Length = 0 Then Exit Do

                    If my_ProgressBar IsNot Nothing Then
                        Try
                            my_BytesDownloaded += mypageData.Length
                            ' Example: 12000 of 48000 bytes gives Floor(1200000 / 48000) = 25.
                            ' With an unknown length of -1 the percent is negative, so assigning
                            ' it below a zero minimum throws and the catch shows 100. A zero
                            ' length gives infinity, which is clamped to 100.
                            my_FilePercent = Math.Floor((my_BytesDownloaded * 100) / my_FileSize)
                            If my_FilePercent > 100 Then my_FilePercent = 100
                            my_ProgressBar.Value = CInt(my_FilePercent)
                        Catch ex As Exception
                            my_ProgressBar.Value = 100
                        End Try
                    End If

                    myFileWriter.Write(mypageData)
                    Application.DoEvents()
                Loop

                If my_ProgressBar IsNot Nothing Then my_ProgressBar.Value = 100 : Application.DoEvents()
                ' Closing the writer also closes the file it wraps, so the saved file is complete
                ' before returning.
                my_Stream.Close() : myFileWriter.Close()

                If my_ProgressBar IsNot Nothing Then
                    my_ProgressBar.Visible = False
                End If

                Return my_tmpResponse
            End If

            Using wc As New System.Net.WebClient
                mypageData = wc.DownloadData(WEB_GetSID(my_URL, my_NoCache))
            End Using
            Return mypageData
        Catch ex As Exception

            ' Cleanup failures are swallowed so that the logging and the Nothing return below
            ' still happen.
            Try
                If my_Response IsNot Nothing Then my_Response.Close()
                If myFileWriter IsNot Nothing Then myFileWriter.Close()
            Catch ex1 As Exception

            End Try

            ' A caller passing my_ErrorTimeout as True suppresses the log entry. The flag itself
            ' is not changed here.
            If Not my_ErrorTimeout Then
                Update_LOG("ERROR [WEB_Download] [" & my_URL & "]", False, "", False)
            End If

            If my_ProgressBar IsNot Nothing Then
                my_ProgressBar.Visible = False
            End If

            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns the page as UTF-8 text, or an empty string on any failure. Both paths assign
    ''' mystrResponse, so it never returns Nothing.
    ''' </summary>
    Public Function WEB_Get(ByVal my_URL As String, Optional ByVal my_NoCache As Boolean = False) As String

        Dim wc As System.Net.WebClient
        Dim mystrResponse As String

        Try
            wc = New System.Net.WebClient
            Dim mypageData() As Byte
            Application.DoEvents()
            mypageData = wc.DownloadData(WEB_GetSID(my_URL, my_NoCache))
            mystrResponse = System.Text.Encoding.UTF8.GetString(mypageData)
        Catch myEx As Exception

            Dim tmp_err As String = myEx.Message
            ' Cuts the message and URL just after "/license/" so the hashed credentials in the
            ' query string are kept out of the log. InStr is 1-based and the marker is 9
            ' characters long, so "ab/license/?LICemail=x" keeps "ab/license/" (3 + 8 = 11
            ' characters).
            If tmp_err.Contains("/license/") Then tmp_err = Left(tmp_err, InStr(tmp_err, "/license/") + 8)
            If my_URL.Contains("/license/") Then my_URL = Left(my_URL, InStr(my_URL, "/license/") + 8)

            Update_LOG("ERROR [WEB_Get] [" & my_URL & "] [" & tmp_err & "]", False, "", False)
            mystrResponse = ""
        End Try

        Return mystrResponse
    End Function
    ''' <summary>
    ''' With my_NoCache set, appends SID with a random number from 0 to 999998, using "&amp;" when
    ''' the URL already has a query. For example, "a.txt" becomes "a.txt?SID=42" and "a?x=1" becomes
    ''' "a?x=1&amp;SID=42". Otherwise the URL is returned unchanged.
    ''' </summary>
    Private Function WEB_GetSID(ByVal my_URL As String, Optional ByVal my_NoCache As Boolean = False) As String
        If my_NoCache = True Then
            Dim my_Rnd As New Random()
            If my_URL.Contains("?") Then my_URL &= "&" Else my_URL &= "?"
            my_URL &= "SID=" & my_Rnd.Next(999999)
        End If
        Return my_URL
    End Function

    ''' <summary>
    ''' With my_OnlyUpdater set, fetches the updater text, keeps the part selected by the
    ''' '|'-separated marker pair, and always reports True. Otherwise it fetches the main data and
    ''' stores it only if both data markers are present, returning False when they are not.
    ''' </summary>
    Public Function WEB_Init_DATA(Optional ByVal my_OnlyUpdater As Boolean = False) As Boolean
        Try
            Dim tmp_New_DATA As String = ""
            Dim tmp_New_Updater As String = ""

            If my_OnlyUpdater = True Then ' ONLY UPDATER
                tmp_New_Updater = WEB_Get(WEB_Updater_URL, True)
                If tmp_New_Updater Is Nothing Then Return True
                tmp_New_Updater = Parse_Page_Data(tmp_New_Updater, "#updater.start#|#updater.end#", False, False, False, True)
                ' An empty extraction leaves the previous WEB_Updater_DATA in place.
                If tmp_New_Updater <> "" Then WEB_Updater_DATA = tmp_New_Updater
                Return True
            Else ' LOAD STANDARD DATA URL
                tmp_New_DATA = WEB_Get(WEB_Site_Updates_URL, True)
                If tmp_New_DATA Is Nothing Then Return False
                ' Both markers must appear. A partial or error page leaves WEB_Site_DATA unchanged
                ' and the caller sees False.
                If (tmp_New_DATA.Contains("#MPS.DATA.START#") And tmp_New_DATA.Contains("#MPS.DATA.END#")) Then WEB_Site_DATA = tmp_New_DATA Else Return False
                Return True
            End If
        Catch ex As Exception
            Update_LOG("ERROR [WEB_InitDATA] [" & ex.Message & "]", False, "", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns False only for a failed data fetch or an exception. True covers both "update window
    ''' shown" and "already current". With my_Silence set, the network-error and up-to-date messages
    ''' are skipped, but errors are still logged.
    ''' </summary>
    Public Function WEB_CheckUpdate(Optional ByVal my_Silence As Boolean = False, Optional ByRef my_NotifyIcon As NotifyIcon = Nothing) As Boolean
        Try
            Dim tmp_Version As String = ""
            Dim tmp_UPD_URL As String = ""
            Dim tmp_UPD_DAT As String = ""
            Dim tmp_UPD_MD5 As String = ""
            Dim tmp_UPD_NEW As String = ""

            If my_NotifyIcon IsNot Nothing Then
                my_NotifyIcon.BalloonTipTitle = "Checking for new versions..."
                my_NotifyIcon.BalloonTipIcon = ToolTipIcon.Info
                my_NotifyIcon.BalloonTipText = " "
                my_NotifyIcon.ShowBalloonTip(2000)
            End If

            Dim myData_Updated As Boolean = WEB_Init_DATA(False)
            ' The tray icon is hidden and shown again after the check, both here and in the catch.
            If my_NotifyIcon IsNot Nothing Then my_NotifyIcon.Visible = False : my_NotifyIcon.Visible = True

            If Not myData_Updated Then
                If Not my_Silence Then my_MsgBox("Network error, cannot contact website. Please retry.", MessageBoxIcon.Error, False)
                Return False
            End If

            If WEB_Site_DATA <> "" Then
                tmp_UPD_URL = Parse_Page_Data(WEB_Site_DATA, PRG_KEY_UPD_URL, False, False, False, True)
                tmp_UPD_MD5 = Parse_Page_Data(WEB_Site_DATA, PRG_KEY_UPD_MD5, False, False, False, True)
                tmp_UPD_DAT = Parse_Page_Data(WEB_Site_DATA, PRG_KEY_UPD_DAT, False, False, False, True)
                tmp_UPD_NEW = Parse_Page_Data(WEB_Site_DATA, PRG_KEY_UPD_NEW, False, False, False, True)

                If tmp_UPD_URL <> "" Then WEB_EXEUPD_URL = tmp_UPD_URL
                If tmp_UPD_MD5 <> "" Then WEB_EXEUPD_MD5 = tmp_UPD_MD5
                If tmp_UPD_DAT <> "" Then WEB_EXEUPD_DAT = tmp_UPD_DAT
                If tmp_UPD_NEW <> "" Then WEB_EXEUPD_NEW = tmp_UPD_NEW

                tmp_Version = Parse_Page_Data(WEB_Site_DATA, PRG_KEY_Version, False, False, False, True)
                ' This is plain string inequality, so any published version that differs from
                ' PRG_Version, older or newer, opens the update window.
                If tmp_Version <> PRG_Version Then

                    ' GET UPDATER INFORMATION
                    WEB_Init_DATA(True)

                    ' SHOW UPDATE WINDOW
                    Form_VerDwl.showVerDwl(tmp_Version)
                    ' WEB_Init_DATA(True) has refreshed WEB_Updater_DATA before the window opened.
                    ' Its return value is ignored.
                    Return True
                Else
                    If Not my_Silence Then my_MsgBox("You have the latest version!", MessageBoxIcon.Information, False)
                    Return True
                End If
            Else
                ' Empty site data counts as nothing to report and returns True without any
                ' message.
                Application.DoEvents()
                Return True
            End If

        Catch ex As Exception
            If my_NotifyIcon IsNot Nothing Then my_NotifyIcon.Visible = False : my_NotifyIcon.Visible = True
            Update_LOG("ERROR [WEB_CheckUpdate] [" & ex.Message & "]", False, "", False)
            Return False
        End Try
    End Function

End Module
