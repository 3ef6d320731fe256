' Sends page-view hits to the Google Analytics __utm.gif endpoint on background threads. The
' public tracking and reporting routines build a page path tagged by GA_Generate_APP_ID and pass
' it to GA_Send, which builds the full request URL and starts a thread running GA_Thread.
' GA_Thread downloads that URL with retries and keeps GA_Active_Threads counted with Interlocked
' calls; GA_Send reads that count as its limit check. Failures go to Update_LOG and never reach
' the callers.
Imports System.Web

Module Module_GA

    Public Sub GA_Send(my_Page As String)
        Try

            ' The count only goes up once a started thread reaches GA_Thread, so threads that have
            ' been started but have not run yet are not counted here.
            If (GA_Active_Threads > GA_Max_Threads) Then
                Update_LOG("[WARNING] GA_Send(" & my_Page & "): too many threads (" & GA_Active_Threads & ")", False, "", False)
                Exit Sub
            End If

            Dim rnd As New Random

            ' A 9-digit random number with "0" appended gives a 10-digit id, e.g. 123456789
            ' becomes "1234567890". It is used both as utmn and inside the __utma cookie value.
            Dim r As String = rnd.Next(100000000, 999999999).ToString & "0"

            ' Whole seconds since the Unix epoch in UTC. The same value fills every timestamp slot
            ' of the utmcc cookie.
            Dim time As Integer = CInt((DateTime.UtcNow - New DateTime(1970, 1, 1, 0, 0, 0)).TotalSeconds)

            Dim my_url As String = "http://www.google-analytics.com/__utm.gif?utmwv=4.7.2"

            ' Only my_Page is URL-encoded here. The utmcc cookie text is already percent-encoded
            ' inside the literal.
            my_url &= "&utmn=" & r & "&utmhn=" & GA_Domain & "&utmcs=UTF-8&utmsr=-&utmsc=-&utmul=en-us&utmje=0&utmfl=-&utmdt=-&utmhid=" & rnd.Next(1000000000) & "&utmr=-&utmp=" & HttpUtility.UrlEncode(my_Page) & "&utmac=" & GA_ID & "&utmcc=__utma%3D1." & r & "." & time & "." & time & "." & time & ".2%3B%2B__utmz%3D1." & time & ".1.1.utmcsr%3D(direct)%7Cutmccn%3D(direct)%7Cutmcmd%3D(none)%3B"

            Try

                ' The URL reaches GA_Thread as the thread's object argument, so GA_Send returns
                ' without waiting for the request.
                Dim thread As New Threading.Thread(New Threading.ParameterizedThreadStart(AddressOf GA_Thread))
                thread.Priority = Threading.ThreadPriority.Normal
                thread.Start(my_url)

            Catch ex As Exception
                Update_LOG("[ERROR] GA_Send.Thread(" & my_Page & "): " & ex.Message, False, "", False)
            End Try

        Catch ex As Exception

            Update_LOG("[ERROR] GA_Send(" & my_Page & "): " & ex.Message, False, "", False)

        End Try

    End Sub

    Public Sub GA_Track_APP()
        Try

            GA_Send("/trackApp?ID=" & GA_Generate_APP_ID())

        Catch
        End Try
    End Sub

    Public Sub GA_Track(my_TrackCode As String, Optional my_ValueData As String = "")
        ' The "&VDT=" parameter is added only when a value is given, so an empty value leaves the
        ' path as "/track<code>?ID=...".
        If (my_ValueData <> "") Then my_ValueData = "&VDT=" & my_ValueData
        Try
            GA_Send("/track" & my_TrackCode & "?ID=" & GA_Generate_APP_ID() & my_ValueData)
        Catch
        End Try
    End Sub

    Public Sub GA_Report_LOG(my_LOG As String)
        Try
            ' Spaces become underscores before GA_Send URL-encodes the whole path.
            GA_Send("/reportAPP?ID=" & GA_Generate_APP_ID() & "&LOG=" & my_LOG.Replace(" ", "_"))
        Catch
        End Try
    End Sub

    Public Sub GA_Report_ERR(my_LOG As String)
        Try
            GA_Send("/reportERR?ID=" & GA_Generate_APP_ID() & "&LOG=" & my_LOG.Replace(" ", "_"))
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Returns "" if reading the program globals throws, so the hit is still sent with an empty ID.
    ''' </summary>
    Private Function GA_Generate_APP_ID() As String
        Try
            ' Gives e.g. "MelnoRo_1.30", with ".LIC" appended when licensed.
            Dim my_ID As String = PRG_Name.Replace(" ", "") & "_" & PRG_Version
            If (PRG_Licensed = True) Then my_ID &= ".LIC"
            Return my_ID
        Catch
        End Try
        Return ("")
    End Function

    Private Sub GA_Thread(my_URL As String)
        Try
            Dim retries As Integer = 0
            Threading.Interlocked.Increment(GA_Active_Threads)
            ' At most three attempts, 500 ms apart. The loop has no condition, so only Exit Do or an
            ' exception ends it.
            Do
                If (PRG_Exit = True) Then Exit Sub
                retries += 1
                Using webU As New Net.WebClient
                    Dim bytes_GET As Byte() = Nothing
                    webU.Headers.Add(Net.HttpRequestHeader.UserAgent, "Mozilla/5.0 (Windows NT 6.1; WOW64) AppleWebKit/537.36 (KHTML, like Gecko) Chrome/34.0.1847.116 Safari/537.36")
                    Try : bytes_GET = webU.DownloadData(my_URL)
                    Catch ex As Exception
                        ' A 404 or 503 becomes a new exception, which skips the remaining attempts
                        ' and goes to the outer log. A 407 leaves the loop as if the request had
                        ' succeeded. Any other failure leaves bytes_GET as Nothing, so the loop
                        ' retries.
                        If (ex.Message.Contains("404") = True) Then
                            Throw New Exception("404 not found")
                        ElseIf (ex.Message.Contains("503") = True) Then
                            Throw New Exception("503 too many requests")
                        ElseIf (ex.Message.Contains("407") = True) Then
                            Exit Do
                        End If
                    End Try
                    If bytes_GET IsNot Nothing Then Exit Do
                End Using
                ' With repeated failures, retries reaches 3 on the third pass, and "timeout" is
                ' thrown and logged.
                If (retries > 2) Then Throw New Exception("timeout")
                System.Threading.Thread.Sleep(500)
                Application.DoEvents()
            Loop
            Threading.Interlocked.Decrement(GA_Active_Threads)
        Catch ex As Exception
            Update_LOG("ERROR [GA_Thread(" & my_URL & ")] [" & ex.Message & "] " & ex.StackTrace, False, "", False)
            ' The counter is decremented here too, so threads that fail are not counted
            ' afterwards.
            Threading.Interlocked.Decrement(GA_Active_Threads)
        End Try
    End Sub

End Module
