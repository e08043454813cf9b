<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMakeMsg
#Region "Windows フォーム デザイナーで生成されたコード "
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        'この呼び出しは、Windows フォーム デザイナーで必要です。
        InitializeComponent()
    End Sub
    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer
    Public WithEvents MailSubject As System.Windows.Forms.TextBox
    Public WithEvents MailBody As System.Windows.Forms.TextBox
    Public WithEvents MailSubject_Label As System.Windows.Forms.Label
    '注意: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    '変更するには Windows フォーム デザイナーを使用してください。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FMakeMsg))
		Me.MailSubject = New System.Windows.Forms.TextBox
		Me.MailBody = New System.Windows.Forms.TextBox
		Me.MailSubject_Label = New System.Windows.Forms.Label
		Me.TestSendCheck = New System.Windows.Forms.CheckBox
		Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
		Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
		Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
		Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
		Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
		Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
		Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
		Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
		Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
		Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
		Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuAttach2 = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuInsert = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuEmoji = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuRegist = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuFileDelete = New System.Windows.Forms.ToolStripMenuItem
		Me.AttachFile = New System.Windows.Forms.ListBox
		Me.ToolStrip1.SuspendLayout()
		Me.MenuStrip1.SuspendLayout()
		Me.SuspendLayout()
		'
		'MailSubject
		'
		Me.MailSubject.AcceptsReturn = True
		Me.MailSubject.BackColor = System.Drawing.SystemColors.Window
		Me.MailSubject.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.MailSubject.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.MailSubject.ForeColor = System.Drawing.SystemColors.WindowText
		Me.MailSubject.ImeMode = System.Windows.Forms.ImeMode.Hiragana
		Me.MailSubject.Location = New System.Drawing.Point(111, 98)
		Me.MailSubject.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.MailSubject.MaxLength = 0
		Me.MailSubject.Name = "MailSubject"
		Me.MailSubject.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MailSubject.Size = New System.Drawing.Size(690, 23)
		Me.MailSubject.TabIndex = 1
		'
		'MailBody
		'
		Me.MailBody.AcceptsReturn = True
		Me.MailBody.BackColor = System.Drawing.SystemColors.Window
		Me.MailBody.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.MailBody.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.MailBody.ForeColor = System.Drawing.SystemColors.WindowText
		Me.MailBody.ImeMode = System.Windows.Forms.ImeMode.Hiragana
		Me.MailBody.Location = New System.Drawing.Point(0, 124)
		Me.MailBody.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.MailBody.MaxLength = 0
		Me.MailBody.Multiline = True
		Me.MailBody.Name = "MailBody"
		Me.MailBody.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MailBody.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me.MailBody.Size = New System.Drawing.Size(810, 426)
		Me.MailBody.TabIndex = 2
		Me.MailBody.WordWrap = False
		'
		'MailSubject_Label
		'
		Me.MailSubject_Label.BackColor = System.Drawing.SystemColors.Control
		Me.MailSubject_Label.Cursor = System.Windows.Forms.Cursors.Default
		Me.MailSubject_Label.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.MailSubject_Label.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MailSubject_Label.Location = New System.Drawing.Point(9, 98)
		Me.MailSubject_Label.Name = "MailSubject_Label"
		Me.MailSubject_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MailSubject_Label.Size = New System.Drawing.Size(104, 21)
		Me.MailSubject_Label.TabIndex = 11
		Me.MailSubject_Label.Text = "件名(Subject)"
		'
		'TestSendCheck
		'
		Me.TestSendCheck.AutoSize = True
		Me.TestSendCheck.Location = New System.Drawing.Point(12, 65)
		Me.TestSendCheck.Name = "TestSendCheck"
		Me.TestSendCheck.Size = New System.Drawing.Size(260, 19)
		Me.TestSendCheck.TabIndex = 0
		Me.TestSendCheck.Text = "テスト送信（テスト送信先にのみ送信します）"
		Me.TestSendCheck.UseVisualStyleBackColor = True
		'
		'ToolStrip1
		'
		Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator1, Me.ToolStripButton2, Me.ToolStripSeparator2, Me.ToolStripButton3, Me.ToolStripSeparator3, Me.ToolStripButton4, Me.ToolStripSeparator4})
		Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
		Me.ToolStrip1.Name = "ToolStrip1"
		Me.ToolStrip1.Size = New System.Drawing.Size(810, 25)
		Me.ToolStrip1.TabIndex = 13
		Me.ToolStrip1.Text = "ToolStrip1"
		'
		'ToolStripButton1
		'
		Me.ToolStripButton1.Image = My.Resources.Resources.start
		Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton1.Name = "ToolStripButton1"
		Me.ToolStripButton1.Size = New System.Drawing.Size(79, 22)
		Me.ToolStripButton1.Text = "メール送信"
		Me.ToolStripButton1.ToolTipText = "作成したメールを送信します"
		'
		'ToolStripSeparator1
		'
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
		'
		'ToolStripButton2
		'
		Me.ToolStripButton2.Image = My.Resources.Resources.preview
		Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton2.Name = "ToolStripButton2"
		Me.ToolStripButton2.Size = New System.Drawing.Size(75, 22)
		Me.ToolStripButton2.Text = "プレビュー"
		Me.ToolStripButton2.ToolTipText = "送信先ごとのメールをプレビューします"
		'
		'ToolStripSeparator2
		'
		Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
		Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
		'
		'ToolStripButton3
		'
		Me.ToolStripButton3.Image = My.Resources.Resources.insert
		Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton3.Name = "ToolStripButton3"
		Me.ToolStripButton3.Size = New System.Drawing.Size(75, 22)
		Me.ToolStripButton3.Text = "挿入文字"
		Me.ToolStripButton3.ToolTipText = "挿入文字の画面を開きます"
		'
		'ToolStripSeparator3
		'
		Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
		Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
		'
		'ToolStripButton4
		'
		Me.ToolStripButton4.Image = My.Resources.Resources.attach
		Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton4.Name = "ToolStripButton4"
		Me.ToolStripButton4.Size = New System.Drawing.Size(85, 22)
		Me.ToolStripButton4.Text = "ファイル添付"
		Me.ToolStripButton4.ToolTipText = "ファイルを添付します"
		'
		'ToolStripSeparator4
		'
		Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
		Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
		'
		'MenuStrip1
		'
		Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuAttach2})
		Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
		Me.MenuStrip1.Name = "MenuStrip1"
		Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
		Me.MenuStrip1.Size = New System.Drawing.Size(810, 24)
		Me.MenuStrip1.TabIndex = 14
		Me.MenuStrip1.Text = "MenuStrip1"
		'
		'mnuFile
		'
		Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExit})
		Me.mnuFile.Name = "mnuFile"
		Me.mnuFile.Size = New System.Drawing.Size(70, 20)
		Me.mnuFile.Text = "ファイル(&F)"
		'
		'mnuExit
		'
		Me.mnuExit.Name = "mnuExit"
		Me.mnuExit.Size = New System.Drawing.Size(175, 22)
		Me.mnuExit.Text = "閉じる(&X)"
		'
		'mnuAttach2
		'
		Me.mnuAttach2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInsert, Me.mnuEmoji, Me.mnuRegist, Me.mnuFileDelete})
		Me.mnuAttach2.Name = "mnuAttach2"
		Me.mnuAttach2.Size = New System.Drawing.Size(58, 20)
		Me.mnuAttach2.Text = "挿入(&I)"
		'
		'mnuInsert
		'
		Me.mnuInsert.Name = "mnuInsert"
		Me.mnuInsert.Size = New System.Drawing.Size(175, 22)
		Me.mnuInsert.Text = "挿入文字(&I)"
		'
		'mnuEmoji
		'
		Me.mnuEmoji.Name = "mnuEmoji"
		Me.mnuEmoji.Size = New System.Drawing.Size(175, 22)
		Me.mnuEmoji.Text = "絵文字(&E)"
		'
		'mnuRegist
		'
		Me.mnuRegist.Name = "mnuRegist"
		Me.mnuRegist.Size = New System.Drawing.Size(175, 22)
		Me.mnuRegist.Text = "添付ファイル登録(&R)"
		'
		'mnuFileDelete
		'
		Me.mnuFileDelete.Name = "mnuFileDelete"
		Me.mnuFileDelete.Size = New System.Drawing.Size(175, 22)
		Me.mnuFileDelete.Text = "添付ファイル削除(&D)"
		'
		'AttachFile
		'
		Me.AttachFile.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.AttachFile.FormattingEnabled = True
		Me.AttachFile.ItemHeight = 15
		Me.AttachFile.Location = New System.Drawing.Point(0, 510)
		Me.AttachFile.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.AttachFile.Name = "AttachFile"
		Me.AttachFile.Size = New System.Drawing.Size(810, 49)
		Me.AttachFile.TabIndex = 15
		Me.AttachFile.Visible = False
		'
		'FMakeMsg
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(810, 550)
		Me.Controls.Add(Me.AttachFile)
		Me.Controls.Add(Me.ToolStrip1)
		Me.Controls.Add(Me.TestSendCheck)
		Me.Controls.Add(Me.MailSubject)
		Me.Controls.Add(Me.MailBody)
		Me.Controls.Add(Me.MailSubject_Label)
		Me.Controls.Add(Me.MenuStrip1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(11, 49)
		Me.MainMenuStrip = Me.MenuStrip1
		Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Name = "FMakeMsg"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text = "メール作成 & 送信"
		Me.ToolStrip1.ResumeLayout(False)
		Me.ToolStrip1.PerformLayout()
		Me.MenuStrip1.ResumeLayout(False)
		Me.MenuStrip1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
    Friend WithEvents TestSendCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAttach2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEmoji As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRegist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AttachFile As System.Windows.Forms.ListBox
#End Region
End Class
