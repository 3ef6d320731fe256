''' <summary>Jobs that talk to the web site and the analytics service (their stand-ins are
''' started by tests/run).</summary>
Public Class SiteTests
    <Fact>
    Public Sub UpdateCheck_ShowsTheNewVersionOrSaysItIsTheLatest()
        OnUI(Sub()
                 StartProgram()
                 ' Clearing the default instance makes the check build a new Form_VerDwl, so
                 ' Visible proves the check opened it.
                 My.Forms.Form_VerDwl = Nothing
                 Form_Main.ToolStripMenuItem_CKUPD.PerformClick()
                 Assert.True(Form_VerDwl.Visible)
                 Assert.Equal("New version available: 1.31", Form_VerDwl.Label_NewVer.Text)
                 Assert.Contains("- Second line of the changelog", Form_VerDwl.TextBox_News.Text)
                 My.Forms.Form_VerDwl = Nothing
                 GLB_Timer_CK_onlyStats = False
                 Raise(Form_Main, "Timer_Update_Tick")
                 Assert.True(Form_VerDwl.Visible)
                 ' The check raised by the timer, rather than by the menu, sets this flag to True.
                 Assert.True(GLB_Timer_CK_onlyStats)
                 ' With the program at the site's version, the check reports the latest. Finally
                 ' restores 1.30 even on failure, since the report test expects 1.30 in its ID.
                 PRG_Version = "1.31"
                 Try
                     Form_Main.ToolStripMenuItem_CKUPD.PerformClick()
                     Wait(300)
                 Finally
                     PRG_Version = "1.30"
                 End Try
                 Assert.Contains("You have the latest version!", Messages)
             End Sub)
    End Sub

    <Fact>
    Public Sub Download_KeepsTheFileOnlyWhenItsMd5Matches()
        OnUI(Sub()
                 StartProgram()
                 Dim my_File As String = DAT_Path & WEB_EXEUPD_DAT
                 Try
                     Dim my_Right As String = WEB_EXEUPD_MD5
                     ' The wrong checksum must make the downloaded file fail its MD5 comparison.
                     WEB_EXEUPD_MD5 = "wrong"
                     Form_VerDwl.Button_Dwl.PerformClick()
                     Wait(300)
                     Assert.Contains("ERROR: updater file has not been downloaded correctly, please retry!", Messages)
                     Assert.Equal("Download error, please retry", Form_VerDwl.TSSL_Status.Text)
                     WEB_EXEUPD_MD5 = my_Right
                     Form_VerDwl.Button_Dwl.PerformClick()
                     ' No Wait comes before this assert, so the status is already set when
                     ' PerformClick returns.
                     Assert.Equal("New version downloaded!", Form_VerDwl.TSSL_Status.Text)
                     Assert.True(File.Exists(my_File))
                 Finally
                     ' Deleted even on failure, so the next run starts without the file.
                     File.Delete(my_File)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub Register_GetsTheRefusalAndStaysUnlicensed()
        OnUI(Sub()
                 StartProgram()
                 Form_Register.TextBox_LIC_EMAIL.Text = "me@example.org"
                 Form_Register.TextBox_LIC_KEY.Text = "AAAA-BBBB"
                 Form_Register.Button_Register.PerformClick()
                 Wait(300)
                 Assert.Contains(Messages, Function(m) m.StartsWith("You entered a wrong license key."))
                 Assert.False(PRG_Licensed)
                 Assert.Equal("INVALID", PRG_Licensed_Last_State)
                 ' A refused key is not saved, and the button keeps its "Register" text.
                 Assert.Null(Config_Read("licenseKEY"))
                 Assert.Equal("Register", Form_Register.Button_Register.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub Report_ReachesTheAnalyticsService()
        ' SITE_RUN names the directory whose access.log records the requests the service receives.
        Dim my_Log As String = Path.Combine(Environment.GetEnvironmentVariable("SITE_RUN"), "access.log")
        OnUI(Sub() GA_Report_ERR("test report"))
        ' The logged request is percent-encoded (%3f is "?", %3d is "=", %26 is "&"), and the
        ' space in "test report" appears as "_". The log is polled because the line may not be
        ' there yet when OnUI returns.
        Assert.True(WaitFor(Function() File.ReadAllText(my_Log).Contains("reportERR%3fID%3dHDDLEDPro_1.30%26LOG%3dtest_report")))
    End Sub

    ''' <summary>
    ''' Up to 50 checks 100 ms apart, about 5 seconds in all, before giving up.
    ''' </summary>
    Private Shared Function WaitFor(my_Check As Func(Of Boolean)) As Boolean
        For i As Integer = 1 To 50
            If my_Check() Then Return True
            Threading.Thread.Sleep(100)
        Next
        Return False
    End Function
End Class
