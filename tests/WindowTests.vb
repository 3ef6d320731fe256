''' <summary>
''' Exercises the main window's own settings through menu items and raised handlers: dragging and
''' locking, the monitored drives, refresh rate, the low disk space warning, transparency, the About
''' box and exit. Most tests change a setting, check its effect on the form and its saved value
''' through Config_Read, then call RestartProgram to see it read back. Warnings shown as messages
''' are looked up in Messages after a short Wait.
''' </summary>
Public Class WindowTests
    <Fact>
    Public Sub MoveLockAndRestore_ThePositionIsSavedAndReadBack()
        OnUI(Sub()
                 StartProgram()
                 Dim my_Start As Point = Form_Main.Location
                 ' The cursor sits 5,5 inside the window, matching the mouse event's 5,5, so the
                 ' drag keeps that offset between the cursor and the window corner.
                 Cursor.Position = New Point(my_Start.X + 5, my_Start.Y + 5)
                 Raise(Form_Main, "Form_LED_MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                 Assert.True(Form_Main.Timer_POS.Enabled)
                 ' With that offset, a cursor at 205,105 should leave the window at 205 - 5 = 200
                 ' and 105 - 5 = 100 once Timer_POS has ticked during the wait.
                 Cursor.Position = New Point(205, 105)
                 Wait(200)
                 Raise(Form_Main, "Form_LED_MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                 ' Mouse-up stops the timer, and the new X is saved as text.
                 Assert.False(Form_Main.Timer_POS.Enabled)
                 Assert.Equal(New Point(200, 100), Form_Main.Location)
                 Assert.Equal("200", Config_Read("positionX"))
                 RestartProgram()
                 Assert.Equal(New Point(200, 100), Form_Main.Location)
                 ' Locked, a drag does not move the window.
                 Form_Main.TSM_Lock.PerformClick()
                 Raise(Form_Main, "Form_LED_MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                 ' While locked, mouse-down does not start Timer_POS, so nothing follows the
                 ' cursor.
                 Assert.False(Form_Main.Timer_POS.Enabled)
                 RestartProgram()
                 Assert.True(Form_Main.TSM_Lock.Checked)
                 ' Restore unlocks and puts the window back at the top right.
                 Form_Main.TSM_Restore_Window_Pos.PerformClick()
                 Assert.False(Form_Main.TSM_Lock.Checked)
                 ' Worked example: a working area 1920 wide and a window 120 wide give X = 1920 -
                 ' 120 - 100 = 1700, with Y fixed at 2; the saved X becomes empty.
                 Assert.Equal(New Point(Screen.PrimaryScreen.WorkingArea.Width - Form_Main.Width - 100, 2), Form_Main.Location)
                 Assert.Equal("", Config_Read("positionX"))
             End Sub)
    End Sub

    <Fact>
    Public Sub DrivesToMonitor_ReadAsBarredLettersAndOneStaysChecked()
        OnUI(Sub()
                 ' The drive list is bar-delimited, so "|C|" leaves C out and no PictureBox_HDD_0
                 ' is created for it.
                 StartProgram("HDDtoNotMonitor=|C|")
                 Dim my_Item As ToolStripMenuItem = CType(Form_Main.ToolStripMenuItem_HDDMonitor.DropDownItems(0), ToolStripMenuItem)
                 Assert.Equal("C", my_Item.Tag)
                 Assert.False(my_Item.Checked)
                 Assert.Null(Form_Main.Controls("PictureBox_HDD_0"))
                 my_Item.PerformClick()
                 ' Checking C takes it out of the list, leaving a lone bar, and adds its picture
                 ' box.
                 Assert.Equal("|", Config_Read("HDDtoNotMonitor"))
                 Assert.NotNull(Form_Main.Controls("PictureBox_HDD_0"))
                 ' The last checked drive cannot be unchecked.
                 my_Item = CType(Form_Main.ToolStripMenuItem_HDDMonitor.DropDownItems(0), ToolStripMenuItem)
                 my_Item.PerformClick()
                 Wait(300)
                 Assert.Contains("Cannot disable all drives! At least one HDD should be selected!", Messages)
                 ' C is the only monitored drive here, so unchecking it is refused: the item stays
                 ' checked and the setting stays "|".
                 Assert.True(CType(Form_Main.ToolStripMenuItem_HDDMonitor.DropDownItems(0), ToolStripMenuItem).Checked)
                 Assert.Equal("|", Config_Read("HDDtoNotMonitor"))
             End Sub)
    End Sub

    <Fact>
    Public Sub RefreshRate_SetsTheTimerAndIsReadBack()
        OnUI(Sub()
                 StartProgram()
                 Form_Main.ToolStripMenuItem_UpdSlowest.PerformClick()
                 ' The slowest rate sets Timer_LED to 500 ms; after a restart that item is checked
                 ' and the Fast item is not.
                 Assert.Equal(500, Form_Main.Timer_LED.Interval)
                 RestartProgram()
                 Assert.Equal(500, Form_Main.Timer_LED.Interval)
                 Assert.True(Form_Main.ToolStripMenuItem_UpdSlowest.Checked)
                 Assert.False(Form_Main.ToolStripMenuItem_UpdFast.Checked)
             End Sub)
    End Sub

    <Fact>
    Public Sub DiskSpaceCheck_MarksTheDriveAndWarnsOnceUnlessRepeated()
        OnUI(Sub()
                 StartProgram()
                 Dim my_Letter As Label = CType(Form_Main.Controls("Label_HDD_0"), Label)
                 Form_Main.ToolStripMenuItem_FDS_100.PerformClick()
                 Raise(Form_Main, "Timer_Rescan_Tick")
                 ' With a 100 MB threshold the drive has more free space, so its letter stays
                 ' white.
                 Assert.Equal(Color.White, my_Letter.ForeColor)
                 ' A threshold (from the menu item's tag, in MB) above the free space of the drive.
                 Form_Main.ToolStripMenuItem_FDS_10000.Tag = "1000000000"
                 Form_Main.ToolStripMenuItem_FDS_10000.PerformClick()
                 Raise(Form_Main, "Timer_Rescan_Tick")
                 ' A threshold above the free space marks the letter red and bold, and fills the
                 ' tray balloon with a warning that names the drive.
                 Assert.Equal(Color.Red, my_Letter.ForeColor)
                 Assert.True(my_Letter.Font.Bold)
                 Assert.Equal("Warning! Low disk space!", Form_Main.HDDLED_SysTray.BalloonTipTitle)
                 Assert.StartsWith("C: only ", Form_Main.HDDLED_SysTray.BalloonTipText)
                 ' Clearing the text shows whether the next tick warns again; without the repeat
                 ' option it does not.
                 Form_Main.HDDLED_SysTray.BalloonTipText = ""
                 Raise(Form_Main, "Timer_Rescan_Tick")
                 Assert.Equal("", Form_Main.HDDLED_SysTray.BalloonTipText)
                 Form_Main.TSM_FDS_RepeatWarning.PerformClick()
                 Raise(Form_Main, "Timer_Rescan_Tick")
                 ' With the repeat option on, the next tick warns again.
                 Assert.StartsWith("C: only ", Form_Main.HDDLED_SysTray.BalloonTipText)
                 ' Read back at the next start, where a threshold that no item has falls back to 100.
                 RestartProgram()
                 Assert.True(Form_Main.ToolStripMenuItem_FDS_100.Checked)
                 Assert.True(Form_Main.TSM_FDS_RepeatWarning.Checked)
             End Sub)
    End Sub

    <Fact>
    Public Sub Transparency_IsSavedAsItsInverseAndReadBack()
        OnUI(Sub()
                 StartProgram()
                 Form_Main.ToolStripMenuItem_Transparency25.PerformClick()
                 ' The 25 item gives an opacity of 0.25, compared to two decimals, and is saved as
                 ' its inverse, 100 - 25 = 75.
                 Assert.Equal(0.25, Form_Main.Opacity, 2)
                 Assert.Equal("75", Config_Read("windowTransparency"))
                 RestartProgram()
                 Assert.True(Form_Main.ToolStripMenuItem_Transparency25.Checked)
                 Assert.Equal(0.25, Form_Main.Opacity, 2)
                 Form_Main.ToolStripMenuItem_TransparencyNormal.PerformClick()
                 ' Normal is saved as "N" instead of a number.
                 Assert.Equal("N", Config_Read("windowTransparency"))
             End Sub)
    End Sub

    <Fact>
    Public Sub About_ShowsTitleAndCopyright()
        OnUI(Sub()
                 StartProgram()
                 Form_Main.ToolStripMenuItem_About.PerformClick()
                 Assert.True(Form_About.Visible)
                 Assert.Equal(PRG_Title, Form_About.Label_Title.Text)
                 Assert.Equal(PRG_Copyright, Form_About.Label_Copyright.Text)
                 Form_About.Button_Close.PerformClick()
                 Assert.False(Form_About.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub Exit_ClosesTheProgram()
        OnUI(Sub()
                 StartProgram()
                 ' The instance is kept in a local so that the very form that was clicked can be
                 ' checked for disposal after exit.
                 Dim my_Form As Form_Main = Form_Main
                 my_Form.ToolStripMenuItem_Exit.PerformClick()
                 ' Exit sets PRG_Exit and disposes the main form.
                 Assert.True(PRG_Exit)
                 Assert.True(my_Form.IsDisposed)
             End Sub)
    End Sub
End Class
