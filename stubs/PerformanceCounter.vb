' STAND-IN for Windows' "LogicalDisk" performance counters, which Mono does not have (it reads 0
' without an error). Compiled into the program only when not building on Windows; declared as
' System.Diagnostics.PerformanceCounter, so inside this program it takes the framework's place.
' Only the members the program calls. For the LogicalDisk category it reads the sectors read and
' written (512 bytes each) from /proc/diskstats for the block device mounted at the drive of the
' instance (the drive letter the program passes, "C:", from stubs/DriveInfo.vb, matched in any case
' as Windows does); a category, counter or instance that does not exist throws, as on Windows.
Namespace Global.System.Diagnostics
    Public Class PerformanceCounter
        Inherits ComponentModel.Component
        Implements ComponentModel.ISupportInitialize

        Public Property CategoryName As String = ""
        Public Property CounterName As String = ""
        Public Property InstanceName As String = ""
        Public Property [ReadOnly] As Boolean = True

        Private PRV_LastBytes As Long = -1
        Private PRV_LastTime As DateTime
        Private PRV_Device As String

        Public ReadOnly Property RawValue As Long
            Get
                Return Read_Bytes()
            End Get
        End Property

        ''' <summary>Bytes per second since the previous call; 0 on the first call.</summary>
        Public Function NextValue() As Single
            Dim my_Bytes As Long = Read_Bytes()
            Dim my_Now As DateTime = DateTime.UtcNow
            Dim my_Value As Single = 0
            If PRV_LastBytes >= 0 AndAlso my_Now > PRV_LastTime Then
                my_Value = CSng((my_Bytes - PRV_LastBytes) / (my_Now - PRV_LastTime).TotalSeconds)
            End If
            PRV_LastBytes = my_Bytes
            PRV_LastTime = my_Now
            Return my_Value
        End Function

        Private Function Read_Bytes() As Long
            If CategoryName <> "LogicalDisk" Then Throw New InvalidOperationException("Category does not exist.")
            ' Fields of a /proc/diskstats line: major, minor, name, reads, merged, sectors read (5),
            ' ms reading, writes, merged, sectors written (9), ...
            Dim my_Field As Integer
            Select Case CounterName
                Case "Disk Read Bytes/sec" : my_Field = 5
                Case "Disk Write Bytes/sec" : my_Field = 9
                Case Else : Throw New InvalidOperationException("Counter '" & CounterName & "' does not exist in the specified Category.")
            End Select
            ' The device is found once, as Windows binds a counter to its instance once. A
            ' /proc/self/mountinfo line: id, parent, major:minor, root, mount point, ...
            If PRV_Device Is Nothing Then
                Dim my_MountPoint As String = New IO.DriveInfo(InstanceName).VolumeLabel
                For Each my_Line As String In IO.File.ReadAllLines("/proc/self/mountinfo")
                    Dim my_Parts As String() = my_Line.Split(" "c)
                    If my_Parts(4) = my_MountPoint Then PRV_Device = my_Parts(2)
                Next
            End If
            For Each my_Line As String In IO.File.ReadAllLines("/proc/diskstats")
                Dim my_Parts As String() = my_Line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                If my_Parts(0) & ":" & my_Parts(1) = PRV_Device Then Return CLng(my_Parts(my_Field)) * 512
            Next
            Throw New InvalidOperationException("Instance '" & InstanceName & "' does not exist in the specified Category.")
        End Function

        Public Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
