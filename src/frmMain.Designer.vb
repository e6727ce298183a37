<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.MenuStripMain = New System.Windows.Forms.MenuStrip()
        Me.ファイルFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WAVEファイル作成VToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.終了XToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.設定SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.欧文EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.和文JToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.オプションOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ミニサイズウィンドウWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.出題文字範囲設定MToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.全ての文字AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ユーザー指定文字ZToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ユーザー指定文字8ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBoxMode = New System.Windows.Forms.GroupBox()
        Me.RadioButtonHugoulkakunin = New System.Windows.Forms.RadioButton()
        Me.RadioButton1Mojijushin = New System.Windows.Forms.RadioButton()
        Me.RadioButtonKikinagashi = New System.Windows.Forms.RadioButton()
        Me.RadioButtonMogishiken = New System.Windows.Forms.RadioButton()
        Me.CheckBoxHugoukakuninKeyOn = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown1MojijushinLimit = New System.Windows.Forms.NumericUpDown()
        Me.CheckBoxShowAnswer = New System.Windows.Forms.CheckBox()
        Me.ComboBoxMogishikenMenu = New System.Windows.Forms.ComboBox()
        Me.NumericUpDownMogishikenJushin = New System.Windows.Forms.NumericUpDown()
        Me.LabelMogishikenJushin = New System.Windows.Forms.Label()
        Me.LabelMakeWaveOptionLeftParenthesus = New System.Windows.Forms.Label()
        Me.CheckBoxMakeWaveOption = New System.Windows.Forms.CheckBox()
        Me.LabelMakeWaveOptionRightParenthesus = New System.Windows.Forms.Label()
        Me.GroupBoxTx = New System.Windows.Forms.GroupBox()
        Me.RadioButtonA1A = New System.Windows.Forms.RadioButton()
        Me.RadioButtonF2A = New System.Windows.Forms.RadioButton()
        Me.RadioButtonVoip = New System.Windows.Forms.RadioButton()
        Me.PanelSpeed = New System.Windows.Forms.Panel()
        Me.LabelSpeed = New System.Windows.Forms.Label()
        Me.NumericUpDownSpeed = New System.Windows.Forms.NumericUpDown()
        Me.LabelToneFreq = New System.Windows.Forms.Label()
        Me.NumericUpDownToneFreq = New System.Windows.Forms.NumericUpDown()
        Me.ButtonStart = New System.Windows.Forms.Button()
        Me.ButtonStop = New System.Windows.Forms.Button()
        Me.ButtonPass = New System.Windows.Forms.Button()
        Me.LabelAnswer = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LabelShutsudaisuu = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LabelSeikaisuu = New System.Windows.Forms.Label()
        Me.CheckBoxPracticeDakutenHandakuten = New System.Windows.Forms.CheckBox()
        Me.CheckBoxPracticeYiYe = New System.Windows.Forms.CheckBox()
        Me.PanelEnglish = New System.Windows.Forms.Panel()
        Me.PanelJapanese = New System.Windows.Forms.Panel()
        Me.StatusStripMain = New System.Windows.Forms.StatusStrip()
        Me.ToolStripProgressBarMain = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabelMain = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TimerPlayingCw = New System.Windows.Forms.Timer(Me.components)
        Me.TimerRundomizeCw = New System.Windows.Forms.Timer(Me.components)
        Me.TimerWaitPlayingCw = New System.Windows.Forms.Timer(Me.components)
        Me.TimerPlayingMogishiken = New System.Windows.Forms.Timer(Me.components)
        Me.TimerUserChoseLetters = New System.Windows.Forms.Timer(Me.components)
        Me.timerStatusLabelMain = New System.Windows.Forms.Timer(Me.components)
        Me.SaveFileDialogWave = New System.Windows.Forms.SaveFileDialog()
        Me.MenuStripMain.SuspendLayout()
        Me.GroupBoxMode.SuspendLayout()
        CType(Me.NumericUpDown1MojijushinLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownMogishikenJushin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxTx.SuspendLayout()
        Me.PanelSpeed.SuspendLayout()
        CType(Me.NumericUpDownSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownToneFreq, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStripMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStripMain
        '
        Me.MenuStripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルFToolStripMenuItem, Me.設定SToolStripMenuItem, Me.出題文字範囲設定MToolStripMenuItem})
        Me.MenuStripMain.Location = New System.Drawing.Point(0, 0)
        Me.MenuStripMain.Name = "MenuStripMain"
        Me.MenuStripMain.Size = New System.Drawing.Size(640, 24)
        Me.MenuStripMain.TabIndex = 0
        '
        'ファイルFToolStripMenuItem
        '
        Me.ファイルFToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WAVEファイル作成VToolStripMenuItem, Me.終了XToolStripMenuItem})
        Me.ファイルFToolStripMenuItem.Name = "ファイルFToolStripMenuItem"
        Me.ファイルFToolStripMenuItem.Text = "ファイル(&F)"
        '
        'WAVEファイル作成VToolStripMenuItem
        '
        Me.WAVEファイル作成VToolStripMenuItem.Name = "WAVEファイル作成VToolStripMenuItem"
        Me.WAVEファイル作成VToolStripMenuItem.Text = "模擬試験のWAVEファイル作成(&V)..."
        '
        '終了XToolStripMenuItem
        '
        Me.終了XToolStripMenuItem.Name = "終了XToolStripMenuItem"
        Me.終了XToolStripMenuItem.Text = "終了(&X)"
        '
        '設定SToolStripMenuItem
        '
        Me.設定SToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.欧文EToolStripMenuItem, Me.和文JToolStripMenuItem, Me.ToolStripSeparator1, Me.オプションOToolStripMenuItem, Me.ミニサイズウィンドウWToolStripMenuItem})
        Me.設定SToolStripMenuItem.Name = "設定SToolStripMenuItem"
        Me.設定SToolStripMenuItem.Text = "設定(&S)"
        '
        '欧文EToolStripMenuItem
        '
        Me.欧文EToolStripMenuItem.Checked = True
        Me.欧文EToolStripMenuItem.Name = "欧文EToolStripMenuItem"
        Me.欧文EToolStripMenuItem.Text = "欧文(&E)"
        '
        '和文JToolStripMenuItem
        '
        Me.和文JToolStripMenuItem.Name = "和文JToolStripMenuItem"
        Me.和文JToolStripMenuItem.Text = "和文(&J)"
        '
        'オプションOToolStripMenuItem
        '
        Me.オプションOToolStripMenuItem.Name = "オプションOToolStripMenuItem"
        Me.オプションOToolStripMenuItem.Text = "オプション(&O)..."
        '
        'ミニサイズウィンドウWToolStripMenuItem
        '
        Me.ミニサイズウィンドウWToolStripMenuItem.CheckOnClick = True
        Me.ミニサイズウィンドウWToolStripMenuItem.Name = "ミニサイズウィンドウWToolStripMenuItem"
        Me.ミニサイズウィンドウWToolStripMenuItem.Text = "ミニサイズウィンドウ(&W)"
        '
        '出題文字範囲設定MToolStripMenuItem
        '
        Me.出題文字範囲設定MToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.全ての文字AToolStripMenuItem, Me.ユーザー指定文字ZToolStripMenuItem, Me.ユーザー指定文字8ToolStripMenuItem})
        Me.出題文字範囲設定MToolStripMenuItem.Name = "出題文字範囲設定MToolStripMenuItem"
        Me.出題文字範囲設定MToolStripMenuItem.Text = "出題文字範囲設定(&M)"
        '
        '全ての文字AToolStripMenuItem
        '
        Me.全ての文字AToolStripMenuItem.Checked = True
        Me.全ての文字AToolStripMenuItem.Name = "全ての文字AToolStripMenuItem"
        Me.全ての文字AToolStripMenuItem.Text = "全ての文字(&A)"
        '
        'ユーザー指定文字ZToolStripMenuItem
        '
        Me.ユーザー指定文字ZToolStripMenuItem.Name = "ユーザー指定文字ZToolStripMenuItem"
        Me.ユーザー指定文字ZToolStripMenuItem.Text = "ユーザー指定文字(&Z)"
        '
        'ユーザー指定文字8ToolStripMenuItem
        '
        Me.ユーザー指定文字8ToolStripMenuItem.Name = "ユーザー指定文字8ToolStripMenuItem"
        Me.ユーザー指定文字8ToolStripMenuItem.Text = "ユーザー指定文字(&8)"
        Me.ユーザー指定文字8ToolStripMenuItem.Visible = False
        '
        'GroupBoxMode
        '
        Me.GroupBoxMode.Controls.Add(Me.RadioButtonHugoulkakunin)
        Me.GroupBoxMode.Controls.Add(Me.CheckBoxHugoukakuninKeyOn)
        Me.GroupBoxMode.Controls.Add(Me.RadioButton1Mojijushin)
        Me.GroupBoxMode.Controls.Add(Me.NumericUpDown1MojijushinLimit)
        Me.GroupBoxMode.Controls.Add(Me.RadioButtonKikinagashi)
        Me.GroupBoxMode.Controls.Add(Me.CheckBoxShowAnswer)
        Me.GroupBoxMode.Controls.Add(Me.RadioButtonMogishiken)
        Me.GroupBoxMode.Controls.Add(Me.ComboBoxMogishikenMenu)
        Me.GroupBoxMode.Controls.Add(Me.NumericUpDownMogishikenJushin)
        Me.GroupBoxMode.Controls.Add(Me.LabelMogishikenJushin)
        Me.GroupBoxMode.Controls.Add(Me.LabelMakeWaveOptionLeftParenthesus)
        Me.GroupBoxMode.Controls.Add(Me.CheckBoxMakeWaveOption)
        Me.GroupBoxMode.Controls.Add(Me.LabelMakeWaveOptionRightParenthesus)
        Me.GroupBoxMode.Location = New System.Drawing.Point(12, 32)
        Me.GroupBoxMode.Name = "GroupBoxMode"
        Me.GroupBoxMode.Size = New System.Drawing.Size(400, 136)
        Me.GroupBoxMode.TabIndex = 1
        Me.GroupBoxMode.TabStop = False
        Me.GroupBoxMode.Text = "練習モード"
        '
        'RadioButtonHugoulkakunin
        '
        Me.RadioButtonHugoulkakunin.AutoSize = True
        Me.RadioButtonHugoulkakunin.Checked = True
        Me.RadioButtonHugoulkakunin.Location = New System.Drawing.Point(12, 20)
        Me.RadioButtonHugoulkakunin.Name = "RadioButtonHugoulkakunin"
        Me.RadioButtonHugoulkakunin.TabIndex = 0
        Me.RadioButtonHugoulkakunin.TabStop = True
        Me.RadioButtonHugoulkakunin.Text = "符号確認"
        '
        'CheckBoxHugoukakuninKeyOn
        '
        Me.CheckBoxHugoukakuninKeyOn.AutoSize = True
        Me.CheckBoxHugoukakuninKeyOn.Location = New System.Drawing.Point(130, 20)
        Me.CheckBoxHugoukakuninKeyOn.Name = "CheckBoxHugoukakuninKeyOn"
        Me.CheckBoxHugoukakuninKeyOn.TabIndex = 1
        Me.CheckBoxHugoukakuninKeyOn.Text = "キー入力した文字を再生"
        '
        'RadioButton1Mojijushin
        '
        Me.RadioButton1Mojijushin.AutoSize = True
        Me.RadioButton1Mojijushin.Location = New System.Drawing.Point(12, 46)
        Me.RadioButton1Mojijushin.Name = "RadioButton1Mojijushin"
        Me.RadioButton1Mojijushin.TabIndex = 2
        Me.RadioButton1Mojijushin.Text = "1文字受信"
        '
        'NumericUpDown1MojijushinLimit
        '
        Me.NumericUpDown1MojijushinLimit.Location = New System.Drawing.Point(130, 44)
        Me.NumericUpDown1MojijushinLimit.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NumericUpDown1MojijushinLimit.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1MojijushinLimit.Name = "NumericUpDown1MojijushinLimit"
        Me.NumericUpDown1MojijushinLimit.Size = New System.Drawing.Size(56, 19)
        Me.NumericUpDown1MojijushinLimit.TabIndex = 3
        Me.NumericUpDown1MojijushinLimit.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'RadioButtonKikinagashi
        '
        Me.RadioButtonKikinagashi.AutoSize = True
        Me.RadioButtonKikinagashi.Location = New System.Drawing.Point(12, 72)
        Me.RadioButtonKikinagashi.Name = "RadioButtonKikinagashi"
        Me.RadioButtonKikinagashi.TabIndex = 4
        Me.RadioButtonKikinagashi.Text = "聞き流し"
        '
        'CheckBoxShowAnswer
        '
        Me.CheckBoxShowAnswer.AutoSize = True
        Me.CheckBoxShowAnswer.Location = New System.Drawing.Point(130, 72)
        Me.CheckBoxShowAnswer.Name = "CheckBoxShowAnswer"
        Me.CheckBoxShowAnswer.TabIndex = 5
        Me.CheckBoxShowAnswer.Text = "再生符号リストを表示"
        '
        'RadioButtonMogishiken
        '
        Me.RadioButtonMogishiken.AutoSize = True
        Me.RadioButtonMogishiken.Location = New System.Drawing.Point(12, 100)
        Me.RadioButtonMogishiken.Name = "RadioButtonMogishiken"
        Me.RadioButtonMogishiken.TabIndex = 6
        Me.RadioButtonMogishiken.Text = "模擬試験"
        '
        'ComboBoxMogishikenMenu
        '
        Me.ComboBoxMogishikenMenu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxMogishikenMenu.Items.AddRange(New Object() {"5文字暗文", "不定長暗文", "疑似英文", "テキスト"})
        Me.ComboBoxMogishikenMenu.Location = New System.Drawing.Point(130, 98)
        Me.ComboBoxMogishikenMenu.Name = "ComboBoxMogishikenMenu"
        Me.ComboBoxMogishikenMenu.Size = New System.Drawing.Size(96, 20)
        Me.ComboBoxMogishikenMenu.TabIndex = 7
        '
        'NumericUpDownMogishikenJushin
        '
        Me.NumericUpDownMogishikenJushin.Location = New System.Drawing.Point(232, 99)
        Me.NumericUpDownMogishikenJushin.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.NumericUpDownMogishikenJushin.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownMogishikenJushin.Name = "NumericUpDownMogishikenJushin"
        Me.NumericUpDownMogishikenJushin.Size = New System.Drawing.Size(40, 19)
        Me.NumericUpDownMogishikenJushin.TabIndex = 8
        Me.NumericUpDownMogishikenJushin.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'LabelMogishikenJushin
        '
        Me.LabelMogishikenJushin.AutoSize = True
        Me.LabelMogishikenJushin.Location = New System.Drawing.Point(274, 102)
        Me.LabelMogishikenJushin.Name = "LabelMogishikenJushin"
        Me.LabelMogishikenJushin.Text = "分"
        '
        'LabelMakeWaveOptionLeftParenthesus
        '
        Me.LabelMakeWaveOptionLeftParenthesus.AutoSize = True
        Me.LabelMakeWaveOptionLeftParenthesus.Location = New System.Drawing.Point(292, 102)
        Me.LabelMakeWaveOptionLeftParenthesus.Name = "LabelMakeWaveOptionLeftParenthesus"
        Me.LabelMakeWaveOptionLeftParenthesus.Text = "("
        '
        'CheckBoxMakeWaveOption
        '
        Me.CheckBoxMakeWaveOption.AutoSize = True
        Me.CheckBoxMakeWaveOption.Location = New System.Drawing.Point(302, 100)
        Me.CheckBoxMakeWaveOption.Name = "CheckBoxMakeWaveOption"
        Me.CheckBoxMakeWaveOption.TabIndex = 9
        Me.CheckBoxMakeWaveOption.Text = "WAVE作成"
        '
        'LabelMakeWaveOptionRightParenthesus
        '
        Me.LabelMakeWaveOptionRightParenthesus.AutoSize = True
        Me.LabelMakeWaveOptionRightParenthesus.Location = New System.Drawing.Point(384, 102)
        Me.LabelMakeWaveOptionRightParenthesus.Name = "LabelMakeWaveOptionRightParenthesus"
        Me.LabelMakeWaveOptionRightParenthesus.Text = ")"
        '
        'GroupBoxTx
        '
        Me.GroupBoxTx.Controls.Add(Me.RadioButtonA1A)
        Me.GroupBoxTx.Controls.Add(Me.RadioButtonF2A)
        Me.GroupBoxTx.Controls.Add(Me.RadioButtonVoip)
        Me.GroupBoxTx.Location = New System.Drawing.Point(420, 32)
        Me.GroupBoxTx.Name = "GroupBoxTx"
        Me.GroupBoxTx.Size = New System.Drawing.Size(208, 48)
        Me.GroupBoxTx.TabIndex = 2
        Me.GroupBoxTx.TabStop = False
        Me.GroupBoxTx.Text = "送信方式"
        '
        'RadioButtonA1A
        '
        Me.RadioButtonA1A.Checked = True
        Me.RadioButtonA1A.Location = New System.Drawing.Point(10, 20)
        Me.RadioButtonA1A.Name = "RadioButtonA1A"
        Me.RadioButtonA1A.Size = New System.Drawing.Size(56, 20)
        Me.RadioButtonA1A.TabIndex = 0
        Me.RadioButtonA1A.TabStop = True
        Me.RadioButtonA1A.Text = "A1A"
        '
        'RadioButtonF2A
        '
        Me.RadioButtonF2A.Location = New System.Drawing.Point(70, 20)
        Me.RadioButtonF2A.Name = "RadioButtonF2A"
        Me.RadioButtonF2A.Size = New System.Drawing.Size(56, 20)
        Me.RadioButtonF2A.TabIndex = 1
        Me.RadioButtonF2A.Text = "F2A"
        '
        'RadioButtonVoip
        '
        Me.RadioButtonVoip.Location = New System.Drawing.Point(130, 20)
        Me.RadioButtonVoip.Name = "RadioButtonVoip"
        Me.RadioButtonVoip.Size = New System.Drawing.Size(56, 20)
        Me.RadioButtonVoip.TabIndex = 2
        Me.RadioButtonVoip.Text = "VoIP"
        '
        'PanelSpeed
        '
        Me.PanelSpeed.Controls.Add(Me.LabelSpeed)
        Me.PanelSpeed.Controls.Add(Me.NumericUpDownSpeed)
        Me.PanelSpeed.Controls.Add(Me.LabelToneFreq)
        Me.PanelSpeed.Controls.Add(Me.NumericUpDownToneFreq)
        Me.PanelSpeed.Location = New System.Drawing.Point(420, 86)
        Me.PanelSpeed.Name = "PanelSpeed"
        Me.PanelSpeed.Size = New System.Drawing.Size(208, 56)
        Me.PanelSpeed.TabIndex = 3
        '
        'LabelSpeed
        '
        Me.LabelSpeed.AutoSize = True
        Me.LabelSpeed.Location = New System.Drawing.Point(4, 6)
        Me.LabelSpeed.Name = "LabelSpeed"
        Me.LabelSpeed.Text = "速度(字/分)"
        '
        'NumericUpDownSpeed
        '
        Me.NumericUpDownSpeed.Location = New System.Drawing.Point(110, 4)
        Me.NumericUpDownSpeed.Maximum = New Decimal(New Integer() {190, 0, 0, 0})
        Me.NumericUpDownSpeed.Minimum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NumericUpDownSpeed.Name = "NumericUpDownSpeed"
        Me.NumericUpDownSpeed.Size = New System.Drawing.Size(60, 19)
        Me.NumericUpDownSpeed.TabIndex = 0
        Me.NumericUpDownSpeed.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'LabelToneFreq
        '
        Me.LabelToneFreq.AutoSize = True
        Me.LabelToneFreq.Location = New System.Drawing.Point(4, 32)
        Me.LabelToneFreq.Name = "LabelToneFreq"
        Me.LabelToneFreq.Text = "トーン(Hz)"
        '
        'NumericUpDownToneFreq
        '
        Me.NumericUpDownToneFreq.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownToneFreq.Location = New System.Drawing.Point(110, 30)
        Me.NumericUpDownToneFreq.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.NumericUpDownToneFreq.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDownToneFreq.Name = "NumericUpDownToneFreq"
        Me.NumericUpDownToneFreq.Size = New System.Drawing.Size(60, 19)
        Me.NumericUpDownToneFreq.TabIndex = 1
        Me.NumericUpDownToneFreq.Value = New Decimal(New Integer() {800, 0, 0, 0})
        '
        'ButtonStart
        '
        Me.ButtonStart.Location = New System.Drawing.Point(12, 176)
        Me.ButtonStart.Name = "ButtonStart"
        Me.ButtonStart.Size = New System.Drawing.Size(80, 28)
        Me.ButtonStart.TabIndex = 4
        Me.ButtonStart.Text = "スタート"
        Me.ButtonStart.UseVisualStyleBackColor = True
        '
        'ButtonStop
        '
        Me.ButtonStop.Enabled = False
        Me.ButtonStop.Location = New System.Drawing.Point(98, 176)
        Me.ButtonStop.Name = "ButtonStop"
        Me.ButtonStop.Size = New System.Drawing.Size(80, 28)
        Me.ButtonStop.TabIndex = 5
        Me.ButtonStop.Text = "ストップ"
        Me.ButtonStop.UseVisualStyleBackColor = True
        '
        'ButtonPass
        '
        Me.ButtonPass.Location = New System.Drawing.Point(184, 176)
        Me.ButtonPass.Name = "ButtonPass"
        Me.ButtonPass.Size = New System.Drawing.Size(80, 28)
        Me.ButtonPass.TabIndex = 6
        Me.ButtonPass.Text = "パス"
        Me.ButtonPass.UseVisualStyleBackColor = True
        '
        'LabelAnswer
        '
        Me.LabelAnswer.BackColor = System.Drawing.SystemColors.Window
        Me.LabelAnswer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAnswer.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelAnswer.ForeColor = System.Drawing.Color.Black
        Me.LabelAnswer.Location = New System.Drawing.Point(274, 172)
        Me.LabelAnswer.Name = "LabelAnswer"
        Me.LabelAnswer.Size = New System.Drawing.Size(210, 36)
        Me.LabelAnswer.TabIndex = 7
        Me.LabelAnswer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(492, 176)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "出題数"
        '
        'LabelShutsudaisuu
        '
        Me.LabelShutsudaisuu.AutoSize = True
        Me.LabelShutsudaisuu.Location = New System.Drawing.Point(540, 176)
        Me.LabelShutsudaisuu.Name = "LabelShutsudaisuu"
        Me.LabelShutsudaisuu.Text = "0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(492, 194)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "正解数"
        '
        'LabelSeikaisuu
        '
        Me.LabelSeikaisuu.AutoSize = True
        Me.LabelSeikaisuu.Location = New System.Drawing.Point(540, 194)
        Me.LabelSeikaisuu.Name = "LabelSeikaisuu"
        Me.LabelSeikaisuu.Text = "0"
        '
        'CheckBoxPracticeDakutenHandakuten
        '
        Me.CheckBoxPracticeDakutenHandakuten.AutoSize = True
        Me.CheckBoxPracticeDakutenHandakuten.Location = New System.Drawing.Point(12, 212)
        Me.CheckBoxPracticeDakutenHandakuten.Name = "CheckBoxPracticeDakutenHandakuten"
        Me.CheckBoxPracticeDakutenHandakuten.TabIndex = 8
        Me.CheckBoxPracticeDakutenHandakuten.Text = "濁点・半濁点を練習"
        Me.CheckBoxPracticeDakutenHandakuten.Visible = False
        '
        'CheckBoxPracticeYiYe
        '
        Me.CheckBoxPracticeYiYe.AutoSize = True
        Me.CheckBoxPracticeYiYe.Location = New System.Drawing.Point(170, 212)
        Me.CheckBoxPracticeYiYe.Name = "CheckBoxPracticeYiYe"
        Me.CheckBoxPracticeYiYe.TabIndex = 9
        Me.CheckBoxPracticeYiYe.Text = "ヰ・ヱを練習"
        Me.CheckBoxPracticeYiYe.Visible = False
        '
        'PanelEnglish
        '
        Me.PanelEnglish.Location = New System.Drawing.Point(12, 236)
        Me.PanelEnglish.Name = "PanelEnglish"
        Me.PanelEnglish.Size = New System.Drawing.Size(616, 120)
        Me.PanelEnglish.TabIndex = 10
        '
        'PanelJapanese
        '
        Me.PanelJapanese.Location = New System.Drawing.Point(12, 236)
        Me.PanelJapanese.Name = "PanelJapanese"
        Me.PanelJapanese.Size = New System.Drawing.Size(616, 120)
        Me.PanelJapanese.TabIndex = 11
        Me.PanelJapanese.Visible = False
        '
        'StatusStripMain
        '
        Me.StatusStripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProgressBarMain, Me.ToolStripStatusLabelMain})
        Me.StatusStripMain.Location = New System.Drawing.Point(0, 364)
        Me.StatusStripMain.Name = "StatusStripMain"
        Me.StatusStripMain.Size = New System.Drawing.Size(640, 22)
        Me.StatusStripMain.TabIndex = 12
        '
        'ToolStripProgressBarMain
        '
        Me.ToolStripProgressBarMain.Maximum = 10
        Me.ToolStripProgressBarMain.Name = "ToolStripProgressBarMain"
        Me.ToolStripProgressBarMain.Size = New System.Drawing.Size(100, 16)
        Me.ToolStripProgressBarMain.Visible = False
        '
        'ToolStripStatusLabelMain
        '
        Me.ToolStripStatusLabelMain.Name = "ToolStripStatusLabelMain"
        Me.ToolStripStatusLabelMain.Visible = False
        '
        'TimerPlayingCw
        '
        Me.TimerPlayingCw.Interval = 10
        '
        'TimerRundomizeCw
        '
        Me.TimerRundomizeCw.Interval = 10
        '
        'TimerPlayingMogishiken
        '
        Me.TimerPlayingMogishiken.Interval = 10
        '
        'TimerUserChoseLetters
        '
        Me.TimerUserChoseLetters.Interval = 10
        '
        'timerStatusLabelMain
        '
        Me.timerStatusLabelMain.Interval = 3000
        '
        'SaveFileDialogWave
        '
        Me.SaveFileDialogWave.DefaultExt = "wav"
        Me.SaveFileDialogWave.Filter = "WAVEファイル(*.wav)|*.wav"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 386)
        Me.Controls.Add(Me.MenuStripMain)
        Me.Controls.Add(Me.GroupBoxMode)
        Me.Controls.Add(Me.GroupBoxTx)
        Me.Controls.Add(Me.PanelSpeed)
        Me.Controls.Add(Me.ButtonStart)
        Me.Controls.Add(Me.ButtonStop)
        Me.Controls.Add(Me.ButtonPass)
        Me.Controls.Add(Me.LabelAnswer)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LabelShutsudaisuu)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LabelSeikaisuu)
        Me.Controls.Add(Me.CheckBoxPracticeDakutenHandakuten)
        Me.Controls.Add(Me.CheckBoxPracticeYiYe)
        Me.Controls.Add(Me.PanelEnglish)
        Me.Controls.Add(Me.PanelJapanese)
        Me.Controls.Add(Me.StatusStripMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStripMain
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.Text = "CW受信練習"
        Me.MenuStripMain.ResumeLayout(False)
        Me.MenuStripMain.PerformLayout()
        Me.GroupBoxMode.ResumeLayout(False)
        Me.GroupBoxMode.PerformLayout()
        CType(Me.NumericUpDown1MojijushinLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownMogishikenJushin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxTx.ResumeLayout(False)
        Me.GroupBoxTx.PerformLayout()
        Me.PanelSpeed.ResumeLayout(False)
        Me.PanelSpeed.PerformLayout()
        CType(Me.NumericUpDownSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownToneFreq, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStripMain.ResumeLayout(False)
        Me.StatusStripMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStripMain As System.Windows.Forms.MenuStrip
    Friend WithEvents ファイルFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WAVEファイル作成VToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 終了XToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 設定SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 欧文EToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 和文JToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents オプションOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ミニサイズウィンドウWToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 出題文字範囲設定MToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 全ての文字AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ユーザー指定文字ZToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ユーザー指定文字8ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBoxMode As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonHugoulkakunin As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1Mojijushin As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonKikinagashi As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonMogishiken As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBoxHugoukakuninKeyOn As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDown1MojijushinLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBoxShowAnswer As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBoxMogishikenMenu As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDownMogishikenJushin As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelMogishikenJushin As System.Windows.Forms.Label
    Friend WithEvents LabelMakeWaveOptionLeftParenthesus As System.Windows.Forms.Label
    Friend WithEvents CheckBoxMakeWaveOption As System.Windows.Forms.CheckBox
    Friend WithEvents LabelMakeWaveOptionRightParenthesus As System.Windows.Forms.Label
    Friend WithEvents GroupBoxTx As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonA1A As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonF2A As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonVoip As System.Windows.Forms.RadioButton
    Friend WithEvents PanelSpeed As System.Windows.Forms.Panel
    Friend WithEvents LabelSpeed As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownSpeed As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelToneFreq As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownToneFreq As System.Windows.Forms.NumericUpDown
    Friend WithEvents ButtonStart As System.Windows.Forms.Button
    Friend WithEvents ButtonStop As System.Windows.Forms.Button
    Friend WithEvents ButtonPass As System.Windows.Forms.Button
    Friend WithEvents LabelAnswer As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelShutsudaisuu As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LabelSeikaisuu As System.Windows.Forms.Label
    Friend WithEvents CheckBoxPracticeDakutenHandakuten As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxPracticeYiYe As System.Windows.Forms.CheckBox
    Friend WithEvents PanelEnglish As System.Windows.Forms.Panel
    Friend WithEvents PanelJapanese As System.Windows.Forms.Panel
    Friend WithEvents StatusStripMain As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripProgressBarMain As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripStatusLabelMain As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TimerPlayingCw As System.Windows.Forms.Timer
    Friend WithEvents TimerRundomizeCw As System.Windows.Forms.Timer
    Friend WithEvents TimerWaitPlayingCw As System.Windows.Forms.Timer
    Friend WithEvents TimerPlayingMogishiken As System.Windows.Forms.Timer
    Friend WithEvents TimerUserChoseLetters As System.Windows.Forms.Timer
    Friend WithEvents timerStatusLabelMain As System.Windows.Forms.Timer
    Friend WithEvents SaveFileDialogWave As System.Windows.Forms.SaveFileDialog
End Class
