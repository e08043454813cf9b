Partial Friend Class FConnectRule
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナーで生成されたコード "
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
		Me.Label26 = New System.Windows.Forms.Label()
		Me.Label29 = New System.Windows.Forms.Label()
		Me.Label31 = New System.Windows.Forms.Label()
		Me.Label32 = New System.Windows.Forms.Label()
		Me.Label33 = New System.Windows.Forms.Label()
		Me.Label34 = New System.Windows.Forms.Label()
		Me.Label35 = New System.Windows.Forms.Label()
		Me.Label36 = New System.Windows.Forms.Label()
		Me.Label37 = New System.Windows.Forms.Label()
		Me.Label38 = New System.Windows.Forms.Label()
		Me.Label39 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label40 = New System.Windows.Forms.Label()
		Me.Label41 = New System.Windows.Forms.Label()
		Me.Label42 = New System.Windows.Forms.Label()
		Me.Label43 = New System.Windows.Forms.Label()
		Me.Label44 = New System.Windows.Forms.Label()
		Me.Label45 = New System.Windows.Forms.Label()
		Me.Label46 = New System.Windows.Forms.Label()
		Me.Label47 = New System.Windows.Forms.Label()
		Me.Label48 = New System.Windows.Forms.Label()
		Me.ComboBox6 = New System.Windows.Forms.ComboBox()
		Me.ComboBox5 = New System.Windows.Forms.ComboBox()
		Me.ComboBox4 = New System.Windows.Forms.ComboBox()
		Me.ComboBox3 = New System.Windows.Forms.ComboBox()
		Me.ComboBox2 = New System.Windows.Forms.ComboBox()
		Me.ComboBox1 = New System.Windows.Forms.ComboBox()
		Me.ComboBox0 = New System.Windows.Forms.ComboBox()
		Me.ComboBox7 = New System.Windows.Forms.ComboBox()
		Me.ComboBox8 = New System.Windows.Forms.ComboBox()
		Me.ComboBox9 = New System.Windows.Forms.ComboBox()
		Me.Option9 = New System.Windows.Forms.RadioButton()
		Me.Option13 = New System.Windows.Forms.RadioButton()
		Me.Option10 = New System.Windows.Forms.RadioButton()
		Me.Option12 = New System.Windows.Forms.RadioButton()
		Me.Option11 = New System.Windows.Forms.RadioButton()
		Me.Frame5 = New System.Windows.Forms.Panel()
		Me.ComboBox10 = New System.Windows.Forms.ComboBox()
		Me.ComboBox11 = New System.Windows.Forms.ComboBox()
		Me.ComboBox12 = New System.Windows.Forms.ComboBox()
		Me.ComboBox13 = New System.Windows.Forms.ComboBox()
		Me.ComboBox14 = New System.Windows.Forms.ComboBox()
		Me.ComboBox15 = New System.Windows.Forms.ComboBox()
		Me.ComboBox16 = New System.Windows.Forms.ComboBox()
		Me.ComboBox17 = New System.Windows.Forms.ComboBox()
		Me.ComboBox18 = New System.Windows.Forms.ComboBox()
		Me.ComboBox19 = New System.Windows.Forms.ComboBox()
		Me._SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
		Me.Option8 = New System.Windows.Forms.RadioButton()
		Me.Option7 = New System.Windows.Forms.RadioButton()
		Me.Label64 = New System.Windows.Forms.Label()
		Me.Frame4 = New System.Windows.Forms.Panel()
		Me.Option4 = New System.Windows.Forms.RadioButton()
		Me.Option3 = New System.Windows.Forms.RadioButton()
		Me.Frame2 = New System.Windows.Forms.Panel()
		Me.Option2 = New System.Windows.Forms.RadioButton()
		Me.Option1 = New System.Windows.Forms.RadioButton()
		Me.Frame1 = New System.Windows.Forms.Panel()
		Me.chkTitle = New System.Windows.Forms.CheckBox()
		Me.Label62 = New System.Windows.Forms.Label()
		Me.Label61 = New System.Windows.Forms.Label()
		Me.Label60 = New System.Windows.Forms.Label()
		Me.Label25 = New System.Windows.Forms.Label()
		Me.Label27 = New System.Windows.Forms.Label()
		Me.Label12 = New System.Windows.Forms.Label()
		Me._SSTab1_TabPage3 = New System.Windows.Forms.TabPage()
		Me.Label68 = New System.Windows.Forms.Label()
		Me.Label67 = New System.Windows.Forms.Label()
		Me._SSTab1_TabPage4 = New System.Windows.Forms.TabPage()
		Me.SSTab1 = New System.Windows.Forms.TabControl()
		Me.Label19 = New System.Windows.Forms.Label()
		Me.PanelOAuth = New System.Windows.Forms.Panel()
		Me.btnGetToken = New System.Windows.Forms.Button()
		Me.btnGetAuthorizeCode = New System.Windows.Forms.Button()
		Me.Panel3 = New System.Windows.Forms.Panel()
		Me.Panel4 = New System.Windows.Forms.Panel()
		Me.btnSaveMicrosoftSingle = New System.Windows.Forms.Button()
		Me.btnAccountVerify = New System.Windows.Forms.Button()
		Me.Cancel = New System.Windows.Forms.Button()
		Me.CloseButton = New System.Windows.Forms.Button()
		Me.NicName = New System.Windows.Forms.TextBox()
		Me.Label18 = New System.Windows.Forms.Label()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.Label20 = New System.Windows.Forms.Label()
		Me.Label28 = New System.Windows.Forms.Label()
		Me.Label24 = New System.Windows.Forms.Label()
		Me.Label23 = New System.Windows.Forms.Label()
		Me.Label22 = New System.Windows.Forms.Label()
		Me.Label21 = New System.Windows.Forms.Label()
		Me.Label49 = New System.Windows.Forms.Label()
		Me.Label50 = New System.Windows.Forms.Label()
		Me.Label71 = New System.Windows.Forms.Label()
		Me.SMTPServerName = New System.Windows.Forms.TextBox()
		Me.Pop3Account = New System.Windows.Forms.TextBox()
		Me.Sender = New System.Windows.Forms.TextBox()
		Me.address = New System.Windows.Forms.TextBox()
		Me.POP3ServerName = New System.Windows.Forms.TextBox()
		Me.Pop3Password = New System.Windows.Forms.TextBox()
		Me.APOP = New System.Windows.Forms.CheckBox()
		Me.SMTPPort = New System.Windows.Forms.TextBox()
		Me.POP3Port = New System.Windows.Forms.TextBox()
		Me.SmtpAccount = New System.Windows.Forms.TextBox()
		Me.SmtpPassword = New System.Windows.Forms.TextBox()
		Me.Option16 = New System.Windows.Forms.RadioButton()
		Me.Option15 = New System.Windows.Forms.RadioButton()
		Me.Option17 = New System.Windows.Forms.RadioButton()
		Me.Option14 = New System.Windows.Forms.RadioButton()
		Me.Frame6 = New System.Windows.Forms.Panel()
		Me.AuthSystem = New System.Windows.Forms.TextBox()
		Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
		Me.Label_CIDNo = New System.Windows.Forms.Label()
		Me.Label_CSendCheck = New System.Windows.Forms.Label()
		Me.Label_CName = New System.Windows.Forms.Label()
		Me.Label_CEmail = New System.Windows.Forms.Label()
		Me.Label_CCompany = New System.Windows.Forms.Label()
		Me.Label_CTitle = New System.Windows.Forms.Label()
		Me.Label_CDepartment = New System.Windows.Forms.Label()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.Label_CExclude = New System.Windows.Forms.Label()
		Me.Label52 = New System.Windows.Forms.Label()
		Me.Label53 = New System.Windows.Forms.Label()
		Me.Label54 = New System.Windows.Forms.Label()
		Me.Label55 = New System.Windows.Forms.Label()
		Me.Label_DatabaseType = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label66 = New System.Windows.Forms.Label()
		Me.Label69 = New System.Windows.Forms.Label()
		Me.Label70 = New System.Windows.Forms.Label()
		Me.Label_CTestSend = New System.Windows.Forms.Label()
		Me.Label59 = New System.Windows.Forms.Label()
		Me.Label72 = New System.Windows.Forms.Label()
		Me.CIDNo = New System.Windows.Forms.ComboBox()
		Me.CSendCheck = New System.Windows.Forms.ComboBox()
		Me.CName = New System.Windows.Forms.ComboBox()
		Me.CEmail = New System.Windows.Forms.ComboBox()
		Me.CCompany = New System.Windows.Forms.ComboBox()
		Me.CTitle = New System.Windows.Forms.ComboBox()
		Me.CDepartment = New System.Windows.Forms.ComboBox()
		Me.CTable = New System.Windows.Forms.ComboBox()
		Me.OpenFileDialog_OpenButton = New System.Windows.Forms.Button()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.txtRefreshToken = New System.Windows.Forms.TextBox()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.lblTokenYMD = New System.Windows.Forms.Label()
		Me.cmbOAuthProvider = New System.Windows.Forms.ComboBox()
		Me.txtAuthorizeCode = New System.Windows.Forms.TextBox()
		Me.Label30 = New System.Windows.Forms.Label()
		Me.txtClientID = New System.Windows.Forms.TextBox()
		Me.txtTenantID = New System.Windows.Forms.TextBox()
		Me.Label56 = New System.Windows.Forms.Label()
		Me.CExclude = New System.Windows.Forms.ComboBox()
		Me.dbFileType = New System.Windows.Forms.TextBox()
		Me.dbPasswd = New System.Windows.Forms.TextBox()
		Me.dbUserID = New System.Windows.Forms.TextBox()
		Me.defServerName = New System.Windows.Forms.TextBox()
		Me.defDatabaseName = New System.Windows.Forms.TextBox()
		Me.CTestSend = New System.Windows.Forms.ComboBox()
		Me.InsertFlag = New System.Windows.Forms.TextBox()
		Me.MemberStr = New System.Windows.Forms.TextBox()
		Me.sendCheckClear = New System.Windows.Forms.CheckBox()
		Me.importFlag = New System.Windows.Forms.CheckBox()
		Me.MailBodyType = New System.Windows.Forms.CheckBox()
		Me.SaveText = New System.Windows.Forms.CheckBox()
		Me.BodyText = New System.Windows.Forms.TextBox()
		Me.SubjectText = New System.Windows.Forms.TextBox()
		Me.DatabaseType = New System.Windows.Forms.ComboBox()
		Me.Label57 = New System.Windows.Forms.Label()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.Label_CReplyCheck = New System.Windows.Forms.Label()
		Me.CReplyCheck = New System.Windows.Forms.ComboBox()
		Me.CheckMobile = New System.Windows.Forms.CheckBox()
		Me.Label_NewLinePosition = New System.Windows.Forms.Label()
		Me.Label_NewLinePosition2 = New System.Windows.Forms.Label()
		Me.NewLinePosition = New System.Windows.Forms.NumericUpDown()
		Me.MemberFormat = New System.Windows.Forms.NumericUpDown()
		Me.CheckRFC = New System.Windows.Forms.CheckBox()
		Me.CheckStatusQuo = New System.Windows.Forms.CheckBox()
		Me.SSLSend = New System.Windows.Forms.CheckBox()
		Me.SSLConn = New System.Windows.Forms.CheckBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.cboMailChar = New System.Windows.Forms.ComboBox()
		Me.MailCharCode = New System.Windows.Forms.TextBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.EditLockPass = New System.Windows.Forms.TextBox()
		Me.EditLockPassLabel = New System.Windows.Forms.Label()
		Me.RadioButton3 = New System.Windows.Forms.RadioButton()
		Me.Panel1 = New System.Windows.Forms.Panel()
		Me.RadioButton2 = New System.Windows.Forms.RadioButton()
		Me.RadioButton1 = New System.Windows.Forms.RadioButton()
		Me.txtPrivacyLevel = New System.Windows.Forms.TextBox()
		Me.EditModeButton = New System.Windows.Forms.Button()
		Me.Emoji_Button = New System.Windows.Forms.Button()
		Me.Insert_Button = New System.Windows.Forms.Button()
		Me.Label_CAttach3 = New System.Windows.Forms.Label()
		Me.CAttach3 = New System.Windows.Forms.ComboBox()
		Me.Label_CAttach2 = New System.Windows.Forms.Label()
		Me.Label_CAttach1 = New System.Windows.Forms.Label()
		Me.CAttach2 = New System.Windows.Forms.ComboBox()
		Me.CAttach1 = New System.Windows.Forms.ComboBox()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.BccAddress = New System.Windows.Forms.TextBox()
		Me.PersonalAttach = New System.Windows.Forms.CheckBox()
		Me.Splitter1 = New System.Windows.Forms.Splitter()
		Me.memberFlag = New System.Windows.Forms.CheckBox()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.ReplyAddress = New System.Windows.Forms.TextBox()
		Me.CheckInterval = New System.Windows.Forms.CheckBox()
		Me.ReconnectInterval = New System.Windows.Forms.NumericUpDown()
		Me.Label_ReconnectInterval2 = New System.Windows.Forms.Label()
		Me.Label_ReconnectInterval = New System.Windows.Forms.Label()
		Me.SendLimitValue = New System.Windows.Forms.TextBox()
		Me.Label_SendLimitValue2 = New System.Windows.Forms.Label()
		Me.Label_SendLimitValue = New System.Windows.Forms.Label()
		Me._SSTab1_TabPage5 = New System.Windows.Forms.TabPage()
		Me.wJoin1 = New System.Windows.Forms.ComboBox()
		Me.wKey2 = New System.Windows.Forms.TextBox()
		Me.wCol2 = New System.Windows.Forms.ComboBox()
		Me.wKey1 = New System.Windows.Forms.TextBox()
		Me.wCol1 = New System.Windows.Forms.ComboBox()
		Me.Label_w5 = New System.Windows.Forms.Label()
		Me.Label_w4 = New System.Windows.Forms.Label()
		Me.Label_w3 = New System.Windows.Forms.Label()
		Me.Label_w2 = New System.Windows.Forms.Label()
		Me.Label_w1 = New System.Windows.Forms.Label()
		Me.Label_wJoin = New System.Windows.Forms.Label()
		Me.Label_wKey = New System.Windows.Forms.Label()
		Me.Label_wCol = New System.Windows.Forms.Label()
		Me.wKey5 = New System.Windows.Forms.TextBox()
		Me.wCol5 = New System.Windows.Forms.ComboBox()
		Me.wJoin4 = New System.Windows.Forms.ComboBox()
		Me.wKey4 = New System.Windows.Forms.TextBox()
		Me.wCol4 = New System.Windows.Forms.ComboBox()
		Me.wJoin3 = New System.Windows.Forms.ComboBox()
		Me.wKey3 = New System.Windows.Forms.TextBox()
		Me.wCol3 = New System.Windows.Forms.ComboBox()
		Me.wJoin2 = New System.Windows.Forms.ComboBox()
		Me.Label_wString = New System.Windows.Forms.Label()
		Me.wString = New System.Windows.Forms.RichTextBox()
		Me.Panel2 = New System.Windows.Forms.Panel()
		Me.wOption2 = New System.Windows.Forms.RadioButton()
		Me.wOption3 = New System.Windows.Forms.RadioButton()
		Me.wOption1 = New System.Windows.Forms.RadioButton()
		Me.wFlag = New System.Windows.Forms.TextBox()
		Me.SenderChange = New System.Windows.Forms.CheckBox()
		Me.SmtpOmit = New System.Windows.Forms.CheckBox()
		Me.Label_SenderName = New System.Windows.Forms.Label()
		Me.SenderName = New System.Windows.Forms.ComboBox()
		Me.Label_SenderEmail = New System.Windows.Forms.Label()
		Me.SenderEmail = New System.Windows.Forms.ComboBox()
		Me.TrackBar1 = New System.Windows.Forms.TrackBar()
		Me.TestButton = New System.Windows.Forms.Button()
		Me.defTable = New System.Windows.Forms.RichTextBox()
		Me.Label_CCName = New System.Windows.Forms.Label()
		Me.CCName = New System.Windows.Forms.ComboBox()
		Me.Label_CCEmail = New System.Windows.Forms.Label()
		Me.CCEmail = New System.Windows.Forms.ComboBox()
		Me.CcUse = New System.Windows.Forms.CheckBox()
		Me.CheckBox19 = New System.Windows.Forms.CheckBox()
		Me.CheckBox18 = New System.Windows.Forms.CheckBox()
		Me.CheckBox17 = New System.Windows.Forms.CheckBox()
		Me.CheckBox16 = New System.Windows.Forms.CheckBox()
		Me.CheckBox15 = New System.Windows.Forms.CheckBox()
		Me.CheckBox14 = New System.Windows.Forms.CheckBox()
		Me.CheckBox13 = New System.Windows.Forms.CheckBox()
		Me.CheckBox12 = New System.Windows.Forms.CheckBox()
		Me.CheckBox11 = New System.Windows.Forms.CheckBox()
		Me.CheckBox10 = New System.Windows.Forms.CheckBox()
		Me.CheckBox9 = New System.Windows.Forms.CheckBox()
		Me.CheckBox8 = New System.Windows.Forms.CheckBox()
		Me.CheckBox7 = New System.Windows.Forms.CheckBox()
		Me.CheckBox6 = New System.Windows.Forms.CheckBox()
		Me.CheckBox5 = New System.Windows.Forms.CheckBox()
		Me.CheckBox4 = New System.Windows.Forms.CheckBox()
		Me.CheckBox3 = New System.Windows.Forms.CheckBox()
		Me.CheckBox2 = New System.Windows.Forms.CheckBox()
		Me.CheckBox1 = New System.Windows.Forms.CheckBox()
		Me.CheckBox0 = New System.Windows.Forms.CheckBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Option18 = New System.Windows.Forms.RadioButton()
		Me.SSTab1.SuspendLayout()
		Me._SSTab1_TabPage0.SuspendLayout()
		Me.PanelOAuth.SuspendLayout()
		Me.Panel3.SuspendLayout()
		Me.Panel4.SuspendLayout()
		Me.Frame6.SuspendLayout()
		Me._SSTab1_TabPage1.SuspendLayout()
		Me._SSTab1_TabPage2.SuspendLayout()
		Me.Frame5.SuspendLayout()
		Me._SSTab1_TabPage3.SuspendLayout()
		Me.Panel1.SuspendLayout()
		CType(Me.ReconnectInterval, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.MemberFormat, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.NewLinePosition, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame4.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me._SSTab1_TabPage4.SuspendLayout()
		Me._SSTab1_TabPage5.SuspendLayout()
		Me.Panel2.SuspendLayout()
		Me.SuspendLayout()
		'
		'EditModeButton
		'
		Me.EditModeButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
		Me.EditModeButton.BackColor = System.Drawing.SystemColors.Control
		Me.EditModeButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.EditModeButton.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.EditModeButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.EditModeButton.Location = New System.Drawing.Point(195, 651)
		Me.EditModeButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.EditModeButton.Name = "EditModeButton"
		Me.EditModeButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EditModeButton.Size = New System.Drawing.Size(113, 37)
		Me.EditModeButton.TabIndex = 166
		Me.EditModeButton.Text = "編集モード"
		Me.EditModeButton.UseVisualStyleBackColor = False
		Me.EditModeButton.Visible = False
		'
		'CloseButton
		'
		Me.CloseButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.CloseButton.BackColor = System.Drawing.SystemColors.Control
		Me.CloseButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.CloseButton.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.CloseButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CloseButton.Location = New System.Drawing.Point(520, 651)
		Me.CloseButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.CloseButton.Name = "CloseButton"
		Me.CloseButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CloseButton.Size = New System.Drawing.Size(113, 37)
		Me.CloseButton.TabIndex = 164
		Me.CloseButton.Text = "OK"
		Me.CloseButton.UseVisualStyleBackColor = False
		'
		'Cancel
		'
		Me.Cancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.Cancel.BackColor = System.Drawing.SystemColors.Control
		Me.Cancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.Cancel.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Cancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Cancel.Location = New System.Drawing.Point(641, 651)
		Me.Cancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Cancel.Name = "Cancel"
		Me.Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Cancel.Size = New System.Drawing.Size(113, 37)
		Me.Cancel.TabIndex = 165
		Me.Cancel.Text = "キャンセル"
		Me.Cancel.UseVisualStyleBackColor = False
		'
		'NicName
		'
		Me.NicName.AcceptsReturn = True
		Me.NicName.BackColor = System.Drawing.SystemColors.Window
		Me.NicName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.NicName.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.NicName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.NicName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
		Me.NicName.Location = New System.Drawing.Point(117, 17)
		Me.NicName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.NicName.MaxLength = 0
		Me.NicName.Name = "NicName"
		Me.NicName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.NicName.Size = New System.Drawing.Size(243, 35)
		Me.NicName.TabIndex = 0
		'
		'address
		'
		Me.address.AcceptsReturn = True
		Me.address.BackColor = System.Drawing.SystemColors.Window
		Me.address.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.address.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.address.ForeColor = System.Drawing.SystemColors.WindowText
		Me.address.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.address.Location = New System.Drawing.Point(150, 47)
		Me.address.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.address.MaxLength = 0
		Me.address.Name = "address"
		Me.address.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.address.Size = New System.Drawing.Size(243, 35)
		Me.address.TabIndex = 3
		'
		'ReplyAddress
		'
		Me.ReplyAddress.AcceptsReturn = True
		Me.ReplyAddress.BackColor = System.Drawing.SystemColors.Window
		Me.ReplyAddress.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.ReplyAddress.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ReplyAddress.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ReplyAddress.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.ReplyAddress.Location = New System.Drawing.Point(470, 47)
		Me.ReplyAddress.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.ReplyAddress.MaxLength = 0
		Me.ReplyAddress.Name = "ReplyAddress"
		Me.ReplyAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ReplyAddress.Size = New System.Drawing.Size(243, 35)
		Me.ReplyAddress.TabIndex = 167
		'
		'BccAddress
		'
		Me.BccAddress.AcceptsReturn = True
		Me.BccAddress.BackColor = System.Drawing.SystemColors.Window
		Me.BccAddress.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.BccAddress.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.BccAddress.ForeColor = System.Drawing.SystemColors.WindowText
		Me.BccAddress.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.BccAddress.Location = New System.Drawing.Point(150, 78)
		Me.BccAddress.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.BccAddress.MaxLength = 0
		Me.BccAddress.Name = "BccAddress"
		Me.BccAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BccAddress.Size = New System.Drawing.Size(563, 35)
		Me.BccAddress.TabIndex = 165
		'
		'SMTPServerName
		'
		Me.SMTPServerName.AcceptsReturn = True
		Me.SMTPServerName.BackColor = System.Drawing.SystemColors.Window
		Me.SMTPServerName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.SMTPServerName.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.SMTPServerName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.SMTPServerName.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.SMTPServerName.Location = New System.Drawing.Point(150, 158)
		Me.SMTPServerName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.SMTPServerName.MaxLength = 0
		Me.SMTPServerName.Name = "SMTPServerName"
		Me.SMTPServerName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SMTPServerName.Size = New System.Drawing.Size(410, 35)
		Me.SMTPServerName.TabIndex = 9
		'
		'SmtpAccount
		'
		Me.SmtpAccount.AcceptsReturn = True
		Me.SmtpAccount.BackColor = System.Drawing.SystemColors.Window
		Me.SmtpAccount.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.SmtpAccount.Enabled = False
		Me.SmtpAccount.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.SmtpAccount.ForeColor = System.Drawing.SystemColors.WindowText
		Me.SmtpAccount.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.SmtpAccount.Location = New System.Drawing.Point(150, 188)
		Me.SmtpAccount.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.SmtpAccount.MaxLength = 0
		Me.SmtpAccount.Name = "SmtpAccount"
		Me.SmtpAccount.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SmtpAccount.Size = New System.Drawing.Size(243, 35)
		Me.SmtpAccount.TabIndex = 104
		'
		'SmtpPassword
		'
		Me.SmtpPassword.AcceptsReturn = True
		Me.SmtpPassword.BackColor = System.Drawing.SystemColors.Window
		Me.SmtpPassword.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.SmtpPassword.Enabled = False
		Me.SmtpPassword.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.SmtpPassword.ForeColor = System.Drawing.SystemColors.WindowText
		Me.SmtpPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.SmtpPassword.Location = New System.Drawing.Point(150, 218)
		Me.SmtpPassword.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.SmtpPassword.MaxLength = 0
		Me.SmtpPassword.Name = "SmtpPassword"
		Me.SmtpPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.SmtpPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SmtpPassword.Size = New System.Drawing.Size(95, 35)
		Me.SmtpPassword.TabIndex = 105
		'
		'POP3ServerName
		'
		Me.POP3ServerName.AcceptsReturn = True
		Me.POP3ServerName.BackColor = System.Drawing.SystemColors.Window
		Me.POP3ServerName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.POP3ServerName.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.POP3ServerName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.POP3ServerName.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.POP3ServerName.Location = New System.Drawing.Point(150, 302)
		Me.POP3ServerName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.POP3ServerName.MaxLength = 0
		Me.POP3ServerName.Name = "POP3ServerName"
		Me.POP3ServerName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.POP3ServerName.Size = New System.Drawing.Size(243, 35)
		Me.POP3ServerName.TabIndex = 12
		Me.POP3ServerName.Visible = False
		'
		'Pop3Account
		'
		Me.Pop3Account.AcceptsReturn = True
		Me.Pop3Account.BackColor = System.Drawing.SystemColors.Window
		Me.Pop3Account.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Pop3Account.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Pop3Account.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Pop3Account.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.Pop3Account.Location = New System.Drawing.Point(150, 334)
		Me.Pop3Account.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Pop3Account.MaxLength = 0
		Me.Pop3Account.Name = "Pop3Account"
		Me.Pop3Account.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Pop3Account.Size = New System.Drawing.Size(243, 35)
		Me.Pop3Account.TabIndex = 14
		Me.Pop3Account.Visible = False
		'
		'Pop3Password
		'
		Me.Pop3Password.AcceptsReturn = True
		Me.Pop3Password.BackColor = System.Drawing.SystemColors.Window
		Me.Pop3Password.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Pop3Password.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Pop3Password.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Pop3Password.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.Pop3Password.Location = New System.Drawing.Point(150, 364)
		Me.Pop3Password.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Pop3Password.MaxLength = 0
		Me.Pop3Password.Name = "Pop3Password"
		Me.Pop3Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.Pop3Password.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Pop3Password.Size = New System.Drawing.Size(115, 35)
		Me.Pop3Password.TabIndex = 15
		Me.Pop3Password.Visible = False
		'
		'cmbOAuthProvider
		'
		Me.cmbOAuthProvider.BackColor = System.Drawing.SystemColors.Window
		Me.cmbOAuthProvider.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbOAuthProvider.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbOAuthProvider.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.cmbOAuthProvider.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbOAuthProvider.FormattingEnabled = True
		Me.cmbOAuthProvider.Location = New System.Drawing.Point(110, 5)
		Me.cmbOAuthProvider.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.cmbOAuthProvider.MaxDropDownItems = 20
		Me.cmbOAuthProvider.Name = "cmbOAuthProvider"
		Me.cmbOAuthProvider.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbOAuthProvider.Size = New System.Drawing.Size(264, 37)
		Me.cmbOAuthProvider.TabIndex = 177
		'
		'txtAuthorizeCode
		'
		Me.txtAuthorizeCode.AcceptsReturn = True
		Me.txtAuthorizeCode.BackColor = System.Drawing.SystemColors.Window
		Me.txtAuthorizeCode.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAuthorizeCode.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtAuthorizeCode.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAuthorizeCode.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtAuthorizeCode.Location = New System.Drawing.Point(121, 0)
		Me.txtAuthorizeCode.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtAuthorizeCode.MaxLength = 0
		Me.txtAuthorizeCode.Name = "txtAuthorizeCode"
		Me.txtAuthorizeCode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAuthorizeCode.Size = New System.Drawing.Size(574, 35)
		Me.txtAuthorizeCode.TabIndex = 181
		'
		'txtRefreshToken
		'
		Me.txtRefreshToken.AcceptsReturn = True
		Me.txtRefreshToken.BackColor = System.Drawing.SystemColors.Window
		Me.txtRefreshToken.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRefreshToken.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtRefreshToken.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRefreshToken.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtRefreshToken.Location = New System.Drawing.Point(121, 65)
		Me.txtRefreshToken.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtRefreshToken.MaxLength = 0
		Me.txtRefreshToken.Name = "txtRefreshToken"
		Me.txtRefreshToken.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRefreshToken.Size = New System.Drawing.Size(574, 35)
		Me.txtRefreshToken.TabIndex = 184
		'
		'txtTenantID
		'
		Me.txtTenantID.AcceptsReturn = True
		Me.txtTenantID.BackColor = System.Drawing.SystemColors.Window
		Me.txtTenantID.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTenantID.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtTenantID.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTenantID.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtTenantID.Location = New System.Drawing.Point(121, 0)
		Me.txtTenantID.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtTenantID.MaxLength = 0
		Me.txtTenantID.Name = "txtTenantID"
		Me.txtTenantID.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTenantID.Size = New System.Drawing.Size(574, 35)
		Me.txtTenantID.TabIndex = 183
		'
		'btnSaveMicrosoftSingle
		'
		Me.btnSaveMicrosoftSingle.Location = New System.Drawing.Point(121, 60)
		Me.btnSaveMicrosoftSingle.Name = "btnSaveMicrosoftSingle"
		Me.btnSaveMicrosoftSingle.Size = New System.Drawing.Size(124, 30)
		Me.btnSaveMicrosoftSingle.TabIndex = 186
		Me.btnSaveMicrosoftSingle.Text = "ID保存"
		Me.btnSaveMicrosoftSingle.UseVisualStyleBackColor = True
		Me.Panel4.Controls.Add(Me.btnSaveMicrosoftSingle)
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.Color.Transparent
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(9, 61)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(94, 21)
		Me.Label10.TabIndex = 114
		Me.Label10.Text = "ファイル名"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'dbPasswd
		'
		Me.dbPasswd.AcceptsReturn = True
		Me.dbPasswd.BackColor = System.Drawing.SystemColors.Window
		Me.dbPasswd.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.dbPasswd.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.dbPasswd.ForeColor = System.Drawing.SystemColors.WindowText
		Me.dbPasswd.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.dbPasswd.Location = New System.Drawing.Point(349, 91)
		Me.dbPasswd.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.dbPasswd.MaxLength = 0
		Me.dbPasswd.Name = "dbPasswd"
		Me.dbPasswd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.dbPasswd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.dbPasswd.Size = New System.Drawing.Size(140, 35)
		Me.dbPasswd.TabIndex = 23
		'
		'CTable
		'
		Me.CTable.BackColor = System.Drawing.SystemColors.Window
		Me.CTable.Cursor = System.Windows.Forms.Cursors.Default
		Me.CTable.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.CTable.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CTable.Location = New System.Drawing.Point(112, 121)
		Me.CTable.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.CTable.MaxDropDownItems = 20
		Me.CTable.Name = "CTable"
		Me.CTable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CTable.Size = New System.Drawing.Size(243, 37)
		Me.CTable.TabIndex = 24
		'
		'CIDNo
		'
		Me.CIDNo.BackColor = System.Drawing.SystemColors.Window
		Me.CIDNo.Cursor = System.Windows.Forms.Cursors.Default
		Me.CIDNo.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.CIDNo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CIDNo.Location = New System.Drawing.Point(112, 184)
		Me.CIDNo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.CIDNo.MaxDropDownItems = 20
		Me.CIDNo.Name = "CIDNo"
		Me.CIDNo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CIDNo.Size = New System.Drawing.Size(200, 37)
		Me.CIDNo.TabIndex = 25
		'
		'CSendCheck
		'
		Me.CSendCheck.BackColor = System.Drawing.SystemColors.Window
		Me.CSendCheck.Cursor = System.Windows.Forms.Cursors.Default
		Me.CSendCheck.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.CSendCheck.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CSendCheck.Location = New System.Drawing.Point(112, 216)
		Me.CSendCheck.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.CSendCheck.MaxDropDownItems = 20
		Me.CSendCheck.Name = "CSendCheck"
		Me.CSendCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CSendCheck.Size = New System.Drawing.Size(200, 37)
		Me.CSendCheck.TabIndex = 26
		'
		'CName
		'
		Me.CName.BackColor = System.Drawing.SystemColors.Window
		Me.CName.Cursor = System.Windows.Forms.Cursors.Default
		Me.CName.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.CName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CName.Location = New System.Drawing.Point(112, 244)
		Me.CName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.CName.MaxDropDownItems = 20
		Me.CName.Name = "CName"
		Me.CName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CName.Size = New System.Drawing.Size(200, 37)
		Me.CName.TabIndex = 27
		'
		'CEmail
		'
		Me.CEmail.BackColor = System.Drawing.SystemColors.Window
		Me.CEmail.Cursor = System.Windows.Forms.Cursors.Default
		Me.CEmail.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.CEmail.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CEmail.Location = New System.Drawing.Point(112, 276)
		Me.CEmail.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.CEmail.MaxDropDownItems = 20
		Me.CEmail.Name = "CEmail"
		Me.CEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CEmail.Size = New System.Drawing.Size(200, 37)
		Me.CEmail.TabIndex = 28
		'
		'CCompany
		'
		Me.CCompany.BackColor = System.Drawing.SystemColors.Window
		Me.CCompany.Cursor = System.Windows.Forms.Cursors.Default
		Me.CCompany.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.CCompany.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CCompany.Location = New System.Drawing.Point(112, 304)
		Me.CCompany.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.CCompany.MaxDropDownItems = 20
		Me.CCompany.Name = "CCompany"
		Me.CCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CCompany.Size = New System.Drawing.Size(200, 37)
		Me.CCompany.TabIndex = 29
		'
		'CDepartment
		'
		Me.CDepartment.BackColor = System.Drawing.SystemColors.Window
		Me.CDepartment.Cursor = System.Windows.Forms.Cursors.Default
		Me.CDepartment.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.CDepartment.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CDepartment.Location = New System.Drawing.Point(112, 334)
		Me.CDepartment.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.CDepartment.MaxDropDownItems = 20
		Me.CDepartment.Name = "CDepartment"
		Me.CDepartment.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CDepartment.Size = New System.Drawing.Size(200, 37)
		Me.CDepartment.TabIndex = 30
		'
		'CTitle
		'
		Me.CTitle.BackColor = System.Drawing.SystemColors.Window
		Me.CTitle.Cursor = System.Windows.Forms.Cursors.Default
		Me.CTitle.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.CTitle.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CTitle.Location = New System.Drawing.Point(112, 364)
		Me.CTitle.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.CTitle.MaxDropDownItems = 20
		Me.CTitle.Name = "CTitle"
		Me.CTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CTitle.Size = New System.Drawing.Size(200, 37)
		Me.CTitle.TabIndex = 31
		'
		'CTestSend
		'
		Me.CTestSend.BackColor = System.Drawing.SystemColors.Window
		Me.CTestSend.Cursor = System.Windows.Forms.Cursors.Default
		Me.CTestSend.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.CTestSend.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CTestSend.Location = New System.Drawing.Point(488, 186)
		Me.CTestSend.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.CTestSend.MaxDropDownItems = 20
		Me.CTestSend.Name = "CTestSend"
		Me.CTestSend.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CTestSend.Size = New System.Drawing.Size(200, 37)
		Me.CTestSend.TabIndex = 32
		'
		'CExclude
		'
		Me.CExclude.BackColor = System.Drawing.SystemColors.Window
		Me.CExclude.Cursor = System.Windows.Forms.Cursors.Default
		Me.CExclude.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.CExclude.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CExclude.Location = New System.Drawing.Point(488, 216)
		Me.CExclude.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.CExclude.MaxDropDownItems = 20
		Me.CExclude.Name = "CExclude"
		Me.CExclude.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CExclude.Size = New System.Drawing.Size(200, 37)
		Me.CExclude.TabIndex = 33
		'
		'CReplyCheck
		'
		Me.CReplyCheck.BackColor = System.Drawing.SystemColors.Window
		Me.CReplyCheck.Cursor = System.Windows.Forms.Cursors.Default
		Me.CReplyCheck.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.CReplyCheck.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CReplyCheck.Location = New System.Drawing.Point(488, 246)
		Me.CReplyCheck.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.CReplyCheck.MaxDropDownItems = 20
		Me.CReplyCheck.Name = "CReplyCheck"
		Me.CReplyCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CReplyCheck.Size = New System.Drawing.Size(200, 37)
		Me.CReplyCheck.TabIndex = 34
		'
		'CAttach1
		'
		Me.CAttach1.BackColor = System.Drawing.SystemColors.Window
		Me.CAttach1.Cursor = System.Windows.Forms.Cursors.Default
		Me.CAttach1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.CAttach1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CAttach1.Location = New System.Drawing.Point(488, 304)
		Me.CAttach1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.CAttach1.MaxDropDownItems = 20
		Me.CAttach1.Name = "CAttach1"
		Me.CAttach1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CAttach1.Size = New System.Drawing.Size(200, 37)
		Me.CAttach1.TabIndex = 177
		'
		'CAttach2
		'
		Me.CAttach2.BackColor = System.Drawing.SystemColors.Window
		Me.CAttach2.Cursor = System.Windows.Forms.Cursors.Default
		Me.CAttach2.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.CAttach2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CAttach2.Location = New System.Drawing.Point(488, 334)
		Me.CAttach2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.CAttach2.MaxDropDownItems = 20
		Me.CAttach2.Name = "CAttach2"
		Me.CAttach2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CAttach2.Size = New System.Drawing.Size(200, 37)
		Me.CAttach2.TabIndex = 178
		'
		'CAttach3
		'
		Me.CAttach3.BackColor = System.Drawing.SystemColors.Window
		Me.CAttach3.Cursor = System.Windows.Forms.Cursors.Default
		Me.CAttach3.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.CAttach3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CAttach3.Location = New System.Drawing.Point(488, 364)
		Me.CAttach3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.CAttach3.MaxDropDownItems = 20
		Me.CAttach3.Name = "CAttach3"
		Me.CAttach3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CAttach3.Size = New System.Drawing.Size(200, 37)
		Me.CAttach3.TabIndex = 179
		'
		'CheckStatusQuo
		'
		Me.CheckStatusQuo.AutoSize = True
		Me.CheckStatusQuo.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.CheckStatusQuo.Location = New System.Drawing.Point(33, 218)
		Me.CheckStatusQuo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.CheckStatusQuo.Name = "CheckStatusQuo"
		Me.CheckStatusQuo.Size = New System.Drawing.Size(402, 33)
		Me.CheckStatusQuo.TabIndex = 76
		Me.CheckStatusQuo.Text = "本文の体裁を維持する（自動改行しない）"
		Me.CheckStatusQuo.UseVisualStyleBackColor = True
		'
		'SendLimitValue
		'
		Me.SendLimitValue.AcceptsReturn = True
		Me.SendLimitValue.BackColor = System.Drawing.SystemColors.Window
		Me.SendLimitValue.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.SendLimitValue.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.SendLimitValue.ForeColor = System.Drawing.SystemColors.WindowText
		Me.SendLimitValue.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.SendLimitValue.Location = New System.Drawing.Point(135, 278)
		Me.SendLimitValue.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.SendLimitValue.MaxLength = 0
		Me.SendLimitValue.Name = "SendLimitValue"
		Me.SendLimitValue.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SendLimitValue.Size = New System.Drawing.Size(60, 35)
		Me.SendLimitValue.TabIndex = 72
		Me.SendLimitValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'CheckMobile
		'
		Me.CheckMobile.AutoSize = True
		Me.CheckMobile.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.CheckMobile.Location = New System.Drawing.Point(33, 410)
		Me.CheckMobile.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.CheckMobile.Name = "CheckMobile"
		Me.CheckMobile.Size = New System.Drawing.Size(370, 33)
		Me.CheckMobile.TabIndex = 153
		Me.CheckMobile.Text = "携帯アドレスには自動改行しない"
		Me.CheckMobile.UseVisualStyleBackColor = True
		'
		'CCName
		'
		Me.CCName.BackColor = System.Drawing.SystemColors.Window
		Me.CCName.Cursor = System.Windows.Forms.Cursors.Default
		Me.CCName.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.CCName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CCName.Location = New System.Drawing.Point(470, 222)
		Me.CCName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.CCName.MaxDropDownItems = 20
		Me.CCName.Name = "CCName"
		Me.CCName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CCName.Size = New System.Drawing.Size(240, 37)
		Me.CCName.TabIndex = 179
		'
		'CCEmail
		'
		Me.CCEmail.BackColor = System.Drawing.SystemColors.Window
		Me.CCEmail.Cursor = System.Windows.Forms.Cursors.Default
		Me.CCEmail.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.CCEmail.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CCEmail.Location = New System.Drawing.Point(470, 253)
		Me.CCEmail.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.CCEmail.MaxDropDownItems = 20
		Me.CCEmail.Name = "CCEmail"
		Me.CCEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CCEmail.Size = New System.Drawing.Size(240, 37)
		Me.CCEmail.TabIndex = 181
		'
		'SenderName
		'
		Me.SenderName.BackColor = System.Drawing.SystemColors.Window
		Me.SenderName.Cursor = System.Windows.Forms.Cursors.Default
		Me.SenderName.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.SenderName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.SenderName.Location = New System.Drawing.Point(470, 348)
		Me.SenderName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.SenderName.MaxDropDownItems = 20
		Me.SenderName.Name = "SenderName"
		Me.SenderName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SenderName.Size = New System.Drawing.Size(240, 37)
		Me.SenderName.TabIndex = 173
		'
		'SenderEmail
		'
		Me.SenderEmail.BackColor = System.Drawing.SystemColors.Window
		Me.SenderEmail.Cursor = System.Windows.Forms.Cursors.Default
		Me.SenderEmail.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.SenderEmail.ForeColor = System.Drawing.SystemColors.WindowText
		Me.SenderEmail.Location = New System.Drawing.Point(470, 379)
		Me.SenderEmail.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.SenderEmail.MaxDropDownItems = 20
		Me.SenderEmail.Name = "SenderEmail"
		Me.SenderEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SenderEmail.Size = New System.Drawing.Size(240, 37)
		Me.SenderEmail.TabIndex = 175
		'
		'SmtpOmit
		'
		Me.SmtpOmit.AutoSize = True
		Me.SmtpOmit.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.SmtpOmit.Location = New System.Drawing.Point(394, 414)
		Me.SmtpOmit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.SmtpOmit.Name = "SmtpOmit"
		Me.SmtpOmit.Size = New System.Drawing.Size(243, 33)
		Me.SmtpOmit.TabIndex = 169
		Me.SmtpOmit.Text = "SMTP認証を行わない"
		Me.SmtpOmit.UseVisualStyleBackColor = True
		'
		'Insert_Button
		'
		Me.Insert_Button.BackColor = System.Drawing.SystemColors.Control
		Me.Insert_Button.Cursor = System.Windows.Forms.Cursors.Default
		Me.Insert_Button.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Insert_Button.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Insert_Button.Location = New System.Drawing.Point(490, 410)
		Me.Insert_Button.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Insert_Button.Name = "Insert_Button"
		Me.Insert_Button.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Insert_Button.Size = New System.Drawing.Size(113, 37)
		Me.Insert_Button.TabIndex = 80
		Me.Insert_Button.Text = "挿入文字"
		Me.Insert_Button.UseVisualStyleBackColor = False
		'
		'Emoji_Button
		'
		Me.Emoji_Button.BackColor = System.Drawing.SystemColors.Control
		Me.Emoji_Button.Cursor = System.Windows.Forms.Cursors.Default
		Me.Emoji_Button.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Emoji_Button.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Emoji_Button.Location = New System.Drawing.Point(609, 410)
		Me.Emoji_Button.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Emoji_Button.Name = "Emoji_Button"
		Me.Emoji_Button.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Emoji_Button.Size = New System.Drawing.Size(113, 37)
		Me.Emoji_Button.TabIndex = 81
		Me.Emoji_Button.Text = "絵文字"
		Me.Emoji_Button.UseVisualStyleBackColor = False
		'
		'wCol1
		'
		Me.wCol1.BackColor = System.Drawing.SystemColors.Window
		Me.wCol1.Cursor = System.Windows.Forms.Cursors.Default
		Me.wCol1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.wCol1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.wCol1.Location = New System.Drawing.Point(87, 105)
		Me.wCol1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.wCol1.MaxDropDownItems = 20
		Me.wCol1.Name = "wCol1"
		Me.wCol1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.wCol1.Size = New System.Drawing.Size(170, 37)
		Me.wCol1.TabIndex = 67
		'
		'wKey1
		'
		Me.wKey1.AcceptsReturn = True
		Me.wKey1.BackColor = System.Drawing.SystemColors.Window
		Me.wKey1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.wKey1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.wKey1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.wKey1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
		Me.wKey1.Location = New System.Drawing.Point(267, 105)
		Me.wKey1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.wKey1.MaxLength = 0
		Me.wKey1.Name = "wKey1"
		Me.wKey1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.wKey1.Size = New System.Drawing.Size(360, 35)
		Me.wKey1.TabIndex = 68
		'
		'wJoin1
		'
		Me.wJoin1.BackColor = System.Drawing.SystemColors.Window
		Me.wJoin1.Cursor = System.Windows.Forms.Cursors.Default
		Me.wJoin1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.wJoin1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.wJoin1.Items.AddRange(New Object() {"AND", "OR"})
		Me.wJoin1.Location = New System.Drawing.Point(637, 105)
		Me.wJoin1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.wJoin1.MaxDropDownItems = 20
		Me.wJoin1.Name = "wJoin1"
		Me.wJoin1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.wJoin1.Size = New System.Drawing.Size(80, 37)
		Me.wJoin1.TabIndex = 69
		'
		'wCol2
		'
		Me.wCol2.BackColor = System.Drawing.SystemColors.Window
		Me.wCol2.Cursor = System.Windows.Forms.Cursors.Default
		Me.wCol2.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.wCol2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.wCol2.Location = New System.Drawing.Point(87, 136)
		Me.wCol2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.wCol2.MaxDropDownItems = 20
		Me.wCol2.Name = "wCol2"
		Me.wCol2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.wCol2.Size = New System.Drawing.Size(170, 37)
		Me.wCol2.TabIndex = 70
		'
		'wKey2
		'
		Me.wKey2.AcceptsReturn = True
		Me.wKey2.BackColor = System.Drawing.SystemColors.Window
		Me.wKey2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.wKey2.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.wKey2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.wKey2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
		Me.wKey2.Location = New System.Drawing.Point(267, 136)
		Me.wKey2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.wKey2.MaxLength = 0
		Me.wKey2.Name = "wKey2"
		Me.wKey2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.wKey2.Size = New System.Drawing.Size(360, 35)
		Me.wKey2.TabIndex = 71
		'
		'wJoin2
		'
		Me.wJoin2.BackColor = System.Drawing.SystemColors.Window
		Me.wJoin2.Cursor = System.Windows.Forms.Cursors.Default
		Me.wJoin2.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.wJoin2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.wJoin2.Items.AddRange(New Object() {"AND", "OR"})
		Me.wJoin2.Location = New System.Drawing.Point(637, 136)
		Me.wJoin2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.wJoin2.MaxDropDownItems = 20
		Me.wJoin2.Name = "wJoin2"
		Me.wJoin2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.wJoin2.Size = New System.Drawing.Size(80, 37)
		Me.wJoin2.TabIndex = 72
		'
		'wCol3
		'
		Me.wCol3.BackColor = System.Drawing.SystemColors.Window
		Me.wCol3.Cursor = System.Windows.Forms.Cursors.Default
		Me.wCol3.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.wCol3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.wCol3.Location = New System.Drawing.Point(87, 167)
		Me.wCol3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.wCol3.MaxDropDownItems = 20
		Me.wCol3.Name = "wCol3"
		Me.wCol3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.wCol3.Size = New System.Drawing.Size(170, 37)
		Me.wCol3.TabIndex = 73
		'
		'wKey3
		'
		Me.wKey3.AcceptsReturn = True
		Me.wKey3.BackColor = System.Drawing.SystemColors.Window
		Me.wKey3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.wKey3.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.wKey3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.wKey3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
		Me.wKey3.Location = New System.Drawing.Point(267, 167)
		Me.wKey3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.wKey3.MaxLength = 0
		Me.wKey3.Name = "wKey3"
		Me.wKey3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.wKey3.Size = New System.Drawing.Size(360, 35)
		Me.wKey3.TabIndex = 74
		'
		'wJoin3
		'
		Me.wJoin3.BackColor = System.Drawing.SystemColors.Window
		Me.wJoin3.Cursor = System.Windows.Forms.Cursors.Default
		Me.wJoin3.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.wJoin3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.wJoin3.Items.AddRange(New Object() {"AND", "OR"})
		Me.wJoin3.Location = New System.Drawing.Point(637, 167)
		Me.wJoin3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.wJoin3.MaxDropDownItems = 20
		Me.wJoin3.Name = "wJoin3"
		Me.wJoin3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.wJoin3.Size = New System.Drawing.Size(80, 37)
		Me.wJoin3.TabIndex = 75
		'
		'wCol4
		'
		Me.wCol4.BackColor = System.Drawing.SystemColors.Window
		Me.wCol4.Cursor = System.Windows.Forms.Cursors.Default
		Me.wCol4.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.wCol4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.wCol4.Location = New System.Drawing.Point(87, 198)
		Me.wCol4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.wCol4.MaxDropDownItems = 20
		Me.wCol4.Name = "wCol4"
		Me.wCol4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.wCol4.Size = New System.Drawing.Size(170, 37)
		Me.wCol4.TabIndex = 76
		'
		'wKey4
		'
		Me.wKey4.AcceptsReturn = True
		Me.wKey4.BackColor = System.Drawing.SystemColors.Window
		Me.wKey4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.wKey4.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.wKey4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.wKey4.ImeMode = System.Windows.Forms.ImeMode.Hiragana
		Me.wKey4.Location = New System.Drawing.Point(267, 198)
		Me.wKey4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.wKey4.MaxLength = 0
		Me.wKey4.Name = "wKey4"
		Me.wKey4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.wKey4.Size = New System.Drawing.Size(360, 35)
		Me.wKey4.TabIndex = 77
		'
		'wJoin4
		'
		Me.wJoin4.BackColor = System.Drawing.SystemColors.Window
		Me.wJoin4.Cursor = System.Windows.Forms.Cursors.Default
		Me.wJoin4.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.wJoin4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.wJoin4.Items.AddRange(New Object() {"AND", "OR"})
		Me.wJoin4.Location = New System.Drawing.Point(637, 198)
		Me.wJoin4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.wJoin4.MaxDropDownItems = 20
		Me.wJoin4.Name = "wJoin4"
		Me.wJoin4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.wJoin4.Size = New System.Drawing.Size(80, 37)
		Me.wJoin4.TabIndex = 78
		'
		'wCol5
		'
		Me.wCol5.BackColor = System.Drawing.SystemColors.Window
		Me.wCol5.Cursor = System.Windows.Forms.Cursors.Default
		Me.wCol5.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.wCol5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.wCol5.Location = New System.Drawing.Point(87, 229)
		Me.wCol5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.wCol5.MaxDropDownItems = 20
		Me.wCol5.Name = "wCol5"
		Me.wCol5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.wCol5.Size = New System.Drawing.Size(170, 37)
		Me.wCol5.TabIndex = 79
		'
		'wKey5
		'
		Me.wKey5.AcceptsReturn = True
		Me.wKey5.BackColor = System.Drawing.SystemColors.Window
		Me.wKey5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.wKey5.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.wKey5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.wKey5.ImeMode = System.Windows.Forms.ImeMode.Hiragana
		Me.wKey5.Location = New System.Drawing.Point(267, 229)
		Me.wKey5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.wKey5.MaxLength = 0
		Me.wKey5.Name = "wKey5"
		Me.wKey5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.wKey5.Size = New System.Drawing.Size(360, 35)
		Me.wKey5.TabIndex = 80
		'
		'SSTab1
		'
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage2)
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage3)
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage4)
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage5)
		Me.SSTab1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.SSTab1.Location = New System.Drawing.Point(7, 56)
		Me.SSTab1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.SSTab1.Name = "SSTab1"
		Me.SSTab1.SelectedIndex = 0
		Me.SSTab1.Size = New System.Drawing.Size(747, 587)
		Me.SSTab1.TabIndex = 1
		'
		'_SSTab1_TabPage0
		'
		Me._SSTab1_TabPage0.Controls.Add(Me.PanelOAuth)
		Me._SSTab1_TabPage0.Controls.Add(Me.TestButton)
		Me._SSTab1_TabPage0.Controls.Add(Me.Label7)
		Me._SSTab1_TabPage0.Controls.Add(Me.Label11)
		Me._SSTab1_TabPage0.Controls.Add(Me.ReplyAddress)
		Me.InitializeComponentPart2()
		Me.InitializeComponentPart3()
		Me.InitializeComponentPart4()
	End Sub
#End Region
End Class
