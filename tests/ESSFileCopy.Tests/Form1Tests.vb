''' <summary>
''' Drives the ESS_FileCopy form as a user would and checks the copied file, the log in TextBox3 and
''' the progress display. Each test gets a fresh temporary folder and a shown form, and Dispose
''' releases both. Error handling is tested against FailingDisk, whose data.bin holds n mod 256 at
''' offset n. Expected builds the bytes a copy should then hold.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Dispose deletes this folder recursively, along with every copy and output folder a test
    ''' makes in it.
    ''' </summary>
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly form As New ESS_FileCopy.Form1

    Public Sub New()
        Directory.CreateDirectory(dir)
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        Directory.Delete(dir, True)
    End Sub

    ' Raises the box's own drag event, so that Form1's Handles clause runs
    Private Shared Function Drag(box As TextBox, eventName As String, path As String) As DragEventArgs
        ' The data carries one path in the FileDrop format. The effect starts as None, so a test
        ' sees only what the handler sets.
        Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {path}), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
        ' OnDragEnter and OnDragDrop are protected members of Control, so they are reached through
        ' reflection and invoked on the box itself.
        GetType(Control).GetMethod("On" & eventName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, {e})
        Return e
    End Function

    ' Copies the stand-in's data.bin into dir as a user would, and returns the copy
    Private Function CopyFrom(disk As FailingDisk, retry As String, skip As String) As Byte()
        form.TextBox1.Text = disk.DataFile
        form.TextBox2.Text = dir
        form.CBoxRetry.Text = retry
        form.CBoxSkipSec.Text = skip
        form.Button1.PerformClick()
        ' The copy is named after the source with "_EssCopy" before the extension, so data.bin
        ' becomes data_EssCopy.bin.
        Return File.ReadAllBytes(Path.Combine(dir, "data_EssCopy.bin"))
    End Function

    ' The stand-in's bytes (n mod 256), with first to last filled
    Private Shared Function Expected(size As Integer, first As Integer, last As Integer, fill As Byte) As Byte()
        Dim bytes(size - 1) As Byte
        For n = 0 To size - 1
            ' Passing last = -1 fills nothing, so the result is the plain n mod 256 pattern.
            bytes(n) = If(n >= first AndAlso n <= last, fill, CByte(n Mod 256))
        Next
        Return bytes
    End Function

    <Fact>
    Public Sub DroppedFilesFillTheBoxes()
        Dim source = Path.Combine(dir, "a.bin")
        File.WriteAllText(source, "x")
        Dim folder = Directory.CreateDirectory(Path.Combine(dir, "out")).FullName

        Assert.Equal(DragDropEffects.Copy, Drag(form.TextBox1, "DragEnter", source).Effect)
        Assert.Equal(DragDropEffects.Copy, Drag(form.TextBox2, "DragEnter", source).Effect)
        Drag(form.TextBox1, "DragDrop", source)
        Assert.Equal(source, form.TextBox1.Text)
        Drag(form.TextBox2, "DragDrop", folder)
        Assert.Equal(folder, form.TextBox2.Text)
        Drag(form.TextBox2, "DragDrop", source)
        ' Dropping a file on the destination box puts its containing folder there, not the file.
        Assert.Equal(dir, form.TextBox2.Text)
    End Sub

    <Fact>
    Public Sub StartCopiesAReadableFile()
        Dim source = Path.Combine(dir, "data.bin")
        ' The file is 2660 bytes: five full 512-byte sectors plus a 100-byte partial one.
        Dim bytes(512 * 5 + 100 - 1) As Byte
        Dim random As New Random(1)
        random.NextBytes(bytes)
        File.WriteAllBytes(source, bytes)
        form.TextBox1.Text = source

        ' The destination folder does not exist, so the copy goes beside the source and TextBox2
        ' shows that folder.
        form.TextBox2.Text = Path.Combine(dir, "missing")
        form.Button1.PerformClick()
        Assert.Equal(bytes, File.ReadAllBytes(Path.Combine(dir, "data_EssCopy.bin")))
        Assert.Equal(dir, form.TextBox2.Text)

        Dim folder = Directory.CreateDirectory(Path.Combine(dir, "out")).FullName
        form.TextBox2.Text = folder & "\"
        form.Button1.PerformClick()
        Assert.Equal(bytes, File.ReadAllBytes(Path.Combine(folder, "data_EssCopy.bin")))
        Assert.Contains("Read Start", form.TextBox3.Text)
        Assert.Contains("Finished", form.TextBox3.Text)
        Assert.Contains("Total Error Sector = 0", form.TextBox3.Text)
        Assert.Equal("100%", form.PerLabel.Text)
        Assert.Equal(200, form.ProgressBar1.Value)
        Assert.Equal("Start", form.Button1.Text)
    End Sub

    <Fact>
    Public Sub StartOnAMissingFileWritesNothing()
        form.TextBox1.Text = Path.Combine(dir, "missing.bin")
        form.Button1.PerformClick()
        ' The folder must still be empty: no copy, not even an empty one.
        Assert.Empty(Directory.GetFileSystemEntries(dir))
    End Sub

    <Fact>
    Public Sub BadSectorIsSkippedAndFilled()
        Using disk As New FailingDisk(10000, "4096-4607")
            form.RadioFillFF.Checked = True
            ' Retry 1, skip 2 and 512-byte sectors: the failing read at 4096 skips two sectors, so
            ' bytes 4096 to 5119 (1024 bytes) become FF. The sector number is 4096/512 + 1 = 9.
            Assert.Equal(Expected(10000, 4096, 5119, &HFF), CopyFrom(disk, "1", "2"))
        End Using
        Assert.Contains("Read error at Sector:9 Position:4096", form.TextBox3.Text)
        Assert.Contains("Total Error Sector = 2, Total Error Data = 1024Bytes", form.TextBox3.Text)
    End Sub

    <Fact>
    Public Sub BadSectorNearTheEndKeepsTheLength()
        Using disk As New FailingDisk(5000, "4096-4607")
            ' The skipped sector is filled with zeros, and bytes 4608 to 4999 read normally, so
            ' the copy stays 5000 bytes.
            Assert.Equal(Expected(5000, 4096, 4607, 0), CopyFrom(disk, "1", "1"))
        End Using
    End Sub

    <Fact>
    Public Sub WeakSectorReadsWithinTheRetries()
        Using disk As New FailingDisk(10000, "4096-4607:2")
            ' The range fails its first two reads. With two retries a later read succeeds, so
            ' nothing is filled and no error sector is counted.
            Assert.Equal(Expected(10000, 0, -1, 0), CopyFrom(disk, "2", "1"))
        End Using
        Assert.Contains("2_Correct", form.TextBox3.Text)
        Assert.Contains("Total Error Sector = 0", form.TextBox3.Text)
    End Sub

    <Fact>
    Public Sub UncachedCopyThroughABadSector()
        Using disk As New FailingDisk(20000, "8192-12287")
            form.CacheBox.Checked = True
            form.RadioSec4096.Checked = True
            form.RadioFillSP.Checked = True
            ' With 4096-byte sectors, the range is exactly sector 8192/4096 + 1 = 3. Retry 0 skips
            ' it at once and fills it with spaces (32).
            Assert.Equal(Expected(20000, 8192, 12287, 32), CopyFrom(disk, "0", "1"))
        End Using
        Assert.Contains("Read error at Sector:3 Position:8192", form.TextBox3.Text)
    End Sub

    <Fact>
    Public Sub ClipboardButtonCopiesTheLog()
        form.TextBox3.Text = "Read error at Sector:9"
        form.Button2.PerformClick()
        Assert.Equal(form.TextBox3.Text, Clipboard.GetText())
    End Sub
End Class
