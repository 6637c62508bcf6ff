<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.RadioSec2048 = New System.Windows.Forms.RadioButton()
        Me.RadioSec4096 = New System.Windows.Forms.RadioButton()
        Me.RadioSec512 = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioFill00 = New System.Windows.Forms.RadioButton()
        Me.RadioFillSP = New System.Windows.Forms.RadioButton()
        Me.RadioFillFF = New System.Windows.Forms.RadioButton()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ContinueBox = New System.Windows.Forms.CheckBox()
        Me.CacheBox = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.CBoxSkipSec = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PerLabel = New System.Windows.Forms.Label()
        Me.CBoxRetry = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox3
        '
        Me.TextBox3.AcceptsReturn = True
        Me.TextBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox3.Location = New System.Drawing.Point(27, 174)
        Me.TextBox3.MaxLength = 0
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox3.Size = New System.Drawing.Size(411, 152)
        Me.TextBox3.TabIndex = 19
        Me.TextBox3.Text = "▼セクタサイズ(参考)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[512]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　FD(1.4" &
    "4MB)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　HDD(古いH" &
    "DD)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　安いUSBやメモ" &
    "リカード" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[2048]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　CD/DVD" &
    "/Blu-Rayなどの光学メディア" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[4096]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　HDD(イ" &
    "マドキのHDD)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※OSキャッシュを使わない場合は必ず正しいセクタサイズを指定してください"
        Me.TextBox3.WordWrap = False
        '
        'RadioSec2048
        '
        Me.RadioSec2048.AutoSize = True
        Me.RadioSec2048.Location = New System.Drawing.Point(53, 16)
        Me.RadioSec2048.Name = "RadioSec2048"
        Me.RadioSec2048.Size = New System.Drawing.Size(47, 16)
        Me.RadioSec2048.TabIndex = 18
        Me.RadioSec2048.Text = "2048"
        Me.RadioSec2048.UseVisualStyleBackColor = True
        '
        'RadioSec4096
        '
        Me.RadioSec4096.AutoSize = True
        Me.RadioSec4096.Location = New System.Drawing.Point(103, 16)
        Me.RadioSec4096.Name = "RadioSec4096"
        Me.RadioSec4096.Size = New System.Drawing.Size(47, 16)
        Me.RadioSec4096.TabIndex = 17
        Me.RadioSec4096.Text = "4096"
        Me.RadioSec4096.UseVisualStyleBackColor = True
        '
        'RadioSec512
        '
        Me.RadioSec512.AutoSize = True
        Me.RadioSec512.Checked = True
        Me.RadioSec512.Location = New System.Drawing.Point(9, 16)
        Me.RadioSec512.Name = "RadioSec512"
        Me.RadioSec512.Size = New System.Drawing.Size(41, 16)
        Me.RadioSec512.TabIndex = 16
        Me.RadioSec512.TabStop = True
        Me.RadioSec512.Text = "512"
        Me.RadioSec512.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(376, 104)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(62, 38)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "Start"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.AllowDrop = True
        Me.TextBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox2.Location = New System.Drawing.Point(85, 47)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(353, 19)
        Me.TextBox2.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 24)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Copy Dir : " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(省略可)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 12)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Copy File : "
        '
        'TextBox1
        '
        Me.TextBox1.AllowDrop = True
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Location = New System.Drawing.Point(85, 17)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(353, 19)
        Me.TextBox1.TabIndex = 10
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioSec2048)
        Me.GroupBox1.Controls.Add(Me.RadioSec512)
        Me.GroupBox1.Controls.Add(Me.RadioSec4096)
        Me.GroupBox1.Location = New System.Drawing.Point(61, 102)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(155, 40)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "セクタサイズ(処理単位)"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioFill00)
        Me.GroupBox2.Controls.Add(Me.RadioFillSP)
        Me.GroupBox2.Controls.Add(Me.RadioFillFF)
        Me.GroupBox2.Location = New System.Drawing.Point(223, 102)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(143, 40)
        Me.GroupBox2.TabIndex = 23
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "エラーを埋める値"
        '
        'RadioFill00
        '
        Me.RadioFill00.AutoSize = True
        Me.RadioFill00.Checked = True
        Me.RadioFill00.Location = New System.Drawing.Point(6, 16)
        Me.RadioFill00.Name = "RadioFill00"
        Me.RadioFill00.Size = New System.Drawing.Size(35, 16)
        Me.RadioFill00.TabIndex = 18
        Me.RadioFill00.TabStop = True
        Me.RadioFill00.Text = "00"
        Me.RadioFill00.UseVisualStyleBackColor = True
        '
        'RadioFillSP
        '
        Me.RadioFillSP.AutoSize = True
        Me.RadioFillSP.Location = New System.Drawing.Point(47, 16)
        Me.RadioFillSP.Name = "RadioFillSP"
        Me.RadioFillSP.Size = New System.Drawing.Size(54, 16)
        Me.RadioFillSP.TabIndex = 16
        Me.RadioFillSP.Text = "Space"
        Me.RadioFillSP.UseVisualStyleBackColor = True
        '
        'RadioFillFF
        '
        Me.RadioFillFF.AutoSize = True
        Me.RadioFillFF.Location = New System.Drawing.Point(101, 16)
        Me.RadioFillFF.Name = "RadioFillFF"
        Me.RadioFillFF.Size = New System.Drawing.Size(37, 16)
        Me.RadioFillFF.TabIndex = 17
        Me.RadioFillFF.Text = "FF"
        Me.RadioFillFF.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(27, 148)
        Me.ProgressBar1.Maximum = 200
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(411, 20)
        Me.ProgressBar1.TabIndex = 24
        '
        'ContinueBox
        '
        Me.ContinueBox.AutoSize = True
        Me.ContinueBox.Location = New System.Drawing.Point(224, 79)
        Me.ContinueBox.Name = "ContinueBox"
        Me.ContinueBox.Size = New System.Drawing.Size(111, 16)
        Me.ContinueBox.TabIndex = 25
        Me.ContinueBox.Text = "エラー時手動再開"
        Me.ContinueBox.UseVisualStyleBackColor = True
        '
        'CacheBox
        '
        Me.CacheBox.AutoSize = True
        Me.CacheBox.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.CacheBox.Location = New System.Drawing.Point(85, 79)
        Me.CacheBox.Name = "CacheBox"
        Me.CacheBox.Size = New System.Drawing.Size(133, 16)
        Me.CacheBox.TabIndex = 26
        Me.CacheBox.Text = "OSキャッシュを使わない"
        Me.CacheBox.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(339, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 12)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "ﾘﾄﾗｲ回数"
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(27, 332)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(120, 23)
        Me.Button2.TabIndex = 29
        Me.Button2.Text = "クリップボードにコピー"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'CBoxSkipSec
        '
        Me.CBoxSkipSec.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CBoxSkipSec.FormattingEnabled = True
        Me.CBoxSkipSec.Items.AddRange(New Object() {"1", "2", "8", "32", "128", "512", "2048"})
        Me.CBoxSkipSec.Location = New System.Drawing.Point(388, 334)
        Me.CBoxSkipSec.Name = "CBoxSkipSec"
        Me.CBoxSkipSec.Size = New System.Drawing.Size(50, 20)
        Me.CBoxSkipSec.TabIndex = 30
        Me.CBoxSkipSec.Text = "1"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(269, 338)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(117, 12)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "エラー時スキップセクタ数"
        '
        'PerLabel
        '
        Me.PerLabel.AutoSize = True
        Me.PerLabel.Location = New System.Drawing.Point(400, 152)
        Me.PerLabel.Name = "PerLabel"
        Me.PerLabel.Size = New System.Drawing.Size(17, 12)
        Me.PerLabel.TabIndex = 32
        Me.PerLabel.Text = "0%"
        '
        'CBoxRetry
        '
        Me.CBoxRetry.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CBoxRetry.FormattingEnabled = True
        Me.CBoxRetry.Items.AddRange(New Object() {"0", "1", "2", "5", "10", "20", "50", "100"})
        Me.CBoxRetry.Location = New System.Drawing.Point(395, 76)
        Me.CBoxRetry.Name = "CBoxRetry"
        Me.CBoxRetry.Size = New System.Drawing.Size(42, 20)
        Me.CBoxRetry.TabIndex = 33
        Me.CBoxRetry.Text = "0"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(464, 361)
        Me.Controls.Add(Me.CBoxRetry)
        Me.Controls.Add(Me.PerLabel)
        Me.Controls.Add(Me.CBoxSkipSec)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CacheBox)
        Me.Controls.Add(Me.ContinueBox)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox1)
        Me.Name = "Form1"
        Me.Text = "ErrorSectorSkip FileCopy 1.2"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents RadioSec2048 As RadioButton
    Friend WithEvents RadioSec4096 As RadioButton
    Friend WithEvents RadioSec512 As RadioButton
    Friend WithEvents Button1 As Button
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents RadioFill00 As RadioButton
    Friend WithEvents RadioFillSP As RadioButton
    Friend WithEvents RadioFillFF As RadioButton
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents ContinueBox As CheckBox
    Friend WithEvents CacheBox As CheckBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents CBoxSkipSec As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents PerLabel As Label
    Friend WithEvents CBoxRetry As ComboBox
End Class
