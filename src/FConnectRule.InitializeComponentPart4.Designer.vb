Partial Class FConnectRule
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナーで生成されたコード "
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FConnectRule))
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "中"
        Me.RadioButton2.UseVisualStyleBackColor = True
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(5, 4)
        Me.RadioButton1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(68, 33)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "高"
        Me.RadioButton1.UseVisualStyleBackColor = True
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(392, 159)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(231, 29)
        Me.Label3.TabIndex = 158
        Me.Label3.Text = "プライバシー保護レベル"
        Me.MailCharCode.Location = New System.Drawing.Point(343, 91)
        Me.MailCharCode.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MailCharCode.Name = "MailCharCode"
        Me.MailCharCode.Size = New System.Drawing.Size(26, 35)
        Me.MailCharCode.TabIndex = 156
        Me.MailCharCode.Visible = False
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(31, 95)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(115, 29)
        Me.Label2.TabIndex = 155
        Me.Label2.Text = "文字コード"
        Me.cboMailChar.FormattingEnabled = True
        Me.cboMailChar.Location = New System.Drawing.Point(126, 91)
        Me.cboMailChar.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cboMailChar.MaxDropDownItems = 17
        Me.cboMailChar.Name = "cboMailChar"
        Me.cboMailChar.Size = New System.Drawing.Size(209, 37)
        Me.cboMailChar.TabIndex = 154
        Me.CheckRFC.AutoSize = True
        Me.CheckRFC.Location = New System.Drawing.Point(33, 380)
        Me.CheckRFC.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CheckRFC.Name = "CheckRFC"
        Me.CheckRFC.Size = New System.Drawing.Size(518, 33)
        Me.CheckRFC.TabIndex = 152
        Me.CheckRFC.Text = "RFCに準拠しないメールアドレスを送信可能にする"
        Me.CheckRFC.UseVisualStyleBackColor = True
        Me.ReconnectInterval.Location = New System.Drawing.Point(92, 338)
        Me.ReconnectInterval.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ReconnectInterval.Maximum = New Decimal(New Integer() {1800, 0, 0, 0})
        Me.ReconnectInterval.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.ReconnectInterval.Name = "ReconnectInterval"
        Me.ReconnectInterval.Size = New System.Drawing.Size(58, 35)
        Me.ReconnectInterval.TabIndex = 73
        Me.ReconnectInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ReconnectInterval.Value = New Decimal(New Integer() {5, 0, 0, 0})
        Me.MemberFormat.Location = New System.Drawing.Point(548, 28)
        Me.MemberFormat.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MemberFormat.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.MemberFormat.Name = "MemberFormat"
        Me.MemberFormat.Size = New System.Drawing.Size(40, 35)
        Me.MemberFormat.TabIndex = 65
        Me.MemberFormat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NewLinePosition.Location = New System.Drawing.Point(75, 178)
        Me.NewLinePosition.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.NewLinePosition.Minimum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NewLinePosition.Name = "NewLinePosition"
        Me.NewLinePosition.Size = New System.Drawing.Size(52, 35)
        Me.NewLinePosition.TabIndex = 75
        Me.NewLinePosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NewLinePosition.Value = New Decimal(New Integer() {20, 0, 0, 0})
        Me.Label_ReconnectInterval2.AutoSize = True
        Me.Label_ReconnectInterval2.Location = New System.Drawing.Point(157, 341)
        Me.Label_ReconnectInterval2.Name = "Label_ReconnectInterval2"
        Me.Label_ReconnectInterval2.Size = New System.Drawing.Size(322, 29)
        Me.Label_ReconnectInterval2.TabIndex = 151
        Me.Label_ReconnectInterval2.Text = "秒（既定値 30）　※最大値1800"
        Me.Label_ReconnectInterval.AutoSize = True
        Me.Label_ReconnectInterval.Location = New System.Drawing.Point(55, 315)
        Me.Label_ReconnectInterval.Name = "Label_ReconnectInterval"
        Me.Label_ReconnectInterval.Size = New System.Drawing.Size(345, 29)
        Me.Label_ReconnectInterval.TabIndex = 149
        Me.Label_ReconnectInterval.Text = "送信制限数設定時の再接続間隔"
        Me.Label_NewLinePosition2.AutoSize = True
        Me.Label_NewLinePosition2.Location = New System.Drawing.Point(133, 181)
        Me.Label_NewLinePosition2.Name = "Label_NewLinePosition2"
        Me.Label_NewLinePosition2.Size = New System.Drawing.Size(141, 29)
        Me.Label_NewLinePosition2.TabIndex = 148
        Me.Label_NewLinePosition2.Text = "（既定値 76）"
        Me.Label_NewLinePosition.AutoSize = True
        Me.Label_NewLinePosition.Location = New System.Drawing.Point(33, 159)
        Me.Label_NewLinePosition.Name = "Label_NewLinePosition"
        Me.Label_NewLinePosition.Size = New System.Drawing.Size(253, 29)
        Me.Label_NewLinePosition.TabIndex = 147
        Me.Label_NewLinePosition.Text = "自動改行文字数（半角）"
        Me.MemberStr.AcceptsReturn = True
        Me.MemberStr.BackColor = System.Drawing.SystemColors.Window
        Me.MemberStr.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.MemberStr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MemberStr.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.MemberStr.Location = New System.Drawing.Point(660, 28)
        Me.MemberStr.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MemberStr.MaxLength = 0
        Me.MemberStr.Name = "MemberStr"
        Me.MemberStr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MemberStr.Size = New System.Drawing.Size(50, 35)
        Me.MemberStr.TabIndex = 66
        Me.Frame4.BackColor = System.Drawing.Color.Transparent
        Me.Frame4.Controls.Add(Me.Option8)
        Me.Frame4.Controls.Add(Me.Option7)
        Me.Frame4.Controls.Add(Me.Label64)
        Me.Frame4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(145, 61)
        Me.Frame4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(201, 22)
        Me.Frame4.TabIndex = 128
        Me.Frame4.Text = "Frame4"
        Me.Option8.BackColor = System.Drawing.Color.Transparent
        Me.Option8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option8.Location = New System.Drawing.Point(106, 0)
        Me.Option8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Option8.Name = "Option8"
        Me.Option8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option8.Size = New System.Drawing.Size(94, 21)
        Me.Option8.TabIndex = 71
        Me.Option8.TabStop = True
        Me.Option8.Text = "HTML形式"
        Me.Option8.UseVisualStyleBackColor = False
        Me.Option7.BackColor = System.Drawing.Color.Transparent
        Me.Option7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option7.Location = New System.Drawing.Point(5, 0)
        Me.Option7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Option7.Name = "Option7"
        Me.Option7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option7.Size = New System.Drawing.Size(104, 21)
        Me.Option7.TabIndex = 70
        Me.Option7.TabStop = True
        Me.Option7.Text = "テキスト形式"
        Me.Option7.UseVisualStyleBackColor = False
        Me.Label64.BackColor = System.Drawing.SystemColors.Control
        Me.Label64.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label64.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label64.Location = New System.Drawing.Point(47, 40)
        Me.Label64.Name = "Label64"
        Me.Label64.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label64.Size = New System.Drawing.Size(234, 1)
        Me.Label64.TabIndex = 141
        Me.Label64.Text = "10ijyouno "
        Me.Frame2.BackColor = System.Drawing.Color.Transparent
        Me.Frame2.Controls.Add(Me.Option4)
        Me.Frame2.Controls.Add(Me.Option3)
        Me.Frame2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(204, 124)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(132, 21)
        Me.Frame2.TabIndex = 122
        Me.Frame2.Text = "Frame2"
        Me.Option4.BackColor = System.Drawing.Color.Transparent
        Me.Option4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option4.Location = New System.Drawing.Point(75, 0)
        Me.Option4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Option4.Name = "Option4"
        Me.Option4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option4.Size = New System.Drawing.Size(48, 21)
        Me.Option4.TabIndex = 68
        Me.Option4.TabStop = True
        Me.Option4.Text = "No"
        Me.Option4.UseVisualStyleBackColor = False
        Me.Option3.BackColor = System.Drawing.Color.Transparent
        Me.Option3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option3.Location = New System.Drawing.Point(9, 0)
        Me.Option3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Option3.Name = "Option3"
        Me.Option3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option3.Size = New System.Drawing.Size(58, 21)
        Me.Option3.TabIndex = 67
        Me.Option3.Text = "Yes"
        Me.Option3.UseVisualStyleBackColor = False
        Me.Frame1.BackColor = System.Drawing.Color.Transparent
        Me.Frame1.Controls.Add(Me.Option2)
        Me.Frame1.Controls.Add(Me.Option1)
        Me.Frame1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(97, 21)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(113, 31)
        Me.Frame1.TabIndex = 119
        Me.Frame1.Text = "Frame1"
        Me.Option2.BackColor = System.Drawing.Color.Transparent
        Me.Option2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option2.Location = New System.Drawing.Point(65, 0)
        Me.Option2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Option2.Name = "Option2"
        Me.Option2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option2.Size = New System.Drawing.Size(48, 31)
        Me.Option2.TabIndex = 61
        Me.Option2.TabStop = True
        Me.Option2.Text = "No"
        Me.Option2.UseVisualStyleBackColor = False
        Me.Option1.BackColor = System.Drawing.Color.Transparent
        Me.Option1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1.Location = New System.Drawing.Point(12, 0)
        Me.Option1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Option1.Name = "Option1"
        Me.Option1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option1.Size = New System.Drawing.Size(58, 31)
        Me.Option1.TabIndex = 60
        Me.Option1.TabStop = True
        Me.Option1.Text = "Yes"
        Me.Option1.UseVisualStyleBackColor = False
        Me.sendCheckClear.BackColor = System.Drawing.Color.Transparent
        Me.sendCheckClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.sendCheckClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sendCheckClear.Location = New System.Drawing.Point(345, 124)
        Me.sendCheckClear.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.sendCheckClear.Name = "sendCheckClear"
        Me.sendCheckClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sendCheckClear.Size = New System.Drawing.Size(20, 21)
        Me.sendCheckClear.TabIndex = 116
        Me.sendCheckClear.TabStop = False
        Me.sendCheckClear.Text = "Check1"
        Me.sendCheckClear.UseVisualStyleBackColor = False
        Me.sendCheckClear.Visible = False
        Me.importFlag.BackColor = System.Drawing.Color.Transparent
        Me.importFlag.Cursor = System.Windows.Forms.Cursors.Default
        Me.importFlag.ForeColor = System.Drawing.SystemColors.ControlText
        Me.importFlag.Location = New System.Drawing.Point(350, 22)
        Me.importFlag.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.importFlag.Name = "importFlag"
        Me.importFlag.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.importFlag.Size = New System.Drawing.Size(29, 31)
        Me.importFlag.TabIndex = 115
        Me.importFlag.TabStop = False
        Me.importFlag.UseVisualStyleBackColor = False
        Me.importFlag.Visible = False
        Me.chkTitle.BackColor = System.Drawing.Color.Transparent
        Me.chkTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTitle.Location = New System.Drawing.Point(210, 22)
        Me.chkTitle.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chkTitle.Name = "chkTitle"
        Me.chkTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTitle.Size = New System.Drawing.Size(160, 31)
        Me.chkTitle.TabIndex = 63
        Me.chkTitle.Text = " 敬称を挿入しない"
        Me.chkTitle.UseVisualStyleBackColor = False
        Me.MailBodyType.BackColor = System.Drawing.Color.Transparent
        Me.MailBodyType.Cursor = System.Windows.Forms.Cursors.Default
        Me.MailBodyType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MailBodyType.Location = New System.Drawing.Point(350, 58)
        Me.MailBodyType.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MailBodyType.Name = "MailBodyType"
        Me.MailBodyType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MailBodyType.Size = New System.Drawing.Size(20, 31)
        Me.MailBodyType.TabIndex = 75
        Me.MailBodyType.TabStop = False
        Me.MailBodyType.UseVisualStyleBackColor = False
        Me.MailBodyType.Visible = False
        Me.SaveText.BackColor = System.Drawing.Color.Transparent
        Me.SaveText.Cursor = System.Windows.Forms.Cursors.Default
        Me.SaveText.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SaveText.Location = New System.Drawing.Point(394, 64)
        Me.SaveText.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SaveText.Name = "SaveText"
        Me.SaveText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SaveText.Size = New System.Drawing.Size(234, 21)
        Me.SaveText.TabIndex = 69
        Me.SaveText.Text = "送信前にメール本文を保存する"
        Me.SaveText.UseVisualStyleBackColor = False
        Me.Label_SendLimitValue2.BackColor = System.Drawing.Color.Transparent
        Me.Label_SendLimitValue2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_SendLimitValue2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_SendLimitValue2.Location = New System.Drawing.Point(201, 281)
        Me.Label_SendLimitValue2.Name = "Label_SendLimitValue2"
        Me.Label_SendLimitValue2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_SendLimitValue2.Size = New System.Drawing.Size(160, 21)
        Me.Label_SendLimitValue2.TabIndex = 142
        Me.Label_SendLimitValue2.Text = "※10以上の数字を入力"
        Me.Label_SendLimitValue2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_SendLimitValue.BackColor = System.Drawing.Color.Transparent
        Me.Label_SendLimitValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_SendLimitValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_SendLimitValue.Location = New System.Drawing.Point(35, 280)
        Me.Label_SendLimitValue.Name = "Label_SendLimitValue"
        Me.Label_SendLimitValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_SendLimitValue.Size = New System.Drawing.Size(94, 21)
        Me.Label_SendLimitValue.TabIndex = 140
        Me.Label_SendLimitValue.Text = "送信制限数"
        Me.Label_SendLimitValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label57.Location = New System.Drawing.Point(485, 31)
        Me.Label57.Name = "Label57"
        Me.Label57.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label57.Size = New System.Drawing.Size(60, 21)
        Me.Label57.TabIndex = 132
        Me.Label57.Text = "番号桁数"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(33, 64)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(122, 21)
        Me.Label25.TabIndex = 74
        Me.Label25.Text = "メール送信の形式"
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(31, 31)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(66, 21)
        Me.Label27.TabIndex = 64
        Me.Label27.Text = "宛名差込"
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(594, 31)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(60, 21)
        Me.Label13.TabIndex = 60
        Me.Label13.Text = "差込文字"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(33, 129)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(181, 16)
        Me.Label12.TabIndex = 59
        Me.Label12.Text = "送信後に送信チェックをクリア"
        Me.TrackBar1.BackColor = System.Drawing.SystemColors.Control
        Me.TrackBar1.Location = New System.Drawing.Point(490, 95)
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(206, 90)
        Me.TrackBar1.TabIndex = 175
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label60.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label60.Location = New System.Drawing.Point(392, 95)
        Me.Label60.Name = "Label60"
        Me.Label60.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label60.Size = New System.Drawing.Size(111, 24)
        Me.Label60.TabIndex = 136
        Me.Label60.Text = "送信速度（間隔）"
        Me._SSTab1_TabPage4.Controls.Add(Me.Insert_Button)
        Me._SSTab1_TabPage4.Controls.Add(Me.Emoji_Button)
        Me._SSTab1_TabPage4.Controls.Add(Me.BodyText)
        Me._SSTab1_TabPage4.Controls.Add(Me.SubjectText)
        Me._SSTab1_TabPage4.Controls.Add(Me.Label68)
        Me._SSTab1_TabPage4.Controls.Add(Me.Label67)
        Me._SSTab1_TabPage4.Location = New System.Drawing.Point(8, 29)
        Me._SSTab1_TabPage4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._SSTab1_TabPage4.Name = "_SSTab1_TabPage4"
        Me._SSTab1_TabPage4.Size = New System.Drawing.Size(731, 550)
        Me._SSTab1_TabPage4.TabIndex = 4
        Me._SSTab1_TabPage4.Text = "既定メール"
        Me._SSTab1_TabPage4.UseVisualStyleBackColor = True
        Me.BodyText.AcceptsReturn = True
        Me.BodyText.BackColor = System.Drawing.SystemColors.Window
        Me.BodyText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.BodyText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.BodyText.Location = New System.Drawing.Point(19, 91)
        Me.BodyText.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BodyText.MaxLength = 0
        Me.BodyText.Multiline = True
        Me.BodyText.Name = "BodyText"
        Me.BodyText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BodyText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.BodyText.Size = New System.Drawing.Size(703, 310)
        Me.BodyText.TabIndex = 79
        Me.SubjectText.AcceptsReturn = True
        Me.SubjectText.BackColor = System.Drawing.SystemColors.Window
        Me.SubjectText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SubjectText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SubjectText.Location = New System.Drawing.Point(131, 31)
        Me.SubjectText.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SubjectText.MaxLength = 0
        Me.SubjectText.Name = "SubjectText"
        Me.SubjectText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SubjectText.Size = New System.Drawing.Size(591, 35)
        Me.SubjectText.TabIndex = 78
        Me.Label68.BackColor = System.Drawing.Color.Transparent
        Me.Label68.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label68.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label68.Location = New System.Drawing.Point(19, 71)
        Me.Label68.Name = "Label68"
        Me.Label68.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label68.Size = New System.Drawing.Size(122, 21)
        Me.Label68.TabIndex = 148
        Me.Label68.Text = "本文（既定値）"
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label67.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label67.Location = New System.Drawing.Point(19, 31)
        Me.Label67.Name = "Label67"
        Me.Label67.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label67.Size = New System.Drawing.Size(122, 24)
        Me.Label67.TabIndex = 147
        Me.Label67.Text = "件名（既定値）"
        Me._SSTab1_TabPage5.Controls.Add(Me.wFlag)
        Me._SSTab1_TabPage5.Controls.Add(Me.Panel2)
        Me._SSTab1_TabPage5.Controls.Add(Me.Label_wString)
        Me._SSTab1_TabPage5.Controls.Add(Me.wString)
        Me._SSTab1_TabPage5.Controls.Add(Me.Label_w5)
        Me._SSTab1_TabPage5.Controls.Add(Me.Label_w4)
        Me._SSTab1_TabPage5.Controls.Add(Me.Label_w3)
        Me._SSTab1_TabPage5.Controls.Add(Me.Label_w2)
        Me._SSTab1_TabPage5.Controls.Add(Me.Label_w1)
        Me._SSTab1_TabPage5.Controls.Add(Me.Label_wJoin)
        Me._SSTab1_TabPage5.Controls.Add(Me.Label_wKey)
        Me._SSTab1_TabPage5.Controls.Add(Me.Label_wCol)
        Me._SSTab1_TabPage5.Controls.Add(Me.wKey5)
        Me._SSTab1_TabPage5.Controls.Add(Me.wCol5)
        Me._SSTab1_TabPage5.Controls.Add(Me.wJoin4)
        Me._SSTab1_TabPage5.Controls.Add(Me.wKey4)
        Me._SSTab1_TabPage5.Controls.Add(Me.wCol4)
        Me._SSTab1_TabPage5.Controls.Add(Me.wJoin3)
        Me._SSTab1_TabPage5.Controls.Add(Me.wKey3)
        Me._SSTab1_TabPage5.Controls.Add(Me.wCol3)
        Me._SSTab1_TabPage5.Controls.Add(Me.wJoin2)
        Me._SSTab1_TabPage5.Controls.Add(Me.wJoin1)
        Me._SSTab1_TabPage5.Controls.Add(Me.wKey2)
        Me._SSTab1_TabPage5.Controls.Add(Me.wCol2)
        Me._SSTab1_TabPage5.Controls.Add(Me.wKey1)
        Me._SSTab1_TabPage5.Controls.Add(Me.wCol1)
        Me._SSTab1_TabPage5.Location = New System.Drawing.Point(8, 29)
        Me._SSTab1_TabPage5.Name = "_SSTab1_TabPage5"
        Me._SSTab1_TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me._SSTab1_TabPage5.Size = New System.Drawing.Size(731, 550)
        Me._SSTab1_TabPage5.TabIndex = 5
        Me._SSTab1_TabPage5.Text = "WHERE句"
        Me._SSTab1_TabPage5.UseVisualStyleBackColor = True
        Me.wFlag.AcceptsReturn = True
        Me.wFlag.BackColor = System.Drawing.SystemColors.Window
        Me.wFlag.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.wFlag.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.wFlag.ForeColor = System.Drawing.SystemColors.WindowText
        Me.wFlag.Location = New System.Drawing.Point(441, 27)
        Me.wFlag.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.wFlag.MaxLength = 0
        Me.wFlag.Name = "wFlag"
        Me.wFlag.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.wFlag.Size = New System.Drawing.Size(28, 35)
        Me.wFlag.TabIndex = 84
        Me.wFlag.Visible = False
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.wOption1)
        Me.Panel2.Controls.Add(Me.wOption2)
        Me.Panel2.Controls.Add(Me.wOption3)
        Me.Panel2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel2.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel2.Location = New System.Drawing.Point(67, 24)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel2.Size = New System.Drawing.Size(357, 34)
        Me.Panel2.TabIndex = 83
        Me.wOption1.AutoSize = True
        Me.wOption1.Location = New System.Drawing.Point(11, 6)
        Me.wOption1.Name = "wOption1"
        Me.wOption1.Size = New System.Drawing.Size(150, 33)
        Me.wOption1.TabIndex = 37
        Me.wOption1.TabStop = True
        Me.wOption1.Text = "設定しない"
        Me.wOption1.UseVisualStyleBackColor = True
        Me.wOption2.BackColor = System.Drawing.Color.Transparent
        Me.wOption2.Cursor = System.Windows.Forms.Cursors.Default
        Me.wOption2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.wOption2.Location = New System.Drawing.Point(117, 5)
        Me.wOption2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.wOption2.Name = "wOption2"
        Me.wOption2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.wOption2.Size = New System.Drawing.Size(94, 21)
        Me.wOption2.TabIndex = 35
        Me.wOption2.TabStop = True
        Me.wOption2.Text = "簡易設定"
        Me.wOption2.UseVisualStyleBackColor = False
        Me.wOption3.BackColor = System.Drawing.Color.Transparent
        Me.wOption3.Cursor = System.Windows.Forms.Cursors.Default
        Me.wOption3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.wOption3.Location = New System.Drawing.Point(217, 5)
        Me.wOption3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.wOption3.Name = "wOption3"
        Me.wOption3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.wOption3.Size = New System.Drawing.Size(121, 21)
        Me.wOption3.TabIndex = 36
        Me.wOption3.TabStop = True
        Me.wOption3.Text = "直接記述設定"
        Me.wOption3.UseVisualStyleBackColor = False
        Me.Label_wString.AutoSize = True
        Me.Label_wString.Location = New System.Drawing.Point(36, 282)
        Me.Label_wString.Name = "Label_wString"
        Me.Label_wString.Size = New System.Drawing.Size(503, 29)
        Me.Label_wString.TabIndex = 66
        Me.Label_wString.Text = "直接記述欄（WHERE句を直接記述してください。）"
        Me.wString.Location = New System.Drawing.Point(39, 310)
        Me.wString.Name = "wString"
        Me.wString.Size = New System.Drawing.Size(665, 94)
        Me.wString.TabIndex = 65
        Me.wString.Text = ""
        Me.Label_w5.AutoSize = True
        Me.Label_w5.Location = New System.Drawing.Point(36, 232)
        Me.Label_w5.Name = "Label_w5"
        Me.Label_w5.Size = New System.Drawing.Size(74, 29)
        Me.Label_w5.TabIndex = 64
        Me.Label_w5.Text = "条件5"
        Me.Label_w4.AutoSize = True
        Me.Label_w4.Location = New System.Drawing.Point(36, 201)
        Me.Label_w4.Name = "Label_w4"
        Me.Label_w4.Size = New System.Drawing.Size(74, 29)
        Me.Label_w4.TabIndex = 63
        Me.Label_w4.Text = "条件4"
        Me.Label_w3.AutoSize = True
        Me.Label_w3.Location = New System.Drawing.Point(36, 170)
        Me.Label_w3.Name = "Label_w3"
        Me.Label_w3.Size = New System.Drawing.Size(74, 29)
        Me.Label_w3.TabIndex = 62
        Me.Label_w3.Text = "条件3"
        Me.Label_w2.AutoSize = True
        Me.Label_w2.Location = New System.Drawing.Point(36, 139)
        Me.Label_w2.Name = "Label_w2"
        Me.Label_w2.Size = New System.Drawing.Size(74, 29)
        Me.Label_w2.TabIndex = 61
        Me.Label_w2.Text = "条件2"
        Me.Label_w1.AutoSize = True
        Me.Label_w1.Location = New System.Drawing.Point(36, 108)
        Me.Label_w1.Name = "Label_w1"
        Me.Label_w1.Size = New System.Drawing.Size(74, 29)
        Me.Label_w1.TabIndex = 60
        Me.Label_w1.Text = "条件1"
        Me.Label_wJoin.AutoSize = True
        Me.Label_wJoin.Location = New System.Drawing.Point(637, 82)
        Me.Label_wJoin.Name = "Label_wJoin"
        Me.Label_wJoin.Size = New System.Drawing.Size(133, 29)
        Me.Label_wJoin.TabIndex = 59
        Me.Label_wJoin.Text = "論理演算子"
        Me.Label_wKey.AutoSize = True
        Me.Label_wKey.Location = New System.Drawing.Point(267, 81)
        Me.Label_wKey.Name = "Label_wKey"
        Me.Label_wKey.Size = New System.Drawing.Size(85, 29)
        Me.Label_wKey.TabIndex = 58
        Me.Label_wKey.Text = "条件値"
        Me.Label_wCol.AutoSize = True
        Me.Label_wCol.Location = New System.Drawing.Point(87, 82)
        Me.Label_wCol.Name = "Label_wCol"
        Me.Label_wCol.Size = New System.Drawing.Size(202, 29)
        Me.Label_wCol.TabIndex = 57
        Me.Label_wCol.Text = "フィールド（カラム）名"
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(7, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(98, 24)
        Me.Label19.TabIndex = 44
        Me.Label19.Text = "送信設定名"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.EditLockPass.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.EditLockPass.Location = New System.Drawing.Point(117, 654)
        Me.EditLockPass.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.EditLockPass.Name = "EditLockPass"
        Me.EditLockPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.EditLockPass.Size = New System.Drawing.Size(70, 35)
        Me.EditLockPass.TabIndex = 162
        Me.EditLockPassLabel.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.EditLockPassLabel.AutoSize = True
        Me.EditLockPassLabel.Location = New System.Drawing.Point(13, 658)
        Me.EditLockPassLabel.Name = "EditLockPassLabel"
        Me.EditLockPassLabel.Size = New System.Drawing.Size(154, 29)
        Me.EditLockPassLabel.TabIndex = 163
        Me.EditLockPassLabel.Text = "編集パスワード"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(760, 700)
        Me.Controls.Add(Me.EditModeButton)
        Me.Controls.Add(Me.EditLockPassLabel)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.EditLockPass)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.NicName)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.Label19)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(10, 29)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FConnectRule"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.Text = "送信設定"
        Me.SSTab1.ResumeLayout(False)
        Me._SSTab1_TabPage0.ResumeLayout(False)
        Me._SSTab1_TabPage0.PerformLayout()
        Me.PanelOAuth.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Frame6.ResumeLayout(False)
        Me._SSTab1_TabPage1.ResumeLayout(False)
        Me._SSTab1_TabPage1.PerformLayout()
        Me._SSTab1_TabPage2.ResumeLayout(False)
        Me._SSTab1_TabPage2.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me._SSTab1_TabPage3.ResumeLayout(False)
        Me._SSTab1_TabPage3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.ReconnectInterval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemberFormat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NewLinePosition, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame4.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me._SSTab1_TabPage4.ResumeLayout(False)
        Me._SSTab1_TabPage4.PerformLayout()
        Me._SSTab1_TabPage5.ResumeLayout(False)
        Me._SSTab1_TabPage5.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
