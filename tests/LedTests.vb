''' <summary>
''' Drives Form_Main on the shared UI thread through OnUI. Each test starts it with cleared settings
''' and calls its private timer handlers by name with Raise instead of waiting for the timers. Disk
''' activity comes from real dd runs, so the LED follows the actual device. Each settings test
''' clicks a menu item, then calls RestartProgram, which keeps the saved .ini, to check that the
''' choice is read back at load.
''' </summary>
Public Class LedTests
    ''' <summary>
    ''' Looks the control up by name on every call instead of keeping a reference, so after a rescan
    ''' it returns the newly built indicator; the Rescan test relies on this to tell old controls
    ''' from new ones.
    ''' </summary>
    Private Shared Function DriveLED() As PictureBox
        Return CType(Form_Main.Controls("PictureBox_HDD_0"), PictureBox)
    End Function

    ''' <summary>Ticks Timer_LED around my_Work until the drive's LED shows my_Expected.</summary>
    Private Shared Function TickUntil(my_Work As Action, my_Expected As Image) As Boolean
        ' Up to 10 rounds, each with a tick before and after the work, so the work always falls
        ' between two ticks; returning False lets the caller's Assert.True show which step never
        ' reached its image.
        For i As Integer = 1 To 10
            Raise(Form_Main, "Timer_LED_Tick")
            my_Work()
            Raise(Form_Main, "Timer_LED_Tick")
            ' Is compares references, so the LED must hold the very Image object of the form's
            ' resource control, not an equal copy.
            If DriveLED().Image Is my_Expected Then Return True
        Next
        Return False
    End Function

    Private Shared Sub Disk(my_Args As String)
        ' Each job moves 8 blocks of 1 MiB, 8 MiB in all, and Shell's Wait argument True blocks
        ' until dd exits, so the whole transfer lies between the surrounding ticks.
        Shell("dd " & my_Args & " bs=1M count=8 status=none", AppWinStyle.Hide, True)
    End Sub

    <Fact>
    Public Sub DiskActivity_SwitchesDriveLedAndTrayIcon()
        ' The file is written with oflag=direct and read back with iflag=direct, so both transfers
        ' bypass the page cache and reach the device; a cached read could otherwise leave no disk
        ' reads to show.
        Dim my_File As String = Path.Combine(Path.GetTempPath(), "melnoro-io.bin")
        OnUI(Sub()
                 StartProgram()
                 Assert.True(TickUntil(Sub() Disk("if=/dev/zero of=" & my_File & " oflag=direct"), Form_Main.HDDLED_DriveLED_W.Image))
                 Assert.Same(Form_Main.SYSTRAY_Disc_W.Icon, Form_Main.HDDLED_SysTray.Icon)
                 Assert.True(TickUntil(Sub() Disk("if=" & my_File & " of=/dev/null iflag=direct"), Form_Main.HDDLED_DriveLED_R.Image))
                 Assert.Same(Form_Main.SYSTRAY_Disc_R.Icon, Form_Main.HDDLED_SysTray.Icon)
                 Assert.True(Form_Main.Label_Speed_R.Width > 3)
                 ' With no disk work between the ticks, the LED must fall back to its idle image
                 ' within the 10 rounds.
                 Assert.True(TickUntil(Sub() Threading.Thread.Sleep(100), Form_Main.HDDLED_DriveLED_I.Image))
                 Assert.Same(Form_Main.SYSTRAY_Disc_Idle.Icon, Form_Main.HDDLED_SysTray.Icon)
             End Sub)
        File.Delete(my_File)
    End Sub

    <Fact>
    Public Sub LedTypeAndSize_ChangeTheWindowImagesAndAreReadBack()
        OnUI(Sub()
                 StartProgram()
                 ' The 3D type draws all drives in the separate HDDLED_Form, so the per-drive
                 ' indicator is hidden.
                 Form_Main.TSM_LED_Type_3D.PerformClick()
                 Assert.Same(Form_Main.HDDLED_3D_I_L.Image, FormLED(1))
                 Assert.True(Form_Main.HDDLED_Form.Visible)
                 Assert.False(DriveLED().Visible)
                 Form_Main.TSM_LED_Size_Small.PerformClick()
                 Assert.Same(Form_Main.HDDLED_3D_W_S.Image, FormLED(5))
                 Assert.Equal(New Size(11, 16 + 5), Form_Main.Size)
                 ' The .ini is kept across the restart, so the checked items and the small read
                 ' image in slot 3 must come from the saved settings.
                 RestartProgram()
                 Assert.True(Form_Main.TSM_LED_Type_3D.Checked)
                 Assert.True(Form_Main.TSM_LED_Size_Small.Checked)
                 Assert.Same(Form_Main.HDDLED_3D_R_S.Image, FormLED(3))
                 ' The multi LED type goes back to one LED per drive.
                 Form_Main.TSM_LED_Type_DriveLED.PerformClick()
                 Assert.False(Form_Main.HDDLED_Form.Visible)
                 Assert.True(DriveLED().Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub TrayIconType_ClassicIsUsedAndReadBack()
        OnUI(Sub()
                 StartProgram()
                 Form_Main.TSM_SysTray_Type_Classic.PerformClick()
                 Raise(Form_Main, "Timer_LED_Tick")
                 ' The classic idle, read or write icon may show, depending on the disk at that
                 ' tick, so the test accepts any of the three.
                 Assert.Contains(Form_Main.HDDLED_SysTray.Icon, {Form_Main.SYSTRAY_Classic_Idle.Icon, Form_Main.SYSTRAY_Classic_R.Icon, Form_Main.SYSTRAY_Classic_W.Icon})
                 RestartProgram()
                 Assert.True(Form_Main.TSM_SysTray_Type_Classic.Checked)
                 Assert.False(Form_Main.TSM_SysTray_Type_Disk.Checked)
             End Sub)
    End Sub

    <Fact>
    Public Sub SpeedBars_TurnOffAndAreReadBack()
        OnUI(Sub()
                 StartProgram()
                 Assert.Equal(24, Form_Main.Height)
                 ' The whole window is client area, so the bars at its foot are drawn.
                 Assert.Equal(Form_Main.Size, Form_Main.ClientSize)
                 Assert.True(Form_Main.ClientRectangle.Contains(Form_Main.Label_Speed_R.Bounds))
                 Assert.True(Form_Main.ClientRectangle.Contains(Form_Main.Label_Speed_W.Bounds))
                 Form_Main.TSM_Bars_Speed.PerformClick()
                 Assert.False(Form_Main.Label_Speed_R.Visible)
                 Assert.Equal(18, Form_Main.Height)
                 ' The choice is saved at once, before any restart.
                 Assert.Equal("N", Config_Read("LEDvisualbars"))
                 RestartProgram()
                 Assert.False(Form_Main.TSM_Bars_Speed.Checked)
                 Assert.False(Form_Main.Label_Speed_W.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub Rescan_RebuildsOnRequestAndWhenTheDriveCountChanges()
        OnUI(Sub()
                 StartProgram()
                 Dim my_First As PictureBox = DriveLED()
                 ' With an unchanged drive count, a rescan tick keeps the same control.
                 Raise(Form_Main, "Timer_Rescan_Tick")
                 Assert.Same(my_First, DriveLED())
                 ' The menu item rebuilds the indicators even when the drive count has not
                 ' changed.
                 Form_Main.ToolStripMenuItem_Rescan.PerformClick()
                 Dim my_Second As PictureBox = DriveLED()
                 Assert.NotSame(my_First, my_Second)
                 ' Timer_Rescan sees a drive count other than the last one, as when a drive comes or goes.
                 Assert.Equal(10000, Form_Main.Timer_Rescan.Interval)
                 ' The start test finds at least one indicator, so 0 always differs from the real
                 ' count, and the next tick rebuilds without waiting the 10000 ms interval.
                 SetField(Form_Main, "HDD_RescanLenght", 0)
                 Raise(Form_Main, "Timer_Rescan_Tick")
                 Assert.NotSame(my_Second, DriveLED())
                 Assert.True(Form_Main.Timer_Rescan.Enabled)
             End Sub)
    End Sub
End Class
