' Starts the failing-disk stand-in (stubs/BadSectorDisk) on a new temporary folder; Dispose unmounts it
Public Class FailingDisk
    Implements IDisposable

    ''' <summary>
    ''' Each instance mounts on its own random temporary folder, and Dispose deletes it again.
    ''' </summary>
    Public ReadOnly MountPoint As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Public ReadOnly DataFile As String = Path.Combine(MountPoint, "data.bin")
    Private ReadOnly server As Process

    Public Sub New(size As Long, ParamArray badRanges() As String)
        Directory.CreateDirectory(MountPoint)
        Dim exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BadSectorDisk.exe")
        ' The bad-range strings are passed through unchanged as "first-last" or "first-last:N"
        ' arguments.
        Dim info As New ProcessStartInfo("mono", String.Join(" ", {exe, MountPoint, size.ToString}.Concat(badRanges))) With {.UseShellExecute = False}
        info.EnvironmentVariables("MONO_PATH") = "/usr/lib/mono-fuse"
        server = Process.Start(info)
        ' data.bin appears only once the mount is serving, so this waits up to 100 × 100 ms, about
        ' 10 s.
        For i = 1 To 100
            If File.Exists(DataFile) Then Return
            Threading.Thread.Sleep(100)
        Next
        ' A constructor that throws gets no Dispose from Using, so the mount and folder are
        ' cleaned up here.
        Dispose()
        Throw New TimeoutException("BadSectorDisk did not mount " & MountPoint)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Unmounting ends the server. It is killed only if it is still running after 10 s, and the
        ' now-empty folder can then be deleted.
        Process.Start("fusermount", "-u " & MountPoint).WaitForExit()
        If Not server.WaitForExit(10000) Then server.Kill()
        Directory.Delete(MountPoint)
    End Sub
End Class
