''' <summary>
''' Decides whether the program runs licensed, expired or as a time-limited demo. License_Check is
''' the entry point: it asks License_Verify for a state string and maps each state to the shared
''' PRG_ flags, a message box and the registration form. License_Verify checks credentials online by
''' sending MD5 hashes of the email and key, and saves them encrypted in the config on success. When
''' the reply is empty or unusable, it falls back to the stored hash and expiry date instead. Each
''' call to License_Verify first resets PRG_Licensed_Last_State and PRG_Licensed_IP_Detected.
''' </summary>
Module Module_License

    Private PRV_LicenseCheckURL As String = "https://diskled.example/license/"

    Public PRG_Licensed As Boolean = False
    Public PRG_Licensed_Last_State As String = ""
    Public PRG_Licensed_TotalPCs As String = ""
    Public PRG_Licensed_ExpireDate As String = ""
    Public PRG_Licensed_Email As String = ""
    Public PRG_Licensed_Key As String = ""
    Public PRG_License_Expired As Boolean = False
    Public PRG_Licensed_IP_Detected As String = ""
    ''' <summary>
    ''' Days of demo left. License_Check recomputes it on the demo path and sets it to 0 for
    ''' expired, blacklisted or over-used licenses and for exceptions.
    ''' </summary>
    Public PRG_Demo_Days As Object = 7

    ''' <summary>
    ''' When both email and key are supplied, they are checked as new input, and a network error
    ''' shows a message and returns at once. When either is missing, the stored credentials are
    ''' used, and having none means demo mode. Returns True only for the "LICENSED" state; most
    ''' other outcomes open the registration form.
    ''' </summary>
    Public Function License_Check(Optional ByVal my_LIC_EMAIL As String = "", Optional ByVal my_LIC_KEY As String = "") As Boolean
        Try

            ' The flags are cleared first so that a failed or exceptional check never leaves an
            ' earlier licensed state in place.
            PRG_Licensed = False : PRG_License_Expired = False
            Dim my_State As String = ""

            ' CHECK ONLINE VIA POST
            If my_LIC_EMAIL <> "" And my_LIC_KEY <> "" Then
                my_State = License_Verify(my_LIC_EMAIL, my_LIC_KEY)
                If my_State = "ERR" Then
                    my_MsgBox("Network error while checking software license, please retry." & vbCrLf & vbCrLf & "In case you use a firewall/proxy verify that this software is allowed to communicate using the network.", MessageBoxIcon.Error, False)
                    Return False
                End If
            Else
                ' CHECK LOCAL CONFIG VIA GET
                my_State = License_Verify("", "")

                ' LICENSE NOT FOUND - DEMO
                If my_State = "" Then
                    PRG_Licensed = False

                    ' SAVE OR LOAD DEMO INSTALL TIME
                    Dim my_Data As String = Now.Year & "-" & Right("0" & Now.Month, 2) & "-" & Right("0" & Now.Day, 2)
                    ' The install date is stored encrypted as "yyyy-MM-dd", built from today just
                    ' above. On the first demo run nothing is stored yet, so today's date is saved
                    ' and used.
                    Dim my_Key As String = Config_Read("installDate", "", False)
                    If my_Key <> "" Then my_Key = my_Decrypt(my_Key, Nothing)
                    If my_Key = "" Then my_Key = my_Data : Config_Save("installDate", my_Encrypt(my_Data, Nothing), "", False, False)

                    Dim my_DateArray() As String = Split(my_Key, "-")
                    ' A stored value that does not split into three numeric parts throws here. The
                    ' outer catch then treats it as unlicensed with zero demo days.
                    Dim my_LDate As New Date(Convert.ToInt32(my_DateArray(0)), Convert.ToInt32(my_DateArray(1)), Convert.ToInt32(my_DateArray(2)))
                    ' The demo ends when more than 7 days have passed or the stored date lies in
                    ' the future. Example: installed 3 calendar days ago gives 7 - 3 = 4 days
                    ' left. The stored date is taken at midnight, so on the seventh day after
                    ' install AddDays(7) is already past and the count is 0.
                    If my_LDate.AddDays(7) < Now() Or my_LDate > Now() Then
                        PRG_Demo_Days = 0
                    Else
                        PRG_Demo_Days = 7 - DateDiff(DateInterval.Day, my_LDate, Now())
                    End If
                    ' The demo path always opens the registration form and returns False, even
                    ' with days left.
                    Form_Register.Show()
                    Return False
                End If
            End If

            ' The states come from License_Verify. "ERR" reaches this point only with stored
            ' credentials, since new input with "ERR" has already returned above.
            Select Case my_State
                Case "LICENSED"
                    PRG_Licensed = True
                    PRG_License_Expired = False
                    Return True
                Case "ERR"
                    PRG_Licensed = False
                    Form_Register.Show()
                    Return False
                Case "EXPIRED"
                    PRG_Licensed = False : PRG_License_Expired = True : PRG_Demo_Days = 0
                    Form_Register.Show()
                    Return False
                Case "BLACKLISTED"
                    my_MsgBox("Your license key has been blacklisted. Contact support.", MessageBoxIcon.Error, False)
                    PRG_Licensed = False : PRG_Demo_Days = 0
                    Form_Register.Show()
                    Return False
                Case "TOOMANY"
                    my_MsgBox("Your license has been used on too many computers (detected on " & PRG_Licensed_IP_Detected & " IP). Contact support.", MessageBoxIcon.Error, False)
                    PRG_Licensed = False : PRG_Demo_Days = 0
                    Form_Register.Show()
                    Return False
                Case "INVALID"
                    my_MsgBox("You entered a wrong license key." & vbCrLf & vbCrLf & "You can find the correct key in the mail with the license info.", MessageBoxIcon.Error, False)
                    PRG_Licensed = False
                    Form_Register.Show()
                    Return False
                Case "NOTFOUND"
                    my_MsgBox("You entered a wrong email." & vbCrLf & vbCrLf & my_LIC_EMAIL & " is not associated to any key.", MessageBoxIcon.Error, False)
                    PRG_Licensed = False
                    Form_Register.Show()
                    Return False
            End Select
            ' Reached for states without a case, such as the empty result License_Verify gives for
            ' an unrecognised reply to new credentials. PRG_Licensed is still False there, so the
            ' form is shown.
            If PRG_Licensed = False Then Form_Register.Show()
            Return PRG_Licensed
        Catch ex As Exception
            PRG_Demo_Days = 0
            PRG_Licensed = False
            Form_Register.Show()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns "" when no credentials exist or the reply has no known marker. Otherwise it returns
    ''' one of the state strings handled by License_Check, mirrored in PRG_Licensed_Last_State.
    ''' </summary>
    Private Function License_Verify(Optional ByVal my_LIC_EMAIL As String = "", Optional ByVal my_LIC_KEY As String = "") As String
        Try
            PRG_Licensed_Last_State = "" : PRG_Licensed_IP_Detected = "0"

            ' Email and key are normalised to trimmed upper case before hashing, so the hashes do
            ' not depend on letter case or surrounding spaces.
            my_LIC_EMAIL = UCase(Trim(my_LIC_EMAIL))
            my_LIC_KEY = UCase(Trim(my_LIC_KEY))

            ' READ NOT SET VALUES FROM INI FILE
            If my_LIC_EMAIL = "" Or my_LIC_KEY = "" Then
                ' If either argument is blank, both values are replaced by the stored ones, so
                ' half-filled input is never mixed with stored data.
                my_LIC_EMAIL = my_Decrypt(Config_Read("licenseEMAIL", "", False), Nothing)
                my_LIC_KEY = my_Decrypt(Config_Read("licenseKEY", "", False), Nothing)
            End If

            If my_LIC_EMAIL = "" Or my_LIC_KEY = "" Then
                PRG_Licensed_Last_State = "NULL"
                Return ""
            End If

            Dim my_VerifyOutput As String = ""
            Dim my_VerifyURL As String = ""

            my_VerifyURL = PRV_LicenseCheckURL
            Dim out_email As String = Calculate_MD5(my_LIC_EMAIL)
            Dim out_key As String = Calculate_MD5(my_LIC_KEY)
            ' Only MD5 hashes of the email and key go on the query string, along with the program
            ' name (spaces removed) and its version. No SID value is added to this request.
            my_VerifyOutput = WEB_Get(my_VerifyURL & "?LICemail=" & System.Web.HttpUtility.UrlEncode(out_email) & "&LICkey=" & System.Web.HttpUtility.UrlEncode(out_key) & "&PRG=" & System.Web.HttpUtility.UrlEncode(PRG_Name.Replace(" ", "") & PRG_Version), False)
            ' The GA_Report_ calls below carry the normalised plain email.
            Dim tmpLicKey As String = my_LIC_EMAIL

            If my_VerifyOutput Is Nothing Then
                GA_Report_ERR("License.ERR.0." & tmpLicKey)
                PRG_Licensed_Last_State = "ERR"
            ElseIf my_VerifyOutput = "" Or my_VerifyOutput.Contains("#LIC.ERR#") Or my_VerifyOutput.Contains("#LIC.CHECK.") = False Then
                GA_Report_ERR("License.ERR.1." & tmpLicKey)
                PRG_Licensed_Last_State = "ERR"
            End If

            ' RESULTS
            If PRG_Licensed_Last_State = "ERR" Then
                Dim my_HASH As String = ""
                my_HASH = my_Decrypt(Config_Read("licenseHASH", "", False), Nothing)
                PRG_Licensed_ExpireDate = my_Decrypt(Config_Read("licenseEXPIRE", "", False), Nothing)
                PRG_Licensed_TotalPCs = my_Decrypt(Config_Read("licensePCS", "", False), Nothing)
                ' For the offline check, the stored hash must equal the MD5 of the hashed email
                ' followed by the plain key, the same value saved after a valid online check. A
                ' stored expiry date that cannot be parsed is ignored, so the license stays valid.
                If my_HASH <> "" AndAlso my_HASH = Calculate_MD5(out_email & my_LIC_KEY) Then
                    Try
                        Dim my_ExpireDate As New Date(CInt(PRG_Licensed_ExpireDate.Split(CChar("-"))(0)), CInt(PRG_Licensed_ExpireDate.Split(CChar("-"))(1)), CInt(PRG_Licensed_ExpireDate.Split(CChar("-"))(2)))
                        ' The expiry date is taken at midnight, so the license counts as expired
                        ' from the start of the expiry day.
                        If Now() > my_ExpireDate Then ' EXPIRED - OFFLINE VERIFY
                            PRG_Licensed_Last_State = "EXPIRED"
                            Return "EXPIRED"
                        End If
                    Catch ex As Exception

                    End Try
                    PRG_Licensed_Email = my_LIC_EMAIL : PRG_Licensed_Key = my_LIC_KEY : PRG_Licensed_Last_State = "LICENSED"
                    Return "LICENSED" ' LICENSED - OFFLINE VERIFY
                Else
                    Return "ERR" ' LICENSE ERROR - OFFLINE VERIFY
                End If
            End If

            ' Markers are tested in this fixed order and the first match wins. A reply containing
            ' several markers therefore yields the earliest state in the sequence.
            If my_VerifyOutput.Contains("#WRONG.REQUEST#") Then
                GA_Report_LOG("License.WR." & tmpLicKey)
                PRG_Licensed_Last_State = "ERR"
                Return "ERR"
            End If

            If my_VerifyOutput.Contains("#LIC.CHECK.BLACKLISTED#") Then
                GA_Report_LOG("License.BLK." & tmpLicKey)
                PRG_Licensed_Last_State = "BLACKLISTED"
                Return "BLACKLISTED"
            End If

            If my_VerifyOutput.Contains("#LIC.CHECK.NOTFOUND#") Then
                GA_Report_LOG("License.NOTFOUND." & tmpLicKey)
                PRG_Licensed_Last_State = "NOTFOUND"
                Return "NOTFOUND"
            End If

            If my_VerifyOutput.Contains("#LIC.CHECK.INVALID#") Then
                GA_Report_LOG("License.INVALID." & tmpLicKey)
                PRG_Licensed_Last_State = "INVALID"
                Return "INVALID"
            End If

            If my_VerifyOutput.Contains("#LIC.CHECK.TOOMANY#") Then
                ' The detected IP count is parsed from the reply with the "#LIC.TOTALIP." marker
                ' pair and shown in License_Check's message.
                PRG_Licensed_IP_Detected = Parse_Page_Data(my_VerifyOutput, "#LIC.TOTALIP.|#", False, False, False, True)
                GA_Report_LOG("License.TOOMANY." & PRG_Licensed_IP_Detected & "." & tmpLicKey)
                PRG_Licensed_Last_State = "TOOMANY"
                Return "TOOMANY"
            End If

            If my_VerifyOutput.Contains("#LIC.CHECK.EXPIRED#") Then ' EXPIRED - ONLINE VERIFY
                GA_Report_LOG("License.EXPIRED." & tmpLicKey)
                PRG_Licensed_Last_State = "EXPIRED"
                Return "EXPIRED"
            End If

            ' A valid reply stores the email, key and hash encrypted, then the expiry date and PC
            ' count parsed from the reply. Later offline checks depend on these values.
            If my_VerifyOutput.Contains("#LIC.CHECK.VALID#") Then
                Config_Save("licenseEMAIL", my_Encrypt(my_LIC_EMAIL, Nothing), "", False, False)
                Config_Save("licenseKEY", my_Encrypt(my_LIC_KEY, Nothing), "", False, False)
                Config_Save("licenseHASH", my_Encrypt(Calculate_MD5(out_email & my_LIC_KEY), Nothing), "", False, False)

                PRG_Licensed_Email = my_LIC_EMAIL : PRG_Licensed_Key = my_LIC_KEY
                PRG_Licensed_ExpireDate = Parse_Page_Data(my_VerifyOutput, "#LIC.DATA.EXPIRE#|#", False, False, False, True)
                PRG_Licensed_TotalPCs = Parse_Page_Data(my_VerifyOutput, "#LIC.DATA.TOTALPCS#|#", False, False, False, True)
                PRG_Licensed_Last_State = "LICENSED"

                Config_Save("licenseEXPIRE", my_Encrypt(PRG_Licensed_ExpireDate, Nothing), "", False, False)
                Config_Save("licensePCS", my_Encrypt(PRG_Licensed_TotalPCs, Nothing), "", False, False)
                Return "LICENSED" ' LICENSED - ONLINE VERIFY
            End If
            GA_Report_LOG("License.NULLRESPONSE." & tmpLicKey)
            PRG_Licensed_Last_State = "NULL"

            Return "" ' NULL RESPONSE
        Catch ex As Exception
            PRG_Licensed_Last_State = "NULL"
            Return "" ' NULL RESPONSE
        End Try
    End Function

End Module
