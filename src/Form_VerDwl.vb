Option Strict Off
Option Explicit On

Imports System.Security.Cryptography
Imports System.IO
''' <summary>
''' A two-step update dialog driven by one button. The first click downloads the update file and
''' checks its MD5 against WEB_EXEUPD_MD5. The second click writes a batch file from
''' WEB_Updater_DATA, starts it, and closes the program.
''' </summary>
Public Class Form_VerDwl

    ''' <summary>
    ''' Selects which step Button_Dwl runs. It is set to True only after the file exists, its hash
    ''' matches and WEB_Updater_DATA is non-empty.
    ''' </summary>
    Dim PRV_ZIP_Downloaded As Boolean = False
    Private Sub Form_VerDwl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Form tag and status
        Me.Text = " " & PRG_Name & " - new version available!"
        Me.WindowState = FormWindowState.Normal
        TSSL_Status.Text = ""

    End Sub

    ''' <summary>
    ''' Fills the version labels and builds the changelog from WEB_EXEUPD_NEW, a "|"-separated list.
    ''' For example, "Fix A|Add B" gives the header followed by the lines "- Fix A" and "- Add B".
    ''' </summary>
    Public Sub showVerDwl(my_NewVer As String)
        Dim my_News_Lines As String()

        ' stat tab setup
        Label_CurVer.Text = "Installed version: " & PRG_Version
        Label_NewVer.Text = "New version available: " & my_NewVer
        TextBox_News.Text = "What's new in " & my_NewVer & ":" & vbNewLine & vbNewLine

        ' show new release infos
        If WEB_EXEUPD_NEW = "" Then
            ' Assigns rather than appends, so the "What's new" header set above is replaced.
            TextBox_News.Text = "changelog not available. Check the site for more info."
        Else
            my_News_Lines = WEB_EXEUPD_NEW.Split("|"c)
            For Each RelInfo In my_News_Lines
                TextBox_News.Text += "- " & RelInfo & vbNewLine
            Next
        End If

        Label_CurVer.Focus()

        ' show form
        Me.Show()
    End Sub

    Private Sub Label_Site_Click(sender As Object, e As EventArgs) Handles PictureBox_Site.Click, Label_Site.Click
        Process.Start(WEB_Site_URL)
    End Sub

    Private Sub Button_Dwl_Click(sender As Object, e As EventArgs) Handles Button_Dwl.Click
        ' Disabled for the whole handler so repeated clicks cannot start a second run while this
        ' one works.
        Button_Dwl.Enabled = False

        If PRV_ZIP_Downloaded = True Then
            ' second click, exec batch and exit

            Dim my_BATCH_Path, NewBatchData, myDrive, myFolder As String

            ' Default batch name. If the old copy cannot be deleted, Get_Unique_Filename supplies
            ' a fresh name so a locked file does not block writing.
            my_BATCH_Path = "updater.bat"
            NewBatchData = ""

            ' delete Batch file
            Try
                If File.Exists(DAT_Path & my_BATCH_Path) Then
                    File.Delete(DAT_Path & my_BATCH_Path)
                End If
            Catch ex As Exception
                GA_Report_ERR("Updater.deleteBatch_" & DAT_Path & my_BATCH_Path)
                Update_LOG("ERROR [Button_Dwl_Click.FileDelete(" & "updater.bat" & ")] [" & ex.Message & "]", False, "", False)
                my_BATCH_Path = Get_Unique_Filename(DAT_Path, "bat")
            End Try

            ' create recreate batch file
            Try
                ' check path
                If Mid(DAT_Path, 2, 1) <> ":" Then
                    ' Mid(DAT_Path, 2, 1) expects a drive-letter path such as "C:\...". A UNC path
                    ' like "\\server\..." has "\" there, so the update is abandoned and the
                    ' downloaded file is removed, with any delete error ignored.
                    GA_Report_ERR("Updater.wrongPath_" & DAT_Path)
                    my_MsgBox("Sorry, the autoupdater works only on local hard drive and cannot be launched on network path." & vbCrLf & vbCrLf & "You should download the new version manually.", MessageBoxIcon.Error, False)
                    Try
                        File.Delete(DAT_Path & WEB_EXEUPD_DAT)
                    Catch ex2 As Exception
                    End Try
                    Exit Sub
                End If

                ' create updater
                Dim writer As New StreamWriter(DAT_Path & my_BATCH_Path, False)

                ' get batch data
                NewBatchData = WEB_Updater_DATA.Replace("%PRGNAME%", PRG_Name)
                ' Fills the template placeholders: %PRGNAME% with the program name, %PRGEXE% with
                ' the running executable's file name, and %PRGUPD% with the downloaded update file
                ' name.
                NewBatchData = NewBatchData.Replace("%PRGEXE%", System.IO.Path.GetFileName(Application.ExecutablePath))
                NewBatchData = NewBatchData.Replace("%PRGUPD%", WEB_EXEUPD_DAT)

                ' fix drive/folder change
                myDrive = Strings.Left(DAT_Path, 2)
                ' For DAT_Path "D:\Apps\Tool\", myDrive is "D:" and myFolder is "\Apps\Tool\". The
                ' batch switches drive first, because cd alone does not change the current drive
                ' in cmd.
                myFolder = Mid(DAT_Path, 3)

                ' use no CMD window mode
                writer.WriteLine(myDrive)
                writer.WriteLine("cd """ & myFolder & """")
                writer.WriteLine(NewBatchData)

                writer.Close()
            Catch ex As Exception
                GA_Report_ERR("Updater.batchWrite_" & ex.Message)
                Update_LOG("ERROR [Button_Dwl_Click.StreamWrite(" & my_BATCH_Path & ")] [" & ex.Message & "]", False, "", False)
                my_MsgBox("ERROR cannot write updater batch file, verify the log!", MessageBoxIcon.Error, False)
                ' Lets the user retry. PRV_ZIP_Downloaded stays True, so the next click goes
                ' straight back to writing the batch.
                Me.Button_Dwl.Enabled = True
                Exit Sub
            End Try

            ' execute and exit
            Process.Start(DAT_Path & my_BATCH_Path)

            ' PRG_Exit and Form_Main.Timer_Close take part in shutdown. While PRG_Loading is set,
            ' only this dialog is closed; otherwise the main form is closed.
            PRG_Exit = True
            Form_Main.Timer_Close.Enabled = True
            If PRG_Loading Then
                Me.Close()
            Else
                Form_Main.Close()
            End If

        Else ' download
            Dim downloadFailed As Boolean = False
            Dim downloadURL As String

            downloadURL = WEB_EXEUPD_URL


            TSSL_Status.Text = "Downloading new version..."
            Button_Dwl.Text = "Downloading, please wait..."
            ' The updater template is fetched here if it was not loaded earlier. It is checked
            ' again after the download, and an empty template counts as a failed download.
            If WEB_Updater_DATA = "" Then
                ' reads web data
                WEB_Init_DATA(True)
            End If

            ' download .exe
            If WEB_Download(downloadURL, DAT_Path & WEB_EXEUPD_DAT, False, Nothing, False, False, False, False, False, True) IsNot Nothing Then

                ' compute download file MD5
                If Not File.Exists(DAT_Path & WEB_EXEUPD_DAT) Then
                    ' file not found
                    my_MsgBox("ERROR update file " & WEB_EXEUPD_DAT & " not found, verify the log!", MessageBoxIcon.Error, False)
                    downloadFailed = True
                Else
                    Dim downloadMD5 As String = ""
                    Dim MD5 As MD5CryptoServiceProvider

                    MD5 = New MD5CryptoServiceProvider
                    Dim fs As FileStream = New FileStream(DAT_Path & WEB_EXEUPD_DAT, FileMode.Open, FileAccess.Read)
                    ' The hash is compared as a Base64 string, so WEB_EXEUPD_MD5 must hold the
                    ' digest in Base64, not hex. The comparison is case-sensitive.
                    downloadMD5 = Convert.ToBase64String(MD5.ComputeHash(fs))
                    fs.Close()

                    If downloadMD5 <> WEB_EXEUPD_MD5 Then
                        ' ERROR downloading file
                        my_MsgBox("ERROR: updater file has not been downloaded correctly, please retry!", MessageBoxIcon.Error, False)
                        downloadFailed = True
                    ElseIf WEB_Updater_DATA = "" Then
                        ' ERROR downloading file
                        my_MsgBox("ERROR: updater module has not been downloaded correctly, please retry!", MessageBoxIcon.Error, False)
                        downloadFailed = True
                    End If
                End If

                ' On failure PRV_ZIP_Downloaded stays False, so the next click repeats the
                ' download.
                If downloadFailed Then

                    ' DOWNLOAD ERROR
                    TSSL_Status.Text = "Download error, please retry"
                    Button_Dwl.Text = "Download new version and update"

                Else
                    ' update and launch
                    PRV_ZIP_Downloaded = True
                    Button_Dwl.Text = "Click here to update and launch new version!"
                    TSSL_Status.Text = "New version downloaded!"

                End If

            Else
                ' DOWNLOAD ERROR
                TSSL_Status.Text = "Download error, please retry"
                Button_Dwl.Text = "Download new version and update"
            End If
        End If

        ' Reached after both the download step and a failed or successful attempt, restoring the
        ' button for the next click.
        Button_Dwl.Enabled = True

    End Sub

End Class
