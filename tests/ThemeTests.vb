Imports System.IO.Compression

Public Class ThemeTests
    ''' <summary>Writes a theme zip beside the exe with one 30x30 image per entry name.</summary>
    Private Shared Sub MakeTheme(my_Name As String, ParamArray my_Entries As String())
        Using my_Zip As New ZipArchive(File.Create(DAT_Path & my_Name & ".zip"), ZipArchiveMode.Create)
            For Each my_Entry As String In my_Entries
                ' Each entry stream and bitmap are disposed before the next entry is created,
                ' because a zip in create mode writes one entry at a time; disposing the archive
                ' then closes the file so the program can read it.
                Using my_Stream As Stream = my_Zip.CreateEntry(my_Entry & ".png").Open(), my_Image As New Bitmap(30, 30)
                    my_Image.Save(my_Stream, Imaging.ImageFormat.Png)
                End Using
            Next
        End Using
    End Sub

    Private Shared Function MenuItem(my_Text As String) As ToolStripItem
        ' Matches on the exact display text and returns Nothing when no item has it, which the
        ' null checks rely on.
        Return Form_Main.TSM_LED_Type.DropDownItems.Cast(Of ToolStripItem).FirstOrDefault(Function(i) i.Text = my_Text)
    End Function

    <Fact>
    Public Sub ZipTheme_IsListedChosenAndReadBack()
        OnUI(Sub()
                 StartProgram()
                 ' The theme is absent before its zip exists, so the list is built from the files
                 ' found, and a reload is needed to pick up the new one.
                 Assert.Null(MenuItem("Blue-theme"))
                 MakeTheme("Blue-theme", "LED_I", "LED_R", "LED_W")
                 Try
                     MenuItem("Reload installed themes").PerformClick()
                     MenuItem("Blue-theme").PerformClick()
                     ' The choice is stored as "THEME|" followed by the zip name without its
                     ' extension.
                     Assert.Equal("THEME|Blue-theme", Config_Read("LEDtype"))
                     Assert.Equal(New Size(30, 30), FormLED(1).Size)
                     Assert.Equal(New Size(30, 30), FormLED(5).Size)
                     Assert.True(Form_Main.HDDLED_Form.Visible)
                     ' After a restart, the checked item and the 30x30 images come from the saved
                     ' setting.
                     RestartProgram()
                     Assert.True(CType(MenuItem("Blue-theme"), ToolStripMenuItem).Checked)
                     Assert.Equal(New Size(30, 30), FormLED(3).Size)
                 Finally
                     ' Deleted in Finally so a failed assertion does not leave the theme behind
                     ' for later tests.
                     File.Delete(DAT_Path & "Blue-theme.zip")
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub DownloadNewTheme_HandsTheThemesPageToTheBrowser()
        OnUI(Sub()
                 StartProgram()
                 Dim my_Log As String = Environment.GetEnvironmentVariable("BROWSER_LOG")
                 ' The log file named by BROWSER_LOG is emptied first, so only what this click
                 ' writes is compared; Trim drops a trailing line break.
                 File.WriteAllText(my_Log, "")
                 MenuItem(">> Download a new custom theme <<").PerformClick()
                 Assert.Equal("https://themes.example/themes/", File.ReadAllText(my_Log).Trim())
             End Sub)
    End Sub

    <Fact>
    Public Sub IncompleteOrBrokenTheme_FallsBackToTheClassicSet()
        OnUI(Sub()
                 StartProgram()
                 ' LED_W is left out, so this theme lacks one of the three images it needs.
                 MakeTheme("Half-theme", "LED_I", "LED_R")
                 File.WriteAllText(DAT_Path & "Broken-theme.zip", "not a zip")
                 Try
                     MenuItem("Reload installed themes").PerformClick()
                     MenuItem("Half-theme").PerformClick()
                     ' Assert.Same checks for the very classic image objects, not equal pixels, at
                     ' both index 1 and index 5.
                     Assert.Same(Form_Main.HDDLED_CLASSIC_I_L.Image, FormLED(1))
                     Assert.Same(Form_Main.HDDLED_CLASSIC_W_L.Image, FormLED(5))
                     MenuItem("Broken-theme").PerformClick()
                     Wait(300)
                     Assert.Contains(Messages, Function(m) m.StartsWith("ERROR unable to access zip theme."))
                     Assert.Same(Form_Main.HDDLED_CLASSIC_R_L.Image, FormLED(3))
                 Finally
                     File.Delete(DAT_Path & "Half-theme.zip")
                     File.Delete(DAT_Path & "Broken-theme.zip")
                 End Try
                 ' A theme that is gone by the next start falls back to the multi LED type.
                 RestartProgram()
                 Assert.True(Form_Main.TSM_LED_Type_DriveLED.Checked)
                 ' The broken zip has been deleted too, so the list built at start no longer
                 ' offers it.
                 Assert.Null(MenuItem("Broken-theme"))
             End Sub)
    End Sub
End Class
