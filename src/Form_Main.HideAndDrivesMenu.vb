' Runs the main form's menu items for hiding the window, hiding the tray icon and choosing which
' drives are monitored. Toggling a drive item refuses to leave every drive unchecked. It then
' saves the unchecked items' Tags as the excluded-drive list and re-initialises the drives.
Imports MELNORO.Module_MyFunctions

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripMenuItem_Hide_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Hide.Click
        If GLB_FRM_Main_Visible = True Then
            setFormLocation(True)
        Else
            setFormLocation(False)
        End If
    End Sub

    Private Sub ToolStripMenuItem_HideSysTray_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_HideSysTray.Click
        ' The check mark means the tray icon is hidden, so Checked and Visible are always set
        ' opposite.
        If ToolStripMenuItem_HideSysTray.Checked Then
            ToolStripMenuItem_HideSysTray.Checked = False
            HDDLED_SysTray.Visible = True
        Else
            ToolStripMenuItem_HideSysTray.Checked = True
            HDDLED_SysTray.Visible = False
        End If
    End Sub

    Private Sub ToolStripMenu_DrivesMonitor(sender As Object, e As EventArgs)
        ' sender is Object, so Checked is reached by late binding, and the handler toggles it
        ' itself.
        If sender.checked = True Then
            sender.checked = False
        Else
            sender.checked = True
        End If
        Dim Checked_count As Integer = 0
        ' Counting happens after the toggle, so unchecking the last checked item gives zero.
        For Each ToolStripMenu As ToolStripMenuItem In ToolStripMenuItem_HDDMonitor.DropDownItems
            If ToolStripMenu.Checked = True Then
                Checked_count += 1
            End If
        Next
        If Checked_count = 0 Then
            my_MsgBox("Cannot disable all drives! At least one HDD should be selected!", MessageBoxIcon.Exclamation, False)
            ' The item is re-checked, but saving and re-initialising still run below.
            sender.checked = True
        End If
        Manage_DrivesMonitor()
        initDrives(True)
    End Sub

    Private Sub Manage_DrivesMonitor()
        Dim Hdd_List As String = ""
        If PRV_PCounter IsNot Nothing AndAlso PRV_PCounter.Length > 0 Then
            For Each counter As str_Counter In PRV_PCounter
                If counter.pTSMenu.Checked = False Then
                    ' Tags C and D unchecked give "|C|D|"; with none unchecked the list is "|".
                    Hdd_List &= "|" & counter.pTSMenu.Tag
                End If
            Next
            Hdd_List &= "|"
        End If
        ' With no counters, an empty string is saved.
        Config_Save("HDDtoNotMonitor", Hdd_List, "", False, False)
    End Sub

End Class
