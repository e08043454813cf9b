<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FMailList
#Region "Windows フォーム デザイナーで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'Form は dispose をオーバーライドしてコンポーネント一覧をクリーンアップします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents MailCopyButton As System.Windows.Forms.Button
	Public WithEvents CloseButton As System.Windows.Forms.Button
	Public WithEvents MailDeleteButton As System.Windows.Forms.Button
	Public WithEvents MailEditButton As System.Windows.Forms.Button
	Public WithEvents NewMailButton As System.Windows.Forms.Button
	Public WithEvents MailList As System.Windows.Forms.ListBox
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FMailList))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MailCopyButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.MailDeleteButton = New System.Windows.Forms.Button()
        Me.MailEditButton = New System.Windows.Forms.Button()
        Me.NewMailButton = New System.Windows.Forms.Button()
        Me.MailList = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'MailCopyButton
        '
        Me.MailCopyButton.BackColor = System.Drawing.SystemColors.Control
        Me.MailCopyButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.MailCopyButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MailCopyButton.Location = New System.Drawing.Point(327, 50)
        Me.MailCopyButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MailCopyButton.Name = "MailCopyButton"
        Me.MailCopyButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MailCopyButton.Size = New System.Drawing.Size(122, 31)
        Me.MailCopyButton.TabIndex = 5
        Me.MailCopyButton.Text = "既存メールコピー"
        Me.MailCopyButton.UseVisualStyleBackColor = False
        '
        'CloseButton
        '
        Me.CloseButton.BackColor = System.Drawing.SystemColors.Control
        Me.CloseButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CloseButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CloseButton.Location = New System.Drawing.Point(327, 220)
        Me.CloseButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CloseButton.Size = New System.Drawing.Size(122, 31)
        Me.CloseButton.TabIndex = 4
        Me.CloseButton.Text = "閉じる"
        Me.CloseButton.UseVisualStyleBackColor = False
        '
        'MailDeleteButton
        '
        Me.MailDeleteButton.BackColor = System.Drawing.SystemColors.Control
        Me.MailDeleteButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.MailDeleteButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MailDeleteButton.Location = New System.Drawing.Point(327, 130)
        Me.MailDeleteButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MailDeleteButton.Name = "MailDeleteButton"
        Me.MailDeleteButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MailDeleteButton.Size = New System.Drawing.Size(122, 31)
        Me.MailDeleteButton.TabIndex = 3
        Me.MailDeleteButton.Text = "削除"
        Me.MailDeleteButton.UseVisualStyleBackColor = False
        '
        'MailEditButton
        '
        Me.MailEditButton.BackColor = System.Drawing.SystemColors.Control
        Me.MailEditButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.MailEditButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MailEditButton.Location = New System.Drawing.Point(327, 90)
        Me.MailEditButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MailEditButton.Name = "MailEditButton"
        Me.MailEditButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MailEditButton.Size = New System.Drawing.Size(122, 31)
        Me.MailEditButton.TabIndex = 2
        Me.MailEditButton.Text = "既存メール編集"
        Me.MailEditButton.UseVisualStyleBackColor = False
        '
        'NewMailButton
        '
        Me.NewMailButton.BackColor = System.Drawing.SystemColors.Control
        Me.NewMailButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.NewMailButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NewMailButton.Location = New System.Drawing.Point(327, 10)
        Me.NewMailButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.NewMailButton.Name = "NewMailButton"
        Me.NewMailButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NewMailButton.Size = New System.Drawing.Size(122, 31)
        Me.NewMailButton.TabIndex = 1
        Me.NewMailButton.Text = "新規メール作成"
        Me.NewMailButton.UseVisualStyleBackColor = False
        '
        'MailList
        '
        Me.MailList.BackColor = System.Drawing.SystemColors.Window
        Me.MailList.Cursor = System.Windows.Forms.Cursors.Default
        Me.MailList.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MailList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MailList.ItemHeight = 15
        Me.MailList.Location = New System.Drawing.Point(9, 10)
        Me.MailList.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MailList.Name = "MailList"
        Me.MailList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MailList.Size = New System.Drawing.Size(308, 244)
        Me.MailList.TabIndex = 0
        '
        'FMailList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(456, 264)
        Me.Controls.Add(Me.MailCopyButton)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.MailDeleteButton)
        Me.Controls.Add(Me.MailEditButton)
        Me.Controls.Add(Me.NewMailButton)
        Me.Controls.Add(Me.MailList)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FMailList"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.Text = "予約メール一覧"
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
