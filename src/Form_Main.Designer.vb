Partial Class Form_Main
    Inherits System.Windows.Forms.Form

    'NOTA: La procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata mediante Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Main))
        Me.HDDLED_SysTray = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip_HDD = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSM_LED_Type = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_LED_Type_DriveLED = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_LED_Type_Classical = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_LED_Type_3D = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_LED_Type_Drawing = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_LED_Type_Flat = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_LED_Custom_Theme = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_LED_Type_Systray = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_SysTray_Type_Classic = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_SysTray_Type_Disk = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_LED_Size = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_LED_Size_Small = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_LED_Size_Normal = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_LED_Size_Large = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Bars_Speed = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_Lock = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Restore_Window_Pos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_Hide = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_HideSysTray = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Autostart = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_HDDMonitor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_HDDRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_UpdReallyFast = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_UpdFastest = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_UpdFast = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_UpdNormal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_UpdSlow = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_UpdSlowest = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_UpdReallySlow = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_DiskSpace = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_FDS_Disabled = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_FDS_100 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_FDS_250 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_FDS_500 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_FDS_1000 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_FDS_5000 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_FDS_10000 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_FDS_RepeatWarning = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_WindowStyle = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_TransparencyNormal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Transparency25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Transparency50 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Transparency75 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Rescan = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_Register = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_CKUPD = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_About = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.SYSTRAY_Classic_Idle = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.SYSTRAY_Classic_R = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.SYSTRAY_Classic_W = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.PCHDD_Read = New System.Diagnostics.PerformanceCounter()
        Me.PCHDD_Write = New System.Diagnostics.PerformanceCounter()
        Me.Timer_LED = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_POS = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Rescan = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Update = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Close = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_SystrayRecreate = New System.Windows.Forms.Timer(Me.components)
        Me.HDDLED_CLASSIC_W_L = New System.Windows.Forms.PictureBox()
        Me.HDDLED_CLASSIC_R_L = New System.Windows.Forms.PictureBox()
        Me.HDDLED_CLASSIC_I_L = New System.Windows.Forms.PictureBox()
        Me.HDDLED_Form = New System.Windows.Forms.PictureBox()
        Me.HDDLED_CLASSIC_W_N = New System.Windows.Forms.PictureBox()
        Me.HDDLED_CLASSIC_R_N = New System.Windows.Forms.PictureBox()
        Me.HDDLED_CLASSIC_I_N = New System.Windows.Forms.PictureBox()
        Me.HDDLED_CLASSIC_W_S = New System.Windows.Forms.PictureBox()
        Me.HDDLED_CLASSIC_R_S = New System.Windows.Forms.PictureBox()
        Me.HDDLED_CLASSIC_I_S = New System.Windows.Forms.PictureBox()
        Me.HDDLED_FLAT_I_L = New System.Windows.Forms.PictureBox()
        Me.HDDLED_FLAT_W_L = New System.Windows.Forms.PictureBox()
        Me.HDDLED_FLAT_R_L = New System.Windows.Forms.PictureBox()
        Me.HDDLED_3D_R_L = New System.Windows.Forms.PictureBox()
        Me.HDDLED_3D_W_L = New System.Windows.Forms.PictureBox()
        Me.HDDLED_3D_I_L = New System.Windows.Forms.PictureBox()
        Me.HDDLED_FLAT_R_N = New System.Windows.Forms.PictureBox()
        Me.HDDLED_FLAT_W_N = New System.Windows.Forms.PictureBox()
        Me.HDDLED_FLAT_I_N = New System.Windows.Forms.PictureBox()
        Me.HDDLED_FLAT_R_S = New System.Windows.Forms.PictureBox()
        Me.HDDLED_FLAT_W_S = New System.Windows.Forms.PictureBox()
        Me.HDDLED_FLAT_I_S = New System.Windows.Forms.PictureBox()
        Me.HDDLED_DRAWING_R_S = New System.Windows.Forms.PictureBox()
        Me.HDDLED_DRAWING_W_S = New System.Windows.Forms.PictureBox()
        Me.HDDLED_DRAWING_I_S = New System.Windows.Forms.PictureBox()
        Me.HDDLED_DRAWING_R_N = New System.Windows.Forms.PictureBox()
        Me.HDDLED_DRAWING_W_N = New System.Windows.Forms.PictureBox()
        Me.HDDLED_DRAWING_I_N = New System.Windows.Forms.PictureBox()
        Me.HDDLED_DRAWING_R_L = New System.Windows.Forms.PictureBox()
        Me.HDDLED_DRAWING_W_L = New System.Windows.Forms.PictureBox()
        Me.HDDLED_DRAWING_I_L = New System.Windows.Forms.PictureBox()
        Me.HDDLED_3D_R_N = New System.Windows.Forms.PictureBox()
        Me.HDDLED_3D_W_N = New System.Windows.Forms.PictureBox()
        Me.HDDLED_3D_I_N = New System.Windows.Forms.PictureBox()
        Me.HDDLED_3D_R_S = New System.Windows.Forms.PictureBox()
        Me.HDDLED_3D_W_S = New System.Windows.Forms.PictureBox()
        Me.HDDLED_3D_I_S = New System.Windows.Forms.PictureBox()
        Me.SYSTRAY_Disc_Idle = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.SYSTRAY_Disc_R = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.SYSTRAY_Disc_W = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Label_Speed_R = New System.Windows.Forms.Label()
        Me.Label_Speed_W = New System.Windows.Forms.Label()
        Me.HDDLED_DriveLED_R = New System.Windows.Forms.PictureBox()
        Me.HDDLED_DriveLED_W = New System.Windows.Forms.PictureBox()
        Me.HDDLED_DriveLED_I = New System.Windows.Forms.PictureBox()
        Me.Label_Background = New System.Windows.Forms.Label()
        Me.ContextMenuStrip_HDD.SuspendLayout()
        CType(Me.PCHDD_Read, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCHDD_Write, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_CLASSIC_W_L, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_CLASSIC_R_L, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_CLASSIC_I_L, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_Form, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_CLASSIC_W_N, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_CLASSIC_R_N, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_CLASSIC_I_N, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_CLASSIC_W_S, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_CLASSIC_R_S, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_CLASSIC_I_S, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_FLAT_I_L, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_FLAT_W_L, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_FLAT_R_L, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_3D_R_L, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_3D_W_L, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_3D_I_L, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_FLAT_R_N, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_FLAT_W_N, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_FLAT_I_N, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_FLAT_R_S, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_FLAT_W_S, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_FLAT_I_S, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_DRAWING_R_S, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_DRAWING_W_S, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_DRAWING_I_S, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_DRAWING_R_N, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_DRAWING_W_N, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_DRAWING_I_N, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_DRAWING_R_L, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_DRAWING_W_L, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_DRAWING_I_L, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_3D_R_N, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_3D_W_N, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_3D_I_N, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_3D_R_S, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_3D_W_S, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_3D_I_S, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_DriveLED_R, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_DriveLED_W, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDLED_DriveLED_I, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'HDDLED_SysTray
        '
        Me.HDDLED_SysTray.ContextMenuStrip = Me.ContextMenuStrip_HDD
        Me.HDDLED_SysTray.Icon = CType(resources.GetObject("HDDLED_SysTray.Icon"), System.Drawing.Icon)
        Me.HDDLED_SysTray.Text = "HDDLED PRO"
        Me.HDDLED_SysTray.Visible = True
        '
        'ContextMenuStrip_HDD
        '
        Me.ContextMenuStrip_HDD.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_LED_Type, Me.TSM_LED_Type_Systray, Me.TSM_LED_Size, Me.TSM_Bars_Speed, Me.ToolStripSeparator4, Me.TSM_Lock, Me.TSM_Restore_Window_Pos, Me.ToolStripSeparator1, Me.ToolStripMenuItem_Hide, Me.ToolStripMenuItem_HideSysTray, Me.ToolStripMenuItem_Autostart, Me.ToolStripSeparator2, Me.ToolStripMenuItem_HDDMonitor, Me.ToolStripMenuItem_HDDRefresh, Me.ToolStripMenuItem_DiskSpace, Me.ToolStripMenuItem_WindowStyle, Me.ToolStripMenuItem_Rescan, Me.ToolStripSeparator3, Me.ToolStripMenuItem_Register, Me.ToolStripSeparator6, Me.ToolStripMenuItem_CKUPD, Me.ToolStripMenuItem_About, Me.ToolStripMenuItem_Exit})
        Me.ContextMenuStrip_HDD.Name = "ContextMenuStrip_HDD"
        Me.ContextMenuStrip_HDD.Size = New System.Drawing.Size(219, 430)
        '
        'TSM_LED_Type
        '
        Me.TSM_LED_Type.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_LED_Type_DriveLED, Me.TSM_LED_Type_Classical, Me.TSM_LED_Type_3D, Me.TSM_LED_Type_Drawing, Me.TSM_LED_Type_Flat, Me.ToolStripSeparator7, Me.TSM_LED_Custom_Theme})
        Me.TSM_LED_Type.Name = "TSM_LED_Type"
        Me.TSM_LED_Type.Size = New System.Drawing.Size(218, 22)
        Me.TSM_LED_Type.Text = "LED type"
        '
        'TSM_LED_Type_DriveLED
        '
        Me.TSM_LED_Type_DriveLED.Name = "TSM_LED_Type_DriveLED"
        Me.TSM_LED_Type_DriveLED.Size = New System.Drawing.Size(237, 22)
        Me.TSM_LED_Type_DriveLED.Tag = "DRIVELED"
        Me.TSM_LED_Type_DriveLED.Text = "Classical multi LED"
        '
        'TSM_LED_Type_Classical
        '
        Me.TSM_LED_Type_Classical.Name = "TSM_LED_Type_Classical"
        Me.TSM_LED_Type_Classical.Size = New System.Drawing.Size(237, 22)
        Me.TSM_LED_Type_Classical.Tag = "CLASSIC"
        Me.TSM_LED_Type_Classical.Text = "Classical (blue read, red write)"
        '
        'TSM_LED_Type_3D
        '
        Me.TSM_LED_Type_3D.Name = "TSM_LED_Type_3D"
        Me.TSM_LED_Type_3D.Size = New System.Drawing.Size(237, 22)
        Me.TSM_LED_Type_3D.Tag = "3D"
        Me.TSM_LED_Type_3D.Text = "3D (blue read, red write)"
        '
        'TSM_LED_Type_Drawing
        '
        Me.TSM_LED_Type_Drawing.Name = "TSM_LED_Type_Drawing"
        Me.TSM_LED_Type_Drawing.Size = New System.Drawing.Size(237, 22)
        Me.TSM_LED_Type_Drawing.Tag = "DRAWING"
        Me.TSM_LED_Type_Drawing.Text = "Drawing (green read, red write)"
        '
        'TSM_LED_Type_Flat
        '
        Me.TSM_LED_Type_Flat.Name = "TSM_LED_Type_Flat"
        Me.TSM_LED_Type_Flat.Size = New System.Drawing.Size(237, 22)
        Me.TSM_LED_Type_Flat.Tag = "FLAT"
        Me.TSM_LED_Type_Flat.Text = "Flat (green read, red write)"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(234, 6)
        Me.ToolStripSeparator7.Tag = "-"
        '
        'TSM_LED_Custom_Theme
        '
        Me.TSM_LED_Custom_Theme.Enabled = False
        Me.TSM_LED_Custom_Theme.Name = "TSM_LED_Custom_Theme"
        Me.TSM_LED_Custom_Theme.Size = New System.Drawing.Size(237, 22)
        Me.TSM_LED_Custom_Theme.Tag = "-"
        Me.TSM_LED_Custom_Theme.Text = "Custom Themes"
        '
        'TSM_LED_Type_Systray
        '
        Me.TSM_LED_Type_Systray.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_SysTray_Type_Classic, Me.TSM_SysTray_Type_Disk})
        Me.TSM_LED_Type_Systray.Name = "TSM_LED_Type_Systray"
        Me.TSM_LED_Type_Systray.Size = New System.Drawing.Size(218, 22)
        Me.TSM_LED_Type_Systray.Text = "LED type (SysTray)"
        '
        'TSM_SysTray_Type_Classic
        '
        Me.TSM_SysTray_Type_Classic.Name = "TSM_SysTray_Type_Classic"
        Me.TSM_SysTray_Type_Classic.Size = New System.Drawing.Size(119, 22)
        Me.TSM_SysTray_Type_Classic.Tag = "CLASSIC"
        Me.TSM_SysTray_Type_Classic.Text = "Classical"
        '
        'TSM_SysTray_Type_Disk
        '
        Me.TSM_SysTray_Type_Disk.Name = "TSM_SysTray_Type_Disk"
        Me.TSM_SysTray_Type_Disk.Size = New System.Drawing.Size(119, 22)
        Me.TSM_SysTray_Type_Disk.Tag = "DISK"
        Me.TSM_SysTray_Type_Disk.Text = "Disk"
        '
        'TSM_LED_Size
        '
        Me.TSM_LED_Size.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_LED_Size_Small, Me.TSM_LED_Size_Normal, Me.TSM_LED_Size_Large})
        Me.TSM_LED_Size.Name = "TSM_LED_Size"
        Me.TSM_LED_Size.Size = New System.Drawing.Size(218, 22)
        Me.TSM_LED_Size.Text = "LED size"
        '
        'TSM_LED_Size_Small
        '
        Me.TSM_LED_Size_Small.Name = "TSM_LED_Size_Small"
        Me.TSM_LED_Size_Small.Size = New System.Drawing.Size(114, 22)
        Me.TSM_LED_Size_Small.Tag = "S"
        Me.TSM_LED_Size_Small.Text = "Small"
        '
        'TSM_LED_Size_Normal
        '
        Me.TSM_LED_Size_Normal.Name = "TSM_LED_Size_Normal"
        Me.TSM_LED_Size_Normal.Size = New System.Drawing.Size(114, 22)
        Me.TSM_LED_Size_Normal.Tag = "N"
        Me.TSM_LED_Size_Normal.Text = "Normal"
        '
        'TSM_LED_Size_Large
        '
        Me.TSM_LED_Size_Large.Name = "TSM_LED_Size_Large"
        Me.TSM_LED_Size_Large.Size = New System.Drawing.Size(114, 22)
        Me.TSM_LED_Size_Large.Tag = "L"
        Me.TSM_LED_Size_Large.Text = "Large"
        '
        'TSM_Bars_Speed
        '
        Me.TSM_Bars_Speed.Name = "TSM_Bars_Speed"
        Me.TSM_Bars_Speed.Size = New System.Drawing.Size(218, 22)
        Me.TSM_Bars_Speed.Text = "Show bars speed"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(215, 6)
        '
        'TSM_Lock
        '
        Me.TSM_Lock.Name = "TSM_Lock"
        Me.TSM_Lock.Size = New System.Drawing.Size(218, 22)
        Me.TSM_Lock.Text = "Lock LED position"
        '
        'TSM_Restore_Window_Pos
        '
        Me.TSM_Restore_Window_Pos.Name = "TSM_Restore_Window_Pos"
        Me.TSM_Restore_Window_Pos.Size = New System.Drawing.Size(218, 22)
        Me.TSM_Restore_Window_Pos.Text = "Restore LED position"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(215, 6)
        '
        'ToolStripMenuItem_Hide
        '
        Me.ToolStripMenuItem_Hide.Name = "ToolStripMenuItem_Hide"
        Me.ToolStripMenuItem_Hide.Size = New System.Drawing.Size(218, 22)
        Me.ToolStripMenuItem_Hide.Text = "Minimize to system tray"
        '
        'ToolStripMenuItem_HideSysTray
        '
        Me.ToolStripMenuItem_HideSysTray.Name = "ToolStripMenuItem_HideSysTray"
        Me.ToolStripMenuItem_HideSysTray.Size = New System.Drawing.Size(218, 22)
        Me.ToolStripMenuItem_HideSysTray.Text = "Hide system tray icon"
        '
        'ToolStripMenuItem_Autostart
        '
        Me.ToolStripMenuItem_Autostart.Name = "ToolStripMenuItem_Autostart"
        Me.ToolStripMenuItem_Autostart.Size = New System.Drawing.Size(218, 22)
        Me.ToolStripMenuItem_Autostart.Text = "Autostart with Windows"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(215, 6)
        '
        'ToolStripMenuItem_HDDMonitor
        '
        Me.ToolStripMenuItem_HDDMonitor.Name = "ToolStripMenuItem_HDDMonitor"
        Me.ToolStripMenuItem_HDDMonitor.Size = New System.Drawing.Size(218, 22)
        Me.ToolStripMenuItem_HDDMonitor.Text = "Disk drives to monitor"
        '
        'ToolStripMenuItem_HDDRefresh
        '
        Me.ToolStripMenuItem_HDDRefresh.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_UpdReallyFast, Me.ToolStripMenuItem_UpdFastest, Me.ToolStripMenuItem_UpdFast, Me.ToolStripMenuItem_UpdNormal, Me.ToolStripMenuItem_UpdSlow, Me.ToolStripMenuItem_UpdSlowest, Me.ToolStripMenuItem_UpdReallySlow})
        Me.ToolStripMenuItem_HDDRefresh.Name = "ToolStripMenuItem_HDDRefresh"
        Me.ToolStripMenuItem_HDDRefresh.Size = New System.Drawing.Size(218, 22)
        Me.ToolStripMenuItem_HDDRefresh.Text = "HDD's refresh rate"
        '
        'ToolStripMenuItem_UpdReallyFast
        '
        Me.ToolStripMenuItem_UpdReallyFast.Name = "ToolStripMenuItem_UpdReallyFast"
        Me.ToolStripMenuItem_UpdReallyFast.Size = New System.Drawing.Size(174, 22)
        Me.ToolStripMenuItem_UpdReallyFast.Text = "really fast (10ms)"
        '
        'ToolStripMenuItem_UpdFastest
        '
        Me.ToolStripMenuItem_UpdFastest.Name = "ToolStripMenuItem_UpdFastest"
        Me.ToolStripMenuItem_UpdFastest.Size = New System.Drawing.Size(174, 22)
        Me.ToolStripMenuItem_UpdFastest.Text = "fastest (25ms)"
        '
        'ToolStripMenuItem_UpdFast
        '
        Me.ToolStripMenuItem_UpdFast.Name = "ToolStripMenuItem_UpdFast"
        Me.ToolStripMenuItem_UpdFast.Size = New System.Drawing.Size(174, 22)
        Me.ToolStripMenuItem_UpdFast.Text = "fast (50ms)"
        '
        'ToolStripMenuItem_UpdNormal
        '
        Me.ToolStripMenuItem_UpdNormal.Name = "ToolStripMenuItem_UpdNormal"
        Me.ToolStripMenuItem_UpdNormal.Size = New System.Drawing.Size(174, 22)
        Me.ToolStripMenuItem_UpdNormal.Text = "normal (100ms)"
        '
        'ToolStripMenuItem_UpdSlow
        '
        Me.ToolStripMenuItem_UpdSlow.Name = "ToolStripMenuItem_UpdSlow"
        Me.ToolStripMenuItem_UpdSlow.Size = New System.Drawing.Size(174, 22)
        Me.ToolStripMenuItem_UpdSlow.Text = "slow (250ms)"
        '
        'ToolStripMenuItem_UpdSlowest
        '
        Me.ToolStripMenuItem_UpdSlowest.Name = "ToolStripMenuItem_UpdSlowest"
        Me.ToolStripMenuItem_UpdSlowest.Size = New System.Drawing.Size(174, 22)
        Me.ToolStripMenuItem_UpdSlowest.Text = "slowest (500ms)"
        '
        'ToolStripMenuItem_UpdReallySlow
        '
        Me.ToolStripMenuItem_UpdReallySlow.Name = "ToolStripMenuItem_UpdReallySlow"
        Me.ToolStripMenuItem_UpdReallySlow.Size = New System.Drawing.Size(174, 22)
        Me.ToolStripMenuItem_UpdReallySlow.Text = "really slow (750ms)"
        '
        'ToolStripMenuItem_DiskSpace
        '
        Me.ToolStripMenuItem_DiskSpace.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_FDS_Disabled, Me.ToolStripMenuItem_FDS_100, Me.ToolStripMenuItem_FDS_250, Me.ToolStripMenuItem_FDS_500, Me.ToolStripMenuItem_FDS_1000, Me.ToolStripMenuItem_FDS_5000, Me.ToolStripMenuItem_FDS_10000, Me.ToolStripSeparator5, Me.TSM_FDS_RepeatWarning})
        Me.ToolStripMenuItem_DiskSpace.Name = "ToolStripMenuItem_DiskSpace"
        Me.ToolStripMenuItem_DiskSpace.Size = New System.Drawing.Size(218, 22)
        Me.ToolStripMenuItem_DiskSpace.Text = "Disk space check"
        '
        'ToolStripMenuItem_FDS_Disabled
        '
        Me.ToolStripMenuItem_FDS_Disabled.Name = "ToolStripMenuItem_FDS_Disabled"
        Me.ToolStripMenuItem_FDS_Disabled.Size = New System.Drawing.Size(270, 22)
        Me.ToolStripMenuItem_FDS_Disabled.Tag = "N"
        Me.ToolStripMenuItem_FDS_Disabled.Text = "Disabled"
        '
        'ToolStripMenuItem_FDS_100
        '
        Me.ToolStripMenuItem_FDS_100.Name = "ToolStripMenuItem_FDS_100"
        Me.ToolStripMenuItem_FDS_100.Size = New System.Drawing.Size(270, 22)
        Me.ToolStripMenuItem_FDS_100.Tag = "100"
        Me.ToolStripMenuItem_FDS_100.Text = "Warning if disk space < 100 MB"
        '
        'ToolStripMenuItem_FDS_250
        '
        Me.ToolStripMenuItem_FDS_250.Name = "ToolStripMenuItem_FDS_250"
        Me.ToolStripMenuItem_FDS_250.Size = New System.Drawing.Size(270, 22)
        Me.ToolStripMenuItem_FDS_250.Tag = "250"
        Me.ToolStripMenuItem_FDS_250.Text = "Warning if disk space < 250 MB"
        '
        'ToolStripMenuItem_FDS_500
        '
        Me.ToolStripMenuItem_FDS_500.Name = "ToolStripMenuItem_FDS_500"
        Me.ToolStripMenuItem_FDS_500.Size = New System.Drawing.Size(270, 22)
        Me.ToolStripMenuItem_FDS_500.Tag = "500"
        Me.ToolStripMenuItem_FDS_500.Text = "Warning if disk space < 500 MB"
        '
        'ToolStripMenuItem_FDS_1000
        '
        Me.ToolStripMenuItem_FDS_1000.Name = "ToolStripMenuItem_FDS_1000"
        Me.ToolStripMenuItem_FDS_1000.Size = New System.Drawing.Size(270, 22)
        Me.ToolStripMenuItem_FDS_1000.Tag = "1000"
        Me.ToolStripMenuItem_FDS_1000.Text = "Warning if disk space < 1 GB"
        '
        'ToolStripMenuItem_FDS_5000
        '
        Me.ToolStripMenuItem_FDS_5000.Name = "ToolStripMenuItem_FDS_5000"
        Me.ToolStripMenuItem_FDS_5000.Size = New System.Drawing.Size(270, 22)
        Me.ToolStripMenuItem_FDS_5000.Tag = "5000"
        Me.ToolStripMenuItem_FDS_5000.Text = "Warning if disk space < 5 GB"
        '
        'ToolStripMenuItem_FDS_10000
        '
        Me.ToolStripMenuItem_FDS_10000.Name = "ToolStripMenuItem_FDS_10000"
        Me.ToolStripMenuItem_FDS_10000.Size = New System.Drawing.Size(270, 22)
        Me.ToolStripMenuItem_FDS_10000.Tag = "10000"
        Me.ToolStripMenuItem_FDS_10000.Text = "Warning if disk space < 10 GB"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(267, 6)
        '
        'TSM_FDS_RepeatWarning
        '
        Me.TSM_FDS_RepeatWarning.Name = "TSM_FDS_RepeatWarning"
        Me.TSM_FDS_RepeatWarning.Size = New System.Drawing.Size(270, 22)
        Me.TSM_FDS_RepeatWarning.Text = "Show warning message continuously"
        '
        'ToolStripMenuItem_WindowStyle
        '
        Me.ToolStripMenuItem_WindowStyle.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_TransparencyNormal, Me.ToolStripMenuItem_Transparency25, Me.ToolStripMenuItem_Transparency50, Me.ToolStripMenuItem_Transparency75})
        Me.ToolStripMenuItem_WindowStyle.Name = "ToolStripMenuItem_WindowStyle"
        Me.ToolStripMenuItem_WindowStyle.Size = New System.Drawing.Size(218, 22)
        Me.ToolStripMenuItem_WindowStyle.Text = "Window style"
        '
        'ToolStripMenuItem_TransparencyNormal
        '
        Me.ToolStripMenuItem_TransparencyNormal.Name = "ToolStripMenuItem_TransparencyNormal"
        Me.ToolStripMenuItem_TransparencyNormal.Size = New System.Drawing.Size(215, 22)
        Me.ToolStripMenuItem_TransparencyNormal.Tag = "100"
        Me.ToolStripMenuItem_TransparencyNormal.Text = "Normal window"
        '
        'ToolStripMenuItem_Transparency25
        '
        Me.ToolStripMenuItem_Transparency25.Name = "ToolStripMenuItem_Transparency25"
        Me.ToolStripMenuItem_Transparency25.Size = New System.Drawing.Size(215, 22)
        Me.ToolStripMenuItem_Transparency25.Tag = "25"
        Me.ToolStripMenuItem_Transparency25.Text = "Transparent window (25%)"
        '
        'ToolStripMenuItem_Transparency50
        '
        Me.ToolStripMenuItem_Transparency50.Name = "ToolStripMenuItem_Transparency50"
        Me.ToolStripMenuItem_Transparency50.Size = New System.Drawing.Size(215, 22)
        Me.ToolStripMenuItem_Transparency50.Tag = "50"
        Me.ToolStripMenuItem_Transparency50.Text = "Transparent window (50%)"
        '
        'ToolStripMenuItem_Transparency75
        '
        Me.ToolStripMenuItem_Transparency75.Name = "ToolStripMenuItem_Transparency75"
        Me.ToolStripMenuItem_Transparency75.Size = New System.Drawing.Size(215, 22)
        Me.ToolStripMenuItem_Transparency75.Tag = "75"
        Me.ToolStripMenuItem_Transparency75.Text = "Transparent window (75%)"
        '
        'ToolStripMenuItem_Rescan
        '
        Me.ToolStripMenuItem_Rescan.Name = "ToolStripMenuItem_Rescan"
        Me.ToolStripMenuItem_Rescan.Size = New System.Drawing.Size(218, 22)
        Me.ToolStripMenuItem_Rescan.Text = "Rescan drives"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(215, 6)
        '
        'ToolStripMenuItem_Register
        '
        Me.ToolStripMenuItem_Register.Name = "ToolStripMenuItem_Register"
        Me.ToolStripMenuItem_Register.Size = New System.Drawing.Size(218, 22)
        Me.ToolStripMenuItem_Register.Text = "Enter license key"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(215, 6)
        '
        'ToolStripMenuItem_CKUPD
        '
        Me.ToolStripMenuItem_CKUPD.Name = "ToolStripMenuItem_CKUPD"
        Me.ToolStripMenuItem_CKUPD.Size = New System.Drawing.Size(218, 22)
        Me.ToolStripMenuItem_CKUPD.Text = "Check for software updates"
        '
        'ToolStripMenuItem_About
        '
        Me.ToolStripMenuItem_About.Name = "ToolStripMenuItem_About"
        Me.ToolStripMenuItem_About.Size = New System.Drawing.Size(218, 22)
        Me.ToolStripMenuItem_About.Text = "About"
        '
        'ToolStripMenuItem_Exit
        '
        Me.ToolStripMenuItem_Exit.Name = "ToolStripMenuItem_Exit"
        Me.ToolStripMenuItem_Exit.Size = New System.Drawing.Size(218, 22)
        Me.ToolStripMenuItem_Exit.Text = "Close"
        '
        'SYSTRAY_Classic_Idle
        '
        Me.SYSTRAY_Classic_Idle.Icon = CType(resources.GetObject("SYSTRAY_Classic_Idle.Icon"), System.Drawing.Icon)
        Me.SYSTRAY_Classic_Idle.Text = "HDDLED PRO"
        '
        'SYSTRAY_Classic_R
        '
        Me.SYSTRAY_Classic_R.Icon = CType(resources.GetObject("SYSTRAY_Classic_R.Icon"), System.Drawing.Icon)
        Me.SYSTRAY_Classic_R.Text = "HDDLED PRO"
        '
        'SYSTRAY_Classic_W
        '
        Me.SYSTRAY_Classic_W.Icon = CType(resources.GetObject("SYSTRAY_Classic_W.Icon"), System.Drawing.Icon)
        Me.SYSTRAY_Classic_W.Text = "HDDLED PRO"
        '
        'PCHDD_Read
        '
        Me.PCHDD_Read.CategoryName = "LogicalDisk"
        Me.PCHDD_Read.CounterName = "Disk Read Bytes/sec"
        Me.PCHDD_Read.InstanceName = "_Total"
        '
        'PCHDD_Write
        '
        Me.PCHDD_Write.CategoryName = "LogicalDisk"
        Me.PCHDD_Write.CounterName = "Disk Write Bytes/sec"
        Me.PCHDD_Write.InstanceName = "_Total"
        '
        'Timer_LED
        '
        Me.Timer_LED.Interval = 25
        '
        'Timer_POS
        '
        Me.Timer_POS.Interval = 25
        '
        'Timer_Rescan
        '
        Me.Timer_Rescan.Interval = 10000
        '
        'Timer_Update
        '
        Me.Timer_Update.Interval = 30000
        '
        'Timer_Close
        '
        Me.Timer_Close.Interval = 10000
        '
        'Timer_SystrayRecreate
        '
        Me.Timer_SystrayRecreate.Interval = 30000
        '
        'HDDLED_CLASSIC_W_L
        '
        Me.HDDLED_CLASSIC_W_L.Image = CType(resources.GetObject("HDDLED_CLASSIC_W_L.Image"), System.Drawing.Image)
        Me.HDDLED_CLASSIC_W_L.Location = New System.Drawing.Point(177, 0)
        Me.HDDLED_CLASSIC_W_L.Name = "HDDLED_CLASSIC_W_L"
        Me.HDDLED_CLASSIC_W_L.Size = New System.Drawing.Size(44, 60)
        Me.HDDLED_CLASSIC_W_L.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_CLASSIC_W_L.TabIndex = 3
        Me.HDDLED_CLASSIC_W_L.TabStop = False
        Me.HDDLED_CLASSIC_W_L.Visible = False
        '
        'HDDLED_CLASSIC_R_L
        '
        Me.HDDLED_CLASSIC_R_L.Image = CType(resources.GetObject("HDDLED_CLASSIC_R_L.Image"), System.Drawing.Image)
        Me.HDDLED_CLASSIC_R_L.Location = New System.Drawing.Point(127, 0)
        Me.HDDLED_CLASSIC_R_L.Name = "HDDLED_CLASSIC_R_L"
        Me.HDDLED_CLASSIC_R_L.Size = New System.Drawing.Size(44, 60)
        Me.HDDLED_CLASSIC_R_L.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_CLASSIC_R_L.TabIndex = 2
        Me.HDDLED_CLASSIC_R_L.TabStop = False
        Me.HDDLED_CLASSIC_R_L.Visible = False
        '
        'HDDLED_CLASSIC_I_L
        '
        Me.HDDLED_CLASSIC_I_L.Image = CType(resources.GetObject("HDDLED_CLASSIC_I_L.Image"), System.Drawing.Image)
        Me.HDDLED_CLASSIC_I_L.Location = New System.Drawing.Point(77, 0)
        Me.HDDLED_CLASSIC_I_L.Name = "HDDLED_CLASSIC_I_L"
        Me.HDDLED_CLASSIC_I_L.Size = New System.Drawing.Size(44, 60)
        Me.HDDLED_CLASSIC_I_L.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_CLASSIC_I_L.TabIndex = 1
        Me.HDDLED_CLASSIC_I_L.TabStop = False
        Me.HDDLED_CLASSIC_I_L.Visible = False
        '
        'HDDLED_Form
        '
        Me.HDDLED_Form.Image = CType(resources.GetObject("HDDLED_Form.Image"), System.Drawing.Image)
        Me.HDDLED_Form.Location = New System.Drawing.Point(0, 0)
        Me.HDDLED_Form.Name = "HDDLED_Form"
        Me.HDDLED_Form.Size = New System.Drawing.Size(44, 60)
        Me.HDDLED_Form.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.HDDLED_Form.TabIndex = 4
        Me.HDDLED_Form.TabStop = False
        '
        'HDDLED_CLASSIC_W_N
        '
        Me.HDDLED_CLASSIC_W_N.Image = CType(resources.GetObject("HDDLED_CLASSIC_W_N.Image"), System.Drawing.Image)
        Me.HDDLED_CLASSIC_W_N.Location = New System.Drawing.Point(288, 0)
        Me.HDDLED_CLASSIC_W_N.Name = "HDDLED_CLASSIC_W_N"
        Me.HDDLED_CLASSIC_W_N.Size = New System.Drawing.Size(22, 31)
        Me.HDDLED_CLASSIC_W_N.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_CLASSIC_W_N.TabIndex = 7
        Me.HDDLED_CLASSIC_W_N.TabStop = False
        Me.HDDLED_CLASSIC_W_N.Visible = False
        '
        'HDDLED_CLASSIC_R_N
        '
        Me.HDDLED_CLASSIC_R_N.Image = CType(resources.GetObject("HDDLED_CLASSIC_R_N.Image"), System.Drawing.Image)
        Me.HDDLED_CLASSIC_R_N.Location = New System.Drawing.Point(260, 0)
        Me.HDDLED_CLASSIC_R_N.Name = "HDDLED_CLASSIC_R_N"
        Me.HDDLED_CLASSIC_R_N.Size = New System.Drawing.Size(22, 31)
        Me.HDDLED_CLASSIC_R_N.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_CLASSIC_R_N.TabIndex = 6
        Me.HDDLED_CLASSIC_R_N.TabStop = False
        Me.HDDLED_CLASSIC_R_N.Visible = False
        '
        'HDDLED_CLASSIC_I_N
        '
        Me.HDDLED_CLASSIC_I_N.Image = CType(resources.GetObject("HDDLED_CLASSIC_I_N.Image"), System.Drawing.Image)
        Me.HDDLED_CLASSIC_I_N.Location = New System.Drawing.Point(232, 0)
        Me.HDDLED_CLASSIC_I_N.Name = "HDDLED_CLASSIC_I_N"
        Me.HDDLED_CLASSIC_I_N.Size = New System.Drawing.Size(22, 31)
        Me.HDDLED_CLASSIC_I_N.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_CLASSIC_I_N.TabIndex = 5
        Me.HDDLED_CLASSIC_I_N.TabStop = False
        Me.HDDLED_CLASSIC_I_N.Visible = False
        '
        'HDDLED_CLASSIC_W_S
        '
        Me.HDDLED_CLASSIC_W_S.Image = CType(resources.GetObject("HDDLED_CLASSIC_W_S.Image"), System.Drawing.Image)
        Me.HDDLED_CLASSIC_W_S.Location = New System.Drawing.Point(359, 12)
        Me.HDDLED_CLASSIC_W_S.Name = "HDDLED_CLASSIC_W_S"
        Me.HDDLED_CLASSIC_W_S.Size = New System.Drawing.Size(12, 16)
        Me.HDDLED_CLASSIC_W_S.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_CLASSIC_W_S.TabIndex = 10
        Me.HDDLED_CLASSIC_W_S.TabStop = False
        Me.HDDLED_CLASSIC_W_S.Visible = False
        '
        'HDDLED_CLASSIC_R_S
        '
        Me.HDDLED_CLASSIC_R_S.Image = CType(resources.GetObject("HDDLED_CLASSIC_R_S.Image"), System.Drawing.Image)
        Me.HDDLED_CLASSIC_R_S.Location = New System.Drawing.Point(341, 12)
        Me.HDDLED_CLASSIC_R_S.Name = "HDDLED_CLASSIC_R_S"
        Me.HDDLED_CLASSIC_R_S.Size = New System.Drawing.Size(12, 16)
        Me.HDDLED_CLASSIC_R_S.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_CLASSIC_R_S.TabIndex = 9
        Me.HDDLED_CLASSIC_R_S.TabStop = False
        Me.HDDLED_CLASSIC_R_S.Visible = False
        '
        'HDDLED_CLASSIC_I_S
        '
        Me.HDDLED_CLASSIC_I_S.Image = CType(resources.GetObject("HDDLED_CLASSIC_I_S.Image"), System.Drawing.Image)
        Me.HDDLED_CLASSIC_I_S.Location = New System.Drawing.Point(323, 12)
        Me.HDDLED_CLASSIC_I_S.Name = "HDDLED_CLASSIC_I_S"
        Me.HDDLED_CLASSIC_I_S.Size = New System.Drawing.Size(12, 16)
        Me.HDDLED_CLASSIC_I_S.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_CLASSIC_I_S.TabIndex = 8
        Me.HDDLED_CLASSIC_I_S.TabStop = False
        Me.HDDLED_CLASSIC_I_S.Visible = False
        '
        'HDDLED_FLAT_I_L
        '
        Me.HDDLED_FLAT_I_L.Image = CType(resources.GetObject("HDDLED_FLAT_I_L.Image"), System.Drawing.Image)
        Me.HDDLED_FLAT_I_L.Location = New System.Drawing.Point(241, 41)
        Me.HDDLED_FLAT_I_L.Name = "HDDLED_FLAT_I_L"
        Me.HDDLED_FLAT_I_L.Size = New System.Drawing.Size(41, 54)
        Me.HDDLED_FLAT_I_L.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_FLAT_I_L.TabIndex = 11
        Me.HDDLED_FLAT_I_L.TabStop = False
        Me.HDDLED_FLAT_I_L.Visible = False
        '
        'HDDLED_FLAT_W_L
        '
        Me.HDDLED_FLAT_W_L.Image = CType(resources.GetObject("HDDLED_FLAT_W_L.Image"), System.Drawing.Image)
        Me.HDDLED_FLAT_W_L.Location = New System.Drawing.Point(337, 41)
        Me.HDDLED_FLAT_W_L.Name = "HDDLED_FLAT_W_L"
        Me.HDDLED_FLAT_W_L.Size = New System.Drawing.Size(41, 54)
        Me.HDDLED_FLAT_W_L.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_FLAT_W_L.TabIndex = 12
        Me.HDDLED_FLAT_W_L.TabStop = False
        Me.HDDLED_FLAT_W_L.Visible = False
        '
        'HDDLED_FLAT_R_L
        '
        Me.HDDLED_FLAT_R_L.Image = CType(resources.GetObject("HDDLED_FLAT_R_L.Image"), System.Drawing.Image)
        Me.HDDLED_FLAT_R_L.Location = New System.Drawing.Point(290, 41)
        Me.HDDLED_FLAT_R_L.Name = "HDDLED_FLAT_R_L"
        Me.HDDLED_FLAT_R_L.Size = New System.Drawing.Size(41, 54)
        Me.HDDLED_FLAT_R_L.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_FLAT_R_L.TabIndex = 13
        Me.HDDLED_FLAT_R_L.TabStop = False
        Me.HDDLED_FLAT_R_L.Visible = False
        '
        'HDDLED_3D_R_L
        '
        Me.HDDLED_3D_R_L.Image = CType(resources.GetObject("HDDLED_3D_R_L.Image"), System.Drawing.Image)
        Me.HDDLED_3D_R_L.Location = New System.Drawing.Point(63, 75)
        Me.HDDLED_3D_R_L.Name = "HDDLED_3D_R_L"
        Me.HDDLED_3D_R_L.Size = New System.Drawing.Size(45, 64)
        Me.HDDLED_3D_R_L.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_3D_R_L.TabIndex = 16
        Me.HDDLED_3D_R_L.TabStop = False
        Me.HDDLED_3D_R_L.Visible = False
        '
        'HDDLED_3D_W_L
        '
        Me.HDDLED_3D_W_L.Image = CType(resources.GetObject("HDDLED_3D_W_L.Image"), System.Drawing.Image)
        Me.HDDLED_3D_W_L.Location = New System.Drawing.Point(114, 75)
        Me.HDDLED_3D_W_L.Name = "HDDLED_3D_W_L"
        Me.HDDLED_3D_W_L.Size = New System.Drawing.Size(45, 64)
        Me.HDDLED_3D_W_L.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_3D_W_L.TabIndex = 15
        Me.HDDLED_3D_W_L.TabStop = False
        Me.HDDLED_3D_W_L.Visible = False
        '
        'HDDLED_3D_I_L
        '
        Me.HDDLED_3D_I_L.Image = CType(resources.GetObject("HDDLED_3D_I_L.Image"), System.Drawing.Image)
        Me.HDDLED_3D_I_L.Location = New System.Drawing.Point(12, 75)
        Me.HDDLED_3D_I_L.Name = "HDDLED_3D_I_L"
        Me.HDDLED_3D_I_L.Size = New System.Drawing.Size(45, 64)
        Me.HDDLED_3D_I_L.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_3D_I_L.TabIndex = 14
        Me.HDDLED_3D_I_L.TabStop = False
        Me.HDDLED_3D_I_L.Visible = False
        '
        'HDDLED_FLAT_R_N
        '
        Me.HDDLED_FLAT_R_N.Image = CType(resources.GetObject("HDDLED_FLAT_R_N.Image"), System.Drawing.Image)
        Me.HDDLED_FLAT_R_N.Location = New System.Drawing.Point(411, 41)
        Me.HDDLED_FLAT_R_N.Name = "HDDLED_FLAT_R_N"
        Me.HDDLED_FLAT_R_N.Size = New System.Drawing.Size(21, 28)
        Me.HDDLED_FLAT_R_N.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_FLAT_R_N.TabIndex = 19
        Me.HDDLED_FLAT_R_N.TabStop = False
        Me.HDDLED_FLAT_R_N.Visible = False
        '
        'HDDLED_FLAT_W_N
        '
        Me.HDDLED_FLAT_W_N.Image = CType(resources.GetObject("HDDLED_FLAT_W_N.Image"), System.Drawing.Image)
        Me.HDDLED_FLAT_W_N.Location = New System.Drawing.Point(438, 41)
        Me.HDDLED_FLAT_W_N.Name = "HDDLED_FLAT_W_N"
        Me.HDDLED_FLAT_W_N.Size = New System.Drawing.Size(21, 28)
        Me.HDDLED_FLAT_W_N.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_FLAT_W_N.TabIndex = 18
        Me.HDDLED_FLAT_W_N.TabStop = False
        Me.HDDLED_FLAT_W_N.Visible = False
        '
        'HDDLED_FLAT_I_N
        '
        Me.HDDLED_FLAT_I_N.Image = CType(resources.GetObject("HDDLED_FLAT_I_N.Image"), System.Drawing.Image)
        Me.HDDLED_FLAT_I_N.Location = New System.Drawing.Point(384, 41)
        Me.HDDLED_FLAT_I_N.Name = "HDDLED_FLAT_I_N"
        Me.HDDLED_FLAT_I_N.Size = New System.Drawing.Size(21, 28)
        Me.HDDLED_FLAT_I_N.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_FLAT_I_N.TabIndex = 17
        Me.HDDLED_FLAT_I_N.TabStop = False
        Me.HDDLED_FLAT_I_N.Visible = False
        '
        'HDDLED_FLAT_R_S
        '
        Me.HDDLED_FLAT_R_S.Image = CType(resources.GetObject("HDDLED_FLAT_R_S.Image"), System.Drawing.Image)
        Me.HDDLED_FLAT_R_S.Location = New System.Drawing.Point(411, 75)
        Me.HDDLED_FLAT_R_S.Name = "HDDLED_FLAT_R_S"
        Me.HDDLED_FLAT_R_S.Size = New System.Drawing.Size(12, 16)
        Me.HDDLED_FLAT_R_S.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_FLAT_R_S.TabIndex = 22
        Me.HDDLED_FLAT_R_S.TabStop = False
        Me.HDDLED_FLAT_R_S.Visible = False
        '
        'HDDLED_FLAT_W_S
        '
        Me.HDDLED_FLAT_W_S.Image = CType(resources.GetObject("HDDLED_FLAT_W_S.Image"), System.Drawing.Image)
        Me.HDDLED_FLAT_W_S.Location = New System.Drawing.Point(438, 75)
        Me.HDDLED_FLAT_W_S.Name = "HDDLED_FLAT_W_S"
        Me.HDDLED_FLAT_W_S.Size = New System.Drawing.Size(12, 16)
        Me.HDDLED_FLAT_W_S.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_FLAT_W_S.TabIndex = 21
        Me.HDDLED_FLAT_W_S.TabStop = False
        Me.HDDLED_FLAT_W_S.Visible = False
        '
        'HDDLED_FLAT_I_S
        '
        Me.HDDLED_FLAT_I_S.Image = CType(resources.GetObject("HDDLED_FLAT_I_S.Image"), System.Drawing.Image)
        Me.HDDLED_FLAT_I_S.Location = New System.Drawing.Point(384, 75)
        Me.HDDLED_FLAT_I_S.Name = "HDDLED_FLAT_I_S"
        Me.HDDLED_FLAT_I_S.Size = New System.Drawing.Size(12, 16)
        Me.HDDLED_FLAT_I_S.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_FLAT_I_S.TabIndex = 20
        Me.HDDLED_FLAT_I_S.TabStop = False
        Me.HDDLED_FLAT_I_S.Visible = False
        '
        'HDDLED_DRAWING_R_S
        '
        Me.HDDLED_DRAWING_R_S.Image = CType(resources.GetObject("HDDLED_DRAWING_R_S.Image"), System.Drawing.Image)
        Me.HDDLED_DRAWING_R_S.Location = New System.Drawing.Point(411, 144)
        Me.HDDLED_DRAWING_R_S.Name = "HDDLED_DRAWING_R_S"
        Me.HDDLED_DRAWING_R_S.Size = New System.Drawing.Size(12, 16)
        Me.HDDLED_DRAWING_R_S.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_DRAWING_R_S.TabIndex = 31
        Me.HDDLED_DRAWING_R_S.TabStop = False
        Me.HDDLED_DRAWING_R_S.Visible = False
        '
        'HDDLED_DRAWING_W_S
        '
        Me.HDDLED_DRAWING_W_S.Image = CType(resources.GetObject("HDDLED_DRAWING_W_S.Image"), System.Drawing.Image)
        Me.HDDLED_DRAWING_W_S.Location = New System.Drawing.Point(438, 144)
        Me.HDDLED_DRAWING_W_S.Name = "HDDLED_DRAWING_W_S"
        Me.HDDLED_DRAWING_W_S.Size = New System.Drawing.Size(12, 16)
        Me.HDDLED_DRAWING_W_S.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_DRAWING_W_S.TabIndex = 30
        Me.HDDLED_DRAWING_W_S.TabStop = False
        Me.HDDLED_DRAWING_W_S.Visible = False
        '
        'HDDLED_DRAWING_I_S
        '
        Me.HDDLED_DRAWING_I_S.Image = CType(resources.GetObject("HDDLED_DRAWING_I_S.Image"), System.Drawing.Image)
        Me.HDDLED_DRAWING_I_S.Location = New System.Drawing.Point(384, 144)
        Me.HDDLED_DRAWING_I_S.Name = "HDDLED_DRAWING_I_S"
        Me.HDDLED_DRAWING_I_S.Size = New System.Drawing.Size(12, 16)
        Me.HDDLED_DRAWING_I_S.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_DRAWING_I_S.TabIndex = 29
        Me.HDDLED_DRAWING_I_S.TabStop = False
        Me.HDDLED_DRAWING_I_S.Visible = False
        '
        'HDDLED_DRAWING_R_N
        '
        Me.HDDLED_DRAWING_R_N.Image = CType(resources.GetObject("HDDLED_DRAWING_R_N.Image"), System.Drawing.Image)
        Me.HDDLED_DRAWING_R_N.Location = New System.Drawing.Point(411, 110)
        Me.HDDLED_DRAWING_R_N.Name = "HDDLED_DRAWING_R_N"
        Me.HDDLED_DRAWING_R_N.Size = New System.Drawing.Size(20, 26)
        Me.HDDLED_DRAWING_R_N.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_DRAWING_R_N.TabIndex = 28
        Me.HDDLED_DRAWING_R_N.TabStop = False
        Me.HDDLED_DRAWING_R_N.Visible = False
        '
        'HDDLED_DRAWING_W_N
        '
        Me.HDDLED_DRAWING_W_N.Image = CType(resources.GetObject("HDDLED_DRAWING_W_N.Image"), System.Drawing.Image)
        Me.HDDLED_DRAWING_W_N.Location = New System.Drawing.Point(438, 110)
        Me.HDDLED_DRAWING_W_N.Name = "HDDLED_DRAWING_W_N"
        Me.HDDLED_DRAWING_W_N.Size = New System.Drawing.Size(20, 26)
        Me.HDDLED_DRAWING_W_N.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_DRAWING_W_N.TabIndex = 27
        Me.HDDLED_DRAWING_W_N.TabStop = False
        Me.HDDLED_DRAWING_W_N.Visible = False
        '
        'HDDLED_DRAWING_I_N
        '
        Me.HDDLED_DRAWING_I_N.Image = CType(resources.GetObject("HDDLED_DRAWING_I_N.Image"), System.Drawing.Image)
        Me.HDDLED_DRAWING_I_N.Location = New System.Drawing.Point(384, 110)
        Me.HDDLED_DRAWING_I_N.Name = "HDDLED_DRAWING_I_N"
        Me.HDDLED_DRAWING_I_N.Size = New System.Drawing.Size(20, 26)
        Me.HDDLED_DRAWING_I_N.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_DRAWING_I_N.TabIndex = 26
        Me.HDDLED_DRAWING_I_N.TabStop = False
        Me.HDDLED_DRAWING_I_N.Visible = False
        '
        'HDDLED_DRAWING_R_L
        '
        Me.HDDLED_DRAWING_R_L.Image = CType(resources.GetObject("HDDLED_DRAWING_R_L.Image"), System.Drawing.Image)
        Me.HDDLED_DRAWING_R_L.Location = New System.Drawing.Point(290, 110)
        Me.HDDLED_DRAWING_R_L.Name = "HDDLED_DRAWING_R_L"
        Me.HDDLED_DRAWING_R_L.Size = New System.Drawing.Size(40, 52)
        Me.HDDLED_DRAWING_R_L.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_DRAWING_R_L.TabIndex = 25
        Me.HDDLED_DRAWING_R_L.TabStop = False
        Me.HDDLED_DRAWING_R_L.Visible = False
        '
        'HDDLED_DRAWING_W_L
        '
        Me.HDDLED_DRAWING_W_L.Image = CType(resources.GetObject("HDDLED_DRAWING_W_L.Image"), System.Drawing.Image)
        Me.HDDLED_DRAWING_W_L.Location = New System.Drawing.Point(337, 110)
        Me.HDDLED_DRAWING_W_L.Name = "HDDLED_DRAWING_W_L"
        Me.HDDLED_DRAWING_W_L.Size = New System.Drawing.Size(40, 52)
        Me.HDDLED_DRAWING_W_L.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_DRAWING_W_L.TabIndex = 24
        Me.HDDLED_DRAWING_W_L.TabStop = False
        Me.HDDLED_DRAWING_W_L.Visible = False
        '
        'HDDLED_DRAWING_I_L
        '
        Me.HDDLED_DRAWING_I_L.Image = CType(resources.GetObject("HDDLED_DRAWING_I_L.Image"), System.Drawing.Image)
        Me.HDDLED_DRAWING_I_L.Location = New System.Drawing.Point(241, 110)
        Me.HDDLED_DRAWING_I_L.Name = "HDDLED_DRAWING_I_L"
        Me.HDDLED_DRAWING_I_L.Size = New System.Drawing.Size(40, 52)
        Me.HDDLED_DRAWING_I_L.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_DRAWING_I_L.TabIndex = 23
        Me.HDDLED_DRAWING_I_L.TabStop = False
        Me.HDDLED_DRAWING_I_L.Visible = False
        '
        'HDDLED_3D_R_N
        '
        Me.HDDLED_3D_R_N.Image = CType(resources.GetObject("HDDLED_3D_R_N.Image"), System.Drawing.Image)
        Me.HDDLED_3D_R_N.Location = New System.Drawing.Point(63, 144)
        Me.HDDLED_3D_R_N.Name = "HDDLED_3D_R_N"
        Me.HDDLED_3D_R_N.Size = New System.Drawing.Size(23, 32)
        Me.HDDLED_3D_R_N.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_3D_R_N.TabIndex = 34
        Me.HDDLED_3D_R_N.TabStop = False
        Me.HDDLED_3D_R_N.Visible = False
        '
        'HDDLED_3D_W_N
        '
        Me.HDDLED_3D_W_N.Image = CType(resources.GetObject("HDDLED_3D_W_N.Image"), System.Drawing.Image)
        Me.HDDLED_3D_W_N.Location = New System.Drawing.Point(114, 144)
        Me.HDDLED_3D_W_N.Name = "HDDLED_3D_W_N"
        Me.HDDLED_3D_W_N.Size = New System.Drawing.Size(23, 32)
        Me.HDDLED_3D_W_N.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_3D_W_N.TabIndex = 33
        Me.HDDLED_3D_W_N.TabStop = False
        Me.HDDLED_3D_W_N.Visible = False
        '
        'HDDLED_3D_I_N
        '
        Me.HDDLED_3D_I_N.Image = CType(resources.GetObject("HDDLED_3D_I_N.Image"), System.Drawing.Image)
        Me.HDDLED_3D_I_N.Location = New System.Drawing.Point(12, 144)
        Me.HDDLED_3D_I_N.Name = "HDDLED_3D_I_N"
        Me.HDDLED_3D_I_N.Size = New System.Drawing.Size(23, 32)
        Me.HDDLED_3D_I_N.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_3D_I_N.TabIndex = 32
        Me.HDDLED_3D_I_N.TabStop = False
        Me.HDDLED_3D_I_N.Visible = False
        '
        'HDDLED_3D_R_S
        '
        Me.HDDLED_3D_R_S.Image = CType(resources.GetObject("HDDLED_3D_R_S.Image"), System.Drawing.Image)
        Me.HDDLED_3D_R_S.Location = New System.Drawing.Point(63, 182)
        Me.HDDLED_3D_R_S.Name = "HDDLED_3D_R_S"
        Me.HDDLED_3D_R_S.Size = New System.Drawing.Size(11, 16)
        Me.HDDLED_3D_R_S.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_3D_R_S.TabIndex = 37
        Me.HDDLED_3D_R_S.TabStop = False
        Me.HDDLED_3D_R_S.Visible = False
        '
        'HDDLED_3D_W_S
        '
        Me.HDDLED_3D_W_S.Image = CType(resources.GetObject("HDDLED_3D_W_S.Image"), System.Drawing.Image)
        Me.HDDLED_3D_W_S.Location = New System.Drawing.Point(114, 182)
        Me.HDDLED_3D_W_S.Name = "HDDLED_3D_W_S"
        Me.HDDLED_3D_W_S.Size = New System.Drawing.Size(11, 16)
        Me.HDDLED_3D_W_S.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_3D_W_S.TabIndex = 36
        Me.HDDLED_3D_W_S.TabStop = False
        Me.HDDLED_3D_W_S.Visible = False
        '
        'HDDLED_3D_I_S
        '
        Me.HDDLED_3D_I_S.Image = CType(resources.GetObject("HDDLED_3D_I_S.Image"), System.Drawing.Image)
        Me.HDDLED_3D_I_S.Location = New System.Drawing.Point(12, 182)
        Me.HDDLED_3D_I_S.Name = "HDDLED_3D_I_S"
        Me.HDDLED_3D_I_S.Size = New System.Drawing.Size(11, 16)
        Me.HDDLED_3D_I_S.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_3D_I_S.TabIndex = 35
        Me.HDDLED_3D_I_S.TabStop = False
        Me.HDDLED_3D_I_S.Visible = False
        '
        'SYSTRAY_Disc_Idle
        '
        Me.SYSTRAY_Disc_Idle.Icon = CType(resources.GetObject("SYSTRAY_Disc_Idle.Icon"), System.Drawing.Icon)
        Me.SYSTRAY_Disc_Idle.Text = "HDDLED PRO"
        '
        'SYSTRAY_Disc_R
        '
        Me.SYSTRAY_Disc_R.Icon = CType(resources.GetObject("SYSTRAY_Disc_R.Icon"), System.Drawing.Icon)
        Me.SYSTRAY_Disc_R.Text = "HDDLED PRO"
        '
        'SYSTRAY_Disc_W
        '
        Me.SYSTRAY_Disc_W.Icon = CType(resources.GetObject("SYSTRAY_Disc_W.Icon"), System.Drawing.Icon)
        Me.SYSTRAY_Disc_W.Text = "HDDLED PRO"
        '
        'Label_Speed_R
        '
        Me.Label_Speed_R.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label_Speed_R.Location = New System.Drawing.Point(260, 184)
        Me.Label_Speed_R.Name = "Label_Speed_R"
        Me.Label_Speed_R.Size = New System.Drawing.Size(70, 14)
        Me.Label_Speed_R.TabIndex = 38
        Me.Label_Speed_R.Text = "READ"
        Me.Label_Speed_R.Visible = False
        '
        'Label_Speed_W
        '
        Me.Label_Speed_W.BackColor = System.Drawing.Color.Red
        Me.Label_Speed_W.Location = New System.Drawing.Point(341, 184)
        Me.Label_Speed_W.Name = "Label_Speed_W"
        Me.Label_Speed_W.Size = New System.Drawing.Size(64, 13)
        Me.Label_Speed_W.TabIndex = 39
        Me.Label_Speed_W.Text = "WRITE"
        Me.Label_Speed_W.Visible = False
        '
        'HDDLED_DriveLED_R
        '
        Me.HDDLED_DriveLED_R.Image = CType(resources.GetObject("HDDLED_DriveLED_R.Image"), System.Drawing.Image)
        Me.HDDLED_DriveLED_R.Location = New System.Drawing.Point(204, 184)
        Me.HDDLED_DriveLED_R.Name = "HDDLED_DriveLED_R"
        Me.HDDLED_DriveLED_R.Size = New System.Drawing.Size(16, 16)
        Me.HDDLED_DriveLED_R.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_DriveLED_R.TabIndex = 42
        Me.HDDLED_DriveLED_R.TabStop = False
        Me.HDDLED_DriveLED_R.Visible = False
        '
        'HDDLED_DriveLED_W
        '
        Me.HDDLED_DriveLED_W.Image = CType(resources.GetObject("HDDLED_DriveLED_W.Image"), System.Drawing.Image)
        Me.HDDLED_DriveLED_W.Location = New System.Drawing.Point(231, 184)
        Me.HDDLED_DriveLED_W.Name = "HDDLED_DriveLED_W"
        Me.HDDLED_DriveLED_W.Size = New System.Drawing.Size(16, 16)
        Me.HDDLED_DriveLED_W.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_DriveLED_W.TabIndex = 41
        Me.HDDLED_DriveLED_W.TabStop = False
        Me.HDDLED_DriveLED_W.Visible = False
        '
        'HDDLED_DriveLED_I
        '
        Me.HDDLED_DriveLED_I.Image = CType(resources.GetObject("HDDLED_DriveLED_I.Image"), System.Drawing.Image)
        Me.HDDLED_DriveLED_I.Location = New System.Drawing.Point(177, 184)
        Me.HDDLED_DriveLED_I.Name = "HDDLED_DriveLED_I"
        Me.HDDLED_DriveLED_I.Size = New System.Drawing.Size(16, 16)
        Me.HDDLED_DriveLED_I.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HDDLED_DriveLED_I.TabIndex = 40
        Me.HDDLED_DriveLED_I.TabStop = False
        Me.HDDLED_DriveLED_I.Visible = False
        '
        'Label_Background
        '
        Me.Label_Background.BackColor = System.Drawing.Color.Black
        Me.Label_Background.Location = New System.Drawing.Point(411, 177)
        Me.Label_Background.Name = "Label_Background"
        Me.Label_Background.Size = New System.Drawing.Size(59, 23)
        Me.Label_Background.TabIndex = 43
        Me.Label_Background.Visible = False
        '
        'Form_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DodgerBlue
        Me.ClientSize = New System.Drawing.Size(482, 218)
        Me.Controls.Add(Me.Label_Background)
        Me.Controls.Add(Me.HDDLED_DriveLED_R)
        Me.Controls.Add(Me.HDDLED_DriveLED_W)
        Me.Controls.Add(Me.HDDLED_DriveLED_I)
        Me.Controls.Add(Me.Label_Speed_W)
        Me.Controls.Add(Me.Label_Speed_R)
        Me.Controls.Add(Me.HDDLED_3D_R_S)
        Me.Controls.Add(Me.HDDLED_3D_W_S)
        Me.Controls.Add(Me.HDDLED_3D_I_S)
        Me.Controls.Add(Me.HDDLED_3D_R_N)
        Me.Controls.Add(Me.HDDLED_3D_W_N)
        Me.Controls.Add(Me.HDDLED_3D_I_N)
        Me.Controls.Add(Me.HDDLED_DRAWING_R_S)
        Me.Controls.Add(Me.HDDLED_DRAWING_W_S)
        Me.Controls.Add(Me.HDDLED_DRAWING_I_S)
        Me.Controls.Add(Me.HDDLED_DRAWING_R_N)
        Me.Controls.Add(Me.HDDLED_DRAWING_W_N)
        Me.Controls.Add(Me.HDDLED_DRAWING_I_N)
        Me.Controls.Add(Me.HDDLED_DRAWING_R_L)
        Me.Controls.Add(Me.HDDLED_DRAWING_W_L)
        Me.Controls.Add(Me.HDDLED_DRAWING_I_L)
        Me.Controls.Add(Me.HDDLED_FLAT_R_S)
        Me.Controls.Add(Me.HDDLED_FLAT_W_S)
        Me.Controls.Add(Me.HDDLED_FLAT_I_S)
        Me.Controls.Add(Me.HDDLED_FLAT_R_N)
        Me.Controls.Add(Me.HDDLED_FLAT_W_N)
        Me.Controls.Add(Me.HDDLED_FLAT_I_N)
        Me.Controls.Add(Me.HDDLED_3D_R_L)
        Me.Controls.Add(Me.HDDLED_3D_W_L)
        Me.Controls.Add(Me.HDDLED_3D_I_L)
        Me.Controls.Add(Me.HDDLED_FLAT_R_L)
        Me.Controls.Add(Me.HDDLED_FLAT_W_L)
        Me.Controls.Add(Me.HDDLED_FLAT_I_L)
        Me.Controls.Add(Me.HDDLED_CLASSIC_W_S)
        Me.Controls.Add(Me.HDDLED_CLASSIC_R_S)
        Me.Controls.Add(Me.HDDLED_CLASSIC_I_S)
        Me.Controls.Add(Me.HDDLED_CLASSIC_W_N)
        Me.Controls.Add(Me.HDDLED_CLASSIC_R_N)
        Me.Controls.Add(Me.HDDLED_CLASSIC_I_N)
        Me.Controls.Add(Me.HDDLED_Form)
        Me.Controls.Add(Me.HDDLED_CLASSIC_W_L)
        Me.Controls.Add(Me.HDDLED_CLASSIC_R_L)
        Me.Controls.Add(Me.HDDLED_CLASSIC_I_L)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(4, 4)
        Me.Name = "Form_Main"
        Me.ShowInTaskbar = False
        Me.Text = "HDDLED PRO"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.DodgerBlue
        Me.ContextMenuStrip_HDD.ResumeLayout(False)
        CType(Me.PCHDD_Read, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCHDD_Write, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_CLASSIC_W_L, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_CLASSIC_R_L, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_CLASSIC_I_L, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_Form, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_CLASSIC_W_N, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_CLASSIC_R_N, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_CLASSIC_I_N, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_CLASSIC_W_S, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_CLASSIC_R_S, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_CLASSIC_I_S, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_FLAT_I_L, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_FLAT_W_L, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_FLAT_R_L, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_3D_R_L, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_3D_W_L, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_3D_I_L, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_FLAT_R_N, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_FLAT_W_N, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_FLAT_I_N, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_FLAT_R_S, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_FLAT_W_S, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_FLAT_I_S, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_DRAWING_R_S, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_DRAWING_W_S, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_DRAWING_I_S, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_DRAWING_R_N, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_DRAWING_W_N, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_DRAWING_I_N, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_DRAWING_R_L, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_DRAWING_W_L, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_DRAWING_I_L, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_3D_R_N, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_3D_W_N, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_3D_I_N, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_3D_R_S, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_3D_W_S, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_3D_I_S, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_DriveLED_R, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_DriveLED_W, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDLED_DriveLED_I, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
