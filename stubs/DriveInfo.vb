' STAND-IN for Windows' drive letters. Mono names a drive by its mount point ("/", "/mnt/usb"),
' while the program knows a drive by its letter (its menu, the drives not to monitor, its counters
' and its disk space check). Compiled into the program only when not building on Windows; declared
' as System.IO.DriveInfo, so inside this program it takes the framework's place. Only the members
' the program calls. GetDrives gives Mono's own drives in Mono's order, lettered from C:; the
' volume label is the mount point, and the drive type, readiness and free space are those of
' Mono's drive. A letter that no drive has throws.
Namespace Global.System.IO
    Public Class DriveInfo
        ' The framework's own DriveInfo, which this class hides by name inside the program.
        Private Shared ReadOnly PRV_MonoDriveInfo As Type = GetType(FileInfo).Assembly.GetType("System.IO.DriveInfo")
        Private ReadOnly PRV_Drive As Object

        Public ReadOnly Property Name As String

        Private Sub New(my_Name As String, my_Drive As Object)
            Name = my_Name
            PRV_Drive = my_Drive
        End Sub

        ''' <summary>The drive with the letter that driveName ("D:") starts with, in any case.</summary>
        Public Sub New(driveName As String)
            For Each my_Drive As DriveInfo In GetDrives()
                If String.Equals(Strings.Left(my_Drive.Name, 1), Strings.Left(driveName, 1), StringComparison.OrdinalIgnoreCase) Then
                    Name = my_Drive.Name
                    PRV_Drive = my_Drive.PRV_Drive
                    Return
                End If
            Next
            Throw New ArgumentException("Could not find the drive '" & driveName & "'.")
        End Sub

        Public Shared Function GetDrives() As DriveInfo()
            Dim my_Drives As Array = PRV_MonoDriveInfo.GetMethod("GetDrives").Invoke(Nothing, Nothing)
            Dim my_Letters(my_Drives.Length - 1) As DriveInfo
            For i As Integer = 0 To my_Drives.Length - 1
                my_Letters(i) = New DriveInfo(Chr(Asc("C"c) + i) & ":\", my_Drives(i))
            Next
            Return my_Letters
        End Function

        Public ReadOnly Property VolumeLabel As String
            Get
                Return PRV_Drive.Name
            End Get
        End Property

        Public ReadOnly Property DriveType As DriveType
            Get
                Return PRV_Drive.DriveType
            End Get
        End Property

        Public ReadOnly Property IsReady As Boolean
            Get
                Return PRV_Drive.IsReady
            End Get
        End Property

        Public ReadOnly Property AvailableFreeSpace As Long
            Get
                Return PRV_Drive.AvailableFreeSpace
            End Get
        End Property
    End Class
End Namespace
