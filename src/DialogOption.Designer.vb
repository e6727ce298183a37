<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogOption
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
        Me.GroupBoxSound = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TrackBarSoundQuality = New System.Windows.Forms.TrackBar()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TrackBarSoundVolume = New System.Windows.Forms.TrackBar()
        Me.GroupBoxBound = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NumericUpDownLowerBound = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NumericUpDownUpperBound = New System.Windows.Forms.NumericUpDown()
        Me.GroupBoxHugou = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NumericUpDownCwPlayTimes = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NumericUpDownCwSpace = New System.Windows.Forms.NumericUpDown()
        Me.GroupBoxPort = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboBoxA1aCom = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ComboBoxF2aCom = New System.Windows.Forms.ComboBox()
        Me.GroupBoxText = New System.Windows.Forms.GroupBox()
        Me.RadioButtonRandomText = New System.Windows.Forms.RadioButton()
        Me.RadioButtonSelfSelect = New System.Windows.Forms.RadioButton()
        Me.GroupBoxGiji = New System.Windows.Forms.GroupBox()
        Me.CheckedListBoxGijiEibun = New System.Windows.Forms.CheckedListBox()
        Me.CheckedListBoxGijiWabun = New System.Windows.Forms.CheckedListBox()
        Me.ButtonAddGiji = New System.Windows.Forms.Button()
        Me.ButtonRemoveGiji = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.OpenFileDialogGiji = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBoxSound.SuspendLayout()
        CType(Me.TrackBarSoundQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarSoundVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxBound.SuspendLayout()
        CType(Me.NumericUpDownLowerBound, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownUpperBound, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxHugou.SuspendLayout()
        CType(Me.NumericUpDownCwPlayTimes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownCwSpace, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxPort.SuspendLayout()
        Me.GroupBoxText.SuspendLayout()
        Me.GroupBoxGiji.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxSound
        '
        Me.GroupBoxSound.Controls.Add(Me.Label1)
        Me.GroupBoxSound.Controls.Add(Me.TrackBarSoundQuality)
        Me.GroupBoxSound.Controls.Add(Me.Label2)
        Me.GroupBoxSound.Controls.Add(Me.TrackBarSoundVolume)
        Me.GroupBoxSound.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxSound.Name = "GroupBoxSound"
        Me.GroupBoxSound.Size = New System.Drawing.Size(220, 104)
        Me.GroupBoxSound.TabIndex = 0
        Me.GroupBoxSound.TabStop = False
        Me.GroupBoxSound.Text = "再生音"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "音質"
        '
        'TrackBarSoundQuality
        '
        Me.TrackBarSoundQuality.Location = New System.Drawing.Point(60, 16)
        Me.TrackBarSoundQuality.Maximum = 5
        Me.TrackBarSoundQuality.Minimum = 1
        Me.TrackBarSoundQuality.Name = "TrackBarSoundQuality"
        Me.TrackBarSoundQuality.Size = New System.Drawing.Size(150, 42)
        Me.TrackBarSoundQuality.TabIndex = 0
        Me.TrackBarSoundQuality.Value = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "音量"
        '
        'TrackBarSoundVolume
        '
        Me.TrackBarSoundVolume.Location = New System.Drawing.Point(60, 60)
        Me.TrackBarSoundVolume.Maximum = 5
        Me.TrackBarSoundVolume.Minimum = 1
        Me.TrackBarSoundVolume.Name = "TrackBarSoundVolume"
        Me.TrackBarSoundVolume.Size = New System.Drawing.Size(150, 42)
        Me.TrackBarSoundVolume.TabIndex = 1
        Me.TrackBarSoundVolume.Value = 5
        '
        'GroupBoxBound
        '
        Me.GroupBoxBound.Controls.Add(Me.Label3)
        Me.GroupBoxBound.Controls.Add(Me.NumericUpDownLowerBound)
        Me.GroupBoxBound.Controls.Add(Me.Label4)
        Me.GroupBoxBound.Controls.Add(Me.NumericUpDownUpperBound)
        Me.GroupBoxBound.Location = New System.Drawing.Point(240, 12)
        Me.GroupBoxBound.Name = "GroupBoxBound"
        Me.GroupBoxBound.Size = New System.Drawing.Size(220, 48)
        Me.GroupBoxBound.TabIndex = 1
        Me.GroupBoxBound.TabStop = False
        Me.GroupBoxBound.Text = "不定長暗文の文字数"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "下限"
        '
        'NumericUpDownLowerBound
        '
        Me.NumericUpDownLowerBound.Location = New System.Drawing.Point(44, 20)
        Me.NumericUpDownLowerBound.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownLowerBound.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownLowerBound.Name = "NumericUpDownLowerBound"
        Me.NumericUpDownLowerBound.Size = New System.Drawing.Size(48, 19)
        Me.NumericUpDownLowerBound.TabIndex = 0
        Me.NumericUpDownLowerBound.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(110, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "上限"
        '
        'NumericUpDownUpperBound
        '
        Me.NumericUpDownUpperBound.Location = New System.Drawing.Point(146, 20)
        Me.NumericUpDownUpperBound.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownUpperBound.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownUpperBound.Name = "NumericUpDownUpperBound"
        Me.NumericUpDownUpperBound.Size = New System.Drawing.Size(48, 19)
        Me.NumericUpDownUpperBound.TabIndex = 1
        Me.NumericUpDownUpperBound.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'GroupBoxHugou
        '
        Me.GroupBoxHugou.Controls.Add(Me.Label5)
        Me.GroupBoxHugou.Controls.Add(Me.NumericUpDownCwPlayTimes)
        Me.GroupBoxHugou.Controls.Add(Me.Label6)
        Me.GroupBoxHugou.Controls.Add(Me.NumericUpDownCwSpace)
        Me.GroupBoxHugou.Location = New System.Drawing.Point(240, 66)
        Me.GroupBoxHugou.Name = "GroupBoxHugou"
        Me.GroupBoxHugou.Size = New System.Drawing.Size(220, 50)
        Me.GroupBoxHugou.TabIndex = 2
        Me.GroupBoxHugou.TabStop = False
        Me.GroupBoxHugou.Text = "符号確認"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "反復回数"
        '
        'NumericUpDownCwPlayTimes
        '
        Me.NumericUpDownCwPlayTimes.Location = New System.Drawing.Point(62, 20)
        Me.NumericUpDownCwPlayTimes.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownCwPlayTimes.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownCwPlayTimes.Name = "NumericUpDownCwPlayTimes"
        Me.NumericUpDownCwPlayTimes.Size = New System.Drawing.Size(40, 19)
        Me.NumericUpDownCwPlayTimes.TabIndex = 0
        Me.NumericUpDownCwPlayTimes.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(108, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "間隔(秒)"
        '
        'NumericUpDownCwSpace
        '
        Me.NumericUpDownCwSpace.Location = New System.Drawing.Point(166, 20)
        Me.NumericUpDownCwSpace.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownCwSpace.Name = "NumericUpDownCwSpace"
        Me.NumericUpDownCwSpace.Size = New System.Drawing.Size(40, 19)
        Me.NumericUpDownCwSpace.TabIndex = 1
        Me.NumericUpDownCwSpace.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupBoxPort
        '
        Me.GroupBoxPort.Controls.Add(Me.Label7)
        Me.GroupBoxPort.Controls.Add(Me.ComboBoxA1aCom)
        Me.GroupBoxPort.Controls.Add(Me.Label8)
        Me.GroupBoxPort.Controls.Add(Me.ComboBoxF2aCom)
        Me.GroupBoxPort.Location = New System.Drawing.Point(12, 122)
        Me.GroupBoxPort.Name = "GroupBoxPort"
        Me.GroupBoxPort.Size = New System.Drawing.Size(220, 76)
        Me.GroupBoxPort.TabIndex = 3
        Me.GroupBoxPort.TabStop = False
        Me.GroupBoxPort.Text = "送信ポート"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "A1A"
        '
        'ComboBoxA1aCom
        '
        Me.ComboBoxA1aCom.Items.AddRange(New Object() {"COM1", "COM2", "COM3", "COM4", "COM5", "COM6", "COM7", "COM8"})
        Me.ComboBoxA1aCom.Location = New System.Drawing.Point(60, 18)
        Me.ComboBoxA1aCom.Name = "ComboBoxA1aCom"
        Me.ComboBoxA1aCom.Size = New System.Drawing.Size(100, 20)
        Me.ComboBoxA1aCom.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "F2A"
        '
        'ComboBoxF2aCom
        '
        Me.ComboBoxF2aCom.Items.AddRange(New Object() {"COM1", "COM2", "COM3", "COM4", "COM5", "COM6", "COM7", "COM8"})
        Me.ComboBoxF2aCom.Location = New System.Drawing.Point(60, 44)
        Me.ComboBoxF2aCom.Name = "ComboBoxF2aCom"
        Me.ComboBoxF2aCom.Size = New System.Drawing.Size(100, 20)
        Me.ComboBoxF2aCom.TabIndex = 1
        '
        'GroupBoxText
        '
        Me.GroupBoxText.Controls.Add(Me.RadioButtonRandomText)
        Me.GroupBoxText.Controls.Add(Me.RadioButtonSelfSelect)
        Me.GroupBoxText.Location = New System.Drawing.Point(240, 122)
        Me.GroupBoxText.Name = "GroupBoxText"
        Me.GroupBoxText.Size = New System.Drawing.Size(220, 76)
        Me.GroupBoxText.TabIndex = 4
        Me.GroupBoxText.TabStop = False
        Me.GroupBoxText.Text = "模擬試験テキストの選択"
        '
        'RadioButtonRandomText
        '
        Me.RadioButtonRandomText.AutoSize = True
        Me.RadioButtonRandomText.Checked = True
        Me.RadioButtonRandomText.Location = New System.Drawing.Point(10, 20)
        Me.RadioButtonRandomText.Name = "RadioButtonRandomText"
        Me.RadioButtonRandomText.TabIndex = 0
        Me.RadioButtonRandomText.TabStop = True
        Me.RadioButtonRandomText.Text = "ランダム"
        '
        'RadioButtonSelfSelect
        '
        Me.RadioButtonSelfSelect.AutoSize = True
        Me.RadioButtonSelfSelect.Location = New System.Drawing.Point(10, 46)
        Me.RadioButtonSelfSelect.Name = "RadioButtonSelfSelect"
        Me.RadioButtonSelfSelect.TabIndex = 1
        Me.RadioButtonSelfSelect.Text = "自己選択"
        '
        'GroupBoxGiji
        '
        Me.GroupBoxGiji.Controls.Add(Me.CheckedListBoxGijiEibun)
        Me.GroupBoxGiji.Controls.Add(Me.CheckedListBoxGijiWabun)
        Me.GroupBoxGiji.Controls.Add(Me.ButtonAddGiji)
        Me.GroupBoxGiji.Controls.Add(Me.ButtonRemoveGiji)
        Me.GroupBoxGiji.Location = New System.Drawing.Point(12, 204)
        Me.GroupBoxGiji.Name = "GroupBoxGiji"
        Me.GroupBoxGiji.Size = New System.Drawing.Size(448, 130)
        Me.GroupBoxGiji.TabIndex = 5
        Me.GroupBoxGiji.TabStop = False
        Me.GroupBoxGiji.Text = "疑似英文・疑似和文の単語ファイル"
        '
        'CheckedListBoxGijiEibun
        '
        Me.CheckedListBoxGijiEibun.Location = New System.Drawing.Point(10, 18)
        Me.CheckedListBoxGijiEibun.Name = "CheckedListBoxGijiEibun"
        Me.CheckedListBoxGijiEibun.Size = New System.Drawing.Size(340, 100)
        Me.CheckedListBoxGijiEibun.TabIndex = 0
        '
        'CheckedListBoxGijiWabun
        '
        Me.CheckedListBoxGijiWabun.Location = New System.Drawing.Point(10, 18)
        Me.CheckedListBoxGijiWabun.Name = "CheckedListBoxGijiWabun"
        Me.CheckedListBoxGijiWabun.Size = New System.Drawing.Size(340, 100)
        Me.CheckedListBoxGijiWabun.TabIndex = 1
        Me.CheckedListBoxGijiWabun.Visible = False
        '
        'ButtonAddGiji
        '
        Me.ButtonAddGiji.Location = New System.Drawing.Point(360, 18)
        Me.ButtonAddGiji.Name = "ButtonAddGiji"
        Me.ButtonAddGiji.Size = New System.Drawing.Size(78, 23)
        Me.ButtonAddGiji.TabIndex = 2
        Me.ButtonAddGiji.Text = "追加..."
        Me.ButtonAddGiji.UseVisualStyleBackColor = True
        '
        'ButtonRemoveGiji
        '
        Me.ButtonRemoveGiji.Location = New System.Drawing.Point(360, 48)
        Me.ButtonRemoveGiji.Name = "ButtonRemoveGiji"
        Me.ButtonRemoveGiji.Size = New System.Drawing.Size(78, 23)
        Me.ButtonRemoveGiji.TabIndex = 3
        Me.ButtonRemoveGiji.Text = "削除"
        Me.ButtonRemoveGiji.UseVisualStyleBackColor = True
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(300, 342)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(76, 23)
        Me.OK_Button.TabIndex = 6
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(384, 342)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(76, 23)
        Me.Cancel_Button.TabIndex = 7
        Me.Cancel_Button.Text = "キャンセル"
        '
        'OpenFileDialogGiji
        '
        Me.OpenFileDialogGiji.Filter = "テキストファイル(*.txt)|*.txt"
        '
        'DialogOption
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(472, 376)
        Me.Controls.Add(Me.GroupBoxSound)
        Me.Controls.Add(Me.GroupBoxBound)
        Me.Controls.Add(Me.GroupBoxHugou)
        Me.Controls.Add(Me.GroupBoxPort)
        Me.Controls.Add(Me.GroupBoxText)
        Me.Controls.Add(Me.GroupBoxGiji)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogOption"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "オプション"
        Me.GroupBoxSound.ResumeLayout(False)
        Me.GroupBoxSound.PerformLayout()
        CType(Me.TrackBarSoundQuality, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarSoundVolume, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxBound.ResumeLayout(False)
        Me.GroupBoxBound.PerformLayout()
        CType(Me.NumericUpDownLowerBound, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownUpperBound, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxHugou.ResumeLayout(False)
        Me.GroupBoxHugou.PerformLayout()
        CType(Me.NumericUpDownCwPlayTimes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownCwSpace, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxPort.ResumeLayout(False)
        Me.GroupBoxPort.PerformLayout()
        Me.GroupBoxText.ResumeLayout(False)
        Me.GroupBoxText.PerformLayout()
        Me.GroupBoxGiji.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBoxSound As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TrackBarSoundQuality As System.Windows.Forms.TrackBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TrackBarSoundVolume As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBoxBound As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownLowerBound As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownUpperBound As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBoxHugou As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownCwPlayTimes As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownCwSpace As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBoxPort As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxA1aCom As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxF2aCom As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBoxText As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonRandomText As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonSelfSelect As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxGiji As System.Windows.Forms.GroupBox
    Friend WithEvents CheckedListBoxGijiEibun As System.Windows.Forms.CheckedListBox
    Friend WithEvents CheckedListBoxGijiWabun As System.Windows.Forms.CheckedListBox
    Friend WithEvents ButtonAddGiji As System.Windows.Forms.Button
    Friend WithEvents ButtonRemoveGiji As System.Windows.Forms.Button
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialogGiji As System.Windows.Forms.OpenFileDialog
End Class
