' Stands in for a disk with bad sectors. It mounts a FUSE filesystem that serves one read-only
' file, data.bin, whose byte at offset n is (n mod 256). A read that touches a bad range fails
' with EIO; a weak range fails only its first N reads, and later ones read.
' Usage: MONO_PATH=/usr/lib/mono-fuse mono BadSectorDisk.exe <mountpoint> <size> [<first>-<last>[:<N>] ...]
' (first and last are byte offsets, both inside the range). Unmount with: fusermount -u <mountpoint>
Module BadSectorDisk
    Const DataPath As String = "/data.bin"

    Class Disk
        Inherits Mono.Fuse.FileSystem
        Public Size As Long
        Public ReadOnly BadRanges As New List(Of Long())    ' first, last, failures left (-1: always)

        Protected Overrides Function OnGetPathStatus(path As String, ByRef stat As Stat) As Errno
            stat = New Stat()
            If path = "/" Then
                stat.st_mode = FilePermissions.S_IFDIR Or NativeConvert.FromOctalPermissionString("0755")
                stat.st_nlink = 2
            ElseIf path = DataPath Then
                stat.st_mode = FilePermissions.S_IFREG Or NativeConvert.FromOctalPermissionString("0444")
                stat.st_nlink = 1
                stat.st_size = Size
            Else
                Return Errno.ENOENT
            End If
            Return 0
        End Function

        Protected Overrides Function OnReadDirectory(path As String, info As OpenedPathInfo, ByRef paths As IEnumerable(Of DirectoryEntry)) As Errno
            If path <> "/" Then Return Errno.ENOENT
            paths = {New DirectoryEntry("."), New DirectoryEntry(".."), New DirectoryEntry(DataPath.Substring(1))}
            Return 0
        End Function

        Protected Overrides Function OnOpenHandle(path As String, info As OpenedPathInfo) As Errno
            If path <> DataPath Then Return Errno.ENOENT
            If info.OpenAccess <> OpenFlags.O_RDONLY Then Return Errno.EACCES
            Return 0
        End Function

        Protected Overrides Function OnReadHandle(path As String, info As OpenedPathInfo, buf() As Byte, offset As Long, ByRef bytesWritten As Integer) As Errno
            Dim count = CInt(Math.Max(0, Math.Min(buf.Length, Size - offset)))
            For Each range In BadRanges
                If offset <= range(1) AndAlso offset + count > range(0) AndAlso range(2) <> 0 Then
                    If range(2) > 0 Then range(2) -= 1
                    Return Errno.EIO
                End If
            Next
            For i = 0 To count - 1
                buf(i) = CByte((offset + i) Mod 256)
            Next
            bytesWritten = count
            Return 0
        End Function
    End Class

    Sub Main(args() As String)
        Dim disk As New Disk With {.MountPoint = args(0), .Size = Long.Parse(args(1)), .EnableDirectIO = True, .MultiThreaded = False}
        For Each arg In args.Skip(2)
            Dim parts = arg.Split("-"c, ":"c)
            disk.BadRanges.Add({Long.Parse(parts(0)), Long.Parse(parts(1)), If(parts.Length > 2, Long.Parse(parts(2)), -1)})
        Next
        disk.Start()
    End Sub
End Module
