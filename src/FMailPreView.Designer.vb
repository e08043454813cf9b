<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMailPreView
#Region "Windows フォーム デザイナーで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは、Windows フォーム デザイナーで必要です。
		InitializeComponent()
	End Sub
	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Windows フォーム デザイナーで必要です。
	Private components As System.ComponentModel.IContainer
	Public WithEvents PvMailSubject As System.Windows.Forms.TextBox
	Public WithEvents PvAttachFile As System.Windows.Forms.ListBox
	Public WithEvents PvMailBody As System.Windows.Forms.TextBox
	Public WithEvents Subject_Label As System.Windows.Forms.Label
	'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
	'Windows フォーム デザイナーを使用して変更できます。
	'コード エディターを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FMailPreView))
		Me.PvMailSubject = New System.Windows.Forms.TextBox
		Me.PvAttachFile = New System.Windows.Forms.ListBox
		Me.PvMailBody = New System.Windows.Forms.TextBox
		Me.Subject_Label = New System.Windows.Forms.Label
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
		Me.PvHtmlMailBody = New System.Windows.Forms.WebBrowser
		Me.Label1 = New System.Windows.Forms.Label
		Me.PvMailTo = New System.Windows.Forms.TextBox
		Me.ToolStrip1.SuspendLayout()
		Me.MenuStrip1.SuspendLayout()
		Me.SuspendLayout()
		'
		'PvMailSubject
		'
		Me.PvMailSubject.AcceptsReturn = True
		Me.PvMailSubject.BackColor = System.Drawing.SystemColors.Control
		Me.PvMailSubject.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.PvMailSubject.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.PvMailSubject.Font = New System.Drawing.Font("Meiryo UI", 9.0!)
		Me.PvMailSubject.ForeColor = System.Drawing.SystemColors.WindowText
		Me.PvMailSubject.ImeMode = System.Windows.Forms.ImeMode.Hiragana
		Me.PvMailSubject.Location = New System.Drawing.Point(128, 80)
		Me.PvMailSubject.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.PvMailSubject.MaxLength = 0
		Me.PvMailSubject.Name = "PvMailSubject"
		Me.PvMailSubject.ReadOnly = True
		Me.PvMailSubject.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PvMailSubject.Size = New System.Drawing.Size(530, 16)
		Me.PvMailSubject.TabIndex = 2
		'
		'PvAttachFile
		'
		Me.PvAttachFile.BackColor = System.Drawing.SystemColors.Window
		Me.PvAttachFile.Cursor = System.Windows.Forms.Cursors.Default
		Me.PvAttachFile.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.PvAttachFile.ForeColor = System.Drawing.SystemColors.WindowText
		Me.PvAttachFile.ItemHeight = 15
		Me.PvAttachFile.Location = New System.Drawing.Point(0, 571)
		Me.PvAttachFile.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.PvAttachFile.Name = "PvAttachFile"
		Me.PvAttachFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PvAttachFile.Size = New System.Drawing.Size(676, 49)
		Me.PvAttachFile.TabIndex = 1
		Me.PvAttachFile.TabStop = False
		'
		'PvMailBody
		'
		Me.PvMailBody.AcceptsReturn = True
		Me.PvMailBody.BackColor = System.Drawing.SystemColors.Window
		Me.PvMailBody.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.PvMailBody.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.PvMailBody.ForeColor = System.Drawing.SystemColors.WindowText
		Me.PvMailBody.Location = New System.Drawing.Point(0, 106)
		Me.PvMailBody.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.PvMailBody.MaxLength = 0
		Me.PvMailBody.Multiline = True
		Me.PvMailBody.Name = "PvMailBody"
		Me.PvMailBody.ReadOnly = True
		Me.PvMailBody.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PvMailBody.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me.PvMailBody.Size = New System.Drawing.Size(676, 445)
		Me.PvMailBody.TabIndex = 0
		Me.PvMailBody.WordWrap = False
		'
		'Subject_Label
		'
		Me.Subject_Label.BackColor = System.Drawing.SystemColors.Control
		Me.Subject_Label.Cursor = System.Windows.Forms.Cursors.Default
		Me.Subject_Label.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Subject_Label.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Subject_Label.Location = New System.Drawing.Point(12, 80)
		Me.Subject_Label.Name = "Subject_Label"
		Me.Subject_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Subject_Label.Size = New System.Drawing.Size(120, 21)
		Me.Subject_Label.TabIndex = 3
		Me.Subject_Label.Text = "件名（Subject） :"
		'
		'ToolStrip1
		'
		Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator1, Me.ToolStripButton2, Me.ToolStripSeparator2, Me.ToolStripButton3, Me.ToolStripSeparator3, Me.ToolStripButton4, Me.ToolStripSeparator4})
		Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
		Me.ToolStrip1.Name = "ToolStrip1"
		Me.ToolStrip1.Size = New System.Drawing.Size(683, 25)
		Me.ToolStrip1.TabIndex = 9
		Me.ToolStrip1.Text = "ToolStrip1"
		'
		'ToolStripButton1
		'
		Me.ToolStripButton1.Image = Global.BitMailPRO9.My.Resources.Resources.toprecord
		Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton1.Name = "ToolStripButton1"
		Me.ToolStripButton1.Size = New System.Drawing.Size(96, 22)
		Me.ToolStripButton1.Text = "最初のレコード"
		'
		'ToolStripSeparator1
		'
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
		'
		'ToolStripButton2
		'
		Me.ToolStripButton2.Image = Global.BitMailPRO9.My.Resources.Resources.prevrecord
		Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton2.Name = "ToolStripButton2"
		Me.ToolStripButton2.Size = New System.Drawing.Size(84, 22)
		Me.ToolStripButton2.Text = "前のレコード"
		'
		'ToolStripSeparator2
		'
		Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
		Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
		'
		'ToolStripButton3
		'
		Me.ToolStripButton3.Image = Global.BitMailPRO9.My.Resources.Resources.nextrecord
		Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton3.Name = "ToolStripButton3"
		Me.ToolStripButton3.Size = New System.Drawing.Size(84, 22)
		Me.ToolStripButton3.Text = "次のレコード"
		'
		'ToolStripSeparator3
		'
		Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
		Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
		'
		'ToolStripButton4
		'
		Me.ToolStripButton4.Image = Global.BitMailPRO9.My.Resources.Resources.lastrecord
		Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton4.Name = "ToolStripButton4"
		Me.ToolStripButton4.Size = New System.Drawing.Size(96, 22)
		Me.ToolStripButton4.Text = "最後のレコード"
		'
		'ToolStripSeparator4
		'
		Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
		Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
		'
		'MenuStrip1
		'
		Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile})
		Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
		Me.MenuStrip1.Name = "MenuStrip1"
		Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
		Me.MenuStrip1.Size = New System.Drawing.Size(683, 24)
		Me.MenuStrip1.TabIndex = 10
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
		Me.mnuExit.Size = New System.Drawing.Size(122, 22)
		Me.mnuExit.Text = "閉じる(&X)"
		'
		'PvHtmlMailBody
		'
		Me.PvHtmlMailBody.Location = New System.Drawing.Point(0, 106)
		Me.PvHtmlMailBody.MinimumSize = New System.Drawing.Size(20, 20)
		Me.PvHtmlMailBody.Name = "PvHtmlMailBody"
		Me.PvHtmlMailBody.Size = New System.Drawing.Size(321, 397)
		Me.PvHtmlMailBody.TabIndex = 11
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label1.Location = New System.Drawing.Point(44, 57)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(78, 15)
		Me.Label1.TabIndex = 12
		Me.Label1.Text = "宛先（To） :"
		'
		'PvMailTo
		'
		Me.PvMailTo.BackColor = System.Drawing.SystemColors.Control
		Me.PvMailTo.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.PvMailTo.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.PvMailTo.Location = New System.Drawing.Point(128, 57)
		Me.PvMailTo.Name = "PvMailTo"
		Me.PvMailTo.Size = New System.Drawing.Size(530, 16)
		Me.PvMailTo.TabIndex = 13
		'
		'FMailPreView
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 20.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(683, 674)
		Me.Controls.Add(Me.PvMailTo)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.PvHtmlMailBody)
		Me.Controls.Add(Me.ToolStrip1)
		Me.Controls.Add(Me.PvMailSubject)
		Me.Controls.Add(Me.PvAttachFile)
		Me.Controls.Add(Me.PvMailBody)
		Me.Controls.Add(Me.Subject_Label)
		Me.Controls.Add(Me.MenuStrip1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Meiryo UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(110, 122)
		Me.MainMenuStrip = Me.MenuStrip1
		Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Name = "FMailPreView"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "送信メールプレビュー"
		Me.ToolStrip1.ResumeLayout(False)
		Me.ToolStrip1.PerformLayout()
		Me.MenuStrip1.ResumeLayout(False)
		Me.MenuStrip1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PvHtmlMailBody As System.Windows.Forms.WebBrowser
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PvMailTo As System.Windows.Forms.TextBox
#End Region
End Class
