<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogAnswer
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.ButtonClose = New System.Windows.Forms.Button
        Me.ButtonStop = New System.Windows.Forms.Button
        Me.ButtonStart = New System.Windows.Forms.Button
        Me.RichTextBoxAnswer = New System.Windows.Forms.RichTextBox
        Me.LabelAnswer = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 97.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonClose, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonStop, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonStart, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(162, 351)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(269, 27)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonClose.Location = New System.Drawing.Point(187, 3)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(67, 21)
        Me.ButtonClose.TabIndex = 0
        Me.ButtonClose.Text = "閉じる"
        '
        'ButtonStop
        '
        Me.ButtonStop.Location = New System.Drawing.Point(89, 3)
        Me.ButtonStop.Name = "ButtonStop"
        Me.ButtonStop.Size = New System.Drawing.Size(80, 21)
        Me.ButtonStop.TabIndex = 2
        Me.ButtonStop.Text = "ストップ"
        Me.ButtonStop.UseVisualStyleBackColor = True
        '
        'ButtonStart
        '
        Me.ButtonStart.Enabled = False
        Me.ButtonStart.Location = New System.Drawing.Point(3, 3)
        Me.ButtonStart.Name = "ButtonStart"
        Me.ButtonStart.Size = New System.Drawing.Size(80, 21)
        Me.ButtonStart.TabIndex = 3
        Me.ButtonStart.Text = "スタート"
        Me.ButtonStart.UseVisualStyleBackColor = True
        '
        'RichTextBoxAnswer
        '
        Me.RichTextBoxAnswer.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RichTextBoxAnswer.Location = New System.Drawing.Point(12, 42)
        Me.RichTextBoxAnswer.Name = "RichTextBoxAnswer"
        Me.RichTextBoxAnswer.Size = New System.Drawing.Size(419, 289)
        Me.RichTextBoxAnswer.TabIndex = 1
        Me.RichTextBoxAnswer.Text = ""
        '
        'LabelAnswer
        '
        Me.LabelAnswer.BackColor = System.Drawing.SystemColors.Window
        Me.LabelAnswer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAnswer.Font = New System.Drawing.Font("MS UI Gothic", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelAnswer.ForeColor = System.Drawing.Color.Black
        Me.LabelAnswer.Location = New System.Drawing.Point(12, 8)
        Me.LabelAnswer.Name = "LabelAnswer"
        Me.LabelAnswer.Size = New System.Drawing.Size(34, 31)
        Me.LabelAnswer.TabIndex = 7
        Me.LabelAnswer.Text = "　"
        Me.LabelAnswer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DialogAnswer
        '
        Me.AcceptButton = Me.ButtonClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(443, 389)
        Me.Controls.Add(Me.LabelAnswer)
        Me.Controls.Add(Me.RichTextBoxAnswer)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogAnswer"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "再生符号リスト"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents RichTextBoxAnswer As System.Windows.Forms.RichTextBox
    Friend WithEvents ButtonStop As System.Windows.Forms.Button
    Friend WithEvents LabelAnswer As System.Windows.Forms.Label
    Friend WithEvents ButtonStart As System.Windows.Forms.Button
End Class
