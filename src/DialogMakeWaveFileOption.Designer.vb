<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogMakeWaveFileOption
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.Button_SaveOptions = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ButtonReset = New System.Windows.Forms.Button()
        Me.GroupBoxMogiTime = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.NumericUpDownExamTime = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.NumericUpDown5Moji = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxText = New System.Windows.Forms.CheckBox()
        Me.ButtonOptionMogiText = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ButtonOptionGijiEibun = New System.Windows.Forms.Button()
        Me.NumericUpDownGijiEibun = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NumericUpDownUpperBound = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NumericUpDownLowerBound = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownHuteichou = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TrackBarSoundVolume = New System.Windows.Forms.TrackBar()
        Me.TrackBarSoundQuality = New System.Windows.Forms.TrackBar()
        Me.ButtonSoundCheck = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NumericUpDownToneFreq = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NumericUpDownSpeed = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TimerWaitShowDialog = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStripMakeWave = New System.Windows.Forms.StatusStrip()
        Me.ToolStripProgressBarMakeWave = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabelMakeWave = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBoxMogiTime.SuspendLayout()
        CType(Me.NumericUpDownExamTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.NumericUpDown5Moji, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.NumericUpDownGijiEibun, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NumericUpDownUpperBound, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownLowerBound, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownHuteichou, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.TrackBarSoundVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarSoundQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownToneFreq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStripMakeWave.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 81.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonCancel, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button_SaveOptions, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(147, 416)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(257, 27)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Enabled = False
        Me.OK_Button.Location = New System.Drawing.Point(10, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 21)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "作成"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(179, 3)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(67, 21)
        Me.ButtonCancel.TabIndex = 3
        Me.ButtonCancel.Text = "キャンセル"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'Button_SaveOptions
        '
        Me.Button_SaveOptions.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button_SaveOptions.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_SaveOptions.Enabled = False
        Me.Button_SaveOptions.Location = New System.Drawing.Point(98, 3)
        Me.Button_SaveOptions.Name = "Button_SaveOptions"
        Me.Button_SaveOptions.Size = New System.Drawing.Size(67, 21)
        Me.Button_SaveOptions.TabIndex = 1
        Me.Button_SaveOptions.Text = "設定保存"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ButtonReset)
        Me.GroupBox2.Controls.Add(Me.GroupBoxMogiTime)
        Me.GroupBox2.Controls.Add(Me.GroupBox5)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.GroupBox1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 133)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(390, 277)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ファイル作成数(一括作成は、合計5ファイルまで）"
        '
        'ButtonReset
        '
        Me.ButtonReset.Enabled = False
        Me.ButtonReset.Location = New System.Drawing.Point(23, 25)
        Me.ButtonReset.Name = "ButtonReset"
        Me.ButtonReset.Size = New System.Drawing.Size(66, 27)
        Me.ButtonReset.TabIndex = 22
        Me.ButtonReset.Text = "リセット"
        Me.ButtonReset.UseVisualStyleBackColor = True
        '
        'GroupBoxMogiTime
        '
        Me.GroupBoxMogiTime.Controls.Add(Me.Label12)
        Me.GroupBoxMogiTime.Controls.Add(Me.NumericUpDownExamTime)
        Me.GroupBoxMogiTime.Location = New System.Drawing.Point(252, 12)
        Me.GroupBoxMogiTime.Name = "GroupBoxMogiTime"
        Me.GroupBoxMogiTime.Size = New System.Drawing.Size(117, 49)
        Me.GroupBoxMogiTime.TabIndex = 21
        Me.GroupBoxMogiTime.TabStop = False
        Me.GroupBoxMogiTime.Text = "試験時間"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(70, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(17, 12)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "分"
        '
        'NumericUpDownExamTime
        '
        Me.NumericUpDownExamTime.Location = New System.Drawing.Point(26, 18)
        Me.NumericUpDownExamTime.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NumericUpDownExamTime.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownExamTime.Name = "NumericUpDownExamTime"
        Me.NumericUpDownExamTime.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.NumericUpDownExamTime.Size = New System.Drawing.Size(38, 19)
        Me.NumericUpDownExamTime.TabIndex = 20
        Me.NumericUpDownExamTime.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.NumericUpDown5Moji)
        Me.GroupBox5.Location = New System.Drawing.Point(18, 67)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(119, 90)
        Me.GroupBox5.TabIndex = 18
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "5文字暗文"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(64, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 12)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "ファイル"
        '
        'NumericUpDown5Moji
        '
        Me.NumericUpDown5Moji.Location = New System.Drawing.Point(19, 38)
        Me.NumericUpDown5Moji.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDown5Moji.Name = "NumericUpDown5Moji"
        Me.NumericUpDown5Moji.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.NumericUpDown5Moji.Size = New System.Drawing.Size(39, 19)
        Me.NumericUpDown5Moji.TabIndex = 2
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.CheckBoxText)
        Me.GroupBox4.Controls.Add(Me.ButtonOptionMogiText)
        Me.GroupBox4.Location = New System.Drawing.Point(205, 171)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(164, 82)
        Me.GroupBox4.TabIndex = 17
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "テキスト"
        '
        'CheckBoxText
        '
        Me.CheckBoxText.AutoSize = True
        Me.CheckBoxText.Location = New System.Drawing.Point(18, 23)
        Me.CheckBoxText.Name = "CheckBoxText"
        Me.CheckBoxText.Size = New System.Drawing.Size(131, 16)
        Me.CheckBoxText.TabIndex = 24
        Me.CheckBoxText.Text = "1ファイル以上作成する"
        Me.CheckBoxText.UseVisualStyleBackColor = True
        '
        'ButtonOptionMogiText
        '
        Me.ButtonOptionMogiText.Location = New System.Drawing.Point(51, 50)
        Me.ButtonOptionMogiText.Name = "ButtonOptionMogiText"
        Me.ButtonOptionMogiText.Size = New System.Drawing.Size(57, 21)
        Me.ButtonOptionMogiText.TabIndex = 17
        Me.ButtonOptionMogiText.Text = "設定"
        Me.ButtonOptionMogiText.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.ButtonOptionGijiEibun)
        Me.GroupBox3.Controls.Add(Me.NumericUpDownGijiEibun)
        Me.GroupBox3.Location = New System.Drawing.Point(18, 171)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(157, 82)
        Me.GroupBox3.TabIndex = 16
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "疑似英文"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(93, 27)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(39, 12)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "ファイル"
        '
        'ButtonOptionGijiEibun
        '
        Me.ButtonOptionGijiEibun.Location = New System.Drawing.Point(47, 50)
        Me.ButtonOptionGijiEibun.Name = "ButtonOptionGijiEibun"
        Me.ButtonOptionGijiEibun.Size = New System.Drawing.Size(57, 19)
        Me.ButtonOptionGijiEibun.TabIndex = 16
        Me.ButtonOptionGijiEibun.Text = "設定"
        Me.ButtonOptionGijiEibun.UseVisualStyleBackColor = True
        '
        'NumericUpDownGijiEibun
        '
        Me.NumericUpDownGijiEibun.Location = New System.Drawing.Point(36, 25)
        Me.NumericUpDownGijiEibun.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDownGijiEibun.Name = "NumericUpDownGijiEibun"
        Me.NumericUpDownGijiEibun.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.NumericUpDownGijiEibun.Size = New System.Drawing.Size(51, 19)
        Me.NumericUpDownGijiEibun.TabIndex = 4
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.NumericUpDownUpperBound)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.NumericUpDownLowerBound)
        Me.GroupBox1.Controls.Add(Me.NumericUpDownHuteichou)
        Me.GroupBox1.Location = New System.Drawing.Point(143, 67)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(226, 90)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "不定長暗文"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(60, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 12)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "ファイル"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(140, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 12)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "文字までの範囲"
        '
        'NumericUpDownUpperBound
        '
        Me.NumericUpDownUpperBound.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NumericUpDownUpperBound.Location = New System.Drawing.Point(105, 50)
        Me.NumericUpDownUpperBound.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownUpperBound.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownUpperBound.Name = "NumericUpDownUpperBound"
        Me.NumericUpDownUpperBound.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.NumericUpDownUpperBound.Size = New System.Drawing.Size(34, 19)
        Me.NumericUpDownUpperBound.TabIndex = 14
        Me.NumericUpDownUpperBound.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(52, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 12)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "文字から"
        '
        'NumericUpDownLowerBound
        '
        Me.NumericUpDownLowerBound.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NumericUpDownLowerBound.Location = New System.Drawing.Point(15, 50)
        Me.NumericUpDownLowerBound.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownLowerBound.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownLowerBound.Name = "NumericUpDownLowerBound"
        Me.NumericUpDownLowerBound.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.NumericUpDownLowerBound.Size = New System.Drawing.Size(37, 19)
        Me.NumericUpDownLowerBound.TabIndex = 11
        Me.NumericUpDownLowerBound.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDownHuteichou
        '
        Me.NumericUpDownHuteichou.Location = New System.Drawing.Point(15, 18)
        Me.NumericUpDownHuteichou.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDownHuteichou.Name = "NumericUpDownHuteichou"
        Me.NumericUpDownHuteichou.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.NumericUpDownHuteichou.Size = New System.Drawing.Size(37, 19)
        Me.NumericUpDownHuteichou.TabIndex = 3
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label7)
        Me.GroupBox6.Controls.Add(Me.Label4)
        Me.GroupBox6.Controls.Add(Me.TrackBarSoundVolume)
        Me.GroupBox6.Controls.Add(Me.TrackBarSoundQuality)
        Me.GroupBox6.Controls.Add(Me.ButtonSoundCheck)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.NumericUpDownToneFreq)
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Controls.Add(Me.NumericUpDownSpeed)
        Me.GroupBox6.Controls.Add(Me.Label1)
        Me.GroupBox6.Location = New System.Drawing.Point(12, 5)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(390, 122)
        Me.GroupBox6.TabIndex = 20
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "速度・トーン"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(149, 51)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "音量"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(21, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "音質"
        '
        'TrackBarSoundVolume
        '
        Me.TrackBarSoundVolume.LargeChange = 1
        Me.TrackBarSoundVolume.Location = New System.Drawing.Point(162, 71)
        Me.TrackBarSoundVolume.Maximum = 5
        Me.TrackBarSoundVolume.Minimum = 1
        Me.TrackBarSoundVolume.Name = "TrackBarSoundVolume"
        Me.TrackBarSoundVolume.Size = New System.Drawing.Size(98, 45)
        Me.TrackBarSoundVolume.TabIndex = 11
        Me.TrackBarSoundVolume.Value = 5
        '
        'TrackBarSoundQuality
        '
        Me.TrackBarSoundQuality.LargeChange = 1
        Me.TrackBarSoundQuality.Location = New System.Drawing.Point(39, 71)
        Me.TrackBarSoundQuality.Maximum = 5
        Me.TrackBarSoundQuality.Minimum = 1
        Me.TrackBarSoundQuality.Name = "TrackBarSoundQuality"
        Me.TrackBarSoundQuality.Size = New System.Drawing.Size(98, 45)
        Me.TrackBarSoundQuality.TabIndex = 10
        Me.TrackBarSoundQuality.Value = 4
        '
        'ButtonSoundCheck
        '
        Me.ButtonSoundCheck.Location = New System.Drawing.Point(288, 71)
        Me.ButtonSoundCheck.Name = "ButtonSoundCheck"
        Me.ButtonSoundCheck.Size = New System.Drawing.Size(65, 30)
        Me.ButtonSoundCheck.TabIndex = 8
        Me.ButtonSoundCheck.Text = "テスト"
        Me.ButtonSoundCheck.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(286, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(18, 12)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Hz"
        '
        'NumericUpDownToneFreq
        '
        Me.NumericUpDownToneFreq.Location = New System.Drawing.Point(223, 26)
        Me.NumericUpDownToneFreq.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.NumericUpDownToneFreq.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDownToneFreq.Name = "NumericUpDownToneFreq"
        Me.NumericUpDownToneFreq.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.NumericUpDownToneFreq.Size = New System.Drawing.Size(57, 19)
        Me.NumericUpDownToneFreq.TabIndex = 6
        Me.NumericUpDownToneFreq.Value = New Decimal(New Integer() {800, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(149, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "トーン周波数"
        '
        'NumericUpDownSpeed
        '
        Me.NumericUpDownSpeed.Location = New System.Drawing.Point(65, 26)
        Me.NumericUpDownSpeed.Maximum = New Decimal(New Integer() {190, 0, 0, 0})
        Me.NumericUpDownSpeed.Minimum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NumericUpDownSpeed.Name = "NumericUpDownSpeed"
        Me.NumericUpDownSpeed.Size = New System.Drawing.Size(56, 19)
        Me.NumericUpDownSpeed.TabIndex = 4
        Me.NumericUpDownSpeed.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "PARIS"
        '
        'TimerWaitShowDialog
        '
        Me.TimerWaitShowDialog.Interval = 1000
        '
        'StatusStripMakeWave
        '
        Me.StatusStripMakeWave.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProgressBarMakeWave, Me.ToolStripStatusLabelMakeWave})
        Me.StatusStripMakeWave.Location = New System.Drawing.Point(0, 453)
        Me.StatusStripMakeWave.Name = "StatusStripMakeWave"
        Me.StatusStripMakeWave.Size = New System.Drawing.Size(416, 22)
        Me.StatusStripMakeWave.TabIndex = 21
        Me.StatusStripMakeWave.Text = "StatusStrip1"
        '
        'ToolStripProgressBarMakeWave
        '
        Me.ToolStripProgressBarMakeWave.Maximum = 10
        Me.ToolStripProgressBarMakeWave.Name = "ToolStripProgressBarMakeWave"
        Me.ToolStripProgressBarMakeWave.Size = New System.Drawing.Size(100, 16)
        Me.ToolStripProgressBarMakeWave.Step = 1
        Me.ToolStripProgressBarMakeWave.Visible = False
        '
        'ToolStripStatusLabelMakeWave
        '
        Me.ToolStripStatusLabelMakeWave.Name = "ToolStripStatusLabelMakeWave"
        Me.ToolStripStatusLabelMakeWave.Size = New System.Drawing.Size(0, 17)
        '
        'DialogMakeWaveFileOption
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(416, 475)
        Me.Controls.Add(Me.StatusStripMakeWave)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogMakeWaveFileOption"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "WAVEファイル作成詳細設定"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBoxMogiTime.ResumeLayout(False)
        Me.GroupBoxMogiTime.PerformLayout()
        CType(Me.NumericUpDownExamTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.NumericUpDown5Moji, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.NumericUpDownGijiEibun, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NumericUpDownUpperBound, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownLowerBound, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownHuteichou, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.TrackBarSoundVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarSoundQuality, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownToneFreq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStripMakeWave.ResumeLayout(False)
        Me.StatusStripMakeWave.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Button_SaveOptions As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownUpperBound As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownLowerBound As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownHuteichou As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown5Moji As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonOptionMogiText As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonOptionGijiEibun As System.Windows.Forms.Button
    Friend WithEvents NumericUpDownGijiEibun As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TrackBarSoundVolume As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBarSoundQuality As System.Windows.Forms.TrackBar
    Friend WithEvents ButtonSoundCheck As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownToneFreq As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownSpeed As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxMogiTime As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDownExamTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TimerWaitShowDialog As System.Windows.Forms.Timer
    Friend WithEvents StatusStripMakeWave As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripProgressBarMakeWave As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripStatusLabelMakeWave As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ButtonReset As System.Windows.Forms.Button
    Friend WithEvents CheckBoxText As System.Windows.Forms.CheckBox

End Class
