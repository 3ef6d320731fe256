''' <summary>
''' Shows the license state and lets the user register with an email and key, reading and updating
''' shared PRG_ globals through License_Check. A licensed copy gets read-only, masked fields and an
''' enabled Close button. An unlicensed copy gets editable fields, and Close stays disabled while
''' Timer_WAIT counts PRV_Timer down once per second. Closing with an expired license or trial ends
''' the whole application. Change_TB_State switches between "Register" and "Change Key" modes, and
''' Button_Register_Click reads that button text to know the mode.
''' </summary>
Public Class Form_Register
    ''' <summary>
    ''' Seconds left before Close unlocks for unlicensed users.
    ''' </summary>
    Private PRV_Timer As Int16 = 3
    Private Sub Form_Register_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If PRG_Licensed = True Then

            Button_Close.Enabled = True
            Button_Close.Text = "Close"
            Label_Version.Text = "REGISTERED VERSION - " & PRG_Licensed_TotalPCs & " users, expire " & PRG_Licensed_ExpireDate

            Change_TB_State(False)
            Exit Sub

        End If

        Button_Close.Enabled = False
        Change_TB_State(True)

        ' Starting at 3, the ticks show WAIT (2) and WAIT (1), then the third tick enables Close.
        PRV_Timer = 3
        Timer_WAIT.Interval = 1000
        Timer_WAIT.Enabled = True


        ' The expired license is checked before trial days, so its message wins even if demo days
        ' remain.
        If PRG_License_Expired = True Then
            Label_Version.Text = "LICENSE EXPIRED - buy a new one"
        ElseIf PRG_Demo_Days <= 0 Then
            Label_Version.Text = "TRIAL EXPIRED - buy a license"
        Else
            Label_Version.Text = "EVALUATION VERSION: " & PRG_Demo_Days & " DAYS REMAINING"
        End If

    End Sub
    Private Sub Button_Close_Click(sender As Object, e As EventArgs) Handles Button_Close.Click
        If PRG_Licensed = True Then
            Close()
        ElseIf PRG_License_Expired = True Then

            my_MsgBox("Your license has expired. Buy a new one to continue using this software." & vbCrLf & vbCrLf, MessageBoxIcon.Exclamation, False)
            PRG_Exit = True
            Application.Exit()

        ElseIf PRG_Demo_Days <= 0 Then
            my_MsgBox("Your trial period has expired. Buy a license to continue using this software." & vbCrLf & vbCrLf, MessageBoxIcon.Exclamation, False)
            PRG_Exit = True
            Application.Exit()
        Else
            Close()
        End If
    End Sub

    Private Sub Timer_WAIT_Tick(sender As Object, e As EventArgs) Handles Timer_WAIT.Tick
        PRV_Timer -= 1
        ' Clamped to zero and the timer is stopped, so the label is never updated again.
        If PRV_Timer <= 0 Then
            PRV_Timer = 0
            Button_Close.Text = "Close"
            Button_Close.Enabled = True
            Timer_WAIT.Enabled = False
            Exit Sub
        End If
        Button_Close.Text = "WAIT (" & PRV_Timer & ")"
    End Sub

    Private Sub Button_Register_Click(sender As Object, e As EventArgs) Handles Button_Register.Click
        ' In "Change Key" mode a click only reopens the fields with the full stored key; nothing
        ' is validated.
        If Button_Register.Text = "Change Key" Then
            Change_TB_State(True)
            TextBox_LIC_KEY.Text = PRG_Licensed_Key
            Exit Sub
        End If

        Button_Register.Enabled = False
        Button_Register.Text = "WAIT"

        ' License_Check always receives trimmed, upper-case values, which are also written back to
        ' the boxes.
        TextBox_LIC_EMAIL.Text = UCase(Trim(TextBox_LIC_EMAIL.Text))
        TextBox_LIC_KEY.Text = UCase(Trim(TextBox_LIC_KEY.Text))

        If TextBox_LIC_EMAIL.Text = "" Then
            my_MsgBox("Insert the email used to make the payment", MessageBoxIcon.Exclamation, False)
        ElseIf TextBox_LIC_KEY.Text = "" Then
            my_MsgBox("Insert the license key", MessageBoxIcon.Exclamation, False)
        Else
            License_Check(TextBox_LIC_EMAIL.Text, TextBox_LIC_KEY.Text)
            If PRG_Licensed = True Then

                my_MsgBox("Software registered, thank you!", MessageBoxIcon.Exclamation, False)

            ElseIf PRG_License_Expired = True Then
                my_MsgBox("Your license has expired. Buy a new one to continue using this software." & vbCrLf & vbCrLf, MessageBoxIcon.Exclamation, False)
            End If
        End If

        ' Runs on every path, including empty input, so the fields always end in the mode that
        ' matches PRG_Licensed.
        If PRG_Licensed = True Then
            Label_Version.Text = "REGISTERED VERSION - " & PRG_Licensed_TotalPCs & " users, expire " & PRG_Licensed_ExpireDate
            Change_TB_State(False)
        Else
            Change_TB_State(True)
        End If

        Button_Register.Enabled = True

    End Sub

    Private Sub Change_TB_State(my_Enabled As Boolean)
        If my_Enabled = True Then
            TextBox_LIC_EMAIL.ReadOnly = False
            TextBox_LIC_KEY.ReadOnly = False
            TextBox_LIC_EMAIL.BackColor = Color.White
            TextBox_LIC_KEY.BackColor = Color.White
            Button_Register.Text = "Register"
        Else
            TextBox_LIC_EMAIL.ReadOnly = True
            TextBox_LIC_KEY.ReadOnly = True
            TextBox_LIC_EMAIL.Text = PRG_Licensed_Email
            ' Only the first 24 characters of the key are shown, and five asterisks are appended
            ' even to a shorter key.
            TextBox_LIC_KEY.Text = Strings.Left(PRG_Licensed_Key, 24) & "*****"

            TextBox_LIC_EMAIL.BackColor = Color.LightGray
            TextBox_LIC_KEY.BackColor = Color.LightGray
            Button_Register.Text = "Change Key"
        End If
    End Sub

    Private Sub PictureBox_License_Click(sender As Object, e As EventArgs) Handles PictureBox_PayPal.Click, PictureBox_Bitcoin.Click, Label_License2.Click, Label_License1.Click
        Process.Start(WEB_Site_Buy_License_URL)
    End Sub

End Class
