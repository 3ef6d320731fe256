' Handles the main form's context-menu options. Most handlers follow one pattern: clear the checks
' of a menu group, check the clicked item, copy its Tag or value into a shared setting, and
' persist it with Config_Save. Where the LEDs must be rebuilt, they then call initDrives(True).
' setFormLocation reads the saved position back from config, so clearing positionX/positionY
' before calling it returns the window to its default spot. Refresh_Themes rebuilds the theme
' entries of the LED type menu from zip files in DAT_Path and routes their clicks to the same
' handler as the built-in types.
Imports System.Threading.Thread
Imports System.IO
Imports System.IO.Compression
Imports System.Drawing.Drawing2D
Imports System.Threading
Imports Microsoft.Win32
Imports System.Web
Imports Microsoft.VisualBasic.FileIO

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Groups, for one disk, its read and write performance counters with the picture box, labels
    ''' and menu item that display it.
    ''' </summary>
    Private Structure str_Counter
        Dim pDisk As String
        Dim pCounterR As PerformanceCounter
        Dim pCounterW As PerformanceCounter
        Dim pImage As PictureBox
        Dim pLabelHDD As Label
        Dim pLabelLine As Label
        Dim pTSMenu As ToolStripMenuItem
    End Structure

    Private Sub ToolStripMenuItem_UpdReallyFast_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_UpdReallyFast.Click
        ' The values are Timer_LED intervals in milliseconds, so Normal (100) refreshes ten times
        ' a second and ReallyFast (10) a hundred times.
        setLEDinterval(ToolStripMenuItem_UpdReallyFast, 10)
    End Sub

    Private Sub ToolStripMenuItem_UpdFastest_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_UpdFastest.Click
        setLEDinterval(ToolStripMenuItem_UpdFastest, 25)
    End Sub

    Private Sub ToolStripMenuItem_UpdFast_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_UpdFast.Click
        setLEDinterval(ToolStripMenuItem_UpdFast, 50)
    End Sub

    Private Sub ToolStripMenuItem_UpdNormal_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_UpdNormal.Click
        setLEDinterval(ToolStripMenuItem_UpdNormal, 100)
    End Sub

    Private Sub ToolStripMenuItem_UpdSlow_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_UpdSlow.Click
        setLEDinterval(ToolStripMenuItem_UpdSlow, 250)
    End Sub

    Private Sub ToolStripMenuItem_UpdSlowest_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_UpdSlowest.Click
        setLEDinterval(ToolStripMenuItem_UpdSlowest, 500)
    End Sub

    Private Sub ToolStripMenuItem_UpdReallySlow_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_UpdReallySlow.Click
        setLEDinterval(ToolStripMenuItem_UpdReallySlow, 750)
    End Sub

    Private Sub ToolStripMenuItem_Autostart_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Autostart.Click
        AutoStartup_AddRemove(ToolStripMenuItem_Autostart)
    End Sub

    Private Sub ToolStripMenuItem_Transparency_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_TransparencyNormal.Click, ToolStripMenuItem_Transparency25.Click, ToolStripMenuItem_Transparency50.Click, ToolStripMenuItem_Transparency75.Click
        ' Outside start-up, picking an opacity also shows the window again and re-applies its
        ' position, which saves minimizedTray as "N".
        If Not PRG_Loading Then
            setFormLocation(False)
        End If

        Dim my_Transparency As String = ""
        ' The tag is the opacity percentage, so tag "25" gives Opacity 0.25.
        Me.Opacity = Convert.ToInt16(sender.tag) / 100

        ' The saved value is the transparency, the inverse of the tag: tag "25" stores "75", and
        ' fully opaque ("100") stores "N". Any other tag stores an empty string.
        Select Case sender.tag
            Case "25"
                my_Transparency = "75"
            Case "50"
                my_Transparency = "50"
            Case "75"
                my_Transparency = "25"
            Case "100"
                my_Transparency = "N"
        End Select

        Config_Save("windowTransparency", my_Transparency, "", False, False)
        ToolStripMenuItem_TransparencyNormal.Checked = False
        ToolStripMenuItem_Transparency25.Checked = False
        ToolStripMenuItem_Transparency50.Checked = False
        ToolStripMenuItem_Transparency75.Checked = False
        sender.checked = True
    End Sub

    Private Sub Timer_Rescan_Tick(sender As Object, e As EventArgs) Handles Timer_Rescan.Tick
        ' The timer is stopped while initDrives runs so a slow rescan cannot be re-entered by the
        ' next tick. Exceptions are swallowed so the timer is always re-enabled.
        Timer_Rescan.Enabled = False
        Try
            initDrives(False)
        Catch ex As Exception
        End Try
        Timer_Rescan.Enabled = True
    End Sub

    Private Sub ToolStripMenuItem_FDS_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_FDS_Disabled.Click, ToolStripMenuItem_FDS_100.Click, ToolStripMenuItem_FDS_250.Click, ToolStripMenuItem_FDS_500.Click, ToolStripMenuItem_FDS_1000.Click, ToolStripMenuItem_FDS_5000.Click, ToolStripMenuItem_FDS_10000.Click
        setFreeDiskSpace_Check(CType(sender, ToolStripMenuItem))
    End Sub

    Private Sub TSM_FDS_RepeatWarning_Click(sender As Object, e As EventArgs) Handles TSM_FDS_RepeatWarning.Click
        ' Flips the shared flag, saves it as "Y"/"N", then mirrors it into the menu check.
        If HDD_FDS_RepeatWarning Then
            HDD_FDS_RepeatWarning = False
            Config_Save("freeDiskSpace_RepeatWarning", "N", "", False, False)
        Else
            HDD_FDS_RepeatWarning = True
            Config_Save("freeDiskSpace_RepeatWarning", "Y", "", False, False)
        End If
        TSM_FDS_RepeatWarning.Checked = HDD_FDS_RepeatWarning
    End Sub

    Private Sub ToolStripMenuItem_Rescan_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Rescan.Click
        initDrives(True)
    End Sub

    Private Sub ToolStripMenuItem_Lock_Click(sender As Object, e As EventArgs) Handles TSM_Lock.Click
        ' The check mark is the only state here: a checked item becomes unlocked and saved "N", an
        ' unchecked one becomes locked and saved "Y".
        If TSM_Lock.Checked Then
            Config_Save("lockPosition", "N", "", False, False)
            TSM_Lock.Checked = False
        Else
            Config_Save("lockPosition", "Y", "", False, False)
            TSM_Lock.Checked = True
        End If
    End Sub

    Private Sub TSM_Restore_Window_Pos_Click(sender As Object, e As EventArgs) Handles TSM_Restore_Window_Pos.Click
        ' Calling the lock handler while checked toggles it off, so a restored window always ends
        ' up unlocked.
        If TSM_Lock.Checked Then
            ToolStripMenuItem_Lock_Click(Nothing, Nothing)
        End If
        ' With both coordinates blank, setFormLocation uses its default top-right placement.
        Config_Save("positionX", "", "", False, False)
        Config_Save("positionY", "", "", False, False)
        setFormLocation(False)
    End Sub

    Private Sub Timer_SystrayRecreate_Tick(sender As Object, e As EventArgs) Handles Timer_SystrayRecreate.Tick
        Timer_SystrayRecreate.Enabled = False
        ' The counter rises on every tick and the timer restarts only while it stays below 1.
        ' Starting from 0, one tick hides and re-shows the tray icon and the timer then stays off.
        HDD_SysTray_Recreate += 1
        HDDLED_SysTray.Visible = False
        my_Pause(1)
        HDDLED_SysTray.Visible = True
        If HDD_SysTray_Recreate < 1 Then
            Timer_SystrayRecreate.Enabled = True
        End If
    End Sub

    Private Sub TSM_LED_Size_Click(sender As Object, e As EventArgs) Handles TSM_LED_Size_Small.Click, TSM_LED_Size_Normal.Click, TSM_LED_Size_Large.Click
        TSM_LED_Size_Small.Checked = False
        TSM_LED_Size_Normal.Checked = False
        TSM_LED_Size_Large.Checked = False
        sender.checked = True
        ' The tag becomes the current LED size, and initDrives(True) rebuilds the LEDs so the new
        ' size takes effect.
        DAT_LED_Size = sender.tag
        Config_Save("LEDsize", sender.tag, "", False, False)
        initDrives(True)
    End Sub

    Private Sub TSM_LED_Type_Click(sender As Object, e As EventArgs) Handles TSM_LED_Type_Classical.Click, TSM_LED_Type_3D.Click, TSM_LED_Type_Drawing.Click, TSM_LED_Type_Flat.Click, TSM_LED_Type_DriveLED.Click
        ' Every dropdown entry except those tagged "-" is unchecked, including theme entries added
        ' by Refresh_Themes.
        For Each k In TSM_LED_Type.DropDownItems
            If Not k.tag = "-" Then
                k.Checked = False
            End If
        Next
        sender.checked = True
        ' For theme entries the tag is "THEME|name", and that whole string is stored as the LED
        ' type. Refresh_Themes later matches against it.
        DAT_LED_Type = sender.tag
        Config_Save("LEDtype", sender.tag, "", False, False)
        initDrives(True)
    End Sub

    Private Sub TSM_SysTray_Type_Click(sender As Object, e As EventArgs) Handles TSM_SysTray_Type_Classic.Click, TSM_SysTray_Type_Disk.Click
        TSM_SysTray_Type_Classic.Checked = False
        TSM_SysTray_Type_Disk.Checked = False
        sender.checked = True
        ' Only the setting and its config entry change here; nothing is rebuilt.
        DAT_LED_SysTray = sender.tag
        Config_Save("LEDsystray", sender.tag, "", False, False)
    End Sub

    Private Sub TSM_Bars_Speed_Click(sender As Object, e As EventArgs) Handles TSM_Bars_Speed.Click
        ' Toggles the check by hand, then reads it back as the speed-bars flag.
        If TSM_Bars_Speed.Checked Then
            TSM_Bars_Speed.Checked = False
        Else
            TSM_Bars_Speed.Checked = True
        End If
        HDD_BarsSpeed = TSM_Bars_Speed.Checked
        If HDD_BarsSpeed Then
            Config_Save("LEDvisualbars", "Y", "", False, False)
        Else
            Config_Save("LEDvisualbars", "N", "", False, False)
        End If
        initDrives(True)
    End Sub

