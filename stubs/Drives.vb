' Stand-in for USB drives, compiled only off Windows (Mono on Linux has no drive letters).
' A folder named like a drive ("E:", "F:" ...) in the working folder is an inserted removable drive.
' It shadows My.Computer.FileSystem with the members Form1 calls; the file work is handed on to the
' real one, and a copy or move to or from a drive lasts at least its length at USB_MBPS MB/s
' (default 100), as a USB drive is far slower than this disk.
Namespace My
    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property FileSystem As New DriveStandIn
    End Class

    Friend Class DriveStandIn
        Public ReadOnly Property CurrentDirectory As String
            Get
                Return FileIO.FileSystem.CurrentDirectory
            End Get
        End Property

        Public ReadOnly Property Drives As List(Of StandInDrive)
            Get
                Dim list As New List(Of StandInDrive)
                For Each d In IO.DriveInfo.GetDrives()
                    list.Add(New StandInDrive(d.Name, d.DriveType, d.Name))
                Next
                Dim folders = IO.Directory.GetDirectories(CurrentDirectory, "?:")
                Array.Sort(folders, StringComparer.OrdinalIgnoreCase) ' drives are listed by letter
                For Each folder In folders
                    list.Add(New StandInDrive(IO.Path.GetFileName(folder) & "\", IO.DriveType.Removable, folder))
                Next
                Return list
            End Get
        End Property

        Public Function GetDriveInfo(ByVal drive As String) As StandInDrive
            For Each d In Drives
                If String.Equals(d.ToString, drive, StringComparison.OrdinalIgnoreCase) Then Return d
            Next
            Throw New IO.DriveNotFoundException(drive)
        End Function

        ' Mono's FileExists does not map the backslashes of a drive path such as E:\x, even under MONO_IOMAP.
        Public Function FileExists(ByVal file As String) As Boolean
            Return FileIO.FileSystem.FileExists(file.Replace("\", "/"))
        End Function

        Public Sub DeleteFile(ByVal file As String)
            FileIO.FileSystem.DeleteFile(file)
        End Sub

        Public Sub CopyFile(ByVal source As String, ByVal destination As String)
            AtDriveSpeed(source, destination, Sub() FileIO.FileSystem.CopyFile(source, destination))
        End Sub

        Public Sub MoveFile(ByVal source As String, ByVal destination As String, ByVal overwrite As Boolean)
            AtDriveSpeed(source, destination, Sub() FileIO.FileSystem.MoveFile(source, destination, overwrite))
        End Sub

        Private Sub AtDriveSpeed(ByVal source As String, ByVal destination As String, ByVal work As Action)
            Dim took = Stopwatch.StartNew()
            work()
            If source Like "[A-Za-z]:\*" OrElse destination Like "[A-Za-z]:\*" Then
                Dim speed = Val(If(Environment.GetEnvironmentVariable("USB_MBPS"), "100")) * 1024 * 1024
                Dim length As Long
                Using file = IO.File.OpenRead(destination) ' FileInfo does not follow MONO_IOMAP
                    length = file.Length
                End Using
                Dim rest = length / speed * 1000 - took.ElapsedMilliseconds
                If rest > 0 Then Threading.Thread.Sleep(CInt(rest))
            End If
        End Sub
    End Class

    Friend Class StandInDrive
        Private ReadOnly Name As String
        Private ReadOnly Folder As String
        Public ReadOnly DriveType As IO.DriveType

        Public Sub New(ByVal name As String, ByVal driveType As IO.DriveType, ByVal folder As String)
            Me.Name = name
            Me.DriveType = driveType
            Me.Folder = folder
        End Sub

        ' The total size of the file system that holds the drive's folder.
        Public ReadOnly Property TotalSize As Long
            Get
                Return New IO.DriveInfo(Folder).TotalSize
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class
End Namespace
