<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FCsvConvert
#Region "Windows フォーム デザイナーによって生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは、Windows フォーム デザイナで必要です。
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
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents FldTitle As System.Windows.Forms.ComboBox
    Public WithEvents FldPost As System.Windows.Forms.ComboBox
    Public WithEvents FldCompany As System.Windows.Forms.ComboBox
    Public WithEvents FldEmail As System.Windows.Forms.ComboBox
    Public WithEvents FldName As System.Windows.Forms.ComboBox
    Public WithEvents FldSend As System.Windows.Forms.ComboBox
    Public WithEvents FldID As System.Windows.Forms.ComboBox
    Public WithEvents ConvertNext As System.Windows.Forms.Button
    Public WithEvents TargetAccessTable As System.Windows.Forms.ComboBox
    Public WithEvents DialogOpen As System.Windows.Forms.Button
    Public WithEvents TargetAccessFile As System.Windows.Forms.TextBox
    Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FCsvConvert))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TargetAccessFile = New System.Windows.Forms.TextBox()
        Me.FldTitle = New System.Windows.Forms.ComboBox()
        Me.FldPost = New System.Windows.Forms.ComboBox()
        Me.FldCompany = New System.Windows.Forms.ComboBox()
        Me.FldEmail = New System.Windows.Forms.ComboBox()
        Me.FldName = New System.Windows.Forms.ComboBox()
        Me.FldSend = New System.Windows.Forms.ComboBox()
        Me.FldID = New System.Windows.Forms.ComboBox()
        Me.ConvertNext = New System.Windows.Forms.Button()
        Me.TargetAccessTable = New System.Windows.Forms.ComboBox()
        Me.DialogOpen = New System.Windows.Forms.Button()
        Me.CancelButton_Renamed = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TargetAccessFile
        '
        Me.TargetAccessFile.AcceptsReturn = True
        Me.TargetAccessFile.BackColor = System.Drawing.SystemColors.Window
        Me.TargetAccessFile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TargetAccessFile.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TargetAccessFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TargetAccessFile.Location = New System.Drawing.Point(19, 230)
        Me.TargetAccessFile.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TargetAccessFile.MaxLength = 0
        Me.TargetAccessFile.Name = "TargetAccessFile"
        Me.TargetAccessFile.ReadOnly = True
        Me.TargetAccessFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TargetAccessFile.Size = New System.Drawing.Size(420, 23)
        Me.TargetAccessFile.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.TargetAccessFile, "参照ボタンをクリックしてACCDBファイルを選択してください。")
        '
        'FldTitle
        '
        Me.FldTitle.BackColor = System.Drawing.SystemColors.Window
        Me.FldTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.FldTitle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FldTitle.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FldTitle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FldTitle.Location = New System.Drawing.Point(345, 390)
        Me.FldTitle.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FldTitle.MaxDropDownItems = 20
        Me.FldTitle.Name = "FldTitle"
        Me.FldTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FldTitle.Size = New System.Drawing.Size(159, 23)
        Me.FldTitle.TabIndex = 20
        '
        'FldPost
        '
        Me.FldPost.BackColor = System.Drawing.SystemColors.Window
        Me.FldPost.Cursor = System.Windows.Forms.Cursors.Default
        Me.FldPost.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FldPost.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FldPost.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FldPost.Location = New System.Drawing.Point(345, 360)
        Me.FldPost.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FldPost.MaxDropDownItems = 20
        Me.FldPost.Name = "FldPost"
        Me.FldPost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FldPost.Size = New System.Drawing.Size(159, 23)
        Me.FldPost.TabIndex = 19
        '
        'FldCompany
        '
        Me.FldCompany.BackColor = System.Drawing.SystemColors.Window
        Me.FldCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.FldCompany.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FldCompany.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FldCompany.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FldCompany.Location = New System.Drawing.Point(345, 330)
        Me.FldCompany.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FldCompany.MaxDropDownItems = 20
        Me.FldCompany.Name = "FldCompany"
        Me.FldCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FldCompany.Size = New System.Drawing.Size(159, 23)
        Me.FldCompany.TabIndex = 18
        '
        'FldEmail
        '
        Me.FldEmail.BackColor = System.Drawing.SystemColors.Window
        Me.FldEmail.Cursor = System.Windows.Forms.Cursors.Default
        Me.FldEmail.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FldEmail.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FldEmail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FldEmail.Location = New System.Drawing.Point(103, 420)
        Me.FldEmail.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FldEmail.MaxDropDownItems = 20
        Me.FldEmail.Name = "FldEmail"
        Me.FldEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FldEmail.Size = New System.Drawing.Size(159, 23)
        Me.FldEmail.TabIndex = 17
        '
        'FldName
        '
        Me.FldName.BackColor = System.Drawing.SystemColors.Window
        Me.FldName.Cursor = System.Windows.Forms.Cursors.Default
        Me.FldName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FldName.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FldName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FldName.Location = New System.Drawing.Point(103, 390)
        Me.FldName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FldName.MaxDropDownItems = 20
        Me.FldName.Name = "FldName"
        Me.FldName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FldName.Size = New System.Drawing.Size(159, 23)
        Me.FldName.TabIndex = 16
        '
        'FldSend
        '
        Me.FldSend.BackColor = System.Drawing.SystemColors.Window
        Me.FldSend.Cursor = System.Windows.Forms.Cursors.Default
        Me.FldSend.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FldSend.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FldSend.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FldSend.Location = New System.Drawing.Point(103, 360)
        Me.FldSend.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FldSend.MaxDropDownItems = 20
        Me.FldSend.Name = "FldSend"
        Me.FldSend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FldSend.Size = New System.Drawing.Size(159, 23)
        Me.FldSend.TabIndex = 15
        '
        'FldID
        '
        Me.FldID.BackColor = System.Drawing.SystemColors.Window
        Me.FldID.Cursor = System.Windows.Forms.Cursors.Default
        Me.FldID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FldID.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FldID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FldID.Location = New System.Drawing.Point(103, 330)
        Me.FldID.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FldID.MaxDropDownItems = 20
        Me.FldID.Name = "FldID"
        Me.FldID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FldID.Size = New System.Drawing.Size(159, 23)
        Me.FldID.TabIndex = 14
        '
        'ConvertNext
        '
        Me.ConvertNext.BackColor = System.Drawing.SystemColors.Control
        Me.ConvertNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.ConvertNext.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ConvertNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ConvertNext.Location = New System.Drawing.Point(299, 460)
        Me.ConvertNext.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ConvertNext.Name = "ConvertNext"
        Me.ConvertNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ConvertNext.Size = New System.Drawing.Size(104, 31)
        Me.ConvertNext.TabIndex = 6
        Me.ConvertNext.Text = "次へ(&N) "
        Me.ConvertNext.UseVisualStyleBackColor = False
        '
        'TargetAccessTable
        '
        Me.TargetAccessTable.BackColor = System.Drawing.SystemColors.Window
        Me.TargetAccessTable.Cursor = System.Windows.Forms.Cursors.Default
        Me.TargetAccessTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TargetAccessTable.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TargetAccessTable.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TargetAccessTable.Location = New System.Drawing.Point(19, 260)
        Me.TargetAccessTable.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TargetAccessTable.Name = "TargetAccessTable"
        Me.TargetAccessTable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TargetAccessTable.Size = New System.Drawing.Size(196, 23)
        Me.TargetAccessTable.TabIndex = 4
        '
        'DialogOpen
        '
        Me.DialogOpen.BackColor = System.Drawing.SystemColors.Control
        Me.DialogOpen.Cursor = System.Windows.Forms.Cursors.Default
        Me.DialogOpen.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DialogOpen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DialogOpen.Location = New System.Drawing.Point(448, 230)
        Me.DialogOpen.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DialogOpen.Name = "DialogOpen"
        Me.DialogOpen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DialogOpen.Size = New System.Drawing.Size(66, 25)
        Me.DialogOpen.TabIndex = 3
        Me.DialogOpen.Text = "参照"
        Me.DialogOpen.UseVisualStyleBackColor = False
        '
        'CancelButton_Renamed
        '
        Me.CancelButton_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton_Renamed.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton_Renamed.Location = New System.Drawing.Point(411, 460)
        Me.CancelButton_Renamed.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
        Me.CancelButton_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton_Renamed.Size = New System.Drawing.Size(104, 31)
        Me.CancelButton_Renamed.TabIndex = 1
        Me.CancelButton_Renamed.Text = "キャンセル"
        Me.CancelButton_Renamed.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(9, 300)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(458, 21)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "下記の名称に対応するデータベースのフィールド名を選択してください。"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(9, 210)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(337, 21)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "コンバート先ACCDBファイルとテーブルの選択"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(269, 390)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(68, 21)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "役職"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(269, 360)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(68, 21)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "所属"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(269, 330)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(68, 21)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "会社名"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(19, 420)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(76, 21)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "EMail"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(19, 390)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(76, 21)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "名前"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(9, 360)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(85, 21)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "送信チェック"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(19, 330)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(76, 21)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "ID"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(9, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(169, 21)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "CSVファイル内容確認"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(12, 35)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(505, 158)
        Me.DataGridView1.TabIndex = 25
        '
        'FCsvConvert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(524, 504)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.FldTitle)
        Me.Controls.Add(Me.FldPost)
        Me.Controls.Add(Me.FldCompany)
        Me.Controls.Add(Me.FldEmail)
        Me.Controls.Add(Me.FldName)
        Me.Controls.Add(Me.FldSend)
        Me.Controls.Add(Me.FldID)
        Me.Controls.Add(Me.ConvertNext)
        Me.Controls.Add(Me.TargetAccessTable)
        Me.Controls.Add(Me.DialogOpen)
        Me.Controls.Add(Me.TargetAccessFile)
        Me.Controls.Add(Me.CancelButton_Renamed)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FCsvConvert"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "コンバート準備"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
#End Region 
End Class
