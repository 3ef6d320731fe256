''' <summary>
''' Holds the program-wide settings shared by the other modules: the product name, version and title
''' strings, a data file name and several key strings, a registry path string, the analytics ID,
''' domain and thread limit read by Module_GA, and LED display defaults. convert_ToGB divides a byte
''' count by 1024 three times and formats it. For example, 1610612736 bytes with one decimal gives
''' 1.5 where the culture uses a decimal point. On any exception it returns "??".
''' </summary>
Module Module_HDDLED

    Public CFG_PwdBytes() As Byte = {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}

    Public PRG_Name As String = "HDD LED Pro"
    Public PRG_Version As String = "1.30"
    Public PRG_Title As String = ""
    Public PRG_Copyright As String = "(C) 2019 HDD LED Pro - melnoro.example"
    Public PRG_KEY_DataFile As String = "melnoro-data.txt"
    Public PRG_KEY_Version As String = "#melnoro.ver:|#"
    Public PRG_KEY_UPD_URL As String = "#melnoro.upd:|#"
    Public PRG_KEY_UPD_DAT As String = "#melnoro.upd.dat:|#"
    Public PRG_KEY_UPD_MD5 As String = "#melnoro.upd.md5:|#"
    Public PRG_KEY_UPD_NEW As String = "#melnoro.upd.new:|#"
    Public PRG_REGISTRY As String = "HKEY_CURRENT_USER\Software\MelnoRo.com\"

    Public GA_ID As String = "UA-XXXXXXXXX-X"
    Public GA_Domain As String = "melnoro.example"
    Public GA_Active_Threads As Integer = 0
    Public GA_Max_Threads As Integer = 20

    Public DAT_LED_Size As String = "L"
    Public DAT_LED_Type As String = "DRIVELED"
    Public DAT_LED_SysTray As String = "DISK"

    Public Function convert_ToGB(my_Size As Long, Optional my_Decimal As Integer = 0) As String
        Try
            Return (FormatNumber(my_Size / 1024 / 1024 / 1024, my_Decimal))
        Catch
        End Try
        Return ("??")
    End Function

End Module
