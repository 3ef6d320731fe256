Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs every test on one UI thread, as the program runs on one (My.Forms keeps one default
''' instance per thread). Message boxes that the program shows are closed and their texts kept.
''' </summary>
Public Module TestUI
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private UIThread As Thread

    Public Sub OnUI(my_Action As Action)
        If UIThread Is Nothing Then
            UIThread = New Thread(AddressOf Pump) With {.IsBackground = True}
            UIThread.SetApartmentState(ApartmentState.STA)
            UIThread.Start()
        End If
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim
        Work.Add(Sub()
                     Try
                         my_Action()
                     Catch ex As Exception
                         failure = ex
                     End Try
                     done.Set()
                 End Sub)
        If Not done.Wait(180000) Then Throw New TimeoutException()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private Sub Pump()
        Dim closer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        If f.GetType().Name = "MessageBoxForm" Then
                                            Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                                            f.Close()
                                        End If
                                    Next
                                End Sub
        closer.Start()
        Do
            Dim job As Action = Nothing
            If Work.TryTake(job, 20) Then job() Else Application.DoEvents()
        Loop
    End Sub

    ''' <summary>Lets the program's timers and windows run for a while.</summary>
    Public Sub Wait(my_Milliseconds As Integer)
        Dim until As DateTime = Now.AddMilliseconds(my_Milliseconds)
        While Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>Clears the settings (.ini and registry) and the open windows, then starts Form_Main
    ''' as My.Application does: its default instance is shown and Form_Main_Load runs.</summary>
    Public Sub StartProgram(Optional my_Settings As String = "")
        StopProgram()
        Init_PRG_Data(Application.ExecutablePath)
        File.WriteAllText(DAT_Config, my_Settings)
        Using my_Key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
            my_Key.DeleteValue(PRG_Name, False)
        End Using
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\MelnoRo.com", False)
        PRG_Licensed = False : PRG_License_Expired = False
        RestartProgram()
    End Sub

    ''' <summary>Closes the program and starts it again with the settings it saved.</summary>
    Public Sub RestartProgram()
        StopProgram()
        Messages.Clear()
        Form_Main.Show()
        Wait(300)
    End Sub

    Public Sub StopProgram()
        My.Forms.Form_About = Nothing
        My.Forms.Form_Register = Nothing
        My.Forms.Form_VerDwl = Nothing
        My.Forms.Form_Main = Nothing
        PRG_Exit = False
    End Sub

    ''' <summary>Calls one of the program's private handlers, as its event would.</summary>
    Public Sub Raise(my_Target As Object, my_Handler As String, Optional my_Args As EventArgs = Nothing)
        my_Target.GetType().GetMethod(my_Handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(my_Target, {Nothing, If(my_Args, EventArgs.Empty)})
    End Sub

    ''' <summary>A left click on the tray icon, raised the way Mono raises it: Click with plain
    ''' EventArgs, then MouseClick with the button.</summary>
    Public Sub ClickTray()
        Dim my_Icon As NotifyIcon = Form_Main.HDDLED_SysTray
        my_Icon.GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(my_Icon, {EventArgs.Empty})
        my_Icon.GetType().GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(my_Icon, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
    End Sub

    Public Function GetField(my_Target As Object, my_Name As String) As Object
        Return my_Target.GetType().GetField(my_Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(my_Target)
    End Function

    Public Sub SetField(my_Target As Object, my_Name As String, my_Value As Object)
        my_Target.GetType().GetField(my_Name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(my_Target, my_Value)
    End Sub

    ''' <summary>The LED window's image for state 1 (idle), 3 (read) or 5 (write).</summary>
    Public Function FormLED(my_Slot As Integer) As Image
        Return CType(GetField(Form_Main, "HDD_IconsFORM"), Bitmap())(my_Slot)
    End Function
End Module
