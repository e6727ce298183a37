<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogOptionMogishiken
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
        Me.components = New System.ComponentModel.Container
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.ButtonSaveOptions = New System.Windows.Forms.Button
        Me.RichTextBoxEditText = New System.Windows.Forms.RichTextBox
        Me.AutoVerbMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Undo = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.Cut = New System.Windows.Forms.ToolStripMenuItem
        Me.Copy = New System.Windows.Forms.ToolStripMenuItem
        Me.Paste = New System.Windows.Forms.ToolStripMenuItem
        Me.Delete = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioButtonSelfSelect = New System.Windows.Forms.RadioButton
        Me.RadioButtonRandomText = New System.Windows.Forms.RadioButton
        Me.ButtonRegistry = New System.Windows.Forms.Button
        Me.ButtonRemoveAll = New System.Windows.Forms.Button
        Me.CheckBoxAutoAddStartEndCode = New System.Windows.Forms.CheckBox
        Me.PanelCheckedListBox = New System.Windows.Forms.Panel
        Me.LabelInfoMogishiken = New System.Windows.Forms.Label
        Me.CheckedListBoxText = New System.Windows.Forms.CheckedListBox
        Me.SaveFileDialogTextFile = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialogTextFile = New System.Windows.Forms.OpenFileDialog
        Me.TimerBlinkTask = New System.Windows.Forms.Timer(Me.components)
        Me.ButtonCancelMogishiken = New System.Windows.Forms.Button
        Me.ButtonRemoveOne = New System.Windows.Forms.Button
        Me.TableLayoutPanel1.SuspendLayout()
        Me.AutoVerbMenu.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.PanelCheckedListBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonSaveOptions, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(248, 460)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(215, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(15, 3)
        Me.OK_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(77, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'ButtonSaveOptions
        '
        Me.ButtonSaveOptions.Enabled = False
        Me.ButtonSaveOptions.Location = New System.Drawing.Point(110, 3)
        Me.ButtonSaveOptions.Name = "ButtonSaveOptions"
        Me.ButtonSaveOptions.Size = New System.Drawing.Size(94, 21)
        Me.ButtonSaveOptions.TabIndex = 1
        Me.ButtonSaveOptions.Text = "設定保存"
        Me.ButtonSaveOptions.UseVisualStyleBackColor = True
        '
        'RichTextBoxEditText
        '
        Me.RichTextBoxEditText.ContextMenuStrip = Me.AutoVerbMenu
        Me.RichTextBoxEditText.Location = New System.Drawing.Point(-20000, 140)
        Me.RichTextBoxEditText.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.RichTextBoxEditText.Name = "RichTextBoxEditText"
        Me.RichTextBoxEditText.Size = New System.Drawing.Size(450, 314)
        Me.RichTextBoxEditText.TabIndex = 1
        Me.RichTextBoxEditText.Text = ""
        '
        'AutoVerbMenu
        '
        Me.AutoVerbMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Undo, Me.ToolStripSeparator1, Me.Cut, Me.Copy, Me.Paste, Me.Delete})
        Me.AutoVerbMenu.Name = "ContextMenuStrip1"
        Me.AutoVerbMenu.ShowImageMargin = False
        Me.AutoVerbMenu.Size = New System.Drawing.Size(147, 120)
        '
        'Undo
        '
        Me.Undo.Name = "Undo"
        Me.Undo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.Undo.Size = New System.Drawing.Size(146, 22)
        Me.Undo.Text = "元に戻す"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(143, 6)
        '
        'Cut
        '
        Me.Cut.Name = "Cut"
        Me.Cut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.Cut.Size = New System.Drawing.Size(146, 22)
        Me.Cut.Text = "切り取り"
        '
        'Copy
        '
        Me.Copy.Name = "Copy"
        Me.Copy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.Copy.Size = New System.Drawing.Size(146, 22)
        Me.Copy.Text = "コピー"
        '
        'Paste
        '
        Me.Paste.Name = "Paste"
        Me.Paste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.Paste.Size = New System.Drawing.Size(146, 22)
        Me.Paste.Text = "貼り付け"
        '
        'Delete
        '
        Me.Delete.Name = "Delete"
        Me.Delete.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.Delete.Size = New System.Drawing.Size(146, 22)
        Me.Delete.Text = "削除"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButtonSelfSelect)
        Me.GroupBox1.Controls.Add(Me.RadioButtonRandomText)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 21)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBox1.Size = New System.Drawing.Size(177, 69)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "テキスト選択方法"
        '
        'RadioButtonSelfSelect
        '
        Me.RadioButtonSelfSelect.AutoSize = True
        Me.RadioButtonSelfSelect.Enabled = False
        Me.RadioButtonSelfSelect.Location = New System.Drawing.Point(82, 29)
        Me.RadioButtonSelfSelect.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.RadioButtonSelfSelect.Name = "RadioButtonSelfSelect"
        Me.RadioButtonSelfSelect.Size = New System.Drawing.Size(90, 17)
        Me.RadioButtonSelfSelect.TabIndex = 3
        Me.RadioButtonSelfSelect.Text = "出題時選択"
        Me.RadioButtonSelfSelect.UseVisualStyleBackColor = True
        '
        'RadioButtonRandomText
        '
        Me.RadioButtonRandomText.AutoSize = True
        Me.RadioButtonRandomText.Checked = True
        Me.RadioButtonRandomText.Location = New System.Drawing.Point(10, 29)
        Me.RadioButtonRandomText.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.RadioButtonRandomText.Name = "RadioButtonRandomText"
        Me.RadioButtonRandomText.Size = New System.Drawing.Size(64, 17)
        Me.RadioButtonRandomText.TabIndex = 1
        Me.RadioButtonRandomText.TabStop = True
        Me.RadioButtonRandomText.Text = "ランダム"
        Me.RadioButtonRandomText.UseVisualStyleBackColor = True
        '
        'ButtonRegistry
        '
        Me.ButtonRegistry.Location = New System.Drawing.Point(199, 41)
        Me.ButtonRegistry.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ButtonRegistry.Name = "ButtonRegistry"
        Me.ButtonRegistry.Size = New System.Drawing.Size(78, 34)
        Me.ButtonRegistry.TabIndex = 3
        Me.ButtonRegistry.Text = "登録/作成"
        Me.ButtonRegistry.UseVisualStyleBackColor = True
        '
        'ButtonRemoveAll
        '
        Me.ButtonRemoveAll.Enabled = False
        Me.ButtonRemoveAll.Location = New System.Drawing.Point(367, 42)
        Me.ButtonRemoveAll.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ButtonRemoveAll.Name = "ButtonRemoveAll"
        Me.ButtonRemoveAll.Size = New System.Drawing.Size(97, 34)
        Me.ButtonRemoveAll.TabIndex = 4
        Me.ButtonRemoveAll.Text = "全登録解除"
        Me.ButtonRemoveAll.UseVisualStyleBackColor = True
        '
        'CheckBoxAutoAddStartEndCode
        '
        Me.CheckBoxAutoAddStartEndCode.AutoSize = True
        Me.CheckBoxAutoAddStartEndCode.Location = New System.Drawing.Point(36, 107)
        Me.CheckBoxAutoAddStartEndCode.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CheckBoxAutoAddStartEndCode.Name = "CheckBoxAutoAddStartEndCode"
        Me.CheckBoxAutoAddStartEndCode.Size = New System.Drawing.Size(269, 17)
        Me.CheckBoxAutoAddStartEndCode.TabIndex = 5
        Me.CheckBoxAutoAddStartEndCode.Text = "出題時に開始符号・終了符号を自動付加する"
        Me.CheckBoxAutoAddStartEndCode.UseVisualStyleBackColor = True
        '
        'PanelCheckedListBox
        '
        Me.PanelCheckedListBox.Controls.Add(Me.LabelInfoMogishiken)
        Me.PanelCheckedListBox.Controls.Add(Me.CheckedListBoxText)
        Me.PanelCheckedListBox.Location = New System.Drawing.Point(10, 140)
        Me.PanelCheckedListBox.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.PanelCheckedListBox.Name = "PanelCheckedListBox"
        Me.PanelCheckedListBox.Size = New System.Drawing.Size(450, 317)
        Me.PanelCheckedListBox.TabIndex = 6
        '
        'LabelInfoMogishiken
        '
        Me.LabelInfoMogishiken.AutoSize = True
        Me.LabelInfoMogishiken.BackColor = System.Drawing.SystemColors.Control
        Me.LabelInfoMogishiken.Location = New System.Drawing.Point(60, 0)
        Me.LabelInfoMogishiken.Name = "LabelInfoMogishiken"
        Me.LabelInfoMogishiken.Size = New System.Drawing.Size(65, 13)
        Me.LabelInfoMogishiken.TabIndex = 2
        Me.LabelInfoMogishiken.Text = "Label.Text"
        Me.LabelInfoMogishiken.Visible = False
        '
        'CheckedListBoxText
        '
        Me.CheckedListBoxText.BackColor = System.Drawing.SystemColors.Window
        Me.CheckedListBoxText.FormattingEnabled = True
        Me.CheckedListBoxText.Location = New System.Drawing.Point(14, 13)
        Me.CheckedListBoxText.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CheckedListBoxText.Name = "CheckedListBoxText"
        Me.CheckedListBoxText.Size = New System.Drawing.Size(425, 289)
        Me.CheckedListBoxText.TabIndex = 1
        '
        'SaveFileDialogTextFile
        '
        Me.SaveFileDialogTextFile.DefaultExt = "txt"
        Me.SaveFileDialogTextFile.Filter = "テキストファイル(*.txt)|*.txt"
        '
        'OpenFileDialogTextFile
        '
        Me.OpenFileDialogTextFile.CheckFileExists = False
        Me.OpenFileDialogTextFile.DefaultExt = "txt"
        Me.OpenFileDialogTextFile.Filter = "テキストファイル(*.txt)|*.txt"
        '
        'TimerBlinkTask
        '
        '
        'ButtonCancelMogishiken
        '
        Me.ButtonCancelMogishiken.Enabled = False
        Me.ButtonCancelMogishiken.Location = New System.Drawing.Point(367, 98)
        Me.ButtonCancelMogishiken.Name = "ButtonCancelMogishiken"
        Me.ButtonCancelMogishiken.Size = New System.Drawing.Size(97, 33)
        Me.ButtonCancelMogishiken.TabIndex = 7
        Me.ButtonCancelMogishiken.Text = "出題キャンセル"
        Me.ButtonCancelMogishiken.UseVisualStyleBackColor = True
        '
        'ButtonRemoveOne
        '
        Me.ButtonRemoveOne.Enabled = False
        Me.ButtonRemoveOne.Location = New System.Drawing.Point(287, 42)
        Me.ButtonRemoveOne.Name = "ButtonRemoveOne"
        Me.ButtonRemoveOne.Size = New System.Drawing.Size(73, 34)
        Me.ButtonRemoveOne.TabIndex = 8
        Me.ButtonRemoveOne.Text = "登録解除"
        Me.ButtonRemoveOne.UseVisualStyleBackColor = True
        '
        'DialogOptionMogishiken
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(476, 502)
        Me.Controls.Add(Me.ButtonRemoveOne)
        Me.Controls.Add(Me.ButtonCancelMogishiken)
        Me.Controls.Add(Me.PanelCheckedListBox)
        Me.Controls.Add(Me.CheckBoxAutoAddStartEndCode)
        Me.Controls.Add(Me.ButtonRemoveAll)
        Me.Controls.Add(Me.ButtonRegistry)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.RichTextBoxEditText)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogOptionMogishiken"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "模擬試験モード　-テキストファイルの登録・作成-"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.AutoVerbMenu.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.PanelCheckedListBox.ResumeLayout(False)
        Me.PanelCheckedListBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents RichTextBoxEditText As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonSelfSelect As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonRandomText As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonRegistry As System.Windows.Forms.Button
    Friend WithEvents ButtonRemoveAll As System.Windows.Forms.Button
    Friend WithEvents CheckBoxAutoAddStartEndCode As System.Windows.Forms.CheckBox
    Friend WithEvents PanelCheckedListBox As System.Windows.Forms.Panel
    Friend WithEvents CheckedListBoxText As System.Windows.Forms.CheckedListBox
    Friend WithEvents SaveFileDialogTextFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialogTextFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LabelInfoMogishiken As System.Windows.Forms.Label
    Friend WithEvents TimerBlinkTask As System.Windows.Forms.Timer
    Friend WithEvents ButtonCancelMogishiken As System.Windows.Forms.Button
    Friend WithEvents ButtonRemoveOne As System.Windows.Forms.Button
    Friend WithEvents ButtonSaveOptions As System.Windows.Forms.Button
    Friend WithEvents AutoVerbMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Undo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Cut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Paste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Delete As System.Windows.Forms.ToolStripMenuItem

End Class
