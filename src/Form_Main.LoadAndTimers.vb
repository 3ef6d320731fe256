Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports MELNORO.Module_HDDLED
Imports MELNORO.Module_MyFunctions
Imports MELNORO.Module_Internet
Imports System.Drawing.Text
Imports MELNORO.Module_License

Imports System.ComponentModel

Imports Microsoft.Win32.SafeHandles


Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    Private Sub Form_Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' This is the main FORM for the prg, all initial checks will be done during loading
            PRG_Loading = True

            'Init Prg information data and tray icon
            Init_PRG_Data(System.Windows.Forms.Application.ExecutablePath)

            ' Initial icon set (1 - Idle / 3 -Read / 5 -Write / 7 -ReadWrite)
            HDD_Icons(1) = SYSTRAY_Classic_Idle.Icon
            HDD_Icons(3) = SYSTRAY_Classic_R.Icon
            HDD_Icons(5) = SYSTRAY_Classic_W.Icon
            HDD_Icons(7) = SYSTRAY_Classic_W.Icon

            HDD_Icons_DISK(1) = SYSTRAY_Disc_Idle.Icon
            HDD_Icons_DISK(3) = SYSTRAY_Disc_R.Icon
            HDD_Icons_DISK(5) = SYSTRAY_Disc_W.Icon
            HDD_Icons_DISK(7) = SYSTRAY_Disc_W.Icon

            HDD_IconsBMP_16(1) = HDDLED_DriveLED_I.Image
            HDD_IconsBMP_16(3) = HDDLED_DriveLED_R.Image
            HDD_IconsBMP_16(5) = HDDLED_DriveLED_W.Image
            HDD_IconsBMP_16(7) = HDDLED_DriveLED_W.Image

            ' Check ADMIN rights
            Admin_Rights_Check()

            ' Without admin rights the program leaves before any setting is read or timers start.
            If PRG_AdminRights = False Then
                PRG_Exit = True
                System.Windows.Forms.Application.Exit()
                Return
            End If

            ' ====== [ WORKING SPACE AFTER THIS COMMENT ] ======

            DAT_LED_Size = UCase(Config_Read("LEDsize", "", False))
            Select Case DAT_LED_Size
                Case "S"
                    TSM_LED_Size_Small.Checked = True
                Case "N"
                    TSM_LED_Size_Normal.Checked = True
                Case Else
                    ' Default large
                    TSM_LED_Size_Large.Checked = True
                    ' SAVE CHANGES
                    DAT_LED_Size = "L"
            End Select

            ' Theme by default 
            DAT_LED_SysTray = UCase(Config_Read("LEDsystray", "", False))
            Select Case DAT_LED_SysTray
                Case "CLASSIC"
                    TSM_SysTray_Type_Classic.Checked = True
                Case Else
                    ' Default DISK
                    TSM_SysTray_Type_Disk.Checked = True
                    ' SAVE CHANGES
                    DAT_LED_SysTray = "DISK"
            End Select

            ' An empty value falls back to DRIVELED. Any other value is passed to Refresh_Themes
            ' unchanged.
            DAT_LED_Type = UCase(Config_Read("LEDtype", "", False))
            If DAT_LED_Type = "" Then
                DAT_LED_Type = "DRIVELED"
            End If
            'SET LEDs Theme
            Refresh_Themes(DAT_LED_Type)

            If UCase(Config_Read("LEDvisualbars", "", False)) = "N" Then
                HDD_BarsSpeed = False
            Else
                ' Default behaviour (Y)
                HDD_BarsSpeed = True
            End If
            TSM_Bars_Speed.Checked = HDD_BarsSpeed


            ' Init HDD info and check if some HDD 
            If Not initDrives(True) Then
                ' If there are not HDDs connected exit
                PRG_Exit = True
                System.Windows.Forms.Application.Exit()
                Exit Sub
            End If

            ' ========== Loading form and reset position =======
            Me.Show()


            ' ========== Setting window ========================
            HDDLED_SysTray.Text = PRG_Title

            ' Force redraw
            System.Windows.Forms.Application.DoEvents()

            ' ========== Function lock position ================
            If Config_Read("lockPosition", "", False) = "Y" Then
                TSM_Lock.Checked = True
            Else
                TSM_Lock.Checked = False
            End If

            ' Set autostart option if needed
            AutoStartup_Verify(ToolStripMenuItem_Autostart)


            ' ========== Refresh Timers ========================
            If Config_Read("refreshLED", "", False) <> "" Then
                Select Case Config_Read("refreshLED", "", False)
                    Case "10" : setLEDinterval(ToolStripMenuItem_UpdReallyFast, 10)
                    Case "25" : setLEDinterval(ToolStripMenuItem_UpdFastest, 25)
                    Case "50" : setLEDinterval(ToolStripMenuItem_UpdFast, 50)
                    Case "250" : setLEDinterval(ToolStripMenuItem_UpdSlow, 250)
                    Case "500" : setLEDinterval(ToolStripMenuItem_UpdSlowest, 500)
                    Case "750" : setLEDinterval(ToolStripMenuItem_UpdReallySlow, 750)
                    Case Else : setLEDinterval(ToolStripMenuItem_UpdNormal, 100)
                End Select
            Else
                setLEDinterval(ToolStripMenuItem_UpdFast, 50)
            End If

            ' ========== Set autorefresh Disk Free Space =========
            If Config_Read("enableFreeDiskSpace", "", False) = "Y" Then
                ' An unknown threshold falls back to the 100 option. A flag other than Y disables
                ' the check.
                Select Case Config_Read("freeDiskSpace", "", False)
                    Case "100" : setFreeDiskSpace_Check(ToolStripMenuItem_FDS_100)
                    Case "250" : setFreeDiskSpace_Check(ToolStripMenuItem_FDS_250)
                    Case "500" : setFreeDiskSpace_Check(ToolStripMenuItem_FDS_500)
                    Case "1000" : setFreeDiskSpace_Check(ToolStripMenuItem_FDS_1000)
                    Case "5000" : setFreeDiskSpace_Check(ToolStripMenuItem_FDS_5000)
                    Case "10000" : setFreeDiskSpace_Check(ToolStripMenuItem_FDS_10000)
                    Case Else : setFreeDiskSpace_Check(ToolStripMenuItem_FDS_100)
                End Select
            Else
                setFreeDiskSpace_Check(ToolStripMenuItem_FDS_Disabled)
            End If

            If Config_Read("freeDiskSpace_RepeatWarning", "", False) = "Y" Then
                HDD_FDS_RepeatWarning = True
            Else
                HDD_FDS_RepeatWarning = False
            End If
            TSM_FDS_RepeatWarning.Checked = HDD_FDS_RepeatWarning

            '--------------------------
            Me.ContextMenuStrip = ContextMenuStrip_HDD
            ' Set last status
            If Config_Read("minimizedTray", "", False) = "Y" Then
                ToolStripMenuItem_Hide.Checked = True
                setFormLocation(True)
            Else
                ToolStripMenuItem_Hide.Checked = False
                setFormLocation(False)
            End If
            ' Enable first timer to create icons in system tray (need some time after running prg in autostart if windows is freshly booted)
            Timer_SystrayRecreate.Enabled = True

            Dim TRA_Value As String = Config_Read("windowTransparency", "", False)
            Select Case TRA_Value
                ' The click handler is reused to apply the stored transparency. It receives
                ' Nothing for the event arguments, so it must not use them. The stored value is the
                ' inverse of the item's tag, so "25" selects the item tagged 75.
                Case "25" : ToolStripMenuItem_Transparency_Click(ToolStripMenuItem_Transparency75, Nothing)
                Case "50" : ToolStripMenuItem_Transparency_Click(ToolStripMenuItem_Transparency50, Nothing)
                Case "75" : ToolStripMenuItem_Transparency_Click(ToolStripMenuItem_Transparency25, Nothing)
                Case Else : ToolStripMenuItem_Transparency_Click(ToolStripMenuItem_TransparencyNormal, Nothing)
            End Select

            ' Check license 
            License_Check("", "")
            ' Check if a new version is available (if enabled)
            PRG_CheckUpdates()

            ' Release form status for logic that evaluate if it's result of function (not user interaction)
            PRG_Loading = False

            ' Prg can exit automatically if there is no valid license (for free version ALWAYS true)
            If PRG_Exit Then
                System.Windows.Forms.Application.Exit()
                Exit Sub
            End If

            ' LED to verify;
            Timer_LED.Enabled = True

            ' Live:Repeat scans for new drives (auto-find)
            Timer_Rescan.Enabled = True

        Catch ex As Exception
            GA_Report_ERR("formLoad_" & ex.Message)
            ' The text test catches a missing System.IO.Compression assembly and adds guidance
            ' about the .NET Framework.
            If ex.Message.ToUpper.Contains("SYSTEM.IO.COMPRESSION") Then
                my_MsgBox("CANNOT LOAD " & PRG_Name & vbCrLf & vbCrLf & "FATAL ERROR: CANNOT FIND SYSTEM.IO.COMPRESSION (.NET LIBRARY)" & vbCrLf & vbCrLf & "Make sure you have at least .NET Framework 4.6 installed (in this case reinstall it)" & vbCrLf & vbCrLf & "Detailed error: " & ex.Message, MessageBoxIcon.Error, False)
            Else
                my_MsgBox("CANNOT LOAD " & PRG_Name & vbCrLf & vbCrLf & "FATAL ERROR: " & ex.Message, MessageBoxIcon.Error, False)
            End If
            ' Any start-up error ends the program with PRG_Loaded False and PRG_Exit True.
            PRG_Loaded = False
            PRG_Exit = True
            System.Windows.Forms.Application.Exit()
        End Try
    End Sub

    Private Sub Timer_Update_Tick(sender As Object, e As EventArgs) Handles Timer_Update.Tick
        ' Automatic check if new version is available (every 30 sec)
        Try
            ' The timer is stopped while the check runs and restarted only if Timer_Enable is
            ' still True. After the first tick, ticks come every 30 s.
            Timer_Update.Enabled = False
            Timer_Update.Interval = 30000 ' 30 sec
            Dim Timer_Enable As Boolean = True

            GLB_Timer_CK_count += 1
            ' After stats are sent, Timer_Enable becomes False, so this tick is the last one. With
            ' no network they are still sent once the count passes 5.
            If GLB_Timer_CK_onlyStats = True Then
                ' Send APP/Lic only if no errors (Internet connection available) or count exceeded 5
                If My.Computer.Network.IsAvailable = True Or GLB_Timer_CK_count > 5 Then
                    Timer_Enable = False
                    GA_Track_APP()
                    ' If license info are not received check lic (when connection will be active again)
                    If PRG_Licensed_Last_State = "ERR" Or PRG_Licensed_Last_State = "" Then
                        License_Check("", "")
                    End If
                End If
            Else
                If WEB_CheckUpdate(True, Nothing) = True Then
                    ' Stop full (prg and lic info) and switch to only prg info
                    GLB_Timer_CK_onlyStats = True
                Else
                    ' Until first check
                    If GLB_Timer_CK_count > 10 Then
                        ' 5 min and no conection: switch only stats
                        GLB_Timer_CK_onlyStats = True
                    End If
                End If
            End If

            Timer_Update.Enabled = Timer_Enable

        Catch ex As Exception
            GA_Report_ERR("Timer_Update_Tick_" & ex.Message)
            Update_LOG("ERROR [Timer_Update_Tick] [" & ex.Message & "]", False, "", False)
        End Try
    End Sub

    Private Sub Timer_Close_Tick(sender As Object, e As EventArgs) Handles Timer_Close.Tick
        Try
            ' Setting PRG_Exit before Application.Exit lets closing logic treat this as a
            ' deliberate exit. Errors are ignored.
            PRG_Exit = True
            System.Windows.Forms.Application.Exit()

        Catch ex As Exception
        End Try
    End Sub

    Private Sub Timer_LED_Tick(sender As Object, e As EventArgs) Handles Timer_LED.Tick
        Try
            ' This returns before the timer is disabled, so ticks keep arriving and are skipped
            ' while a rescan runs.
            If HDD_Rescan Then Exit Sub
            ' The timer stays off during the tick and is re-enabled in Finally, so the DoEvents
            ' below cannot start a second tick inside this one.
            Timer_LED.Enabled = False

            ' ---------- Handle MAX speed R/W (for visualBAR Disk Speed) ----------
            If HDD_MaxSpeed_Time < Now Then
                HDD_MaxSpeed_R = 0
                HDD_MaxSpeed_W = 0
                ' Reset max speed every 10 sec
                HDD_MaxSpeed_Time = Now.AddSeconds(10)
            End If

            Dim Idx_R As Integer = 0
            Dim Idx_W As Integer = 0
            Dim Idx_Tray_R As Integer = 0
            Dim Idx_Tray_W As Integer = 0
            Dim Count_R As Single = 0
            Dim Count_W As Single = 0

            Dim Temp_MaxSpeed_R As Single = 0
            Dim Temp_MaxSpeed_W As Single = 0

            ' Read and write indices are 0 or 2 and 0 or 4, so 1 + R + W picks slot 1 idle, 3
            ' read, 5 write or 7 both; slot 7 holds the write image.
            For Each HDD In PRV_PCounter
                If HDD.pCounterR IsNot Nothing Then

                    Count_R = HDD.pCounterR.NextValue
                    ' pCounterW is read whenever pCounterR is set, so both counters must be
                    ' created together.
                    Count_W = HDD.pCounterW.NextValue

                    If Count_R <> 0 Then
                        Idx_R = 2
                        Idx_Tray_R = 2
                    End If
                    If Count_W <> 0 Then
                        Idx_W = 4
                        Idx_Tray_W = 4
                    End If

                    ' Calculate Max 
                    If Count_R > Temp_MaxSpeed_R Then Temp_MaxSpeed_R = Count_R
                    If Count_W > Temp_MaxSpeed_W Then Temp_MaxSpeed_W = Count_W

                    ' With DRIVELED each drive gets its own image, so the indices are cleared
                    ' after every drive. In other themes they accumulate, so the form LED shows
                    ' activity on any drive. The tray indices are never cleared and always reflect
                    ' all drives.
                    If DAT_LED_Type = "DRIVELED" Then
                        HDD.pImage.Image = HDD_IconsBMP_16(1 + Idx_R + Idx_W)
                        Idx_R = 0
                        Idx_W = 0
                    End If
                End If
            Next

            ' ---------- SHOW LITTLE LIGHT ON ICON IF ENABLED ----------
            If GLB_FRM_Main_Visible And DAT_LED_Type <> "DRIVELED" Then
                Me.HDDLED_Form.Image = HDD_IconsFORM(1 + Idx_R + Idx_W)
            Else
                ' Do not refresh
            End If

            If DAT_LED_SysTray = "CLASSIC" Then
                ' ---------- SET SYSTRAY ICON ----------
                Me.HDDLED_SysTray.Icon = HDD_Icons(1 + Idx_Tray_R + Idx_Tray_W)
            Else
                Me.HDDLED_SysTray.Icon = HDD_Icons_DISK(1 + Idx_Tray_R + Idx_Tray_W)
            End If

            ' ---------- SET visualBAR Disk Speed ----------
            ' Set MAX values for bar speed (and recalc SCALE 100 == form.width)
            If Temp_MaxSpeed_R > HDD_MaxSpeed_R Then HDD_MaxSpeed_R = Temp_MaxSpeed_R
            If Temp_MaxSpeed_W > HDD_MaxSpeed_W Then HDD_MaxSpeed_W = Temp_MaxSpeed_W

            If GLB_FRM_Main_Visible And HDD_BarsSpeed Then
                Dim Calc_Speed_R As Double = 0
                Dim Calc_Speed_W As Double = 0

                ' Calc % speed from max dialog value (current speed / max speed) * 100
                If Temp_MaxSpeed_R > 0 Then Calc_Speed_R = Temp_MaxSpeed_R * 100 / HDD_MaxSpeed_R
                If Temp_MaxSpeed_W > 0 Then Calc_Speed_W = Temp_MaxSpeed_W * 100 / HDD_MaxSpeed_W
                ' Calculate in %
                Dim BarRead As Long = CLng((Calc_Speed_R * Me.Size.Width) / 100)
                Dim BarWrt As Long = CLng((Calc_Speed_W * Me.Size.Width) / 100)

                ' Bars never shrink below 3 px, so an idle bar stays visible. The lighter colour
                ' marks the idle state. Colours and sizes are only assigned when they change,
                ' which avoids repainting on every tick.
                If BarRead <= 3 Then
                    If Me.Label_Speed_R.BackColor <> Color.CornflowerBlue Then Me.Label_Speed_R.BackColor = Color.CornflowerBlue
                    BarRead = 3
                ElseIf BarRead > 3 And Me.Label_Speed_R.BackColor <> Color.RoyalBlue Then
                    Me.Label_Speed_R.BackColor = Color.RoyalBlue
                End If
                If BarWrt <= 3 Then
                    If Me.Label_Speed_W.BackColor <> Color.LightSalmon Then Me.Label_Speed_W.BackColor = Color.LightSalmon
                    BarWrt = 3
                ElseIf BarWrt > 3 And Me.Label_Speed_W.BackColor <> Color.Red Then
                    Me.Label_Speed_W.BackColor = Color.Red
                End If
                If BarRead > Me.Width Then BarRead = Me.Width
                If BarWrt > Me.Width Then BarWrt = Me.Width

                If Me.Label_Speed_R.Size.Width <> BarRead Then Me.Label_Speed_R.Size = New Size(BarRead, 2)
                If Me.Label_Speed_W.Size.Width <> BarWrt Then Me.Label_Speed_W.Size = New Size(BarWrt, 2)
            Else
                ' DO NOT REFRESH
            End If

            ' Force redraw
            System.Windows.Forms.Application.DoEvents()

        Catch ex As Exception
            ' A failed counter read rebuilds the drive list. The next tick then works with fresh
            ' counters.
            Call initDrives(False) ' Init if Error in reading
        Finally
            Timer_LED.Enabled = True
        End Try
    End Sub

    Private Sub ToolStripMenuItem_CKUPD_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_CKUPD.Click
        ' Check software release (user request)
        WEB_CheckUpdate(False, HDDLED_SysTray)
    End Sub

    Private Sub ToolStripMenuItem_Exit_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Exit.Click
        ' ... EXIT (user click option)
        PRG_Exit = True
        ' ... unload (after) the form
        MyBase.Dispose()
        Me.Close()
    End Sub

    Private Sub ToolStripMenuItem_Register_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Register.Click
        ' LICENSE Registration form
        Form_Register.Show()
    End Sub

    Private Sub ToolStripMenuItem_About_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_About.Click
        ' About form
        Form_About.Show()
    End Sub

    Private Sub HDDLED_MouseClick(sender As Object, e As MouseEventArgs) Handles HDDLED_SysTray.MouseClick
        ' A left click toggles the form between shown and hidden. Other buttons are ignored here.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If GLB_FRM_Main_Visible Then
                setFormLocation(True)
            Else
                setFormLocation(False)
            End If
        End If
    End Sub

    Private Sub Form_LED_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown, HDDLED_Form.MouseDown
        ' If lock not enabled allow to move form
        If Config_Read("lockPosition", "", False) <> "Y" Then
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' The offset between cursor and form corner is kept, so the form does not jump.
                ' For example, cursor X 500 with form X 480 gives a delta of 20.
                PRV_DeltaX = Cursor.Position.X - Me.Location.X
                PRV_DeltaY = Cursor.Position.Y - Me.Location.Y
                ' Timer_POS moves the form while the button is held. MouseUp stops it.
                Timer_POS.Enabled = True
            End If
        End If
    End Sub

    Private Sub Form_LED_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp, HDDLED_Form.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Timer_POS.Enabled = False
            ' save position of form
            Config_Save("positionX", Me.Location.X.ToString, "", False, False)
            Config_Save("positionY", Me.Location.Y.ToString, "", False, False)
        End If
    End Sub


    Private Sub Timer_POS_Tick(sender As Object, e As EventArgs) Handles Timer_POS.Tick
        Dim tempX As Integer
        Dim tempY As Integer
        ' Moving form (used timer for smooth movement) 
        tempX = Cursor.Position.X - PRV_DeltaX
        tempY = Cursor.Position.Y - PRV_DeltaY

        ' Clamping applies only with a single monitor. It assumes the working area starts at 0,0,
        ' and with several monitors the form may be placed anywhere.
        If System.Windows.Forms.SystemInformation.MonitorCount = 1 Then
            ' Force position inside screen only for main screen [only one screen]
            If tempX < 0 Then
                tempX = 0
            ElseIf tempX + Me.Width > Screen.PrimaryScreen.WorkingArea.Width Then
                tempX = Screen.PrimaryScreen.WorkingArea.Width - Me.Width
            End If
            If tempY < 0 Then
                tempY = 0
            ElseIf tempY + Me.Height > Screen.PrimaryScreen.WorkingArea.Height Then
                tempY = Screen.PrimaryScreen.WorkingArea.Height - Me.Height
            End If
        End If
        Me.Location = New Point(tempX, tempY)
    End Sub

End Class
