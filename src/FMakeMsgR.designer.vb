<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMakeMsgR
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
    Public WithEvents RsvMailSubject As System.Windows.Forms.TextBox
    Public WithEvents RsvName As System.Windows.Forms.TextBox
    Public WithEvents RsvMailBody As System.Windows.Forms.TextBox
    Public WithEvents RsvMailSubject_Label As System.Windows.Forms.Label
    Public WithEvents RsvName_Label As System.Windows.Forms.Label
    '注意: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    '変更するには Windows フォーム デザイナーを使用してください。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FMakeMsgR))
		Me.RsvMailSubject = New System.Windows.Forms.TextBox
		Me.RsvName = New System.Windows.Forms.TextBox
		Me.RsvMailBody = New System.Windows.Forms.TextBox
		Me.RsvMailSubject_Label = New System.Windows.Forms.Label
		Me.RsvName_Label = New System.Windows.Forms.Label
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
		Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuView = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuPreview = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuAttach2 = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuInsert = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuEmoji = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuSigneture = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuHtml = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuBaseTag = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuTableTag = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuBrTag = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuPTag = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuLinkTag = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuImgTag = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuCenterTag = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuHrTag = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuRegist = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuFileDelete = New System.Windows.Forms.ToolStripMenuItem
		Me.AttachFileR = New System.Windows.Forms.ListBox
		Me.MailLenR = New System.Windows.Forms.Label
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.ToolStrip1.SuspendLayout()
		Me.MenuStrip1.SuspendLayout()
		Me.SuspendLayout()
		'
		'RsvMailSubject
		'
		Me.RsvMailSubject.AcceptsReturn = True
		Me.RsvMailSubject.BackColor = System.Drawing.SystemColors.Window
		Me.RsvMailSubject.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.RsvMailSubject.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.RsvMailSubject.ForeColor = System.Drawing.SystemColors.WindowText
		Me.RsvMailSubject.ImeMode = System.Windows.Forms.ImeMode.Hiragana
		Me.RsvMailSubject.Location = New System.Drawing.Point(111, 98)
		Me.RsvMailSubject.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.RsvMailSubject.MaxLength = 0
		Me.RsvMailSubject.Name = "RsvMailSubject"
		Me.RsvMailSubject.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.RsvMailSubject.Size = New System.Drawing.Size(518, 23)
		Me.RsvMailSubject.TabIndex = 5
		'
		'RsvName
		'
		Me.RsvName.AcceptsReturn = True
		Me.RsvName.BackColor = System.Drawing.SystemColors.Window
		Me.RsvName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.RsvName.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.RsvName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.RsvName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
		Me.RsvName.Location = New System.Drawing.Point(111, 65)
		Me.RsvName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.RsvName.MaxLength = 0
		Me.RsvName.Name = "RsvName"
		Me.RsvName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.RsvName.Size = New System.Drawing.Size(773, 23)
		Me.RsvName.TabIndex = 4
		'
		'RsvMailBody
		'
		Me.RsvMailBody.AcceptsReturn = True
		Me.RsvMailBody.BackColor = System.Drawing.SystemColors.Window
		Me.RsvMailBody.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.RsvMailBody.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.RsvMailBody.ForeColor = System.Drawing.SystemColors.WindowText
		Me.RsvMailBody.ImeMode = System.Windows.Forms.ImeMode.Hiragana
		Me.RsvMailBody.Location = New System.Drawing.Point(0, 124)
		Me.RsvMailBody.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.RsvMailBody.MaxLength = 0
		Me.RsvMailBody.Multiline = True
		Me.RsvMailBody.Name = "RsvMailBody"
		Me.RsvMailBody.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.RsvMailBody.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me.RsvMailBody.Size = New System.Drawing.Size(884, 335)
		Me.RsvMailBody.TabIndex = 3
		Me.RsvMailBody.WordWrap = False
		'
		'RsvMailSubject_Label
		'
		Me.RsvMailSubject_Label.BackColor = System.Drawing.SystemColors.Control
		Me.RsvMailSubject_Label.Cursor = System.Windows.Forms.Cursors.Default
		Me.RsvMailSubject_Label.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.RsvMailSubject_Label.ForeColor = System.Drawing.SystemColors.ControlText
		Me.RsvMailSubject_Label.Location = New System.Drawing.Point(9, 98)
		Me.RsvMailSubject_Label.Name = "RsvMailSubject_Label"
		Me.RsvMailSubject_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.RsvMailSubject_Label.Size = New System.Drawing.Size(104, 21)
		Me.RsvMailSubject_Label.TabIndex = 11
		Me.RsvMailSubject_Label.Text = "件名(Subject)"
		'
		'RsvName_Label
		'
		Me.RsvName_Label.BackColor = System.Drawing.SystemColors.Control
		Me.RsvName_Label.Cursor = System.Windows.Forms.Cursors.Default
		Me.RsvName_Label.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.RsvName_Label.ForeColor = System.Drawing.SystemColors.ControlText
		Me.RsvName_Label.Location = New System.Drawing.Point(9, 65)
		Me.RsvName_Label.Name = "RsvName_Label"
		Me.RsvName_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.RsvName_Label.Size = New System.Drawing.Size(94, 21)
		Me.RsvName_Label.TabIndex = 10
		Me.RsvName_Label.Text = "予約登録名"
		'
		'ToolStrip1
		'
		Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator1, Me.ToolStripButton2, Me.ToolStripSeparator2, Me.ToolStripButton3, Me.ToolStripSeparator3, Me.ToolStripButton4, Me.ToolStripSeparator4})
		Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
		Me.ToolStrip1.Name = "ToolStrip1"
		Me.ToolStrip1.Size = New System.Drawing.Size(884, 25)
		Me.ToolStrip1.TabIndex = 13
		Me.ToolStrip1.Text = "ToolStrip1"
		'
		'ToolStripButton1
		'
		Me.ToolStripButton1.Image = My.Resources.Resources.start
		Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton1.Name = "ToolStripButton1"
		Me.ToolStripButton1.Size = New System.Drawing.Size(103, 22)
		Me.ToolStripButton1.Text = "予約メール登録"
		Me.ToolStripButton1.ToolTipText = "作成した予約送信用のメールを保存します"
		'
		'ToolStripSeparator1
		'
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
		'
		'ToolStripButton2
		'
		Me.ToolStripButton2.Image = My.Resources.Resources.importtxt
		Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton2.Name = "ToolStripButton2"
		Me.ToolStripButton2.Size = New System.Drawing.Size(87, 22)
		Me.ToolStripButton2.Text = "テキスト読込"
		Me.ToolStripButton2.ToolTipText = "テキストファイルを本文に読込みます"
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
		Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuView, Me.mnuAttach2})
		Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
		Me.MenuStrip1.Name = "MenuStrip1"
		Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
		Me.MenuStrip1.Size = New System.Drawing.Size(884, 24)
		Me.MenuStrip1.TabIndex = 14
		Me.MenuStrip1.Text = "MenuStrip1"
		'
		'mnuFile
		'
		Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOpen, Me.mnuSave, Me.mnuExit})
		Me.mnuFile.Name = "mnuFile"
		Me.mnuFile.Size = New System.Drawing.Size(70, 20)
		Me.mnuFile.Text = "ファイル(&F)"
		'
		'mnuOpen
		'
		Me.mnuOpen.Name = "mnuOpen"
		Me.mnuOpen.Size = New System.Drawing.Size(247, 22)
		Me.mnuOpen.Text = "テキスト形式の文書を読込(&O)"
		'
		'mnuSave
		'
		Me.mnuSave.Name = "mnuSave"
		Me.mnuSave.Size = New System.Drawing.Size(247, 22)
		Me.mnuSave.Text = "メール本文をテキスト形式で保存(&S)"
		'
		'mnuExit
		'
		Me.mnuExit.Name = "mnuExit"
		Me.mnuExit.Size = New System.Drawing.Size(247, 22)
		Me.mnuExit.Text = "閉じる(&X)"
		'
		'mnuView
		'
		Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPreview})
		Me.mnuView.Name = "mnuView"
		Me.mnuView.Size = New System.Drawing.Size(61, 20)
		Me.mnuView.Text = "表示(&A)"
		'
		'mnuPreview
		'
		Me.mnuPreview.Name = "mnuPreview"
		Me.mnuPreview.Size = New System.Drawing.Size(171, 22)
		Me.mnuPreview.Text = "プレビュー送信名(&P)"
		'
		'mnuAttach2
		'
		Me.mnuAttach2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInsert, Me.mnuEmoji, Me.mnuSigneture, Me.mnuHtml, Me.mnuRegist, Me.mnuFileDelete})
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
		'mnuSigneture
		'
		Me.mnuSigneture.Name = "mnuSigneture"
		Me.mnuSigneture.Size = New System.Drawing.Size(175, 22)
		Me.mnuSigneture.Text = "署名(&S)"
		'
		'mnuHtml
		'
		Me.mnuHtml.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBaseTag, Me.mnuTableTag, Me.mnuBrTag, Me.mnuPTag, Me.mnuLinkTag, Me.mnuImgTag, Me.mnuCenterTag, Me.mnuHrTag})
		Me.mnuHtml.Name = "mnuHtml"
		Me.mnuHtml.Size = New System.Drawing.Size(175, 22)
		Me.mnuHtml.Text = "HTMLタグ(&H)"
		'
		'mnuBaseTag
		'
		Me.mnuBaseTag.Name = "mnuBaseTag"
		Me.mnuBaseTag.Size = New System.Drawing.Size(315, 22)
		Me.mnuBaseTag.Text = "基本タグ<html><body></body></html>"
		'
		'mnuTableTag
		'
		Me.mnuTableTag.Name = "mnuTableTag"
		Me.mnuTableTag.Size = New System.Drawing.Size(315, 22)
		Me.mnuTableTag.Text = "テーブル<table></table>"
		'
		'mnuBrTag
		'
		Me.mnuBrTag.Name = "mnuBrTag"
		Me.mnuBrTag.Size = New System.Drawing.Size(315, 22)
		Me.mnuBrTag.Text = "改行<br />"
		'
		'mnuPTag
		'
		Me.mnuPTag.Name = "mnuPTag"
		Me.mnuPTag.Size = New System.Drawing.Size(315, 22)
		Me.mnuPTag.Text = "段落<p></p>"
		'
		'mnuLinkTag
		'
		Me.mnuLinkTag.Name = "mnuLinkTag"
		Me.mnuLinkTag.Size = New System.Drawing.Size(315, 22)
		Me.mnuLinkTag.Text = "リンク<a href=""http://"">"
		'
		'mnuImgTag
		'
		Me.mnuImgTag.Name = "mnuImgTag"
		Me.mnuImgTag.Size = New System.Drawing.Size(315, 22)
		Me.mnuImgTag.Text = "画像<img src=""http://"">"
		'
		'mnuCenterTag
		'
		Me.mnuCenterTag.Name = "mnuCenterTag"
		Me.mnuCenterTag.Size = New System.Drawing.Size(315, 22)
		Me.mnuCenterTag.Text = "センタリング<center></center>"
		'
		'mnuHrTag
		'
		Me.mnuHrTag.Name = "mnuHrTag"
		Me.mnuHrTag.Size = New System.Drawing.Size(315, 22)
		Me.mnuHrTag.Text = "水平線<hr>"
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
		'AttachFileR
		'
		Me.AttachFileR.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.AttachFileR.FormattingEnabled = True
		Me.AttachFileR.ItemHeight = 15
		Me.AttachFileR.Location = New System.Drawing.Point(0, 561)
		Me.AttachFileR.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.AttachFileR.Name = "AttachFileR"
		Me.AttachFileR.Size = New System.Drawing.Size(884, 49)
		Me.AttachFileR.TabIndex = 15
		'
		'MailLenR
		'
		Me.MailLenR.AutoSize = True
		Me.MailLenR.Location = New System.Drawing.Point(736, 98)
		Me.MailLenR.Name = "MailLenR"
		Me.MailLenR.Size = New System.Drawing.Size(67, 15)
		Me.MailLenR.TabIndex = 16
		Me.MailLenR.Text = "合計文字数"
		Me.ToolTip1.SetToolTip(Me.MailLenR, "件名と本文の合計文字数（半角）")
		'
		'FMakeMsgR
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(884, 612)
		Me.Controls.Add(Me.MailLenR)
		Me.Controls.Add(Me.AttachFileR)
		Me.Controls.Add(Me.ToolStrip1)
		Me.Controls.Add(Me.RsvMailSubject)
		Me.Controls.Add(Me.RsvName)
		Me.Controls.Add(Me.RsvMailBody)
		Me.Controls.Add(Me.RsvMailSubject_Label)
		Me.Controls.Add(Me.RsvName_Label)
		Me.Controls.Add(Me.MenuStrip1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(11, 49)
		Me.MainMenuStrip = Me.MenuStrip1
		Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Name = "FMakeMsgR"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text = "予約メール登録"
		Me.ToolStrip1.ResumeLayout(False)
		Me.ToolStrip1.PerformLayout()
		Me.MenuStrip1.ResumeLayout(False)
		Me.MenuStrip1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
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
    Friend WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAttach2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSigneture As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHtml As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBaseTag As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBrTag As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPTag As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLinkTag As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImgTag As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRegist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AttachFileR As System.Windows.Forms.ListBox
    Friend WithEvents mnuFileDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MailLenR As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents mnuEmoji As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTableTag As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCenterTag As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHrTag As System.Windows.Forms.ToolStripMenuItem
#End Region
End Class
