' STAND-IN for Process.Start of a web address or of a file to open: Debian's Mono 6.8 finds
' xdg-open for such a call but never runs it, and throws Win32Exception "Cannot find the specified
' file". Compiled into the program only when not building on Windows; declared as
' System.Diagnostics.Process, so inside this program it takes the framework's place. Only the
' member the program calls: Start hands the address or file to xdg-open on PATH (stubs/bin/xdg-open
' under the start command) and waits for it, as Mono means to.
Namespace Global.System.Diagnostics
    Public Class Process
        Public Shared Sub Start(fileName As String)
            Shell("xdg-open """ & fileName & """", AppWinStyle.NormalFocus, True)
        End Sub
    End Class
End Namespace
