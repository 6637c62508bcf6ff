Imports System.IO

Public Class Form1
    Private xRun As Boolean
    Private srcFile As String
    Private dstFile As String
    Private secSize As Integer
    Private fillChar As Byte    'エラー時の書き込む値
    Private src As System.IO.FileStream
    Const FILE_FLAG_NO_BUFFERING = &H20000000
    Private noBufferingFlag As System.IO.FileOptions = FILE_FLAG_NO_BUFFERING
    Private retryCounter As Integer
    Const MAXSIZE = 2048
    Dim titleText As String

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        titleText = Me.Text
    End Sub

    Private Sub TextBox1_DragDrop(sender As Object, e As DragEventArgs) Handles TextBox1.DragDrop
        TextBox1.Text = e.Data.GetData(DataFormats.FileDrop)(0)
    End Sub
    Private Sub TextBox2_DragDrop(sender As Object, e As DragEventArgs) Handles TextBox2.DragDrop
        Dim fn As String
        fn = e.Data.GetData(DataFormats.FileDrop)(0)
        If (File.GetAttributes(fn) And FileAttributes.Directory) = FileAttributes.Directory Then
            TextBox2.Text = fn
        Else
            TextBox2.Text = System.IO.Path.GetDirectoryName(fn)
        End If
    End Sub
    Private Sub TextBox_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles TextBox1.DragEnter, TextBox2.DragEnter
        'ドラッグされているデータがファイルの場合はコピーとする
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub Start_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If xRun Then
            If MessageBox.Show("COPYを中止しますか", "STOP or Continue?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                xRun = False
            End If
        Else
            Call Copy_Start()
        End If
    End Sub

    Private Sub Copy_Start()
        Dim srcBuf() As Byte        ' 読込用のバイト()
        Dim readBytes As Long       ' 実際に読込んだバイト数
        Dim dstBuf() As Byte        ' 書込用のバイト()
        Dim errorDataBytes As Long  ' エラーで埋めたトータルのバイト数
        Dim readAcc As Long
        Dim readPos As Long, posNext As Long    'リードの位置とエラーでスキップ後の次の読込位置
        Dim fileSize As Long
        Dim errorSectors As Long
        Dim skipSec As Integer
        Dim skipBytes As Long
        Dim readTryPos As Long            '前回のエラー位置
        Dim readSkip As Boolean

        srcFile = TextBox1.Text
        If File.Exists(srcFile) Then
            dstFile = TextBox2.Text.TrimEnd("\")
            If TextBox2.Text = "" OrElse Not Directory.Exists(dstFile) Then
                dstFile = System.IO.Path.GetDirectoryName(srcFile)
            End If
            TextBox2.Text = dstFile
            dstFile += "\" + System.IO.Path.GetFileNameWithoutExtension(srcFile) + "_EssCopy" + System.IO.Path.GetExtension(srcFile)
            If Not File.Exists(dstFile) OrElse
                MessageBox.Show(dstFile + "を上書きしますか？", "上書きの確認", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                If RadioSec4096.Checked Then
                    secSize = 4096
                    RadioSec2048.Enabled = False
                    RadioSec512.Enabled = False
                ElseIf RadioSec2048.Checked Then
                    secSize = 2048
                    RadioSec4096.Enabled = False
                    RadioSec512.Enabled = False
                Else
                    secSize = 512
                    RadioSec4096.Enabled = False
                    RadioSec2048.Enabled = False
                End If

                If RadioFill00.Checked Then
                    fillChar = 0
                    RadioFillFF.Enabled = False
                    RadioFillSP.Enabled = False
                ElseIf RadioFillFF.Checked Then
                    fillChar = 255
                    RadioFill00.Enabled = False
                    RadioFillSP.Enabled = False
                Else
                    fillChar = 32
                    RadioFillFF.Enabled = False
                    RadioFill00.Enabled = False
                End If

                Button1.Text = "STOP"
                xRun = True
                retryCounter = 0    'リトライカウンタの初期化
                ReDim srcBuf(secSize * 2 - 1)
                ReDim dstBuf(secSize * MAXSIZE - 1)
                'バッファーの先頭のセクタ境界にセットする
                Dim gch As System.Runtime.InteropServices.GCHandle
                gch = System.Runtime.InteropServices.GCHandle.Alloc(srcBuf, System.Runtime.InteropServices.GCHandleType.Pinned)
                Try
                Dim addr As Long = gch.AddrOfPinnedObject.ToInt64
                Dim adj As Integer = (secSize - addr Mod secSize) Mod secSize
                Me.Text = titleText & " (" & adj & ")"
                For i As Integer = 0 To (secSize * MAXSIZE - 1)
                    dstBuf(i) = fillChar
                Next

                errorSectors = 0
                errorDataBytes = 0
                readAcc = 0
                readTryPos = 0
                TextBox3.Text = "Read Start at " + Now.ToString  ' 読込開始時刻を表示します。
                Using dst As New System.IO.FileStream(dstFile,
                                                         System.IO.FileMode.Create,
                                                         System.IO.FileAccess.Write)
                    '読込
                    If CacheBox.Checked Then
                        src = New System.IO.FileStream(srcFile,
                                                             System.IO.FileMode.Open,
                                                             System.IO.FileAccess.Read,
                                                             System.IO.FileShare.Read,
                                                             secSize,
                                                             noBufferingFlag)
                    Else
                        src = New System.IO.FileStream(srcFile,
                                                             System.IO.FileMode.Open,
                                                             System.IO.FileAccess.Read)
                    End If
                    fileSize = src.Length

                    Dim percentage As Single
                    Do While (xRun)
                        If fileSize > 0 Then
                            percentage = readPos / fileSize
                        Else
                            percentage = 0
                        End If
                        ProgressBar1.Value = CInt(percentage * ProgressBar1.Maximum)
                        PerLabel.Text = (Fix(percentage * 1000) / 10).ToString("0.0") + "%"
                        Application.DoEvents()
                        Try
                            readPos = src.Position
                            readBytes = src.Read(srcBuf, adj, secSize)
                            dst.Write(srcBuf, adj, readBytes)
                            readAcc += 1
                            If retryCounter > 0 Then
                                TextBox3.AppendText(" " + retryCounter.ToString + "_Correct")
                            End If
                            retryCounter = 0

                        Catch ex As Exception
                            'エラー時の処理
                            '新しいエラー位置かをチェック
                            Dim sectorGap As Long = readAcc - readTryPos
                            If sectorGap > 0 Then
                                ' 新しいエラー位置なら改行して表示する
                                TextBox3.AppendText(Environment.NewLine)
                                TextBox3.AppendText("Read error at Sector:" + (readAcc + 1).ToString + " Position:" + readPos.ToString + "  +" + sectorGap.ToString)
                            ElseIf readSkip Then
                                TextBox3.AppendText("|" + retryCounter.ToString)
                            Else
                                TextBox3.AppendText(" " + retryCounter.ToString)
                            End If
                            readSkip = False
                            readTryPos = readAcc
                            Application.DoEvents()

                            ' エラー位置にスキップ
                            ' OSキャッシュを使わない時はセクタサイズの倍数しか受け付けない
                            ' そこで、スキップに使う位置と他の処理で使う位置を別にする
                            skipSec = Integer.Parse(CBoxSkipSec.Text)
                            skipBytes = secSize * skipSec
                            posNext = readPos + skipBytes

                            ' EOFを超えない事の確認とEOFも飛ばす場合の処理
                            If retryCounter >= Integer.Parse(CBoxRetry.Text) Then
                                If fileSize - readPos < skipBytes Then
                                    readBytes = fileSize - readPos
                                Else
                                    readBytes = skipBytes
                                End If
                                dst.Write(dstBuf, 0, readBytes)
                                readAcc += skipSec
                                errorDataBytes += readBytes
                                errorSectors += skipSec
                                retryCounter = 0
                            Else
                                posNext = readPos
                                retryCounter += 1
                            End If
                            src.Dispose()
                            Application.DoEvents()
                            If ContinueBox.Checked Then
                                readSkip = True
                                TopMost = True
                                Activate()
                                TopMost = False
                                MsgBox("Retry Count = " + retryCounter.ToString + Chr(10) + "now.Position=" + readPos.ToString + ", next.Position=" + posNext.ToString + Chr(10) + Chr(10) + "Continue?")
                                If Not File.Exists(srcFile) Then
                                    MsgBox("コピー元のファイルが見つかりません")
                                End If
                            End If
                            Try
                                'ファイルアクセスからやり直し
                                If CacheBox.Checked Then
                                    src = New System.IO.FileStream(srcFile,
                                                                                             System.IO.FileMode.Open,
                                                                                             System.IO.FileAccess.Read,
                                                                                             System.IO.FileShare.Read,
                                                                                             secSize,
                                                                                             noBufferingFlag)
                                Else
                                    src = New System.IO.FileStream(srcFile,
                                                                                             System.IO.FileMode.Open,
                                                                                             System.IO.FileAccess.Read)
                                End If
                            Catch
                                MsgBox("File Reopen Error!")
                                xRun = False
                                Continue Do
                            End Try

                            Try
                                src.Seek(posNext, SeekOrigin.Begin)
                            Catch
                                MsgBox("Sector Size Error!")
                                xRun = False
                            End Try

                            Continue Do
                        End Try

                        ' 読み込むセクタがなくなったら停止する
                        If readBytes = 0 Then
                            xRun = False
                            If src.Position = src.Length Then
                                TextBox3.AppendText(Environment.NewLine + "Finished at " + Now.ToString)
                                ProgressBar1.Value = ProgressBar1.Maximum
                                PerLabel.Text = "100%"
                            End If
                        End If
                    Loop
                    src.Dispose()
                End Using
                Button1.Text = "Start"
                Finally
                If src IsNot Nothing Then src.Dispose()
                gch.Free()
                End Try
                TextBox3.AppendText(Environment.NewLine + Environment.NewLine)
                TextBox3.AppendText("Total Error Sector = " + errorSectors.ToString + ", Total Error Data = " + errorDataBytes.ToString + "Bytes")
                RadioSec4096.Enabled = True
                RadioSec2048.Enabled = True
                RadioSec512.Enabled = True
                RadioFill00.Enabled = True
                RadioFillSP.Enabled = True
                RadioFillFF.Enabled = True
            End If

        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            System.Windows.Forms.Clipboard.SetText(TextBox3.Text)
        Catch
        End Try
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        xRun = False
        ContinueBox.Checked = False
        If e.CloseReason = CloseReason.UserClosing AndAlso Button1.Text <> "Start" Then
            e.Cancel = True
        End If
    End Sub

End Class