#Region "SUBFUNCTIONS"
    ''' <summary>
    ''' Callers pass each item of the refresh group, so exactly one of the seven ends up checked.
    ''' </summary>
    Private Sub setLEDinterval(ByRef my_menuItem As ToolStripMenuItem, my_Interval As Integer)
        ToolStripMenuItem_UpdReallyFast.Checked = False
        ToolStripMenuItem_UpdFastest.Checked = False
        ToolStripMenuItem_UpdFast.Checked = False
        ToolStripMenuItem_UpdNormal.Checked = False
        ToolStripMenuItem_UpdSlow.Checked = False
        ToolStripMenuItem_UpdSlowest.Checked = False
        ToolStripMenuItem_UpdReallySlow.Checked = False

        my_menuItem.Checked = True
        Timer_LED.Interval = my_Interval
        Config_Save("refreshLED", CStr(my_Interval), "", False, False)
    End Sub

    Private Sub setFormLocation(Optional my_Hide As Boolean = False)
        ' Positions are read before the hide branch but are used only when the form is shown.
        Dim my_LeftConf As String = Config_Read("positionX", "", False)
        Dim my_TopConf As String = Config_Read("positionY", "", False)

        'hide application
        If my_Hide Then
            ToolStripMenuItem_Hide.Checked = True
            ' Hiding saves minimizedTray as "Y" and skips all positioning.
            GLB_FRM_Main_Visible = False
            Config_Save("minimizedTray", "Y", "", False, False)
            Hide_Form(Me)
            Exit Sub
        End If

        ToolStripMenuItem_Hide.Checked = False
        Me.Visible = True
        GLB_FRM_Main_Visible = True
        Config_Save("minimizedTray", "N", "", False, False)

        'read last position
        If my_LeftConf = "" Or my_TopConf = "" Then
            ' Position app top right 
            Me.Location = New Point(Screen.PrimaryScreen.WorkingArea.Width - Me.Width - 100, 2)
        Else
            ' Saved coordinates go through Convert.ToInt16, so a non-numeric value or one outside
            ' -32768..32767 throws here.
            Me.Location = New Point(Convert.ToInt16(my_LeftConf), Convert.ToInt16(my_TopConf))
        End If

        ''  let's be sure it is visible!
        If SystemInformation.MonitorCount = 1 Then
            ' The clamp applies only on a single monitor. For example, saved X 1800 with width 200
            ' on a 1920-wide working area overflows (2000 > 1920), so X becomes 1719.
            If Me.Location.X + Me.Width > Screen.PrimaryScreen.WorkingArea.Width Then Me.Location = New Point(Screen.PrimaryScreen.WorkingArea.Width - Me.Width - 1, Me.Location.Y)
            If Me.Location.Y + Me.Height > Screen.PrimaryScreen.WorkingArea.Height Then Me.Location = New Point(Me.Location.X, Screen.PrimaryScreen.WorkingArea.Height - Me.Height)
        End If

        'resend app to top
        Me.TopMost = False
        ' Turning TopMost off, letting messages run, then on again brings the window to the front.
        ' It is turned off afterwards if alwaysOnTop is "N".
        Application.DoEvents()
        Me.TopMost = True
        If Config_Read("alwaysOnTop", "", False) = "N" Then
            Application.DoEvents()
            Me.TopMost = False
        End If
    End Sub

    Private Sub setFreeDiskSpace_Check(my_TSM As ToolStripMenuItem)
        ToolStripMenuItem_FDS_Disabled.Checked = False
        ToolStripMenuItem_FDS_100.Checked = False
        ToolStripMenuItem_FDS_250.Checked = False
        ToolStripMenuItem_FDS_500.Checked = False
        ToolStripMenuItem_FDS_1000.Checked = False
        ToolStripMenuItem_FDS_5000.Checked = False
        ToolStripMenuItem_FDS_10000.Checked = False
        my_TSM.Checked = True

        ' Tag "N" disables the check; any other tag is a threshold in megabytes.
        If my_TSM.Tag = "N" Then
            Config_Save("enableFreeDiskSpace", "N", "", False, False)
            HDD_FDS = False
        Else
            Config_Save("enableFreeDiskSpace", "Y", "", False, False)
            Config_Save("freeDiskSpace", my_TSM.Tag, "", False, False)
            HDD_FDS = True
            ' Megabytes are converted to bytes in decimal steps: tag "500" gives 500,000,000.
            HDD_FDS_Space = Convert.ToDouble(my_TSM.Tag) * 1000.0R * 1000.0R
        End If
    End Sub

    Private Sub Refresh_Themes(my_LED_Type As String)
        ' remove theme entries from dropdown 
        Dim dat_Files = Directory.GetFiles(DAT_Path)
        ' Without this, stale theme entries would pile up on each refresh.
        Dim theme_removed As Boolean

        Dim theme_string As String = ""
        ' Each pass disposes one matching entry and leaves the For Each at once, because the
        ' collection changes under the enumerator. The Do loop relies on Dispose taking the item
        ' out of the dropdown. It repeats until a pass finds nothing, which also removes the two
        ' "DOWNLOAD" action entries.
        Do
            theme_removed = False
            For Each k In TSM_LED_Type.DropDownItems
                If k.Tag.ToString.StartsWith("THEME|") Or k.Tag.ToString.StartsWith("DOWNLOAD") Then
                    theme_removed = True
                    k.Dispose()
                    Exit For
                End If
            Next
        Loop While theme_removed

        ' add installed themes
        For Each theme_string In dat_Files
            ' A theme is any zip whose path contains "-THEME", case-insensitive. "Blue-Theme.zip"
            ' becomes an entry titled "Blue-Theme" with tag "THEME|Blue-Theme".
            If theme_string.ToUpper.EndsWith(".ZIP") And theme_string.ToUpper.Contains("-THEME") Then
                Dim tempItem As New ToolStripMenuItem(Path.GetFileNameWithoutExtension(theme_string))
                tempItem.Tag = "THEME|" & Path.GetFileNameWithoutExtension(theme_string)
                TSM_LED_Type.DropDownItems.Add(tempItem)
                ' Theme entries share the built-in type handler, so clicking one stores its tag as
                ' the LED type and rebuilds the drives.
                AddHandler tempItem.Click, AddressOf TSM_LED_Type_Click
            End If
        Next

        ' add option to reload  themes option
        Dim reload_item = New ToolStripMenuItem("Reload installed themes")
        ' The "DOWNLOAD" tag marks this entry for removal on the next refresh.
        reload_item.Tag = "DOWNLOAD"
        reload_item.BackColor = Color.GreenYellow
        reload_item.ForeColor = Color.Black
        TSM_LED_Type.DropDownItems.Add(reload_item)
        AddHandler reload_item.Click, Sub()
                                          ReloadThemes()
                                      End Sub

        ' add option to download themes option
        Dim download_item = New ToolStripMenuItem(">> Download a new custom theme <<")
        download_item.Tag = "DOWNLOAD"
        download_item.BackColor = Color.Yellow
        download_item.ForeColor = Color.Black
        TSM_LED_Type.DropDownItems.Add(download_item)
        AddHandler download_item.Click, Sub()
                                            CustomThemeDownload()
                                        End Sub

        'select current theme from menu
        For Each k In TSM_LED_Type.DropDownItems
            ' The tag match ignores case. The first match is checked and the method returns.
            If k.Tag.ToString.ToUpper = my_LED_Type.ToUpper Then
                k.checked = True
                Exit Sub
            End If
        Next

        ' theme does not exist (probably deleted)... force DRIVELED
        DAT_LED_Type = "DRIVELED"
        TSM_LED_Type_DriveLED.Checked = True
    End Sub

    Private Sub CustomThemeDownload()
        System.Diagnostics.Process.Start("https://themes.example/themes/")
    End Sub

    Private Sub ReloadThemes()
        ' Rebuilds the menu with the current LED type so its entry stays checked when it still
        ' exists.
        Refresh_Themes(DAT_LED_Type)
    End Sub
#End Region
End Class
