''' <summary>
''' Drives the tray icon and its menu through clicks, then checks the window's visibility, the tray
''' icon, the autostart Run entry and the saved settings. Every test first calls StartProgram inside
''' OnUI, and where a choice is saved, RestartProgram shows it being read back at the next start.
''' </summary>
Public Class TrayTests
    <Fact>
    Public Sub TrayLeftClickAndMinimize_HideAndShowTheWindow()
        OnUI(Sub()
                 StartProgram()
                 ' Each tray click flips visibility: the first hides the window and saves "Y"
                 ' under minimizedTray, and the second shows it again.
                 ClickTray()
                 Assert.False(Form_Main.Visible)
                 Assert.Equal("Y", Config_Read("minimizedTray"))
                 ClickTray()
                 Assert.True(Form_Main.Visible)
                 Form_Main.ToolStripMenuItem_Hide.PerformClick()
                 Assert.False(Form_Main.Visible)
                 Assert.True(Form_Main.ToolStripMenuItem_Hide.Checked)
                 ' The setting is read back at the next start.
                 RestartProgram()
                 ' GLB_FRM_Main_Visible being False shows that the hidden state came from the
                 ' saved setting, while the tray icon stays visible.
                 Assert.False(GLB_FRM_Main_Visible)
                 Assert.True(Form_Main.ToolStripMenuItem_Hide.Checked)
                 Assert.True(Form_Main.HDDLED_SysTray.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub HideSysTray_HidesAndShowsTheTrayIcon()
        OnUI(Sub()
                 StartProgram()
                 Form_Main.ToolStripMenuItem_HideSysTray.PerformClick()
                 Assert.False(Form_Main.HDDLED_SysTray.Visible)
                 Assert.True(Form_Main.ToolStripMenuItem_HideSysTray.Checked)
                 ' A second click undoes the first, so the item toggles both the icon and its own
                 ' check mark.
                 Form_Main.ToolStripMenuItem_HideSysTray.PerformClick()
                 Assert.True(Form_Main.HDDLED_SysTray.Visible)
                 Assert.False(Form_Main.ToolStripMenuItem_HideSysTray.Checked)
             End Sub)
    End Sub

    <Fact>
    Public Sub Autostart_AddsAndRemovesTheRunEntry()
        Const RunKey As String = "HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run"
        OnUI(Sub()
                 StartProgram()
                 ' A first start adds nothing by itself.
                 Assert.False(Form_Main.ToolStripMenuItem_Autostart.Checked)
                 ' Registry.GetValue returns the given default, Nothing, when the value is absent.
                 Assert.Null(Microsoft.Win32.Registry.GetValue(RunKey, PRG_Name, Nothing))
                 Form_Main.ToolStripMenuItem_Autostart.PerformClick()
                 ' Checking the item writes the executable path under the program name.
                 Assert.Equal(Application.ExecutablePath, Microsoft.Win32.Registry.GetValue(RunKey, PRG_Name, Nothing))
                 RestartProgram()
                 Assert.True(Form_Main.ToolStripMenuItem_Autostart.Checked)
                 Form_Main.ToolStripMenuItem_Autostart.PerformClick()
                 Assert.False(Form_Main.ToolStripMenuItem_Autostart.Checked)
                 ' Unchecking deletes the value again, so the key ends as it began.
                 Assert.Null(Microsoft.Win32.Registry.GetValue(RunKey, PRG_Name, Nothing))
             End Sub)
    End Sub
End Class
