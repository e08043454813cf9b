Partial Friend Class FConnectRule
	Inherits System.Windows.Forms.Form

	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponentPart2()
		Me._SSTab1_TabPage0.Controls.Add(Me.BccAddress)
		Me._SSTab1_TabPage0.Controls.Add(Me.SSLConn)
		Me._SSTab1_TabPage0.Controls.Add(Me.SSLSend)
		Me._SSTab1_TabPage0.Controls.Add(Me.Label18)
		Me._SSTab1_TabPage0.Controls.Add(Me.Label16)
		Me._SSTab1_TabPage0.Controls.Add(Me.Label15)
		Me._SSTab1_TabPage0.Controls.Add(Me.Label17)
		Me._SSTab1_TabPage0.Controls.Add(Me.Label20)
		Me._SSTab1_TabPage0.Controls.Add(Me.Label28)
		Me._SSTab1_TabPage0.Controls.Add(Me.Label24)
		Me._SSTab1_TabPage0.Controls.Add(Me.Label23)
		Me._SSTab1_TabPage0.Controls.Add(Me.Label22)
		Me._SSTab1_TabPage0.Controls.Add(Me.Label21)
		Me._SSTab1_TabPage0.Controls.Add(Me.Label49)
		Me._SSTab1_TabPage0.Controls.Add(Me.Label50)
		Me._SSTab1_TabPage0.Controls.Add(Me.Label71)
		Me._SSTab1_TabPage0.Controls.Add(Me.SMTPServerName)
		Me._SSTab1_TabPage0.Controls.Add(Me.Pop3Account)
		Me._SSTab1_TabPage0.Controls.Add(Me.Sender)
		Me._SSTab1_TabPage0.Controls.Add(Me.address)
		Me._SSTab1_TabPage0.Controls.Add(Me.POP3ServerName)
		Me._SSTab1_TabPage0.Controls.Add(Me.Pop3Password)
		Me._SSTab1_TabPage0.Controls.Add(Me.APOP)
		Me._SSTab1_TabPage0.Controls.Add(Me.SMTPPort)
		Me._SSTab1_TabPage0.Controls.Add(Me.POP3Port)
		Me._SSTab1_TabPage0.Controls.Add(Me.SmtpAccount)
		Me._SSTab1_TabPage0.Controls.Add(Me.SmtpPassword)
		Me._SSTab1_TabPage0.Controls.Add(Me.Frame6)
		Me._SSTab1_TabPage0.Controls.Add(Me.AuthSystem)
		Me._SSTab1_TabPage0.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._SSTab1_TabPage0.Location = New System.Drawing.Point(8, 29)
		Me._SSTab1_TabPage0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
		Me._SSTab1_TabPage0.Size = New System.Drawing.Size(731, 550)
		Me._SSTab1_TabPage0.TabIndex = 0
		Me._SSTab1_TabPage0.Text = "メールアカウント"
		'
		'PanelOAuth
		'
		Me.PanelOAuth.BackColor = System.Drawing.Color.Transparent
		Me.PanelOAuth.Controls.Add(Me.Panel3)
		Me.PanelOAuth.Controls.Add(Me.Panel4)
		Me.PanelOAuth.Controls.Add(Me.Label8)
		Me.PanelOAuth.Controls.Add(Me.btnAccountVerify)
		Me.PanelOAuth.Controls.Add(Me.btnGetAuthorizeCode)
		Me.PanelOAuth.Controls.Add(Me.cmbOAuthProvider)
		Me.PanelOAuth.Location = New System.Drawing.Point(27, 295)
		Me.PanelOAuth.Name = "PanelOAuth"
		Me.PanelOAuth.Size = New System.Drawing.Size(703, 256)
		Me.PanelOAuth.TabIndex = 8
		Me.PanelOAuth.Visible = False
		'
		'Panel3
		'
		Me.Panel3.Controls.Add(Me.Label6)
		Me.Panel3.Controls.Add(Me.txtRefreshToken)
		Me.Panel3.Controls.Add(Me.txtAuthorizeCode)
		Me.Panel3.Controls.Add(Me.Label14)
		Me.Panel3.Controls.Add(Me.btnGetToken)
		Me.Panel3.Controls.Add(Me.Label9)
		Me.Panel3.Controls.Add(Me.lblTokenYMD)
		Me.Panel3.Location = New System.Drawing.Point(0, 49)
		Me.Panel3.Name = "Panel3"
		Me.Panel3.Size = New System.Drawing.Size(703, 118)
		Me.Panel3.TabIndex = 165
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.Color.Transparent
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(34, 68)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(81, 21)
		Me.Label6.TabIndex = 185
		Me.Label6.Text = "トークン"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label14
		'
		Me.Label14.BackColor = System.Drawing.Color.Transparent
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(11, 37)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(104, 21)
		Me.Label14.TabIndex = 183
		Me.Label14.Text = "トークン最終更新日"
		Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'btnGetToken
		'
		Me.btnGetToken.Location = New System.Drawing.Point(385, 29)
		Me.btnGetToken.Name = "btnGetToken"
		Me.btnGetToken.Size = New System.Drawing.Size(124, 30)
		Me.btnGetToken.TabIndex = 179
		Me.btnGetToken.Text = "トークン発行"
		Me.btnGetToken.UseVisualStyleBackColor = True
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.Color.Transparent
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(34, 3)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(81, 21)
		Me.Label9.TabIndex = 182
		Me.Label9.Text = "認可コード"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblTokenYMD
		'
		Me.lblTokenYMD.BackColor = System.Drawing.Color.Transparent
		Me.lblTokenYMD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTokenYMD.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTokenYMD.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblTokenYMD.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTokenYMD.Location = New System.Drawing.Point(121, 33)
		Me.lblTokenYMD.Name = "lblTokenYMD"
		Me.lblTokenYMD.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTokenYMD.Size = New System.Drawing.Size(254, 23)
		Me.lblTokenYMD.TabIndex = 180
		Me.lblTokenYMD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Panel4
		'
		Me.Panel4.Controls.Add(Me.Label30)
		Me.Panel4.Controls.Add(Me.txtClientID)
		Me.Panel4.Controls.Add(Me.txtTenantID)
		Me.Panel4.Controls.Add(Me.Label56)
		Me.Panel4.Location = New System.Drawing.Point(25, 468)
		Me.Panel4.Name = "Panel4"
		Me.Panel4.Size = New System.Drawing.Size(703, 102)
		Me.Panel4.TabIndex = 186
		'
		'Label30
		'
		Me.Label30.BackColor = System.Drawing.Color.Transparent
		Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label30.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label30.Location = New System.Drawing.Point(0, 34)
		Me.Label30.Name = "Label30"
		Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label30.Size = New System.Drawing.Size(115, 21)
		Me.Label30.TabIndex = 185
		Me.Label30.Text = "クライアントID"
		Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtClientID
		'
		Me.txtClientID.AcceptsReturn = True
		Me.txtClientID.BackColor = System.Drawing.SystemColors.Window
		Me.txtClientID.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtClientID.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtClientID.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtClientID.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtClientID.Location = New System.Drawing.Point(121, 31)
		Me.txtClientID.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtClientID.MaxLength = 0
		Me.txtClientID.Name = "txtClientID"
		Me.txtClientID.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtClientID.Size = New System.Drawing.Size(574, 35)
		Me.txtClientID.TabIndex = 184
		'
		'Label56
		'
		Me.Label56.BackColor = System.Drawing.Color.Transparent
		Me.Label56.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label56.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label56.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label56.Location = New System.Drawing.Point(0, 3)
		Me.Label56.Name = "Label56"
		Me.Label56.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label56.Size = New System.Drawing.Size(115, 21)
		Me.Label56.TabIndex = 182
		Me.Label56.Text = "テナントID"
		Me.Label56.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.Color.Transparent
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(23, 9)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(81, 21)
		Me.Label8.TabIndex = 181
		Me.Label8.Text = "接続先"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'btnAccountVerify
		'
		Me.btnAccountVerify.Location = New System.Drawing.Point(380, 5)
		Me.btnAccountVerify.Name = "btnAccountVerify"
		Me.btnAccountVerify.Size = New System.Drawing.Size(124, 30)
		Me.btnAccountVerify.TabIndex = 187
		Me.btnAccountVerify.Text = "アカウント認証"
		Me.btnAccountVerify.UseVisualStyleBackColor = True
		'
		'btnGetAuthorizeCode
		'
		Me.btnGetAuthorizeCode.Location = New System.Drawing.Point(507, 5)
		Me.btnGetAuthorizeCode.Name = "btnGetAuthorizeCode"
		Me.btnGetAuthorizeCode.Size = New System.Drawing.Size(124, 30)
		Me.btnGetAuthorizeCode.TabIndex = 178
		Me.btnGetAuthorizeCode.Text = "認可コード取得"
		Me.btnGetAuthorizeCode.UseVisualStyleBackColor = True
		'
		'TestButton
		'
		Me.TestButton.Location = New System.Drawing.Point(568, 158)
		Me.TestButton.Name = "TestButton"
		Me.TestButton.Size = New System.Drawing.Size(130, 37)
		Me.TestButton.TabIndex = 169
		Me.TestButton.Text = "接続テスト"
		Me.TestButton.UseVisualStyleBackColor = True
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.Color.Transparent
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(398, 52)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(69, 20)
		Me.Label7.TabIndex = 168
		Me.Label7.Text = "Reply-to"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.Color.Transparent
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(21, 82)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(122, 21)
		Me.Label11.TabIndex = 166
		Me.Label11.Text = "BCC"
		Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'SSLConn
		'
		Me.SSLConn.AutoSize = True
		Me.SSLConn.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.SSLConn.Location = New System.Drawing.Point(150, 249)
		Me.SSLConn.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.SSLConn.Name = "SSLConn"
		Me.SSLConn.Size = New System.Drawing.Size(481, 33)
		Me.SSLConn.TabIndex = 164
		Me.SSLConn.Text = "セキュリティで保護されたパスワード認証で接続"
		Me.SSLConn.UseVisualStyleBackColor = True
		'
		'SSLSend
		'
		Me.SSLSend.AutoSize = True
		Me.SSLSend.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.SSLSend.Location = New System.Drawing.Point(150, 277)
		Me.SSLSend.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.SSLSend.Name = "SSLSend"
		Me.SSLSend.Size = New System.Drawing.Size(508, 33)
		Me.SSLSend.TabIndex = 163
		Me.SSLSend.Text = "セキュリティで保護された接続(SMTP over SSL)"
		Me.SSLSend.UseVisualStyleBackColor = True
		'
		'Label18
		'
		Me.Label18.BackColor = System.Drawing.Color.Transparent
		Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label18.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(22, 162)
		Me.Label18.Name = "Label18"
		Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label18.Size = New System.Drawing.Size(120, 24)
		Me.Label18.TabIndex = 54
		Me.Label18.Text = "SMTPサーバー名"
		Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.Color.Transparent
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(29, 338)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(113, 21)
		Me.Label16.TabIndex = 55
		Me.Label16.Text = "アカウント名"
		Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label16.Visible = False
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.Color.Transparent
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(41, 21)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(101, 21)
		Me.Label15.TabIndex = 56
		Me.Label15.Text = "送信者名"
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label17
		'
		Me.Label17.BackColor = System.Drawing.Color.Transparent
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(22, 306)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(120, 22)
		Me.Label17.TabIndex = 62
		Me.Label17.Text = "POP3サーバー名"
		Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label17.Visible = False
		'
		'Label20
		'
		Me.Label20.BackColor = System.Drawing.Color.Transparent
		Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label20.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label20.Location = New System.Drawing.Point(29, 368)
		Me.Label20.Name = "Label20"
		Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label20.Size = New System.Drawing.Size(113, 21)
		Me.Label20.TabIndex = 63
		Me.Label20.Text = "パスワード"
		Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label20.Visible = False
		'
		'Label28
		'
		Me.Label28.BackColor = System.Drawing.Color.Transparent
		Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label28.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label28.Location = New System.Drawing.Point(20, 51)
		Me.Label28.Name = "Label28"
		Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label28.Size = New System.Drawing.Size(122, 21)
		Me.Label28.TabIndex = 65
		Me.Label28.Text = "送信者アドレス"
		Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label24
		'
		Me.Label24.BackColor = System.Drawing.Color.Transparent
		Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label24.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label24.Location = New System.Drawing.Point(400, 221)
		Me.Label24.Name = "Label24"
		Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label24.Size = New System.Drawing.Size(121, 21)
		Me.Label24.TabIndex = 70
		Me.Label24.Text = "（既定値　587）"
		'
		'Label23
		'
		Me.Label23.BackColor = System.Drawing.Color.Transparent
		Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label23.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label23.Location = New System.Drawing.Point(400, 368)
		Me.Label23.Name = "Label23"
		Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label23.Size = New System.Drawing.Size(132, 21)
		Me.Label23.TabIndex = 71
		Me.Label23.Text = "（既定値　110）"
		Me.Label23.Visible = False
		'
		'Label22
		'
		Me.Label22.BackColor = System.Drawing.Color.Transparent
		Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label22.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label22.Location = New System.Drawing.Point(251, 222)
		Me.Label22.Name = "Label22"
		Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label22.Size = New System.Drawing.Size(98, 22)
		Me.Label22.TabIndex = 72
		Me.Label22.Text = "ポート番号"
		Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label21
		'
		Me.Label21.BackColor = System.Drawing.Color.Transparent
		Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label21.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label21.Location = New System.Drawing.Point(271, 368)
		Me.Label21.Name = "Label21"
		Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label21.Size = New System.Drawing.Size(75, 22)
		Me.Label21.TabIndex = 73
		Me.Label21.Text = "ポート番号"
		Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label21.Visible = False
		'
		'Label49
		'
		Me.Label49.BackColor = System.Drawing.Color.Transparent
		Me.Label49.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label49.Enabled = False
		Me.Label49.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label49.Location = New System.Drawing.Point(38, 192)
		Me.Label49.Name = "Label49"
		Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label49.Size = New System.Drawing.Size(104, 21)
		Me.Label49.TabIndex = 106
		Me.Label49.Text = "アカウント名"
		Me.Label49.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label50
		'
		Me.Label50.BackColor = System.Drawing.Color.Transparent
		Me.Label50.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label50.Enabled = False
		Me.Label50.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label50.Location = New System.Drawing.Point(38, 222)
		Me.Label50.Name = "Label50"
		Me.Label50.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label50.Size = New System.Drawing.Size(104, 21)
		Me.Label50.TabIndex = 107
		Me.Label50.Text = "パスワード"
		Me.Label50.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label71
		'
		Me.Label71.BackColor = System.Drawing.Color.Transparent
		Me.Label71.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label71.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label71.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label71.Location = New System.Drawing.Point(29, 122)
		Me.Label71.Name = "Label71"
		Me.Label71.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label71.Size = New System.Drawing.Size(113, 21)
		Me.Label71.TabIndex = 155
		Me.Label71.Text = "認証方法"
		Me.Label71.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Sender
		'
		Me.Sender.AcceptsReturn = True
		Me.Sender.BackColor = System.Drawing.SystemColors.Window
		Me.Sender.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Sender.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Sender.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Sender.ImeMode = System.Windows.Forms.ImeMode.Hiragana
		Me.Sender.Location = New System.Drawing.Point(150, 17)
		Me.Sender.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Sender.MaxLength = 0
		Me.Sender.Name = "Sender"
		Me.Sender.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Sender.Size = New System.Drawing.Size(243, 35)
		Me.Sender.TabIndex = 2
		'
		'APOP
		'
		Me.APOP.BackColor = System.Drawing.Color.Transparent
		Me.APOP.Cursor = System.Windows.Forms.Cursors.Default
		Me.APOP.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.APOP.ForeColor = System.Drawing.SystemColors.ControlText
		Me.APOP.Location = New System.Drawing.Point(412, 305)
		Me.APOP.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.APOP.Name = "APOP"
		Me.APOP.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.APOP.Size = New System.Drawing.Size(106, 21)
		Me.APOP.TabIndex = 13
		Me.APOP.Text = "APOP"
		Me.APOP.UseVisualStyleBackColor = False
		Me.APOP.Visible = False
		'
		'SMTPPort
		'
		Me.SMTPPort.AcceptsReturn = True
		Me.SMTPPort.BackColor = System.Drawing.SystemColors.Window
		Me.SMTPPort.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.SMTPPort.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.SMTPPort.ForeColor = System.Drawing.SystemColors.WindowText
		Me.SMTPPort.Location = New System.Drawing.Point(353, 217)
		Me.SMTPPort.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.SMTPPort.MaxLength = 0
		Me.SMTPPort.Name = "SMTPPort"
		Me.SMTPPort.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SMTPPort.Size = New System.Drawing.Size(40, 35)
		Me.SMTPPort.TabIndex = 11
		Me.SMTPPort.TabStop = False
		Me.SMTPPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'POP3Port
		'
		Me.POP3Port.AcceptsReturn = True
		Me.POP3Port.BackColor = System.Drawing.SystemColors.Window
		Me.POP3Port.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.POP3Port.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.POP3Port.ForeColor = System.Drawing.SystemColors.WindowText
		Me.POP3Port.Location = New System.Drawing.Point(353, 363)
		Me.POP3Port.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.POP3Port.MaxLength = 0
		Me.POP3Port.Name = "POP3Port"
		Me.POP3Port.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.POP3Port.Size = New System.Drawing.Size(40, 35)
		Me.POP3Port.TabIndex = 16
		Me.POP3Port.TabStop = False
		Me.POP3Port.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.POP3Port.Visible = False
		'
		'Frame6
		'
		Me.Frame6.BackColor = System.Drawing.Color.Transparent
		Me.Frame6.Controls.Add(Me.Option18)
		Me.Frame6.Controls.Add(Me.Option16)
		Me.Frame6.Controls.Add(Me.Option15)
		Me.Frame6.Controls.Add(Me.Option17)
		Me.Frame6.Controls.Add(Me.Option14)
		Me.Frame6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Frame6.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame6.Location = New System.Drawing.Point(150, 109)
		Me.Frame6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Frame6.Name = "Frame6"
		Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame6.Size = New System.Drawing.Size(574, 41)
		Me.Frame6.TabIndex = 156
		'
		'Option18
		'
		Me.Option18.BackColor = System.Drawing.Color.Transparent
		Me.Option18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option18.Location = New System.Drawing.Point(388, 10)
		Me.Option18.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Option18.Name = "Option18"
		Me.Option18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option18.Size = New System.Drawing.Size(76, 21)
		Me.Option18.TabIndex = 8
		Me.Option18.TabStop = True
		Me.Option18.Text = "OAuth"
		Me.Option18.UseVisualStyleBackColor = False
		'
		'Option16
		'
		Me.Option16.BackColor = System.Drawing.Color.Transparent
		Me.Option16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option16.Location = New System.Drawing.Point(124, 10)
		Me.Option16.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Option16.Name = "Option16"
		Me.Option16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option16.Size = New System.Drawing.Size(107, 21)
		Me.Option16.TabIndex = 5
		Me.Option16.TabStop = True
		Me.Option16.Text = "AUTH-LOGIN"
		Me.Option16.UseVisualStyleBackColor = False
		'
		'Option15
		'
		Me.Option15.BackColor = System.Drawing.Color.Transparent
		Me.Option15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option15.Location = New System.Drawing.Point(3, 10)
		Me.Option15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Option15.Name = "Option15"
		Me.Option15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option15.Size = New System.Drawing.Size(113, 21)
		Me.Option15.TabIndex = 4
		Me.Option15.TabStop = True
		Me.Option15.Text = "AUTH-PLAIN"
		Me.Option15.UseVisualStyleBackColor = False
		'
		'Option17
		'
		Me.Option17.BackColor = System.Drawing.Color.Transparent
		Me.Option17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option17.ForeColor = System.Drawing.SystemColors.ControlDark
		Me.Option17.Location = New System.Drawing.Point(442, 10)
		Me.Option17.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Option17.Name = "Option17"
		Me.Option17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option17.Size = New System.Drawing.Size(129, 21)
		Me.Option17.TabIndex = 7
		Me.Option17.TabStop = True
		Me.Option17.Text = "POP before SMTP"
		Me.Option17.UseVisualStyleBackColor = False
		Me.Option17.Visible = False
		'
		'Option14
		'
		Me.Option14.BackColor = System.Drawing.Color.Transparent
		Me.Option14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option14.Location = New System.Drawing.Point(244, 10)
		Me.Option14.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Option14.Name = "Option14"
		Me.Option14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option14.Size = New System.Drawing.Size(138, 21)
		Me.Option14.TabIndex = 6
		Me.Option14.TabStop = True
		Me.Option14.Text = "AUTH-CRAM-MD5"
		Me.Option14.UseVisualStyleBackColor = False
		'
		'AuthSystem
		'
		Me.AuthSystem.AcceptsReturn = True
		Me.AuthSystem.BackColor = System.Drawing.SystemColors.Window
		Me.AuthSystem.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.AuthSystem.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.AuthSystem.ForeColor = System.Drawing.SystemColors.WindowText
		Me.AuthSystem.Location = New System.Drawing.Point(705, 158)
		Me.AuthSystem.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.AuthSystem.MaxLength = 0
		Me.AuthSystem.Name = "AuthSystem"
		Me.AuthSystem.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.AuthSystem.Size = New System.Drawing.Size(19, 35)
		Me.AuthSystem.TabIndex = 161
		Me.AuthSystem.Visible = False
		'
		'_SSTab1_TabPage1
		'
		Me._SSTab1_TabPage1.Controls.Add(Me.defTable)
		Me._SSTab1_TabPage1.Controls.Add(Me.PersonalAttach)
		Me._SSTab1_TabPage1.Controls.Add(Me.Label_CAttach3)
		Me._SSTab1_TabPage1.Controls.Add(Me.CAttach3)
		Me._SSTab1_TabPage1.Controls.Add(Me.Label_CAttach2)
		Me._SSTab1_TabPage1.Controls.Add(Me.Label_CAttach1)
		Me._SSTab1_TabPage1.Controls.Add(Me.CAttach2)
		Me._SSTab1_TabPage1.Controls.Add(Me.CAttach1)
		Me._SSTab1_TabPage1.Controls.Add(Me.Label_CReplyCheck)
		Me._SSTab1_TabPage1.Controls.Add(Me.CReplyCheck)
		Me._SSTab1_TabPage1.Controls.Add(Me.Label_CIDNo)
		Me._SSTab1_TabPage1.Controls.Add(Me.Label_CSendCheck)
		Me._SSTab1_TabPage1.Controls.Add(Me.Label_CName)
		Me._SSTab1_TabPage1.Controls.Add(Me.Label_CEmail)
		Me._SSTab1_TabPage1.Controls.Add(Me.Label_CCompany)
		Me._SSTab1_TabPage1.Controls.Add(Me.Label_CTitle)
		Me._SSTab1_TabPage1.Controls.Add(Me.Label_CDepartment)
		Me._SSTab1_TabPage1.Controls.Add(Me.Label10)
		Me._SSTab1_TabPage1.Controls.Add(Me.Label_CExclude)
		Me._SSTab1_TabPage1.Controls.Add(Me.Label52)
		Me._SSTab1_TabPage1.Controls.Add(Me.Label53)
		Me._SSTab1_TabPage1.Controls.Add(Me.Label54)
		Me._SSTab1_TabPage1.Controls.Add(Me.Label55)
		Me._SSTab1_TabPage1.Controls.Add(Me.Label_DatabaseType)
		Me._SSTab1_TabPage1.Controls.Add(Me.Label1)
		Me._SSTab1_TabPage1.Controls.Add(Me.Label66)
		Me._SSTab1_TabPage1.Controls.Add(Me.Label69)
		Me._SSTab1_TabPage1.Controls.Add(Me.Label70)
		Me._SSTab1_TabPage1.Controls.Add(Me.Label_CTestSend)
		Me._SSTab1_TabPage1.Controls.Add(Me.Label59)
		Me._SSTab1_TabPage1.Controls.Add(Me.Label72)
		Me._SSTab1_TabPage1.Controls.Add(Me.CIDNo)
		Me._SSTab1_TabPage1.Controls.Add(Me.CSendCheck)
		Me._SSTab1_TabPage1.Controls.Add(Me.CName)
		Me._SSTab1_TabPage1.Controls.Add(Me.CEmail)
		Me._SSTab1_TabPage1.Controls.Add(Me.CCompany)
		Me._SSTab1_TabPage1.Controls.Add(Me.CTitle)
		Me._SSTab1_TabPage1.Controls.Add(Me.CDepartment)
		Me._SSTab1_TabPage1.Controls.Add(Me.CTable)
		Me._SSTab1_TabPage1.Controls.Add(Me.OpenFileDialog_OpenButton)
		Me._SSTab1_TabPage1.Controls.Add(Me.CExclude)
		Me._SSTab1_TabPage1.Controls.Add(Me.dbFileType)
		Me._SSTab1_TabPage1.Controls.Add(Me.dbPasswd)
		Me._SSTab1_TabPage1.Controls.Add(Me.DatabaseType)
		Me._SSTab1_TabPage1.Controls.Add(Me.dbUserID)
		Me._SSTab1_TabPage1.Controls.Add(Me.defServerName)
		Me._SSTab1_TabPage1.Controls.Add(Me.defDatabaseName)
		Me._SSTab1_TabPage1.Controls.Add(Me.CTestSend)
		Me._SSTab1_TabPage1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._SSTab1_TabPage1.Location = New System.Drawing.Point(8, 29)
		Me._SSTab1_TabPage1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
		Me._SSTab1_TabPage1.Size = New System.Drawing.Size(731, 550)
		Me._SSTab1_TabPage1.TabIndex = 1
		Me._SSTab1_TabPage1.Text = "データファイル"
		Me._SSTab1_TabPage1.UseVisualStyleBackColor = True
		'
		'defTable
		'
		Me.defTable.Location = New System.Drawing.Point(113, 60)
		Me.defTable.Name = "defTable"
		Me.defTable.Size = New System.Drawing.Size(517, 46)
		Me.defTable.TabIndex = 18
		Me.defTable.Text = ""
		'
		'PersonalAttach
		'
		Me.PersonalAttach.AutoSize = True
		Me.PersonalAttach.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.PersonalAttach.Location = New System.Drawing.Point(490, 278)
		Me.PersonalAttach.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.PersonalAttach.Name = "PersonalAttach"
		Me.PersonalAttach.Size = New System.Drawing.Size(257, 33)
		Me.PersonalAttach.TabIndex = 173
		Me.PersonalAttach.Text = "パーソナル添付ファイル"
		Me.PersonalAttach.UseVisualStyleBackColor = True
		'
		'Label_CAttach3
		'
		Me.Label_CAttach3.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label_CAttach3.Location = New System.Drawing.Point(381, 367)
		Me.Label_CAttach3.Name = "Label_CAttach3"
		Me.Label_CAttach3.Size = New System.Drawing.Size(101, 20)
		Me.Label_CAttach3.TabIndex = 172
		Me.Label_CAttach3.Text = "ファイル3"
		Me.Label_CAttach3.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label_CAttach2
		'
		Me.Label_CAttach2.BackColor = System.Drawing.Color.Transparent
		Me.Label_CAttach2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label_CAttach2.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label_CAttach2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label_CAttach2.Location = New System.Drawing.Point(379, 337)
		Me.Label_CAttach2.Name = "Label_CAttach2"
		Me.Label_CAttach2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label_CAttach2.Size = New System.Drawing.Size(104, 21)
		Me.Label_CAttach2.TabIndex = 170
		Me.Label_CAttach2.Text = "ファイル2"
		Me.Label_CAttach2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label_CAttach1
		'
		Me.Label_CAttach1.BackColor = System.Drawing.Color.Transparent
		Me.Label_CAttach1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label_CAttach1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label_CAttach1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label_CAttach1.Location = New System.Drawing.Point(372, 307)
		Me.Label_CAttach1.Name = "Label_CAttach1"
		Me.Label_CAttach1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label_CAttach1.Size = New System.Drawing.Size(113, 21)
		Me.Label_CAttach1.TabIndex = 171
		Me.Label_CAttach1.Text = "ファイル1"
		Me.Label_CAttach1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label_CReplyCheck
		'
		Me.Label_CReplyCheck.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label_CReplyCheck.Location = New System.Drawing.Point(379, 249)
		Me.Label_CReplyCheck.Name = "Label_CReplyCheck"
		Me.Label_CReplyCheck.Size = New System.Drawing.Size(101, 20)
		Me.Label_CReplyCheck.TabIndex = 166
		Me.Label_CReplyCheck.Text = "返信確認"
		Me.Label_CReplyCheck.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label_CIDNo
		'
		Me.Label_CIDNo.BackColor = System.Drawing.Color.Transparent
		Me.Label_CIDNo.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label_CIDNo.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label_CIDNo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label_CIDNo.Location = New System.Drawing.Point(27, 187)
		Me.Label_CIDNo.Name = "Label_CIDNo"
		Me.Label_CIDNo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label_CIDNo.Size = New System.Drawing.Size(76, 21)
		Me.Label_CIDNo.TabIndex = 47
		Me.Label_CIDNo.Text = "ID"
		Me.Label_CIDNo.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label_CSendCheck
		'
		Me.Label_CSendCheck.BackColor = System.Drawing.Color.Transparent
		Me.Label_CSendCheck.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label_CSendCheck.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label_CSendCheck.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label_CSendCheck.Location = New System.Drawing.Point(12, 219)
		Me.Label_CSendCheck.Name = "Label_CSendCheck"
		Me.Label_CSendCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label_CSendCheck.Size = New System.Drawing.Size(94, 21)
		Me.Label_CSendCheck.TabIndex = 48
		Me.Label_CSendCheck.Text = "送信先選択"
		Me.Label_CSendCheck.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label_CName
		'
		Me.Label_CName.BackColor = System.Drawing.Color.Transparent
		Me.Label_CName.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label_CName.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label_CName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label_CName.Location = New System.Drawing.Point(27, 247)
		Me.Label_CName.Name = "Label_CName"
		Me.Label_CName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label_CName.Size = New System.Drawing.Size(76, 21)
		Me.Label_CName.TabIndex = 49
		Me.Label_CName.Text = "名前"
		Me.Label_CName.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label_CEmail
		'
		Me.Label_CEmail.BackColor = System.Drawing.Color.Transparent
		Me.Label_CEmail.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label_CEmail.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label_CEmail.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label_CEmail.Location = New System.Drawing.Point(27, 279)
		Me.Label_CEmail.Name = "Label_CEmail"
		Me.Label_CEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label_CEmail.Size = New System.Drawing.Size(76, 21)
		Me.Label_CEmail.TabIndex = 50
		Me.Label_CEmail.Text = "Email"
		Me.Label_CEmail.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label_CCompany
		'
		Me.Label_CCompany.BackColor = System.Drawing.Color.Transparent
		Me.Label_CCompany.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label_CCompany.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label_CCompany.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label_CCompany.Location = New System.Drawing.Point(28, 307)
		Me.Label_CCompany.Name = "Label_CCompany"
		Me.Label_CCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label_CCompany.Size = New System.Drawing.Size(76, 21)
		Me.Label_CCompany.TabIndex = 51
		Me.Label_CCompany.Text = "会社名"
		Me.Label_CCompany.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label_CTitle
		'
		Me.Label_CTitle.BackColor = System.Drawing.Color.Transparent
		Me.Label_CTitle.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label_CTitle.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label_CTitle.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label_CTitle.Location = New System.Drawing.Point(28, 367)
		Me.Label_CTitle.Name = "Label_CTitle"
		Me.Label_CTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label_CTitle.Size = New System.Drawing.Size(76, 21)
		Me.Label_CTitle.TabIndex = 52
		Me.Label_CTitle.Text = "役職"
		Me.Label_CTitle.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label_CDepartment
		'
		Me.Label_CDepartment.BackColor = System.Drawing.Color.Transparent
		Me.Label_CDepartment.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label_CDepartment.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label_CDepartment.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label_CDepartment.Location = New System.Drawing.Point(27, 337)
		Me.Label_CDepartment.Name = "Label_CDepartment"
		Me.Label_CDepartment.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label_CDepartment.Size = New System.Drawing.Size(76, 21)
		Me.Label_CDepartment.TabIndex = 53
		Me.Label_CDepartment.Text = "所属"
		Me.Label_CDepartment.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label_CExclude
		'
		Me.Label_CExclude.BackColor = System.Drawing.Color.Transparent
		Me.Label_CExclude.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label_CExclude.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label_CExclude.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label_CExclude.Location = New System.Drawing.Point(378, 219)
		Me.Label_CExclude.Name = "Label_CExclude"
		Me.Label_CExclude.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label_CExclude.Size = New System.Drawing.Size(104, 21)
		Me.Label_CExclude.TabIndex = 108
		Me.Label_CExclude.Text = "送信除外指定"
		Me.Label_CExclude.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label52
		'
		Me.Label52.BackColor = System.Drawing.Color.Transparent
		Me.Label52.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label52.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label52.ForeColor = System.Drawing.Color.Red
		Me.Label52.Location = New System.Drawing.Point(320, 189)
		Me.Label52.Name = "Label52"
		Me.Label52.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label52.Size = New System.Drawing.Size(20, 21)
		Me.Label52.TabIndex = 109
		Me.Label52.Text = "※"
		Me.Label52.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label53
		'
		Me.Label53.BackColor = System.Drawing.Color.Transparent
		Me.Label53.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label53.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label53.ForeColor = System.Drawing.Color.Red
		Me.Label53.Location = New System.Drawing.Point(320, 219)
		Me.Label53.Name = "Label53"
		Me.Label53.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label53.Size = New System.Drawing.Size(20, 21)
		Me.Label53.TabIndex = 110
		Me.Label53.Text = "※"
		Me.Label53.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label54
		'
		Me.Label54.BackColor = System.Drawing.Color.Transparent
		Me.Label54.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label54.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label54.ForeColor = System.Drawing.Color.Red
		Me.Label54.Location = New System.Drawing.Point(320, 279)
		Me.Label54.Name = "Label54"
		Me.Label54.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label54.Size = New System.Drawing.Size(20, 21)
		Me.Label54.TabIndex = 111
		Me.Label54.Text = "※"
		Me.Label54.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label55
		'
		Me.Label55.BackColor = System.Drawing.Color.Transparent
		Me.Label55.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label55.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label55.ForeColor = System.Drawing.Color.Red
		Me.Label55.Location = New System.Drawing.Point(320, 249)
		Me.Label55.Name = "Label55"
		Me.Label55.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label55.Size = New System.Drawing.Size(20, 21)
		Me.Label55.TabIndex = 112
		Me.Label55.Text = "※"
		Me.Label55.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label_DatabaseType
		'
		Me.Label_DatabaseType.BackColor = System.Drawing.Color.Transparent
		Me.Label_DatabaseType.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label_DatabaseType.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label_DatabaseType.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label_DatabaseType.Location = New System.Drawing.Point(9, 31)
		Me.Label_DatabaseType.Name = "Label_DatabaseType"
		Me.Label_DatabaseType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label_DatabaseType.Size = New System.Drawing.Size(94, 21)
		Me.Label_DatabaseType.TabIndex = 113
		Me.Label_DatabaseType.Text = "ファイル種別"
		Me.Label_DatabaseType.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(9, 125)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(94, 21)
		Me.Label1.TabIndex = 131
		Me.Label1.Text = "テーブル名"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label66
		'
		Me.Label66.BackColor = System.Drawing.Color.Transparent
		Me.Label66.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label66.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label66.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label66.Location = New System.Drawing.Point(265, 91)
		Me.Label66.Name = "Label66"
		Me.Label66.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label66.Size = New System.Drawing.Size(76, 21)
		Me.Label66.TabIndex = 144
		Me.Label66.Text = "パスワード"
		Me.Label66.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label69
		'
		Me.Label69.BackColor = System.Drawing.Color.Transparent
		Me.Label69.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label69.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label69.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label69.Location = New System.Drawing.Point(28, 91)
		Me.Label69.Name = "Label69"
		Me.Label69.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label69.Size = New System.Drawing.Size(76, 21)
		Me.Label69.TabIndex = 151
		Me.Label69.Text = "ユーザーID"
		Me.Label69.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label70
		'
		Me.Label70.BackColor = System.Drawing.Color.Transparent
		Me.Label70.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label70.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label70.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label70.Location = New System.Drawing.Point(271, 61)
		Me.Label70.Name = "Label70"
		Me.Label70.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label70.Size = New System.Drawing.Size(104, 21)
		Me.Label70.TabIndex = 154
		Me.Label70.Text = "データベース名"
		Me.Label70.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label_CTestSend
		'
		Me.Label_CTestSend.BackColor = System.Drawing.Color.Transparent
		Me.Label_CTestSend.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label_CTestSend.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label_CTestSend.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label_CTestSend.Location = New System.Drawing.Point(369, 189)
		Me.Label_CTestSend.Name = "Label_CTestSend"
		Me.Label_CTestSend.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label_CTestSend.Size = New System.Drawing.Size(113, 21)
		Me.Label_CTestSend.TabIndex = 162
		Me.Label_CTestSend.Text = "テスト送信先選択"
		Me.Label_CTestSend.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label59
		'
		Me.Label59.BackColor = System.Drawing.Color.Transparent
		Me.Label59.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label59.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label59.ForeColor = System.Drawing.Color.Red
		Me.Label59.Location = New System.Drawing.Point(113, 401)
		Me.Label59.Name = "Label59"
		Me.Label59.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label59.Size = New System.Drawing.Size(20, 21)
		Me.Label59.TabIndex = 163
		Me.Label59.Text = "※"
		'
		'Label72
		'
		Me.Label72.BackColor = System.Drawing.Color.Transparent
		Me.Label72.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label72.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label72.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label72.Location = New System.Drawing.Point(132, 401)
		Me.Label72.Name = "Label72"
		Me.Label72.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label72.Size = New System.Drawing.Size(197, 21)
		Me.Label72.TabIndex = 164
		Me.Label72.Text = "印は必ず選択してください。"
		'
		'OpenFileDialog_OpenButton
		'
		Me.OpenFileDialog_OpenButton.BackColor = System.Drawing.SystemColors.Control
		Me.OpenFileDialog_OpenButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.OpenFileDialog_OpenButton.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.OpenFileDialog_OpenButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OpenFileDialog_OpenButton.Location = New System.Drawing.Point(638, 60)
		Me.OpenFileDialog_OpenButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.OpenFileDialog_OpenButton.Name = "OpenFileDialog_OpenButton"
		Me.OpenFileDialog_OpenButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OpenFileDialog_OpenButton.Size = New System.Drawing.Size(52, 25)
		Me.OpenFileDialog_OpenButton.TabIndex = 21
		Me.OpenFileDialog_OpenButton.Text = "参照"
		Me.OpenFileDialog_OpenButton.UseVisualStyleBackColor = False
		'
		'dbFileType
		'
		Me.dbFileType.AcceptsReturn = True
		Me.dbFileType.BackColor = System.Drawing.SystemColors.Window
		Me.dbFileType.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.dbFileType.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.dbFileType.ForeColor = System.Drawing.SystemColors.WindowText
		Me.dbFileType.Location = New System.Drawing.Point(485, 31)
		Me.dbFileType.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.dbFileType.MaxLength = 0
		Me.dbFileType.Name = "dbFileType"
		Me.dbFileType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.dbFileType.Size = New System.Drawing.Size(38, 35)
		Me.dbFileType.TabIndex = 118
		Me.dbFileType.Visible = False
		'
		'DatabaseType
		'
		Me.DatabaseType.BackColor = System.Drawing.SystemColors.Window
		Me.DatabaseType.Cursor = System.Windows.Forms.Cursors.Default
		Me.DatabaseType.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.DatabaseType.ForeColor = System.Drawing.SystemColors.WindowText
		Me.DatabaseType.Items.AddRange(New Object() {"Access2007-(*.accd*)", "Excel2007-(*.xls*)", "SQL Server(NT認証)", "SQL Server(SQL Server認証)", "Oracle", "MySQL(ODBC)", "PostgreSQL(ODBC)"})
		Me.DatabaseType.Location = New System.Drawing.Point(112, 31)
		Me.DatabaseType.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.DatabaseType.MaxDropDownItems = 15
		Me.DatabaseType.Name = "DatabaseType"
		Me.DatabaseType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.DatabaseType.Size = New System.Drawing.Size(243, 37)
		Me.DatabaseType.TabIndex = 17
		'
		'dbUserID
		'
		Me.dbUserID.AcceptsReturn = True
		Me.dbUserID.BackColor = System.Drawing.SystemColors.Window
		Me.dbUserID.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.dbUserID.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.dbUserID.ForeColor = System.Drawing.SystemColors.WindowText
		Me.dbUserID.Location = New System.Drawing.Point(112, 91)
		Me.dbUserID.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.dbUserID.MaxLength = 0
		Me.dbUserID.Name = "dbUserID"
		Me.dbUserID.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.dbUserID.Size = New System.Drawing.Size(140, 35)
		Me.dbUserID.TabIndex = 22
		'
		'defServerName
		'
		Me.defServerName.AcceptsReturn = True
		Me.defServerName.BackColor = System.Drawing.SystemColors.Window
		Me.defServerName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.defServerName.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.defServerName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.defServerName.Location = New System.Drawing.Point(112, 61)
		Me.defServerName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.defServerName.MaxLength = 0
		Me.defServerName.Name = "defServerName"
		Me.defServerName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.defServerName.Size = New System.Drawing.Size(140, 35)
		Me.defServerName.TabIndex = 19
		'
		'defDatabaseName
		'
		Me.defDatabaseName.AcceptsReturn = True
		Me.defDatabaseName.BackColor = System.Drawing.SystemColors.Window
		Me.defDatabaseName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.defDatabaseName.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.defDatabaseName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.defDatabaseName.Location = New System.Drawing.Point(383, 61)
		Me.defDatabaseName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.defDatabaseName.MaxLength = 0
		Me.defDatabaseName.Name = "defDatabaseName"
		Me.defDatabaseName.RightToLeft = System.Windows.Forms.RightToLeft.No
	End Sub
End Class
