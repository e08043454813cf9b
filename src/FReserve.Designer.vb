<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FReserve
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
	Public WithEvents ReserveList As System.Windows.Forms.ListView
	Public _ReserveList_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
	Public _ReserveList_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
	Public _ReserveList_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
	Public _ReserveList_ColumnHeader_4 As System.Windows.Forms.ColumnHeader
	Public _ReserveList_ColumnHeader_5 As System.Windows.Forms.ColumnHeader
	Public _ReserveList_ColumnHeader_6 As System.Windows.Forms.ColumnHeader
	Public _ReserveList_ColumnHeader_7 As System.Windows.Forms.ColumnHeader
	Public _ReserveList_ColumnHeader_8 As System.Windows.Forms.ColumnHeader
	Public _ReserveList_ColumnHeader_9 As System.Windows.Forms.ColumnHeader
	Public Label1 As System.Windows.Forms.Label
	Public WithEvents SetupName As System.Windows.Forms.ComboBox
	Public BodyType As System.Windows.Forms.Label
	Public GroupBox1 As System.Windows.Forms.GroupBox
	Public WithEvents MailClassData As System.Windows.Forms.RadioButton
	Public WithEvents MailName As System.Windows.Forms.ComboBox
	Public WithEvents MailClassFixed As System.Windows.Forms.RadioButton
	Public GroupBox2 As System.Windows.Forms.GroupBox
	Public WithEvents ModeNormal As System.Windows.Forms.RadioButton
	Public WithEvents ModeRepeat As System.Windows.Forms.RadioButton
	Public WithEvents RsvInterval As System.Windows.Forms.NumericUpDown
	Public WithEvents RepeatPoint As System.Windows.Forms.ComboBox
	Public Label4 As System.Windows.Forms.Label
	Public Label2 As System.Windows.Forms.Label
	Public WithEvents RsvTime As System.Windows.Forms.DateTimePicker
	Public Label3 As System.Windows.Forms.Label
	Public WithEvents Importance As System.Windows.Forms.ComboBox
	Public WithEvents DNTCheck As System.Windows.Forms.CheckBox
	Public WithEvents AddButton As System.Windows.Forms.Button
	Public WithEvents UpdateButton As System.Windows.Forms.Button
	Public WithEvents DeleteButton As System.Windows.Forms.Button
	Public WithEvents CloseButton As System.Windows.Forms.Button
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FReserve))
        Me.ReserveList = New System.Windows.Forms.ListView()
        Me._ReserveList_ColumnHeader_1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._ReserveList_ColumnHeader_2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._ReserveList_ColumnHeader_3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._ReserveList_ColumnHeader_4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._ReserveList_ColumnHeader_5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._ReserveList_ColumnHeader_6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._ReserveList_ColumnHeader_7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._ReserveList_ColumnHeader_8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._ReserveList_ColumnHeader_9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SetupName = New System.Windows.Forms.ComboBox()
        Me.BodyType = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.MailClassData = New System.Windows.Forms.RadioButton()
        Me.MailName = New System.Windows.Forms.ComboBox()
        Me.MailClassFixed = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ModeNormal = New System.Windows.Forms.RadioButton()
        Me.ModeRepeat = New System.Windows.Forms.RadioButton()
        Me.RsvInterval = New System.Windows.Forms.NumericUpDown()
        Me.RepeatPoint = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RsvTime = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Importance = New System.Windows.Forms.ComboBox()
        Me.DNTCheck = New System.Windows.Forms.CheckBox()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.UpdateButton = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.RsvInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ReserveList
        '
        Me.ReserveList.BackColor = System.Drawing.SystemColors.Window
        Me.ReserveList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._ReserveList_ColumnHeader_1, Me._ReserveList_ColumnHeader_2, Me._ReserveList_ColumnHeader_3, Me._ReserveList_ColumnHeader_4, Me._ReserveList_ColumnHeader_5, Me._ReserveList_ColumnHeader_6, Me._ReserveList_ColumnHeader_7, Me._ReserveList_ColumnHeader_8, Me._ReserveList_ColumnHeader_9})
        Me.ReserveList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ReserveList.FullRowSelect = True
        Me.ReserveList.HideSelection = False
        Me.ReserveList.Location = New System.Drawing.Point(9, 10)
        Me.ReserveList.MultiSelect = False
        Me.ReserveList.Name = "ReserveList"
        Me.ReserveList.Size = New System.Drawing.Size(622, 200)
        Me.ReserveList.TabIndex = 0
        Me.ReserveList.UseCompatibleStateImageBehavior = False
        Me.ReserveList.View = System.Windows.Forms.View.Details
        '
        '_ReserveList_ColumnHeader_1
        '
        Me._ReserveList_ColumnHeader_1.Text = "送信日時"
        Me._ReserveList_ColumnHeader_1.Width = 115
        '
        '_ReserveList_ColumnHeader_2
        '
        Me._ReserveList_ColumnHeader_2.Text = "送信設定名"
        Me._ReserveList_ColumnHeader_2.Width = 100
        '
        '_ReserveList_ColumnHeader_3
        '
        Me._ReserveList_ColumnHeader_3.Text = "予約メール名"
        Me._ReserveList_ColumnHeader_3.Width = 100
        '
        '_ReserveList_ColumnHeader_4
        '
        Me._ReserveList_ColumnHeader_4.Text = "状態"
        Me._ReserveList_ColumnHeader_4.Width = 55
        '
        '_ReserveList_ColumnHeader_5
        '
        Me._ReserveList_ColumnHeader_5.Text = "動作"
        Me._ReserveList_ColumnHeader_5.Width = 55
        '
        '_ReserveList_ColumnHeader_6
        '
        Me._ReserveList_ColumnHeader_6.Text = "間隔"
        Me._ReserveList_ColumnHeader_6.Width = 45
        '
        '_ReserveList_ColumnHeader_7
        '
        Me._ReserveList_ColumnHeader_7.Text = "単位"
        Me._ReserveList_ColumnHeader_7.Width = 40
        '
        '_ReserveList_ColumnHeader_8
        '
        Me._ReserveList_ColumnHeader_8.Text = "優先度"
        Me._ReserveList_ColumnHeader_8.Width = 50
        '
        '_ReserveList_ColumnHeader_9
        '
        Me._ReserveList_ColumnHeader_9.Text = "開封通知"
        Me._ReserveList_ColumnHeader_9.Width = 60
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 224)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "送信設定名"
        '
        'SetupName
        '
        Me.SetupName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SetupName.Location = New System.Drawing.Point(90, 220)
        Me.SetupName.Name = "SetupName"
        Me.SetupName.Size = New System.Drawing.Size(210, 23)
        Me.SetupName.TabIndex = 2
        '
        'BodyType
        '
        Me.BodyType.AutoSize = True
        Me.BodyType.Location = New System.Drawing.Point(320, 224)
        Me.BodyType.Name = "BodyType"
        Me.BodyType.Size = New System.Drawing.Size(0, 15)
        Me.BodyType.TabIndex = 3
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.MailClassData)
        Me.GroupBox1.Controls.Add(Me.MailName)
        Me.GroupBox1.Controls.Add(Me.MailClassFixed)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 252)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(300, 85)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "メール文面"
        '
        'MailClassData
        '
        Me.MailClassData.AutoSize = True
        Me.MailClassData.Checked = True
        Me.MailClassData.Location = New System.Drawing.Point(10, 22)
        Me.MailClassData.Name = "MailClassData"
        Me.MailClassData.Size = New System.Drawing.Size(85, 19)
        Me.MailClassData.TabIndex = 0
        Me.MailClassData.TabStop = True
        Me.MailClassData.Text = "予約メール"
        Me.MailClassData.UseVisualStyleBackColor = True
        '
        'MailName
        '
        Me.MailName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MailName.Location = New System.Drawing.Point(110, 20)
        Me.MailName.Name = "MailName"
        Me.MailName.Size = New System.Drawing.Size(180, 23)
        Me.MailName.TabIndex = 1
        '
        'MailClassFixed
        '
        Me.MailClassFixed.AutoSize = True
        Me.MailClassFixed.Location = New System.Drawing.Point(10, 52)
        Me.MailClassFixed.Name = "MailClassFixed"
        Me.MailClassFixed.Size = New System.Drawing.Size(170, 19)
        Me.MailClassFixed.TabIndex = 2
        Me.MailClassFixed.Text = "送信設定の固定件名・本文"
        Me.MailClassFixed.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ModeNormal)
        Me.GroupBox2.Controls.Add(Me.ModeRepeat)
        Me.GroupBox2.Controls.Add(Me.RsvInterval)
        Me.GroupBox2.Controls.Add(Me.RepeatPoint)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(320, 252)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(311, 85)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "送信方法"
        '
        'ModeNormal
        '
        Me.ModeNormal.AutoSize = True
        Me.ModeNormal.Checked = True
        Me.ModeNormal.Location = New System.Drawing.Point(10, 22)
        Me.ModeNormal.Name = "ModeNormal"
        Me.ModeNormal.Size = New System.Drawing.Size(49, 19)
        Me.ModeNormal.TabIndex = 0
        Me.ModeNormal.TabStop = True
        Me.ModeNormal.Text = "通常"
        Me.ModeNormal.UseVisualStyleBackColor = True
        '
        'ModeRepeat
        '
        Me.ModeRepeat.AutoSize = True
        Me.ModeRepeat.Location = New System.Drawing.Point(10, 52)
        Me.ModeRepeat.Name = "ModeRepeat"
        Me.ModeRepeat.Size = New System.Drawing.Size(67, 19)
        Me.ModeRepeat.TabIndex = 1
        Me.ModeRepeat.Text = "リピート"
        Me.ModeRepeat.UseVisualStyleBackColor = True
        '
        'RsvInterval
        '
        Me.RsvInterval.Location = New System.Drawing.Point(100, 50)
        Me.RsvInterval.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.RsvInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RsvInterval.Name = "RsvInterval"
        Me.RsvInterval.Size = New System.Drawing.Size(60, 23)
        Me.RsvInterval.TabIndex = 2
        Me.RsvInterval.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RepeatPoint
        '
        Me.RepeatPoint.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RepeatPoint.Items.AddRange(New Object() {"分", "時間", "日", "週", "月"})
        Me.RepeatPoint.Location = New System.Drawing.Point(165, 50)
        Me.RepeatPoint.Name = "RepeatPoint"
        Me.RepeatPoint.Size = New System.Drawing.Size(70, 23)
        Me.RepeatPoint.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(240, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 15)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "ごと"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 354)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 15)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "送信日時"
        '
        'RsvTime
        '
        Me.RsvTime.CustomFormat = "yyyy/MM/dd HH:mm"
        Me.RsvTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.RsvTime.Location = New System.Drawing.Point(90, 350)
        Me.RsvTime.Name = "RsvTime"
        Me.RsvTime.Size = New System.Drawing.Size(160, 23)
        Me.RsvTime.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(275, 354)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 15)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "優先度"
        '
        'Importance
        '
        Me.Importance.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Importance.Items.AddRange(New Object() {"標準", "高", "低"})
        Me.Importance.Location = New System.Drawing.Point(325, 350)
        Me.Importance.Name = "Importance"
        Me.Importance.Size = New System.Drawing.Size(70, 23)
        Me.Importance.TabIndex = 9
        '
        'DNTCheck
        '
        Me.DNTCheck.AutoSize = True
        Me.DNTCheck.Location = New System.Drawing.Point(420, 352)
        Me.DNTCheck.Name = "DNTCheck"
        Me.DNTCheck.Size = New System.Drawing.Size(125, 19)
        Me.DNTCheck.TabIndex = 10
        Me.DNTCheck.Text = "開封確認を要求する"
        Me.DNTCheck.UseVisualStyleBackColor = True
        '
        'AddButton
        '
        Me.AddButton.Location = New System.Drawing.Point(9, 395)
        Me.AddButton.Name = "AddButton"
        Me.AddButton.Size = New System.Drawing.Size(122, 31)
        Me.AddButton.TabIndex = 11
        Me.AddButton.Text = "新規登録"
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'UpdateButton
        '
        Me.UpdateButton.Location = New System.Drawing.Point(140, 395)
        Me.UpdateButton.Name = "UpdateButton"
        Me.UpdateButton.Size = New System.Drawing.Size(122, 31)
        Me.UpdateButton.TabIndex = 12
        Me.UpdateButton.Text = "変更登録"
        Me.UpdateButton.UseVisualStyleBackColor = True
        '
        'DeleteButton
        '
        Me.DeleteButton.Location = New System.Drawing.Point(271, 395)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(122, 31)
        Me.DeleteButton.TabIndex = 13
        Me.DeleteButton.Text = "削除"
        Me.DeleteButton.UseVisualStyleBackColor = True
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(509, 395)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(122, 31)
        Me.CloseButton.TabIndex = 14
        Me.CloseButton.Text = "閉じる"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'FReserve
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(640, 436)
        Me.Controls.Add(Me.ReserveList)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.SetupName)
        Me.Controls.Add(Me.BodyType)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.RsvTime)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Importance)
        Me.Controls.Add(Me.DNTCheck)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.UpdateButton)
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.CloseButton)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FReserve"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "送信予約"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.RsvInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
