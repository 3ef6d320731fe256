' Rebuilds the form's per-drive disk activity indicators from the drives that DriveInfo reports,
' and checks free space on every call. initDrives first decides whether a rebuild is needed. It
' compares the drive count with HDD_RescanLenght and, on a limited number of calls, probes each
' drive's LogicalDisk read counter and compares the joined names with HDD_LastNames. A rebuild
' disposes the old PRV_PCounter entries, menu items and controls, then creates a menu item for
' each drive whose counter opens, plus counters and controls for the monitored ones. It then loads
' the LED images into HDD_IconsFORM and sizes the form for either the DRIVELED layout or the
' single-image layout. It returns False only when no drive's counter could be read; otherwise it
' ends with the low-space check and returns True.
Imports System.IO
Imports System.IO.Compression

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "Function: Scan for fixed or removable drives (initDrives)"
    ''' <summary>
    ''' Function to list all fixed or removable drives, including characteristics and your currents counters. This function is invoked for scan
    ''' even if you introduce a new drive and try to add for counter. This function will clear the winform and indicators and will add again all
    ''' fixed or removable drives and turn on the system counters to run.
    ''' </summary>
    ''' <param name="my_ForceScan">Optional boolean variable to force to scan drives even if the number of drives have not changed. After several 
    ''' cycles this variable is automatically updated. Set it to True to force a scan (For example if you add a new drive).</param>
    ''' <returns>Boolean variable return True on success, or False on error (for exampple it cannot find any drive). Using this variable
    ''' You can try to execute again this function.</returns>
    ''' <remarks>This function uses some global variables to track the current status of every disk
    ''' or indicator. Before invoke this function you should update this variables to the current state and update the configuration of the indicators
    ''' for example the number of drives to monitor.</remarks>
    Private Function initDrives(Optional my_ForceScan As Boolean = False) As Boolean
        ' HDD_Rescan stays True for the length of the call and is cleared just before the final
        ' Return True, so it is left True when the function leaves early with False.
        HDD_Rescan = True
        Dim my_Drives As DriveInfo() = DriveInfo.GetDrives()  'For each availables readys and fixed DRIVES
        ' Collects one line per drive below the free-space limit and becomes the balloon text at
        ' the end.
        Dim low As String = ""
        ' Upper bound for HDD_LastRescan while probing. The else branch clamps the counter to this
        ' value plus one (2), so once probing stops, the test below stays False without the
        ' counter growing further.
        Dim probe_MaxRescan As Integer = 1
        ' Operator precedence makes this (same drive count And HDD_LastRescan <= 1) Or
        ' my_ForceScan. With probe_MaxRescan at 1, the quick probe runs on the first two calls
        ' after a rebuild, then stops until the drive count changes or a scan is forced.
        If my_Drives.Length = HDD_RescanLenght And HDD_LastRescan <= probe_MaxRescan Or my_ForceScan Then

            ' Accumulates drive names such as "C:\", in enumeration order, for each drive whose
            ' read counter could be opened during this probe.
            Dim readable_Drives As String = ""
            For Each myDriveInfo_Q As DriveInfo In my_Drives  'For each availables readys and fixed DRIVES
                Try
                    ' Floppy drive A: is skipped here, so a slow or empty floppy is never touched
                    ' by the probe. Only fixed or removable drives that report ready are
                    ' considered.
                    If Strings.Left(myDriveInfo_Q.Name, 2) <> "A:" AndAlso
                    ((myDriveInfo_Q.DriveType = DriveType.Fixed Or myDriveInfo_Q.DriveType = DriveType.Removable) And myDriveInfo_Q.IsReady()) Then
                        ' Each probe builds a throwaway counter, reads it once and disposes it,
                        ' just to learn whether the counter exists for this drive.
                        Try
                            Dim Counter As New System.Diagnostics.PerformanceCounter
                            Counter.CategoryName = "LogicalDisk"
                            Counter.CounterName = "Disk Read Bytes/sec"
                            Counter.ReadOnly = True
                            Counter.InstanceName = Strings.Left(myDriveInfo_Q.Name, 2)
                            ' Keeps the window responsive, because creating and reading a counter
                            ' can block for a noticeable time.
                            System.Windows.Forms.Application.DoEvents()
                            ' Reading RawValue makes the counter bind to its category and
                            ' instance, so a missing instance shows up here as an exception rather
                            ' than later.
                            Dim Rvalue As Single = Counter.RawValue
                            Counter.Dispose()

                            readable_Drives += myDriveInfo_Q.Name

                        Catch ex As Exception
                            ' Probe failures are logged only in developer mode, and only when
                            ' HDD_LastRescan equals probe_MaxRescan, which is the second probe
                            ' call after a rebuild. This avoids logging the same failure on every
                            ' call.
                            If DEBUG_DEV And HDD_LastRescan = probe_MaxRescan Then
                                Try
                                    Update_LOG("[ERROR] initDrives.rescan(" & Strings.Left(myDriveInfo_Q.Name, 2) & "): " & ex.Message, False, "", False)
                                Catch exx As Exception

                                End Try

                            End If
                        End Try
                    End If

                Catch ex As Exception
                    ' Covers failures reading the DriveInfo properties themselves, such as
                    ' DriveType or IsReady on a drive that disappeared mid-loop.
                    Update_LOG("[ERROR] initDrives.driveName: " & ex.Message, False, "", False)
                End Try

            Next
            ' readable_Drives joins the names of drives whose read counter opened, for example
            ' "C:\D:\". If the count is the same but the string differs, such as "C:\E:\", a letter
            ' changed or a counter appeared or vanished, so a full rebuild is forced.
            If HDD_LastNames <> readable_Drives Then
                my_ForceScan = True
            End If
            ' Stored whether or not it differed, so the next probe compares against this call's
            ' set of drives.
            HDD_LastNames = readable_Drives
        End If
        ' A rebuild happens when the count changed, when the caller forced it, or when the probe
        ' above set my_ForceScan because the names differed.
        If my_Drives.Length <> HDD_RescanLenght Or my_ForceScan Then
            HDD_RescanLenght = my_Drives.Length
            ' Resetting to 0 re-enables the quick probe for the next two calls.
            HDD_LastRescan = 0

            ' Relies on Dispose removing the item from its owner's DropDownItems, so index 0 is
            ' always the next item to remove and the loop ends when the collection is empty.
            While ToolStripMenuItem_HDDMonitor.DropDownItems.Count <> 0
                ToolStripMenuItem_HDDMonitor.DropDownItems.Item(0).Dispose()
            End While
            Try
                ' The old indicator set is torn down completely before a new one is built. Event
                ' handlers are detached before each control is disposed, and the fields are set to
                ' Nothing.
                If PRV_PCounter IsNot Nothing AndAlso PRV_PCounter.Length > 0 Then
                    For Each Item In PRV_PCounter
                        If Item.pCounterR IsNot Nothing Then Item.pCounterR.Dispose()
                        If Item.pCounterW IsNot Nothing Then Item.pCounterW.Dispose()
                        If Item.pLabelHDD IsNot Nothing Then
                            RemoveHandler Item.pLabelHDD.MouseDown, AddressOf Form_LED_MouseDown
                            RemoveHandler Item.pLabelHDD.MouseUp, AddressOf Form_LED_MouseUp
                            Item.pLabelHDD.Dispose()
                            Item.pLabelHDD = Nothing
                        End If
                        If Item.pImage IsNot Nothing Then
                            RemoveHandler Item.pImage.MouseDown, AddressOf Form_LED_MouseDown
                            RemoveHandler Item.pImage.MouseUp, AddressOf Form_LED_MouseUp
                            Item.pImage.Dispose()
                            Item.pImage = Nothing
                        End If
                        If Item.pLabelLine IsNot Nothing Then
                            RemoveHandler Item.pLabelLine.MouseDown, AddressOf Form_LED_MouseDown
                            RemoveHandler Item.pLabelLine.MouseUp, AddressOf Form_LED_MouseUp
                            Item.pLabelLine.Dispose()
                            Item.pLabelLine = Nothing
                        End If
                        If Item.pTSMenu IsNot Nothing Then
                            Item.pTSMenu.Dispose()
                            Item.pTSMenu = Nothing
                        End If
                    Next

                End If
            Catch ex As Exception
                ' A failure during teardown is reported and shown, but the rebuild still continues
                ' with a fresh array.
                GA_Report_ERR("initDrives.tsmHandler." & ex.Message)
                my_MsgBox("[ERROR] initDrives(tsmHandler) " & ex.Message, MessageBoxIcon.Error, False)
            End Try

            ' Resets the array to a single empty element. ReDim Preserve below grows it one slot
            ' per drive whose counter opens, starting again at index 0.
            ReDim PRV_PCounter(0)
            ' num counts every drive that passed the counter read and got a menu item, and it
            ' indexes PRV_PCounter. dis counts only monitored drives and sets their horizontal
            ' position, so excluded drives leave no gap on the form.
            Dim num As Integer = 0
            Dim dis As Integer = 0
            ' Collects one line per drive whose counter failed. It is used only if num ends at 0.
            Dim counter_Errors As String = ""
            ' Drive letters excluded from monitoring, matched below as "|D|", so the setting is
            ' expected in a form such as "|D|E|". It is upper-cased because drive_Letter is upper
            ' case.
            Dim HDD_NotMonitor As String = Strings.UCase(Config_Read("HDDtoNotMonitor", "", False))
            Dim start_visible As Boolean = False
            ' The per-drive label, icon and separator are visible only in the DRIVELED layout.
            ' Other layouts show the single HDDLED_Form image instead.
            If DAT_LED_Type = "DRIVELED" Then start_visible = True
            For Each myDriveInfo As DriveInfo In my_Drives  'For each availables readys and fixed DRIVES
                ' Unlike the probe, this loop does not skip A:, so a ready removable A: drive can
                ' be added here.
                If (myDriveInfo.DriveType = DriveType.Fixed Or myDriveInfo.DriveType = DriveType.Removable) And myDriveInfo.IsReady() Then
                    Try

                        Dim Counter As New System.Diagnostics.PerformanceCounter
                        Counter.CategoryName = "LogicalDisk"
                        Counter.CounterName = "Disk Read Bytes/sec"
                        Counter.ReadOnly = True
                        Counter.InstanceName = Strings.Left(myDriveInfo.Name, 2)
                        System.Windows.Forms.Application.DoEvents()
                        ' If this read throws, the drive never reaches the ReDim below.
                        ' PRV_PCounter gets no gap for it, num is not advanced, and its message
                        ' goes into counter_Errors instead.
                        Dim Rvalue As Single = Counter.RawValue
                        Counter.Dispose()


                        ' Grows the array to exactly num+1 slots, keeping earlier entries. For the
                        ' first successful drive, num is 0, so the single slot from the reset is
                        ' reused.
                        ReDim Preserve PRV_PCounter(num)
                        With PRV_PCounter(num)
                            Dim drive_Letter As String = Strings.Left(myDriveInfo.Name, 1).ToUpper
                            Dim drive_Disk As String = Strings.Left(myDriveInfo.Name, 2).ToUpper
                            .pTSMenu = New ToolStripMenuItem
                            ' The menu text reads like "C: [System]", with the volume label in
                            ' brackets. Tag keeps the single letter for
                            ' ToolStripMenu_DrivesMonitor.
                            .pTSMenu.Text = drive_Disk & " [" & myDriveInfo.VolumeLabel & "]"
                            .pTSMenu.Tag = drive_Letter
                            ToolStripMenuItem_HDDMonitor.DropDownItems.Add(.pTSMenu)
                            AddHandler .pTSMenu.Click, AddressOf ToolStripMenu_DrivesMonitor
                            ' Excluded drives still get an unchecked menu item, but no counters
                            ' and no controls. pCounterR stays Nothing, which the free-space loop
                            ' uses to skip them.
                            If InStr(HDD_NotMonitor, "|" & drive_Letter & "|") = 0 Then
                                .pTSMenu.Checked = True
                                .pDisk = drive_Disk
                                .pCounterR = New System.Diagnostics.PerformanceCounter
                                .pCounterR.CategoryName = "LogicalDisk"
                                .pCounterR.CounterName = "Disk Read Bytes/sec"
                                .pCounterR.ReadOnly = True
                                .pCounterR.InstanceName = drive_Disk

                                .pCounterW = New System.Diagnostics.PerformanceCounter
                                .pCounterW.CategoryName = "LogicalDisk"
                                .pCounterW.CounterName = "Disk Write Bytes/sec"
                                .pCounterW.ReadOnly = True
                                .pCounterW.InstanceName = drive_Disk

                                .pLabelHDD = New Label
                                .pLabelHDD.Name = "Label_HDD_" & CStr(num)
                                .pLabelHDD.BackColor = Color.Black
                                .pLabelHDD.ForeColor = Color.White
                                ' Each monitored drive occupies a 31-pixel slot. The letter label
                                ' sits at offset 1 (11 wide), the icon at 13 (16 wide) and the
                                ' 1-pixel separator at 30. For dis = 2 these are at x = 63, 75 and
                                ' 92.
                                .pLabelHDD.Location = New Point((dis * 31) + 1, 1)
                                .pLabelHDD.Size = New Size(11, 16)
                                .pLabelHDD.Visible = start_visible
                                ' Gives the label its own Font instance built from the inherited
                                ' default. The low-space check later replaces it with bold or
                                ' regular copies.
                                .pLabelHDD.Font = New System.Drawing.Font(.pLabelHDD.Font.FontFamily, .pLabelHDD.Font.Size, .pLabelHDD.Font.Style) 'Use the system default font
                                .pLabelHDD.Text = drive_Letter
                                .pLabelHDD.TextAlign = ContentAlignment.MiddleCenter
                                .pLabelHDD.ContextMenuStrip = ContextMenuStrip_HDD
                                ' Tag holds the two-character disk name, such as "C:", for the
                                ' shared mouse and context-menu handlers.
                                .pLabelHDD.Tag = drive_Disk
                                AddHandler .pLabelHDD.MouseDown, AddressOf Form_LED_MouseDown
                                AddHandler .pLabelHDD.MouseUp, AddressOf Form_LED_MouseUp

                                .pImage = New PictureBox
                                .pImage.Name = "PictureBox_HDD_" & CStr(num)
                                .pImage.BackColor = Color.Transparent
                                .pImage.Location = New Point((dis * 31) + 13, 1)
                                .pImage.Visible = start_visible
                                .pImage.Size = New Size(16, 16)
                                .pImage.SizeMode = PictureBoxSizeMode.StretchImage
                                .pImage.Image = HDD_IconsBMP_16(1)
                                .pImage.ContextMenuStrip = ContextMenuStrip_HDD
                                .pImage.Tag = drive_Disk
                                AddHandler .pImage.MouseDown, AddressOf Form_LED_MouseDown
                                AddHandler .pImage.MouseUp, AddressOf Form_LED_MouseUp

                                .pLabelLine = New Label
                                .pLabelLine.Name = "Label_Line_" & CStr(num)
                                .pLabelLine.BackColor = Color.White
                                .pLabelLine.ForeColor = Color.White
                                .pLabelLine.Location = New Point((dis * 31) + 30, 1)
                                .pLabelLine.Size = New Size(1, 16)
                                .pLabelLine.Visible = start_visible
                                .pLabelLine.Text = ""
                                .pLabelLine.TextAlign = ContentAlignment.MiddleCenter
                                .pLabelLine.ContextMenuStrip = ContextMenuStrip_HDD
                                AddHandler .pLabelLine.MouseDown, AddressOf Form_LED_MouseDown
                                AddHandler .pLabelLine.MouseUp, AddressOf Form_LED_MouseUp

                                Me.Controls.Add(.pLabelHDD)
                                Me.Controls.Add(.pLabelLine)
                                Me.Controls.Add(.pImage)
                                ' Rewritten for each monitored drive, so the last one sets the
                                ' width to (dis*31)+30. Three drives give 92 by 18.
                                Me.MaximumSize = New Size((dis * 31) + 30, 18)
                                dis += 1
                            End If


                        End With
                        ' Advanced for each drive that reached this point, whether it was
                        ' monitored or excluded.
                        num += 1
                    Catch ex As Exception
                        ' counter_Errors is reported only when no drive succeeds. Otherwise these
                        ' messages are dropped.
                        counter_Errors &= "ERROR [initDrives(" & my_ForceScan & ")] [" & myDriveInfo.Name.ToUpper & "] " & ex.Message & vbCrLf
                    End Try


                End If
            Next myDriveInfo 'For other drive or next instance in For Each sentence

            'LOADING PNGS START
            Select Case DAT_LED_Type
                ' DRIVELED uses the per-drive controls and loads no images into HDD_IconsFORM.
                Case "DRIVELED"
                ' For each built-in style, slots 1, 3, 5 and 7 are filled from form picture boxes
                ' chosen by DAT_LED_Size (L, N or S). Slot 7 always receives the same image as
                ' slot 5.
                Case "3D"
                    Select Case DAT_LED_Size
                        Case "L"
                            HDD_IconsFORM(1) = HDDLED_3D_I_L.Image
                            HDD_IconsFORM(3) = HDDLED_3D_R_L.Image
                            HDD_IconsFORM(5) = HDDLED_3D_W_L.Image
                            HDD_IconsFORM(7) = HDDLED_3D_W_L.Image
                        Case "N"
                            HDD_IconsFORM(1) = HDDLED_3D_I_N.Image
                            HDD_IconsFORM(3) = HDDLED_3D_R_N.Image
                            HDD_IconsFORM(5) = HDDLED_3D_W_N.Image
                            HDD_IconsFORM(7) = HDDLED_3D_W_N.Image
                        Case "S"
                            HDD_IconsFORM(1) = HDDLED_3D_I_S.Image
                            HDD_IconsFORM(3) = HDDLED_3D_R_S.Image
                            HDD_IconsFORM(5) = HDDLED_3D_W_S.Image
                            HDD_IconsFORM(7) = HDDLED_3D_W_S.Image
                    End Select
                Case "FLAT"
                    Select Case DAT_LED_Size
                        Case "L"
                            HDD_IconsFORM(1) = HDDLED_FLAT_I_L.Image
                            HDD_IconsFORM(3) = HDDLED_FLAT_R_L.Image
                            HDD_IconsFORM(5) = HDDLED_FLAT_W_L.Image
                            HDD_IconsFORM(7) = HDDLED_FLAT_W_L.Image
                        Case "N"
                            HDD_IconsFORM(1) = HDDLED_FLAT_I_N.Image
                            HDD_IconsFORM(3) = HDDLED_FLAT_R_N.Image
                            HDD_IconsFORM(5) = HDDLED_FLAT_W_N.Image
                            HDD_IconsFORM(7) = HDDLED_FLAT_W_N.Image
                        Case "S"
                            HDD_IconsFORM(1) = HDDLED_FLAT_I_S.Image
                            HDD_IconsFORM(3) = HDDLED_FLAT_R_S.Image
                            HDD_IconsFORM(5) = HDDLED_FLAT_W_S.Image
                            HDD_IconsFORM(7) = HDDLED_FLAT_W_S.Image
                    End Select
                Case "DRAWING"
                    Select Case DAT_LED_Size
                        Case "L"
                            HDD_IconsFORM(1) = HDDLED_DRAWING_I_L.Image
                            HDD_IconsFORM(3) = HDDLED_DRAWING_R_L.Image
                            HDD_IconsFORM(5) = HDDLED_DRAWING_W_L.Image
                            HDD_IconsFORM(7) = HDDLED_DRAWING_W_L.Image
                        Case "N"
                            HDD_IconsFORM(1) = HDDLED_DRAWING_I_N.Image
                            HDD_IconsFORM(3) = HDDLED_DRAWING_R_N.Image
                            HDD_IconsFORM(5) = HDDLED_DRAWING_W_N.Image
                            HDD_IconsFORM(7) = HDDLED_DRAWING_W_N.Image
                        Case "S"
                            HDD_IconsFORM(1) = HDDLED_DRAWING_I_S.Image
                            HDD_IconsFORM(3) = HDDLED_DRAWING_R_S.Image
                            HDD_IconsFORM(5) = HDDLED_DRAWING_W_S.Image
                            HDD_IconsFORM(7) = HDDLED_DRAWING_W_S.Image
                    End Select
                ' Any other LED type, including unrecognised ones, ends up here. A value starting
                ' "THEME|" is tried as a zip theme, and everything else falls straight through to
                ' the classic images because success stays 0.
                Case Else
                    'LOADING THEME FROM ZIP EXTERNAL LINE DEFAULT
                    Dim success As Int16 = 0
                    If DAT_LED_Type.StartsWith("THEME|") Then
                        Try
                            ' The zip path is DAT_Path followed by the type with "THEME|" removed,
                            ' plus ".zip". For example, "THEME|Blue" opens DAT_Path & "Blue.zip".
                            Using my_ZipFile As New IO.FileStream(DAT_Path & DAT_LED_Type.Replace("THEME|", "") & ".zip", IO.FileMode.Open), archive As ZipArchive = New ZipArchive(my_ZipFile)
                                For Each entry As ZipArchiveEntry In archive.Entries
                                    ' Matching is by upper-cased prefix of FullName, so
                                    ' "led_i.png" matches. An entry inside a folder does not
                                    ' match, because FullName includes the folder.
                                    If entry.FullName.ToUpper.StartsWith("LED_I") Then
                                        HDD_IconsFORM(1) = Image.FromStream(entry.Open)
                                        success += 1
                                    ElseIf entry.FullName.ToUpper.StartsWith("LED_R") Then
                                        HDD_IconsFORM(3) = Image.FromStream(entry.Open)
                                        success += 3
                                    ElseIf entry.FullName.ToUpper.StartsWith("LED_W") Then
                                        HDD_IconsFORM(5) = Image.FromStream(entry.Open)
                                        ' The entry is opened a second time so that slot 7 gets
                                        ' its own Image, decoded from a fresh stream.
                                        HDD_IconsFORM(7) = Image.FromStream(entry.Open)
                                        success += 12
                                    End If
                                Next
                            End Using
                        Catch ex As Exception
                            ' Any failure zeroes the total, so the classic images below overwrite
                            ' whatever the theme had already loaded.
                            success = 0
                            GA_Report_ERR("theme.unzip." & ex.Message)
                            my_MsgBox("ERROR unable to access zip theme. Please install latest version of .NET Framework." & vbCrLf & vbCrLf & "ERROR DETAILS: " & ex.Message, MessageBoxIcon.Error, False)
                        End Try
                    End If
                    ' Falls back to the classic set unless the weights added up to exactly 16.
                    If success <> 16 Then
                        Select Case DAT_LED_Size
                            Case "L"
                                HDD_IconsFORM(1) = HDDLED_CLASSIC_I_L.Image
                                HDD_IconsFORM(3) = HDDLED_CLASSIC_R_L.Image
                                HDD_IconsFORM(5) = HDDLED_CLASSIC_W_L.Image
                                HDD_IconsFORM(7) = HDDLED_CLASSIC_W_L.Image
                            Case "N"
                                HDD_IconsFORM(1) = HDDLED_CLASSIC_I_N.Image
                                HDD_IconsFORM(3) = HDDLED_CLASSIC_R_N.Image
                                HDD_IconsFORM(5) = HDDLED_CLASSIC_W_N.Image
                                HDD_IconsFORM(7) = HDDLED_CLASSIC_W_N.Image
                            Case "S"
                                HDD_IconsFORM(1) = HDDLED_CLASSIC_I_S.Image
                                HDD_IconsFORM(3) = HDDLED_CLASSIC_R_S.Image
                                HDD_IconsFORM(5) = HDDLED_CLASSIC_W_S.Image
                                HDD_IconsFORM(7) = HDDLED_CLASSIC_W_S.Image
                        End Select
                    End If
            End Select

            'LOADING PNGS END

            Label_Speed_R.Text = "" : Label_Speed_W.Text = ""
            ' In DRIVELED mode, the background label fills the drive strip. Speed bars add 6
            ' pixels of height, and the read and write bars sit 5 and 2 pixels above the bottom. A
            ' strip 18 high becomes 24, with bars at y = 19 and y = 22.
            If DAT_LED_Type = "DRIVELED" Then
                HDDLED_Form.Visible = False
                Me.Label_Background.Location = New Point(0, 0)
                Me.Label_Background.Size = Me.MaximumSize
                Me.Label_Background.SendToBack() 'SEND DRIVELED BACKGROUND TO LAST POSITION
                ' The background is sized before this line, so it keeps the strip height and does
                ' not cover the bar area.
                If HDD_BarsSpeed Then Me.MaximumSize = New Size(Me.MaximumSize.Width, Me.MaximumSize.Height + 6)

                Me.Size = Me.MaximumSize
                Me.Label_Background.Visible = True
                Label_Speed_R.Location = New Point(0, Me.Size.Height - 5) : Label_Speed_R.Size = New Size(3, 2)
                Label_Speed_W.Location = New Point(0, Me.Size.Height - 2) : Label_Speed_W.Size = New Size(3, 2)
            Else
                Me.Label_Background.Visible = False
                ' In the image layouts, slot 1 sets the size of the form. With speed bars, 5
                ' pixels are added and the bars sit at icon height +1 and +3. A 16-pixel icon
                ' gives a form 21 high with bars at y = 17 and y = 19.
                Me.HDDLED_Form.Size = HDD_IconsFORM(1).Size
                Me.HDDLED_Form.Visible = True
                If HDD_BarsSpeed Then
                    Me.MaximumSize = New Size(HDD_IconsFORM(1).Size.Width, HDD_IconsFORM(1).Size.Height + 5)
                    Me.Size = Me.MaximumSize
                Else
                    Me.MaximumSize = HDDLED_Form.Size
                    Me.Size = HDDLED_Form.Size
                End If
                Label_Speed_R.Location = New Point(0, HDDLED_Form.Size.Height + 1) : Label_Speed_R.Size = New Size(3, 2)
                Label_Speed_W.Location = New Point(0, HDDLED_Form.Size.Height + 3) : Label_Speed_W.Size = New Size(3, 2)
            End If
            Label_Speed_R.Visible = HDD_BarsSpeed
            Label_Speed_W.Visible = HDD_BarsSpeed
            ' num is 0 only when every candidate drive failed its counter read. The message shown
            ' is chosen by searching the collected error text. Help pages are offered in the
            ' browser, and the function returns False without placing the form or checking free
            ' space.
            If num = 0 Then
                Update_LOG(counter_Errors, False, "", False)
                If counter_Errors.ToUpper.Contains("INPUT STRING WAS NOT IN A CORRECT FORMAT") Then
                    GA_Report_ERR("initDrive INPUT STRING WAS NOT IN A CORRECT FORMAT")
                    If my_MsgBox("No drives found! Your Windows Performance Counter is corrupt." & vbCrLf & vbCrLf & "Read this to fix your problem: http://support.microsoft.com/kb/300956" & vbCrLf & vbCrLf & "Open the Microsoft KB page?", Windows.Forms.MessageBoxIcon.Warning, True) = Windows.Forms.DialogResult.Yes Then
                        Process.Start("http://support.microsoft.com/kb/300956")
                    End If
                ElseIf counter_Errors.ToUpper.Contains("CATEGORY DOES NOT EXIST") Then
                    GA_Report_ERR("initDrive CATEGORY DOES NOT EXIST")
                    If my_MsgBox("No drives found! Your Windows Performance Counter is disabled." & vbCrLf & vbCrLf & "Read this to fix your problem: http://technet.microsoft.com/en-us/library/cc784382%28WS.10%29.aspx" & vbCrLf & vbCrLf & "Open the Microsoft Technet page?", Windows.Forms.MessageBoxIcon.Warning, True) = Windows.Forms.DialogResult.Yes Then
                        Process.Start("http://technet.microsoft.com/en-us/library/cc784382%28WS.10%29.aspx")
                    End If
                Else
                    GA_Report_ERR("initDrive no drives")
                    my_MsgBox("No drives found! Possible errors:" & vbCrLf & vbCrLf & counter_Errors, Windows.Forms.MessageBoxIcon.Warning, False)
                    If my_MsgBox("You can try to fix these errors by following these tips:" & vbCrLf & vbCrLf & "http://support.microsoft.com/kb/300956" & vbCrLf & vbCrLf & "http://technet.microsoft.com/en-us/library/cc784382%28WS.10%29.aspx" & vbCrLf & vbCrLf & "Open the Microsoft KB pages?", Windows.Forms.MessageBoxIcon.Warning, True) = Windows.Forms.DialogResult.Yes Then
                        Process.Start("http://support.microsoft.com/kb/300956")
                        Process.Start("http://technet.microsoft.com/en-us/library/cc784382%28WS.10%29.aspx")
                    End If
                End If
                my_MsgBox("The application will close. Please fix this error and execute again the software.", Windows.Forms.MessageBoxIcon.Information, False)
                GA_Report_ERR(counter_Errors)
                Return False
            End If
            ' Places the form according to the minimizedTray setting, hiding it at startup when
            ' the value is "Y".
            If Config_Read("minimizedTray", "", False) = "Y" Then
                setFormLocation(True) 'HIDE AT STARTUP
            Else
                setFormLocation(False) 'Set form location
            End If
        Else
            ' No rebuild happened on this call. The probe counter advances toward its clamp, and
            ' the controls from the last rebuild stay in place.
            HDD_LastRescan += 1
            If HDD_LastRescan > probe_MaxRescan Then HDD_LastRescan = probe_MaxRescan + 1
        End If

        ' Runs on every call, whether or not a rebuild happened, using whatever PRV_PCounter holds
        ' now. Any exception in this block is ignored.
        Try
            If HDD_FDS Then 'NOTIFY LOW FREE SPACE
                Dim low_Drives As String = ""
                For Each Item In PRV_PCounter
                    Try
                        ' Only monitored drives have pCounterR set, so excluded drives and empty
                        ' slots are skipped.
                        If Item.pCounterR IsNot Nothing Then
                            Dim myDriveInfo As New DriveInfo(Item.pDisk)
                            If myDriveInfo.IsReady Then
                                ' Free space is compared in bytes against HDD_FDS_Space. The
                                ' message shows megabytes: 524288000 bytes is listed as "500 MB".
                                If myDriveInfo.AvailableFreeSpace < HDD_FDS_Space Then
                                    'BOLD HDDLETTER
                                    low_Drives &= Item.pDisk
                                    low &= Item.pDisk & " only " & FormatNumber(myDriveInfo.AvailableFreeSpace / 1024 / 1024, 0) & " MB availables" & vbCrLf
                                    ' The font is only swapped when the colour actually changes,
                                    ' so a drive that stays low is not re-styled on every call.
                                    If Item.pLabelHDD.ForeColor <> Color.Red Then
                                        Item.pLabelHDD.ForeColor = Color.Red
                                        Try
                                            Item.pLabelHDD.Font = New Font(Item.pLabelHDD.Font, FontStyle.Bold)
                                        Catch ex As Exception

                                        End Try
                                    End If
                                Else
                                    'REMOVE BOLD
                                    If HDD_FDS_LastWarning.Contains(Item.pDisk) Then
                                        If Item.pLabelHDD.ForeColor <> Color.White Then
                                            Item.pLabelHDD.ForeColor = Color.White
                                            Try
                                                Item.pLabelHDD.Font = New Font(Item.pLabelHDD.Font, FontStyle.Regular)
                                            Catch ex As Exception

                                            End Try
                                        End If
                                    End If
                                End If
                            End If
                        End If

                    Catch ex As Exception

                    End Try
                Next
                ' The balloon appears when some drive is low and either the set of low drives,
                ' such as "C:D:", differs from the last warning, or repeat warnings are enabled.
                ' HDD_FDS_LastWarning is updated only when the balloon is shown.
                If (low <> "" And low_Drives <> HDD_FDS_LastWarning) Or (low <> "" And HDD_FDS_RepeatWarning) Then
                    HDD_FDS_LastWarning = low_Drives
                    HDDLED_SysTray.BalloonTipIcon = ToolTipIcon.Warning
                    HDDLED_SysTray.BalloonTipTitle = "Warning! Low disk space!"
                    HDDLED_SysTray.BalloonTipText = low
                    ' The timeout is in milliseconds, so 120000 requests two minutes.
                    HDDLED_SysTray.ShowBalloonTip(120000)
                End If
            End If
        Catch ex As Exception

        End Try
        HDD_Rescan = False
        Return True


    End Function
#End Region

End Class
