''' <summary>
''' Covers the settings store, the page parser and the trial rules. Config_Read and Config_Save use
''' the .ini at DAT_Config together with a registry copy under PRG_REGISTRY; the test deletes the
''' .ini to show the registry answering. Parse_Page_Data needs no running program. The trial tests
''' seed an encrypted installDate through StartProgram, then tick Form_Register's private WAIT timer
''' and check the labels, messages and PRG_Exit.
''' </summary>
Public Class RuleTests
    <Fact>
    Public Sub Config_IniFirstRegistryCopyKeysMatchedCaseInsensitivelyAndRemoval()
        OnUI(Sub()
                 ' The settings text becomes the .ini before Form_Main loads.
                 StartProgram("AB=1" & vbCrLf & "Debug=N" & vbCrLf)
                 ' "KEY=" is matched case-insensitively, and "A" is not "AB".
                 Assert.Equal("N", Config_Read("DEBUG"))
                 Assert.Null(Config_Read("A"))
                 ' A value holding "=" is stored whole and read back as "Y=1".
                 Config_Save("DEBUG", "Y=1")
                 Assert.Equal("Y=1", Config_Read("debug"))
                 ' Saving an existing key, in another case, replaces its line rather than adding a
                 ' second one.
                 Assert.Equal(1, File.ReadAllLines(DAT_Config).Count(Function(l) l.ToUpper.StartsWith("DEBUG=")))
                 ' The .ini comes first; the registry copy answers when the .ini has no value.
                 Microsoft.Win32.Registry.SetValue(PRG_REGISTRY, "AB", "2")
                 Assert.Equal("1", Config_Read("AB"))
                 File.Delete(DAT_Config)
                 ' The .ini is gone, yet DEBUG still reads "Y=1", so Config_Save also wrote the
                 ' registry copy.
                 Assert.Equal("Y=1", Config_Read("DEBUG"))
                 Assert.Equal("2", Config_Read("AB"))
                 ' Removal drops the line from the .ini.
                 Config_Save("X", "1")
                 Config_Save("Z", "2")
                 Config_Save("X", "", "", True)
                 ' Saving after the deletion recreated the .ini, and removal left only Z's line.
                 Assert.Equal({"Z=2"}, File.ReadAllLines(DAT_Config))
             End Sub)
    End Sub

    <Fact>
    Public Sub ParsePageData_TagsStripRightDataAndCase()
        Dim my_Page As String = "#MPS.DATA.START##melnoro.ver:1.31##melnoro.upd.new:a|b#tail"
        Assert.Equal("1.31", Parse_Page_Data(my_Page, PRG_KEY_Version))
        ' A tag that is not in the page gives an empty string, not Nothing.
        Assert.Equal("", Parse_Page_Data(my_Page, "#nothing:|#"))
        Assert.Equal("1.31", Parse_Page_Data(my_Page, "#MELNORO.VER:|#", False, False, False, False))
        Assert.Equal("", Parse_Page_Data(my_Page, "#MELNORO.VER:|#"))
        ' One tag with my_RightData gives the text after it.
        Assert.Equal("tail", Parse_Page_Data(my_Page, "b#", False, False, True))
        ' Stripping walks the page past each marker found.
        Dim my_Walk As String = "<b>1</b><b>2</b>"
        ' The same variable gives "1" and then "2", so the call changes my_Walk.
        Assert.Equal("1", Parse_Page_Data(my_Walk, "<b>|</b>", True))
        Assert.Equal("2", Parse_Page_Data(my_Walk, "<b>|</b>", True))
    End Sub

    <Fact>
    Public Sub Trial_DaysLeftWaitCountdownEmptyFieldsAndExpiry()
        OnUI(Sub()
                 ' Installed 3 days ago on a 7-day trial leaves 7 - 3 = 4 days.
                 StartProgram("installDate=" & my_Encrypt(Now.AddDays(-3).ToString("yyyy-MM-dd"), Nothing))
                 Assert.Equal("EVALUATION VERSION: 4 DAYS REMAINING", Form_Register.Label_Version.Text)
                 Raise(Form_Register, "Timer_WAIT_Tick")
                 ' The close button counts down one step per tick: "WAIT (2)" after one tick,
                 ' enabled after three.
                 Assert.Equal("WAIT (2)", Form_Register.Button_Close.Text)
                 Raise(Form_Register, "Timer_WAIT_Tick")
                 Raise(Form_Register, "Timer_WAIT_Tick")
                 Assert.True(Form_Register.Button_Close.Enabled)
                 ' With both fields empty, the email message comes first; with the email filled
                 ' in, the key message follows. Wait(300) lets the UI thread's closer timer record
                 ' and close both message boxes.
                 Form_Register.Button_Register.PerformClick()
                 Form_Register.TextBox_LIC_EMAIL.Text = " me@example.org "
                 Form_Register.Button_Register.PerformClick()
                 Wait(300)
                 Assert.Equal({"Insert the email used to make the payment", "Insert the license key"}, Messages)
                 ' The email is trimmed and upper-cased before use.
                 Assert.Equal("ME@EXAMPLE.ORG", Form_Register.TextBox_LIC_EMAIL.Text)
                 ' A running trial closes the window only.
                 Form_Register.Button_Close.PerformClick()
                 Assert.False(PRG_Exit)

                 ' Installed 8 days ago is past the 7-day trial, so no days remain.
                 StartProgram("installDate=" & my_Encrypt(Now.AddDays(-8).ToString("yyyy-MM-dd"), Nothing))
                 Assert.Equal("TRIAL EXPIRED - buy a license", Form_Register.Label_Version.Text)
                 Assert.Equal(0, PRG_Demo_Days)
                 ' Forced on to skip the WAIT countdown.
                 Form_Register.Button_Close.Enabled = True
                 Form_Register.Button_Close.PerformClick()
                 Wait(300)
                 Assert.StartsWith("Your trial period has expired.", Messages.Last)
                 Assert.True(PRG_Exit)
             End Sub)
    End Sub
End Class
