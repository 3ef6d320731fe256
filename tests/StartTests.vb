''' <summary>
''' Starts the program once with empty settings and checks everything the load sets up: one
''' indicator per drive, both timers, the settings written at load, the encrypted trial start date,
''' and the trial window with its close button still disabled.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub Start_BuildsLedStripSavesSettingsAndShowsTrial()
        OnUI(Sub()
                 StartProgram()
                 ' One indicator per drive that DriveInfo found and whose counter opened.
                 Dim my_LED = Form_Main.Controls.OfType(Of PictureBox).Where(Function(p) p.Name.StartsWith("PictureBox_HDD_")).ToList()
                 Assert.NotEmpty(my_LED)
                 Assert.Same(Form_Main.HDDLED_DriveLED_I.Image, my_LED(0).Image)
                 Assert.True(Form_Main.Visible)
                 Assert.True(Form_Main.Timer_LED.Enabled)
                 Assert.True(Form_Main.Timer_Rescan.Enabled)
                 ' Settings written by the load, the trial start encrypted.
                 Assert.Equal("50", Config_Read("refreshLED"))
                 Assert.Equal("N", Config_Read("minimizedTray"))
                 ' installDate decrypts to today's date, yet the plain date is absent from the
                 ' .ini, so the file holds it only encrypted.
                 Assert.Equal(Now.ToString("yyyy-MM-dd"), my_Decrypt(Config_Read("installDate"), Nothing))
                 Assert.DoesNotContain(Now.ToString("yyyy-MM-dd"), File.ReadAllText(DAT_Config))
                 ' The trial window.
                 Assert.True(Form_Register.Visible)
                 Assert.Equal("EVALUATION VERSION: 7 DAYS REMAINING", Form_Register.Label_Version.Text)
                 ' The close button stays disabled until the WAIT countdown ends.
                 Assert.False(Form_Register.Button_Close.Enabled)
                 Assert.False(PRG_Licensed)
             End Sub)
    End Sub
End Class
