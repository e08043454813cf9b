Partial Class FBase
#Region "Windows フォーム デザイナーで必要です。"
    Inherits System.Windows.Forms.Form
#End Region

    'メモ : 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FBase))
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SendMailList = New System.Windows.Forms.ListView()
        Me._SendMailList_ColumnHeader_1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._SendMailList_ColumnHeader_2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._SendMailList_ColumnHeader_3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._SendMailList_ColumnHeader_4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._SendMailList_ColumnHeader_5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._SendMailList_ColumnHeader_6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._SendMailList_ColumnHeader_7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._SendMailList_ColumnHeader_8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._SendMailList_ColumnHeader_9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._SendMailList_ColumnHeader_10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.SelectRule = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAllCheck = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCheckOff = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSearchCheck = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSearchCheckOff = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSearchExpectCheck = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSearchExpectCheckOff = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPCCheck = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMobileCheck = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuReplyCheckOff = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDuplicationCheck = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSend = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMakeMail = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRsvMakeMail = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReserve = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCancel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLogView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLogCsvExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLogDel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLogClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuConnLogView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuConnLogCsvExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuConLogDel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuConnLogClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDelRule = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEstablish = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSendSetting = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSigneture = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSystemFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRuleExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRuleImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReg = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRegUser = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRegKey = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRegServerKey = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRegClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRegSpecialKey = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOther = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVersion = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSupport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHome = New System.Windows.Forms.ToolStripMenuItem()
        Me.テストコードToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SSLTLST = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTool = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMdbFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMdbSet = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCsvConvert = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformationLabel = New System.Windows.Forms.Label()
        Me.SearchColumn = New System.Windows.Forms.ComboBox()
        Me.SearchKey = New System.Windows.Forms.TextBox()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.ShowAllButton = New System.Windows.Forms.Button()
        Me.SearchKey2 = New System.Windows.Forms.TextBox()
        Me.SearchColumn2 = New System.Windows.Forms.ComboBox()
        Me.SearchJoin = New System.Windows.Forms.ComboBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label_TimerState = New System.Windows.Forms.Label()
        Me.TimerFalse = New System.Windows.Forms.PictureBox()
        Me.TimerTrue = New System.Windows.Forms.PictureBox()
        Me.LabelVersion = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.TimerFalse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TimerTrue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(10, 56)
        Me.ProgressBar1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(356, 24)
        Me.ProgressBar1.TabIndex = 5
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'SendMailList
        '
        Me.SendMailList.BackColor = System.Drawing.SystemColors.Window
        Me.SendMailList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._SendMailList_ColumnHeader_1, Me._SendMailList_ColumnHeader_2, Me._SendMailList_ColumnHeader_3, Me._SendMailList_ColumnHeader_4, Me._SendMailList_ColumnHeader_5, Me._SendMailList_ColumnHeader_6, Me._SendMailList_ColumnHeader_7, Me._SendMailList_ColumnHeader_8, Me._SendMailList_ColumnHeader_9, Me._SendMailList_ColumnHeader_10})
        Me.SendMailList.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SendMailList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SendMailList.FullRowSelect = True
        Me.SendMailList.HideSelection = False
        Me.SendMailList.LabelEdit = True
        Me.SendMailList.LabelWrap = False
        Me.SendMailList.Location = New System.Drawing.Point(0, 98)
        Me.SendMailList.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SendMailList.MultiSelect = False
        Me.SendMailList.Name = "SendMailList"
        Me.SendMailList.Size = New System.Drawing.Size(563, 620)
        Me.SendMailList.TabIndex = 6
        Me.SendMailList.UseCompatibleStateImageBehavior = False
        Me.SendMailList.View = System.Windows.Forms.View.Details
        '
        '_SendMailList_ColumnHeader_1
        '
        Me._SendMailList_ColumnHeader_1.Text = "No."
        Me._SendMailList_ColumnHeader_1.Width = 43
        '
        '_SendMailList_ColumnHeader_2
        '
        Me._SendMailList_ColumnHeader_2.Text = "SendTime"
        Me._SendMailList_ColumnHeader_2.Width = 170
        '
        '_SendMailList_ColumnHeader_3
        '
        Me._SendMailList_ColumnHeader_3.Text = "ErrorCode"
        Me._SendMailList_ColumnHeader_3.Width = 377
        '
        '_SendMailList_ColumnHeader_4
        '
        Me._SendMailList_ColumnHeader_4.Text = "ID"
        Me._SendMailList_ColumnHeader_4.Width = 530
        '
        '_SendMailList_ColumnHeader_5
        '
        Me._SendMailList_ColumnHeader_5.Text = "EMail"
        Me._SendMailList_ColumnHeader_5.Width = 265
        '
        '_SendMailList_ColumnHeader_6
        '
        Me._SendMailList_ColumnHeader_6.Text = "Name"
        Me._SendMailList_ColumnHeader_6.Width = 177
        '
        '_SendMailList_ColumnHeader_7
        '
        Me._SendMailList_ColumnHeader_7.Text = "Company"
        Me._SendMailList_ColumnHeader_7.Width = 83
        '
        '_SendMailList_ColumnHeader_8
        '
        Me._SendMailList_ColumnHeader_8.Text = "Subject"
        Me._SendMailList_ColumnHeader_8.Width = 170
        '
        '_SendMailList_ColumnHeader_9
        '
        Me._SendMailList_ColumnHeader_9.Text = "SortNo"
        Me._SendMailList_ColumnHeader_9.Width = 170
        '
        '_SendMailList_ColumnHeader_10
        '
        Me._SendMailList_ColumnHeader_10.Text = "SortID"
        Me._SendMailList_ColumnHeader_10.Width = 170
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3, Me.SelectRule, Me.ToolStripSeparator6, Me.ToolStripButton1, Me.ToolStripSeparator1, Me.ToolStripButton2, Me.ToolStripSeparator2, Me.ToolStripButton3, Me.ToolStripSeparator3, Me.ToolStripButton4, Me.ToolStripSeparator4, Me.ToolStripButton5, Me.ToolStripSeparator5})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Margin = New System.Windows.Forms.Padding(0, 125, 0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1208, 25)
        Me.ToolStrip1.TabIndex = 16
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Margin = New System.Windows.Forms.Padding(0)
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(91, 25)
        Me.ToolStripLabel3.Text = "送信設定名選択"
        '
        'SelectRule
        '
        Me.SelectRule.MaxDropDownItems = 50
        Me.SelectRule.Name = "SelectRule"
        Me.SelectRule.Size = New System.Drawing.Size(262, 25)
        Me.SelectRule.ToolTipText = "送信設定名を選択してください。"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.mailtxt
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(117, 22)
        Me.ToolStripButton1.Text = "メール作成 && 送信"
        Me.ToolStripButton1.ToolTipText = "送信するメールを作成します。先に送信設定名を選択してください。"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.mailtxtrsv
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(101, 22)
        Me.ToolStripButton2.Text = "予約メール作成"
        Me.ToolStripButton2.ToolTipText = "予約送信用のメールを作成します。"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = My.Resources.Resources.time
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(75, 22)
        Me.ToolStripButton3.Text = "送信予約"
        Me.ToolStripButton3.ToolTipText = "予約送信の登録を行います。"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = My.Resources.Resources.sendstop
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(75, 22)
        Me.ToolStripButton4.Text = "送信中止"
        Me.ToolStripButton4.ToolTipText = "メールの送信を中止します。"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = My.Resources.Resources.establish
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(75, 22)
        Me.ToolStripButton5.Text = "送信設定"
        Me.ToolStripButton5.ToolTipText = "送信設定を行います。"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(0, 98)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(855, 274)
        Me.DataGridView1.TabIndex = 17
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuSend, Me.mnuLog, Me.mnuEstablish, Me.mnuReg, Me.mnuOther, Me.mnuTool})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1208, 24)
        Me.MenuStrip1.TabIndex = 18
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAllCheck, Me.mnuCheckOff, Me.ToolStripSeparator12, Me.mnuSearchCheck, Me.mnuSearchCheckOff, Me.ToolStripSeparator8, Me.mnuSearchExpectCheck, Me.mnuSearchExpectCheckOff, Me.ToolStripSeparator9, Me.mnuPCCheck, Me.mnuMobileCheck, Me.ToolStripSeparator13, Me.mnuReplyCheckOff, Me.mnuDuplicationCheck, Me.ToolStripSeparator10, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(67, 20)
        Me.mnuFile.Text = "ファイル(&F)"
        '
        'mnuAllCheck
        '
        Me.mnuAllCheck.Name = "mnuAllCheck"
        Me.mnuAllCheck.Size = New System.Drawing.Size(290, 22)
        Me.mnuAllCheck.Text = "全データを送信対象として選択(&A)"
        '
        'mnuCheckOff
        '
        Me.mnuCheckOff.Name = "mnuCheckOff"
        Me.mnuCheckOff.Size = New System.Drawing.Size(290, 22)
        Me.mnuCheckOff.Text = "全データの送信対象選択を解除(&C)"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(287, 6)
        '
        'mnuSearchCheck
        '
        Me.mnuSearchCheck.Name = "mnuSearchCheck"
        Me.mnuSearchCheck.Size = New System.Drawing.Size(290, 22)
        Me.mnuSearchCheck.Text = "検索結果を送信対象として選択(&S)"
        '
        'mnuSearchCheckOff
        '
        Me.mnuSearchCheckOff.Name = "mnuSearchCheckOff"
        Me.mnuSearchCheckOff.Size = New System.Drawing.Size(290, 22)
        Me.mnuSearchCheckOff.Text = "検索結果の送信対象選択を解除(&R)"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(287, 6)
        '
        'mnuSearchExpectCheck
        '
        Me.mnuSearchExpectCheck.Name = "mnuSearchExpectCheck"
        Me.mnuSearchExpectCheck.Size = New System.Drawing.Size(290, 22)
        Me.mnuSearchExpectCheck.Text = "検索条件不一致を送信対象として選択(&E)"
        '
        'mnuSearchExpectCheckOff
        '
        Me.mnuSearchExpectCheckOff.Name = "mnuSearchExpectCheckOff"
        Me.mnuSearchExpectCheckOff.Size = New System.Drawing.Size(290, 22)
        Me.mnuSearchExpectCheckOff.Text = "検索条件不一致の送信対象選択を解除(&O)"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(287, 6)
        '
        'mnuPCCheck
        '
        Me.mnuPCCheck.AutoSize = False
        Me.mnuPCCheck.Name = "mnuPCCheck"
        Me.mnuPCCheck.Size = New System.Drawing.Size(285, 22)
        Me.mnuPCCheck.Text = "PC用アドレスのみ送信対象として選択(&P)"
        '
        'mnuMobileCheck
        '
        Me.mnuMobileCheck.Name = "mnuMobileCheck"
        Me.mnuMobileCheck.Size = New System.Drawing.Size(290, 22)
        Me.mnuMobileCheck.Text = "携帯用アドレスのみ送信対象として選択(&M)"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(287, 6)
        '
        'mnuReplyCheckOff
        '
        Me.mnuReplyCheckOff.Name = "mnuReplyCheckOff"
        Me.mnuReplyCheckOff.Size = New System.Drawing.Size(290, 22)
        Me.mnuReplyCheckOff.Text = "REPLYCHECKを全てクリアする(&N)"
        '
        'mnuDuplicationCheck
        '
        Me.mnuDuplicationCheck.Name = "mnuDuplicationCheck"
        Me.mnuDuplicationCheck.Size = New System.Drawing.Size(290, 22)
        Me.mnuDuplicationCheck.Text = "メールアドレス重複レコード表示(&D)"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(287, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(290, 22)
        Me.mnuExit.Text = "終了(&X)"
        '
        'mnuSend
        '
        Me.mnuSend.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMakeMail, Me.mnuRsvMakeMail, Me.mnuReserve, Me.mnuCancel})
        Me.mnuSend.Name = "mnuSend"
        Me.mnuSend.Size = New System.Drawing.Size(57, 20)
        Me.mnuSend.Text = "送信(&S)"
        '
        'mnuMakeMail
        '
        Me.mnuMakeMail.Name = "mnuMakeMail"
        Me.mnuMakeMail.Size = New System.Drawing.Size(183, 22)
        Me.mnuMakeMail.Text = "メール作成 && 送信(&M)"
        '
        'mnuRsvMakeMail
        '
        Me.mnuRsvMakeMail.Name = "mnuRsvMakeMail"
        Me.mnuRsvMakeMail.Size = New System.Drawing.Size(183, 22)
        Me.mnuRsvMakeMail.Text = "予約メール作成(&R)"
        '
        'mnuReserve
        '
        Me.mnuReserve.Name = "mnuReserve"
        Me.mnuReserve.Size = New System.Drawing.Size(183, 22)
        Me.mnuReserve.Text = "送信予約(&T)"
        '
        'mnuCancel
        '
        Me.mnuCancel.Name = "mnuCancel"
        Me.mnuCancel.Size = New System.Drawing.Size(183, 22)
        Me.mnuCancel.Text = "送信中止(&S)"
        '
        'mnuLog
        '
        Me.mnuLog.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLogView, Me.mnuLogCsvExport, Me.mnuLogDel, Me.mnuLogClose, Me.ToolStripSeparator7, Me.mnuConnLogView, Me.mnuConnLogCsvExport, Me.mnuConLogDel, Me.mnuConnLogClose, Me.ToolStripSeparator14, Me.mnuDelRule})
        Me.mnuLog.Name = "mnuLog"
        Me.mnuLog.Size = New System.Drawing.Size(51, 20)
        Me.mnuLog.Text = "ログ(&L)"
        '
        'mnuLogView
        '
        Me.mnuLogView.Name = "mnuLogView"
        Me.mnuLogView.Size = New System.Drawing.Size(206, 22)
        Me.mnuLogView.Text = "送信ログ閲覧(&V)"
        '
        'mnuLogCsvExport
        '
        Me.mnuLogCsvExport.Name = "mnuLogCsvExport"
        Me.mnuLogCsvExport.Size = New System.Drawing.Size(206, 22)
        Me.mnuLogCsvExport.Text = "送信ログCSVエクスポート(&E)"
        '
        'mnuLogDel
        '
        Me.mnuLogDel.Name = "mnuLogDel"
        Me.mnuLogDel.Size = New System.Drawing.Size(206, 22)
        Me.mnuLogDel.Text = "送信ログ全削除(&D)"
        '
        'mnuLogClose
        '
        Me.mnuLogClose.Name = "mnuLogClose"
        Me.mnuLogClose.Size = New System.Drawing.Size(206, 22)
        Me.mnuLogClose.Text = "送信ログを閉じる(&C)"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(203, 6)
        '
        'mnuConnLogView
        '
        Me.mnuConnLogView.Name = "mnuConnLogView"
        Me.mnuConnLogView.Size = New System.Drawing.Size(206, 22)
        Me.mnuConnLogView.Text = "接続ログ閲覧(&L)"
        '
        'mnuConnLogCsvExport
        '
        Me.mnuConnLogCsvExport.Name = "mnuConnLogCsvExport"
        Me.mnuConnLogCsvExport.Size = New System.Drawing.Size(206, 22)
        Me.mnuConnLogCsvExport.Text = "接続ログCSVエクスポート(&O)"
        '
        'mnuConLogDel
        '
        Me.mnuConLogDel.Name = "mnuConLogDel"
        Me.mnuConLogDel.Size = New System.Drawing.Size(206, 22)
        Me.mnuConLogDel.Text = "接続ログ全削除(&R)"
        '
        'mnuConnLogClose
        '
        Me.mnuConnLogClose.AutoToolTip = True
        Me.mnuConnLogClose.Name = "mnuConnLogClose"
        Me.mnuConnLogClose.Size = New System.Drawing.Size(206, 22)
        Me.mnuConnLogClose.Text = "接続ログを閉じる(&E)"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(203, 6)
        '
        'mnuDelRule
        '
        Me.mnuDelRule.Name = "mnuDelRule"
        Me.mnuDelRule.Size = New System.Drawing.Size(206, 22)
        Me.mnuDelRule.Text = "削除ルール設定(&L)"
        '
        'mnuEstablish
        '
        Me.mnuEstablish.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSendSetting, Me.mnuSigneture, Me.mnuSystemFile, Me.mnuRuleExport, Me.mnuRuleImport})
        Me.mnuEstablish.Name = "mnuEstablish"
        Me.mnuEstablish.Size = New System.Drawing.Size(57, 20)
        Me.mnuEstablish.Text = "設定(&E)"
        '
        'mnuSendSetting
        '
        Me.mnuSendSetting.Name = "mnuSendSetting"
        Me.mnuSendSetting.Size = New System.Drawing.Size(189, 22)
        Me.mnuSendSetting.Text = "送信設定(&S)"
        '
        'mnuSigneture
        '
        Me.mnuSigneture.Name = "mnuSigneture"
        Me.mnuSigneture.Size = New System.Drawing.Size(189, 22)
        Me.mnuSigneture.Text = "署名設定(&F)"
        '
        'mnuSystemFile
        '
        Me.mnuSystemFile.Name = "mnuSystemFile"
        Me.mnuSystemFile.Size = New System.Drawing.Size(189, 22)
        Me.mnuSystemFile.Text = "システムファイル選択(&Q)"
        '
        'mnuRuleExport
        '
        Me.mnuRuleExport.Name = "mnuRuleExport"
        Me.mnuRuleExport.Size = New System.Drawing.Size(189, 22)
        Me.mnuRuleExport.Text = "送信設定エクスポート(&E)"
        '
        'mnuRuleImport
        '
        Me.mnuRuleImport.Name = "mnuRuleImport"
        Me.mnuRuleImport.Size = New System.Drawing.Size(189, 22)
        Me.mnuRuleImport.Text = "送信設定インポート(&I)"
        '
        'mnuReg
        '
        Me.mnuReg.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRegUser, Me.mnuRegKey, Me.mnuRegServerKey, Me.mnuRegClear, Me.mnuRegSpecialKey})
        Me.mnuReg.Name = "mnuReg"
        Me.mnuReg.Size = New System.Drawing.Size(58, 20)
        Me.mnuReg.Text = "登録(&R)"
        '
        'mnuRegUser
        '
        Me.mnuRegUser.Name = "mnuRegUser"
        Me.mnuRegUser.Size = New System.Drawing.Size(169, 22)
        Me.mnuRegUser.Text = "ユーザー情報(&U)"
        '
        'mnuRegKey
        '
        Me.mnuRegKey.Name = "mnuRegKey"
        Me.mnuRegKey.Size = New System.Drawing.Size(169, 22)
        Me.mnuRegKey.Text = "ライセンス(&L)"
        '
        'mnuRegServerKey
        '
        Me.mnuRegServerKey.Name = "mnuRegServerKey"
        Me.mnuRegServerKey.Size = New System.Drawing.Size(169, 22)
        Me.mnuRegServerKey.Text = "サーバーライセンス(&S)"
        '
        'mnuRegClear
        '
        Me.mnuRegClear.Name = "mnuRegClear"
        Me.mnuRegClear.Size = New System.Drawing.Size(169, 22)
        Me.mnuRegClear.Text = "登録情報クリア(&C)"
        '
        'mnuRegSpecialKey
        '
        Me.mnuRegSpecialKey.Name = "mnuRegSpecialKey"
        Me.mnuRegSpecialKey.Size = New System.Drawing.Size(169, 22)
        Me.mnuRegSpecialKey.Text = "SPライセンス（R）"
        '
        'mnuOther
        '
        Me.mnuOther.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuVersion, Me.mnuHelp, Me.mnuSupport, Me.mnuHome, Me.テストコードToolStripMenuItem, Me.SSLTLST})
        Me.mnuOther.Name = "mnuOther"
        Me.mnuOther.Size = New System.Drawing.Size(67, 20)
        Me.mnuOther.Text = "その他(&O)"
        '
        'mnuVersion
        '
        Me.mnuVersion.Name = "mnuVersion"
        Me.mnuVersion.Size = New System.Drawing.Size(199, 22)
        Me.mnuVersion.Text = "バージョン情報(&A)"
        '
        'mnuHelp
        '
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(199, 22)
        Me.mnuHelp.Text = "ヘルプファイル(&H)"
        '
        'mnuSupport
        '
        Me.mnuSupport.Name = "mnuSupport"
        Me.mnuSupport.Size = New System.Drawing.Size(199, 22)
        Me.mnuSupport.Text = "サポートフォーム(&S)"
        '
        'mnuHome
        '
        Me.mnuHome.Name = "mnuHome"
        Me.mnuHome.Size = New System.Drawing.Size(199, 22)
        Me.mnuHome.Text = "dalteno株式会社(&W)"
        '
        'テストコードToolStripMenuItem
        '
        Me.テストコードToolStripMenuItem.Name = "テストコードToolStripMenuItem"
        Me.テストコードToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.テストコードToolStripMenuItem.Text = "テストコード"
        Me.テストコードToolStripMenuItem.Visible = False
        '
        'SSLTLST
        '
        Me.SSLTLST.Name = "SSLTLST"
        Me.SSLTLST.Size = New System.Drawing.Size(199, 22)
        Me.SSLTLST.Text = "SSL/TLS"
        Me.SSLTLST.Visible = False
        '
        'mnuTool
        '
        Me.mnuTool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMdbFile, Me.mnuMdbSet, Me.ToolStripSeparator11, Me.mnuCsvConvert})
        Me.mnuTool.Name = "mnuTool"
        Me.mnuTool.Size = New System.Drawing.Size(60, 20)
        Me.mnuTool.Text = "ツール(&T)"
        Me.mnuTool.Visible = False
        '
        'mnuMdbFile
        '
        Me.mnuMdbFile.Name = "mnuMdbFile"
        Me.mnuMdbFile.Size = New System.Drawing.Size(295, 22)
        Me.mnuMdbFile.Text = "ACCESSファイル新規作成(&M)"
        '
        'mnuMdbSet
        '
        Me.mnuMdbSet.Name = "mnuMdbSet"
        Me.mnuMdbSet.Size = New System.Drawing.Size(295, 22)
        Me.mnuMdbSet.Text = "ACCESSファイル設定(&S)"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(292, 6)
        '
        'mnuCsvConvert
        '
        Me.mnuCsvConvert.Name = "mnuCsvConvert"
        Me.mnuCsvConvert.Size = New System.Drawing.Size(295, 22)
        Me.mnuCsvConvert.Text = "CSV形式データをACCESSファイルへコンバート(&C)"
        '
        'InformationLabel
        '
        Me.InformationLabel.AutoSize = True
        Me.InformationLabel.BackColor = System.Drawing.SystemColors.Control
        Me.InformationLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.InformationLabel.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!)
        Me.InformationLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.InformationLabel.Location = New System.Drawing.Point(377, 61)
        Me.InformationLabel.Name = "InformationLabel"
        Me.InformationLabel.Size = New System.Drawing.Size(0, 12)
        Me.InformationLabel.TabIndex = 19
        Me.InformationLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SearchColumn
        '
        Me.SearchColumn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SearchColumn.FormattingEnabled = True
        Me.SearchColumn.Location = New System.Drawing.Point(383, 56)
        Me.SearchColumn.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SearchColumn.MaxDropDownItems = 30
        Me.SearchColumn.Name = "SearchColumn"
        Me.SearchColumn.Size = New System.Drawing.Size(116, 23)
        Me.SearchColumn.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.SearchColumn, "検索項目")
        '
        'SearchKey
        '
        Me.SearchKey.Location = New System.Drawing.Point(502, 56)
        Me.SearchKey.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SearchKey.Name = "SearchKey"
        Me.SearchKey.Size = New System.Drawing.Size(130, 23)
        Me.SearchKey.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.SearchKey, "検索キー")
        '
        'SearchButton
        '
        Me.SearchButton.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SearchButton.Location = New System.Drawing.Point(966, 55)
        Me.SearchButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SearchButton.Name = "SearchButton"
        Me.SearchButton.Size = New System.Drawing.Size(64, 24)
        Me.SearchButton.TabIndex = 22
        Me.SearchButton.Text = "検索"
        Me.SearchButton.UseVisualStyleBackColor = True
        '
        'ShowAllButton
        '
        Me.ShowAllButton.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ShowAllButton.Location = New System.Drawing.Point(1036, 55)
        Me.ShowAllButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ShowAllButton.Name = "ShowAllButton"
        Me.ShowAllButton.Size = New System.Drawing.Size(64, 24)
        Me.ShowAllButton.TabIndex = 24
        Me.ShowAllButton.Text = "全表示"
        Me.ShowAllButton.UseVisualStyleBackColor = True
        '
        'SearchKey2
        '
        Me.SearchKey2.Location = New System.Drawing.Point(828, 56)
        Me.SearchKey2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SearchKey2.Name = "SearchKey2"
        Me.SearchKey2.Size = New System.Drawing.Size(130, 23)
        Me.SearchKey2.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me.SearchKey2, "検索キー")
        '
        'SearchColumn2
        '
        Me.SearchColumn2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SearchColumn2.FormattingEnabled = True
        Me.SearchColumn2.Location = New System.Drawing.Point(709, 56)
        Me.SearchColumn2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SearchColumn2.MaxDropDownItems = 30
        Me.SearchColumn2.Name = "SearchColumn2"
        Me.SearchColumn2.Size = New System.Drawing.Size(116, 23)
        Me.SearchColumn2.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.SearchColumn2, "検索項目")
        '
        'SearchJoin
        '
        Me.SearchJoin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SearchJoin.FormattingEnabled = True
        Me.SearchJoin.Items.AddRange(New Object() {"AND", "OR", "TO"})
        Me.SearchJoin.Location = New System.Drawing.Point(644, 56)
        Me.SearchJoin.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SearchJoin.Name = "SearchJoin"
        Me.SearchJoin.Size = New System.Drawing.Size(55, 23)
        Me.SearchJoin.TabIndex = 27
        '
        'Label_TimerState
        '
        Me.Label_TimerState.AutoSize = True
        Me.Label_TimerState.Location = New System.Drawing.Point(1140, 58)
        Me.Label_TimerState.Name = "Label_TimerState"
        Me.Label_TimerState.Size = New System.Drawing.Size(23, 15)
        Me.Label_TimerState.TabIndex = 28
        Me.Label_TimerState.Text = "TS"
        '
        'TimerFalse
        '
        Me.TimerFalse.BackColor = System.Drawing.SystemColors.Control
        Me.TimerFalse.Cursor = System.Windows.Forms.Cursors.Default
        Me.TimerFalse.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TimerFalse.Image = CType(resources.GetObject("TimerFalse.Image"), System.Drawing.Image)
        Me.TimerFalse.Location = New System.Drawing.Point(1119, 58)
        Me.TimerFalse.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TimerFalse.Name = "TimerFalse"
        Me.TimerFalse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TimerFalse.Size = New System.Drawing.Size(20, 21)
        Me.TimerFalse.TabIndex = 13
        Me.TimerFalse.TabStop = False
        '
        'TimerTrue
        '
        Me.TimerTrue.BackColor = System.Drawing.SystemColors.Control
        Me.TimerTrue.Cursor = System.Windows.Forms.Cursors.Default
        Me.TimerTrue.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TimerTrue.Image = CType(resources.GetObject("TimerTrue.Image"), System.Drawing.Image)
        Me.TimerTrue.Location = New System.Drawing.Point(1119, 58)
        Me.TimerTrue.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TimerTrue.Name = "TimerTrue"
        Me.TimerTrue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TimerTrue.Size = New System.Drawing.Size(20, 21)
        Me.TimerTrue.TabIndex = 12
        Me.TimerTrue.TabStop = False
        '
        'LabelVersion
        '
        Me.LabelVersion.BackColor = System.Drawing.SystemColors.Control
        Me.LabelVersion.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelVersion.Location = New System.Drawing.Point(1064, 0)
        Me.LabelVersion.Name = "LabelVersion"
        Me.LabelVersion.Size = New System.Drawing.Size(152, 24)
        Me.LabelVersion.TabIndex = 29
        Me.LabelVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FBase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1208, 748)
        Me.Controls.Add(Me.LabelVersion)
        Me.Controls.Add(Me.Label_TimerState)
        Me.Controls.Add(Me.SearchJoin)
        Me.Controls.Add(Me.SearchKey2)
        Me.Controls.Add(Me.SearchColumn2)
        Me.Controls.Add(Me.ShowAllButton)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.SearchKey)
        Me.Controls.Add(Me.SearchColumn)
        Me.Controls.Add(Me.InformationLabel)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.TimerFalse)
        Me.Controls.Add(Me.TimerTrue)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.SendMailList)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(11, 49)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "FBase"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "BitMailPRO9"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.TimerFalse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TimerTrue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
