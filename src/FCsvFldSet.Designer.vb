<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FCsvFldSet
#Region "Windows フォーム デザイナーで生成されたコード "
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
    Public WithEvents BackButton As System.Windows.Forms.Button
    Public WithEvents TargetAccessTable As System.Windows.Forms.TextBox
    Public WithEvents TargetAccessFile As System.Windows.Forms.TextBox
    Public WithEvents ConvertButton As System.Windows.Forms.Button
    Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
    Public WithEvents ComboBox0 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox9 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox10 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox11 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox12 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox13 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox14 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox15 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox16 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox17 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox18 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox19 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox20 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox21 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox22 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox23 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox24 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox25 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox26 As System.Windows.Forms.ComboBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents dbLabel26 As System.Windows.Forms.Label
	Public WithEvents dbLabel25 As System.Windows.Forms.Label
	Public WithEvents dbLabel24 As System.Windows.Forms.Label
	Public WithEvents dbLabel23 As System.Windows.Forms.Label
	Public WithEvents dbLabel22 As System.Windows.Forms.Label
	Public WithEvents dbLabel21 As System.Windows.Forms.Label
	Public WithEvents dbLabel20 As System.Windows.Forms.Label
	Public WithEvents dbLabel19 As System.Windows.Forms.Label
	Public WithEvents dbLabel18 As System.Windows.Forms.Label
	Public WithEvents dbLabel17 As System.Windows.Forms.Label
	Public WithEvents dbLabel16 As System.Windows.Forms.Label
	Public WithEvents dbLabel15 As System.Windows.Forms.Label
	Public WithEvents dbLabel14 As System.Windows.Forms.Label
	Public WithEvents dbLabel13 As System.Windows.Forms.Label
	Public WithEvents dbLabel12 As System.Windows.Forms.Label
	Public WithEvents dbLabel11 As System.Windows.Forms.Label
	Public WithEvents dbLabel10 As System.Windows.Forms.Label
	Public WithEvents dbLabel9 As System.Windows.Forms.Label
	Public WithEvents dbLabel8 As System.Windows.Forms.Label
	Public WithEvents dbLabel7 As System.Windows.Forms.Label
    Public WithEvents Label38 As System.Windows.Forms.Label
	Public WithEvents Label36 As System.Windows.Forms.Label
	Public WithEvents dbLabel0 As System.Windows.Forms.Label
	Public WithEvents dbLabel3 As System.Windows.Forms.Label
	Public WithEvents dbLabel2 As System.Windows.Forms.Label
	Public WithEvents dbLabel1 As System.Windows.Forms.Label
	Public WithEvents dbLabel4 As System.Windows.Forms.Label
	Public WithEvents dbLabel5 As System.Windows.Forms.Label
	Public WithEvents dbLabel6 As System.Windows.Forms.Label
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。
    'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FCsvFldSet))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BackButton = New System.Windows.Forms.Button()
        Me.TargetAccessTable = New System.Windows.Forms.TextBox()
        Me.TargetAccessFile = New System.Windows.Forms.TextBox()
        Me.ConvertButton = New System.Windows.Forms.Button()
        Me.CancelButton_Renamed = New System.Windows.Forms.Button()
        Me.ComboBox0 = New System.Windows.Forms.ComboBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.ComboBox9 = New System.Windows.Forms.ComboBox()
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
        Me.ComboBox20 = New System.Windows.Forms.ComboBox()
        Me.ComboBox21 = New System.Windows.Forms.ComboBox()
        Me.ComboBox22 = New System.Windows.Forms.ComboBox()
        Me.ComboBox23 = New System.Windows.Forms.ComboBox()
        Me.ComboBox24 = New System.Windows.Forms.ComboBox()
        Me.ComboBox25 = New System.Windows.Forms.ComboBox()
        Me.ComboBox26 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dbLabel26 = New System.Windows.Forms.Label()
        Me.dbLabel25 = New System.Windows.Forms.Label()
        Me.dbLabel24 = New System.Windows.Forms.Label()
        Me.dbLabel23 = New System.Windows.Forms.Label()
        Me.dbLabel22 = New System.Windows.Forms.Label()
        Me.dbLabel21 = New System.Windows.Forms.Label()
        Me.dbLabel20 = New System.Windows.Forms.Label()
        Me.dbLabel19 = New System.Windows.Forms.Label()
        Me.dbLabel18 = New System.Windows.Forms.Label()
        Me.dbLabel17 = New System.Windows.Forms.Label()
        Me.dbLabel16 = New System.Windows.Forms.Label()
        Me.dbLabel15 = New System.Windows.Forms.Label()
        Me.dbLabel14 = New System.Windows.Forms.Label()
        Me.dbLabel13 = New System.Windows.Forms.Label()
        Me.dbLabel12 = New System.Windows.Forms.Label()
        Me.dbLabel11 = New System.Windows.Forms.Label()
        Me.dbLabel10 = New System.Windows.Forms.Label()
        Me.dbLabel9 = New System.Windows.Forms.Label()
        Me.dbLabel8 = New System.Windows.Forms.Label()
        Me.dbLabel7 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.dbLabel0 = New System.Windows.Forms.Label()
        Me.dbLabel3 = New System.Windows.Forms.Label()
        Me.dbLabel2 = New System.Windows.Forms.Label()
        Me.dbLabel1 = New System.Windows.Forms.Label()
        Me.dbLabel4 = New System.Windows.Forms.Label()
        Me.dbLabel5 = New System.Windows.Forms.Label()
        Me.dbLabel6 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'BackButton
        '
        Me.BackButton.BackColor = System.Drawing.SystemColors.Control
        Me.BackButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.BackButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BackButton.Location = New System.Drawing.Point(513, 410)
        Me.BackButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BackButton.Name = "BackButton"
        Me.BackButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BackButton.Size = New System.Drawing.Size(113, 31)
        Me.BackButton.TabIndex = 63
        Me.BackButton.Text = "戻る(&B)"
        Me.BackButton.UseVisualStyleBackColor = False
        '
        'TargetAccessTable
        '
        Me.TargetAccessTable.AcceptsReturn = True
        Me.TargetAccessTable.BackColor = System.Drawing.SystemColors.Window
        Me.TargetAccessTable.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TargetAccessTable.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TargetAccessTable.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TargetAccessTable.Location = New System.Drawing.Point(261, 430)
        Me.TargetAccessTable.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TargetAccessTable.MaxLength = 0
        Me.TargetAccessTable.Name = "TargetAccessTable"
        Me.TargetAccessTable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TargetAccessTable.Size = New System.Drawing.Size(112, 23)
        Me.TargetAccessTable.TabIndex = 39
        Me.TargetAccessTable.Visible = False
        '
        'TargetAccessFile
        '
        Me.TargetAccessFile.AcceptsReturn = True
        Me.TargetAccessFile.BackColor = System.Drawing.SystemColors.Window
        Me.TargetAccessFile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TargetAccessFile.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TargetAccessFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TargetAccessFile.Location = New System.Drawing.Point(261, 410)
        Me.TargetAccessFile.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TargetAccessFile.MaxLength = 0
        Me.TargetAccessFile.Name = "TargetAccessFile"
        Me.TargetAccessFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TargetAccessFile.Size = New System.Drawing.Size(112, 23)
        Me.TargetAccessFile.TabIndex = 38
        Me.TargetAccessFile.Visible = False
        '
        'ConvertButton
        '
        Me.ConvertButton.BackColor = System.Drawing.SystemColors.Control
        Me.ConvertButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ConvertButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ConvertButton.Location = New System.Drawing.Point(635, 410)
        Me.ConvertButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ConvertButton.Name = "ConvertButton"
        Me.ConvertButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ConvertButton.Size = New System.Drawing.Size(113, 31)
        Me.ConvertButton.TabIndex = 28
        Me.ConvertButton.Text = "コンバート(&C)"
        Me.ConvertButton.UseVisualStyleBackColor = False
        '
        'CancelButton_Renamed
        '
        Me.CancelButton_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton_Renamed.Location = New System.Drawing.Point(392, 410)
        Me.CancelButton_Renamed.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
        Me.CancelButton_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton_Renamed.Size = New System.Drawing.Size(113, 31)
        Me.CancelButton_Renamed.TabIndex = 27
        Me.CancelButton_Renamed.Text = "キャンセル"
        Me.CancelButton_Renamed.UseVisualStyleBackColor = False
        '
        'ComboBox0
        '
        Me.ComboBox0.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox0.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox0.Enabled = False
        Me.ComboBox0.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox0.Location = New System.Drawing.Point(261, 390)
        Me.ComboBox0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBox0.Name = "ComboBox0"
        Me.ComboBox0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox0.Size = New System.Drawing.Size(112, 23)
        Me.ComboBox0.TabIndex = 26
        Me.ComboBox0.TabStop = False
        Me.ComboBox0.Visible = False
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox1.Location = New System.Drawing.Point(121, 110)
        Me.ComboBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBox1.MaxDropDownItems = 20
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox1.Size = New System.Drawing.Size(122, 23)
        Me.ComboBox1.TabIndex = 25
        '
        'ComboBox2
        '
        Me.ComboBox2.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox2.Location = New System.Drawing.Point(121, 140)
        Me.ComboBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBox2.MaxDropDownItems = 20
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox2.Size = New System.Drawing.Size(122, 23)
        Me.ComboBox2.TabIndex = 24
        '
        'ComboBox3
        '
        Me.ComboBox3.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox3.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox3.Location = New System.Drawing.Point(121, 170)
        Me.ComboBox3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBox3.MaxDropDownItems = 20
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox3.Size = New System.Drawing.Size(122, 23)
        Me.ComboBox3.TabIndex = 23
        '
        'ComboBox4
        '
        Me.ComboBox4.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox4.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox4.Location = New System.Drawing.Point(121, 200)
        Me.ComboBox4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBox4.MaxDropDownItems = 20
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox4.Size = New System.Drawing.Size(122, 23)
        Me.ComboBox4.TabIndex = 22
        '
        'ComboBox5
        '
        Me.ComboBox5.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox5.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox5.Location = New System.Drawing.Point(121, 230)
        Me.ComboBox5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBox5.MaxDropDownItems = 20
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox5.Size = New System.Drawing.Size(122, 23)
        Me.ComboBox5.TabIndex = 21
        '
        'ComboBox6
        '
        Me.ComboBox6.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox6.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox6.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox6.Location = New System.Drawing.Point(121, 260)
        Me.ComboBox6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBox6.MaxDropDownItems = 20
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox6.Size = New System.Drawing.Size(122, 23)
        Me.ComboBox6.TabIndex = 20
        '
        'ComboBox7
        '
        Me.ComboBox7.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox7.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox7.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox7.Location = New System.Drawing.Point(373, 80)
        Me.ComboBox7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBox7.MaxDropDownItems = 20
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox7.Size = New System.Drawing.Size(122, 23)
        Me.ComboBox7.TabIndex = 19
        '
        'ComboBox8
        '
        Me.ComboBox8.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox8.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox8.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox8.Location = New System.Drawing.Point(373, 110)
        Me.ComboBox8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBox8.MaxDropDownItems = 20
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox8.Size = New System.Drawing.Size(122, 23)
        Me.ComboBox8.TabIndex = 18
        '
        'ComboBox9
        '
        Me.ComboBox9.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox9.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox9.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox9.Location = New System.Drawing.Point(373, 140)
        Me.ComboBox9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBox9.MaxDropDownItems = 20
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox9.Size = New System.Drawing.Size(122, 23)
        Me.ComboBox9.TabIndex = 17
        '
        'ComboBox10
        '
        Me.ComboBox10.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox10.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox10.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox10.Location = New System.Drawing.Point(373, 170)
        Me.ComboBox10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBox10.MaxDropDownItems = 20
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox10.Size = New System.Drawing.Size(122, 23)
        Me.ComboBox10.TabIndex = 16
        '
        'ComboBox11
        '
        Me.ComboBox11.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox11.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox11.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox11.Location = New System.Drawing.Point(373, 200)
        Me.ComboBox11.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBox11.MaxDropDownItems = 20
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox11.Size = New System.Drawing.Size(122, 23)
        Me.ComboBox11.TabIndex = 15
        '
        'ComboBox12
        '
        Me.ComboBox12.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox12.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox12.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox12.Location = New System.Drawing.Point(373, 240)
        Me.ComboBox12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBox12.MaxDropDownItems = 20
        Me.ComboBox12.Name = "ComboBox12"
        Me.ComboBox12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox12.Size = New System.Drawing.Size(122, 23)
        Me.ComboBox12.TabIndex = 14
        '
        'ComboBox13
        '
        Me.ComboBox13.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox13.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox13.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox13.Location = New System.Drawing.Point(373, 270)
        Me.ComboBox13.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBox13.MaxDropDownItems = 20
        Me.ComboBox13.Name = "ComboBox13"
        Me.ComboBox13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox13.Size = New System.Drawing.Size(122, 23)
        Me.ComboBox13.TabIndex = 13
        '
        'ComboBox14
        '
        Me.ComboBox14.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox14.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox14.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox14.Location = New System.Drawing.Point(373, 300)
        Me.ComboBox14.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBox14.MaxDropDownItems = 20
        Me.ComboBox14.Name = "ComboBox14"
        Me.ComboBox14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox14.Size = New System.Drawing.Size(122, 23)
        Me.ComboBox14.TabIndex = 12
        '
        'ComboBox15
        '
        Me.ComboBox15.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox15.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox15.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox15.Location = New System.Drawing.Point(373, 330)
        Me.ComboBox15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBox15.MaxDropDownItems = 20
        Me.ComboBox15.Name = "ComboBox15"
        Me.ComboBox15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox15.Size = New System.Drawing.Size(122, 23)
        Me.ComboBox15.TabIndex = 11
        '
        'ComboBox16
        '
        Me.ComboBox16.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox16.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox16.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox16.Location = New System.Drawing.Point(373, 360)
        Me.ComboBox16.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBox16.MaxDropDownItems = 20
        Me.ComboBox16.Name = "ComboBox16"
        Me.ComboBox16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox16.Size = New System.Drawing.Size(122, 23)
        Me.ComboBox16.TabIndex = 10
        '
        'ComboBox17
        '
        Me.ComboBox17.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox17.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox17.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox17.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox17.Location = New System.Drawing.Point(625, 80)
        Me.ComboBox17.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBox17.MaxDropDownItems = 20
        Me.ComboBox17.Name = "ComboBox17"
        Me.ComboBox17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox17.Size = New System.Drawing.Size(122, 23)
        Me.ComboBox17.TabIndex = 9
        '
        'ComboBox18
        '
        Me.ComboBox18.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox18.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox18.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox18.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox18.Location = New System.Drawing.Point(625, 110)
        Me.ComboBox18.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBox18.MaxDropDownItems = 20
        Me.ComboBox18.Name = "ComboBox18"
        Me.ComboBox18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox18.Size = New System.Drawing.Size(122, 23)
        Me.ComboBox18.TabIndex = 8
        '
        'ComboBox19
        '
        Me.ComboBox19.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox19.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox19.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox19.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox19.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox19.Location = New System.Drawing.Point(625, 140)
        Me.ComboBox19.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBox19.MaxDropDownItems = 20
        Me.ComboBox19.Name = "ComboBox19"
        Me.ComboBox19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox19.Size = New System.Drawing.Size(122, 23)
        Me.ComboBox19.TabIndex = 7
        '
        'ComboBox20
        '
        Me.ComboBox20.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox20.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox20.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox20.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox20.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox20.Location = New System.Drawing.Point(625, 170)
        Me.ComboBox20.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBox20.MaxDropDownItems = 20
        Me.ComboBox20.Name = "ComboBox20"
        Me.ComboBox20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox20.Size = New System.Drawing.Size(122, 23)
        Me.ComboBox20.TabIndex = 6
        '
        'ComboBox21
        '
        Me.ComboBox21.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox21.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox21.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox21.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox21.Location = New System.Drawing.Point(625, 200)
        Me.ComboBox21.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBox21.MaxDropDownItems = 20
        Me.ComboBox21.Name = "ComboBox21"
        Me.ComboBox21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox21.Size = New System.Drawing.Size(122, 23)
        Me.ComboBox21.TabIndex = 5
        '
        'ComboBox22
        '
        Me.ComboBox22.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox22.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox22.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox22.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox22.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox22.Location = New System.Drawing.Point(625, 240)
        Me.ComboBox22.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBox22.MaxDropDownItems = 20
        Me.ComboBox22.Name = "ComboBox22"
        Me.ComboBox22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox22.Size = New System.Drawing.Size(122, 23)
        Me.ComboBox22.TabIndex = 4
        '
        'ComboBox23
        '
        Me.ComboBox23.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox23.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox23.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox23.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox23.Location = New System.Drawing.Point(625, 270)
        Me.ComboBox23.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBox23.MaxDropDownItems = 20
        Me.ComboBox23.Name = "ComboBox23"
        Me.ComboBox23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox23.Size = New System.Drawing.Size(122, 23)
        Me.ComboBox23.TabIndex = 3
        '
        'ComboBox24
        '
        Me.ComboBox24.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox24.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox24.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox24.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox24.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox24.Location = New System.Drawing.Point(625, 300)
        Me.ComboBox24.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBox24.MaxDropDownItems = 20
        Me.ComboBox24.Name = "ComboBox24"
        Me.ComboBox24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox24.Size = New System.Drawing.Size(122, 23)
        Me.ComboBox24.TabIndex = 2
        '
        'ComboBox25
        '
        Me.ComboBox25.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox25.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox25.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox25.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox25.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox25.Location = New System.Drawing.Point(625, 330)
        Me.ComboBox25.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBox25.MaxDropDownItems = 20
        Me.ComboBox25.Name = "ComboBox25"
        Me.ComboBox25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox25.Size = New System.Drawing.Size(122, 23)
        Me.ComboBox25.TabIndex = 1
        '
        'ComboBox26
        '
        Me.ComboBox26.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox26.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox26.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox26.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox26.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox26.Location = New System.Drawing.Point(625, 360)
        Me.ComboBox26.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBox26.MaxDropDownItems = 20
        Me.ComboBox26.Name = "ComboBox26"
        Me.ComboBox26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox26.Size = New System.Drawing.Size(122, 23)
        Me.ComboBox26.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(121, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(83, 15)
        Me.Label4.TabIndex = 64
        Me.Label4.Text = "(オートナンバー)"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(19, 300)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(225, 141)
        Me.Label3.TabIndex = 62
        Me.Label3.Text = "【注意事項】IDと送信チェック以外の項目はすべてテキスト形式での取り込みとなります。"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(9, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(466, 15)
        Me.Label2.TabIndex = 61
        Me.Label2.Text = "ACCDBファイルのフィールド名に対して、CSVファイルのどの項目を対応させるかを指定してください。"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(625, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(101, 15)
        Me.Label1.TabIndex = 60
        Me.Label1.Text = "CSVファイル項目名"
        '
        'dbLabel26
        '
        Me.dbLabel26.AutoSize = True
        Me.dbLabel26.BackColor = System.Drawing.SystemColors.Control
        Me.dbLabel26.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbLabel26.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dbLabel26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbLabel26.Location = New System.Drawing.Point(513, 360)
        Me.dbLabel26.Name = "dbLabel26"
        Me.dbLabel26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbLabel26.Size = New System.Drawing.Size(0, 15)
        Me.dbLabel26.TabIndex = 59
        Me.dbLabel26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dbLabel25
        '
        Me.dbLabel25.AutoSize = True
        Me.dbLabel25.BackColor = System.Drawing.SystemColors.Control
        Me.dbLabel25.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbLabel25.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dbLabel25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbLabel25.Location = New System.Drawing.Point(513, 330)
        Me.dbLabel25.Name = "dbLabel25"
        Me.dbLabel25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbLabel25.Size = New System.Drawing.Size(0, 15)
        Me.dbLabel25.TabIndex = 58
        Me.dbLabel25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dbLabel24
        '
        Me.dbLabel24.AutoSize = True
        Me.dbLabel24.BackColor = System.Drawing.SystemColors.Control
        Me.dbLabel24.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbLabel24.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dbLabel24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbLabel24.Location = New System.Drawing.Point(513, 300)
        Me.dbLabel24.Name = "dbLabel24"
        Me.dbLabel24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbLabel24.Size = New System.Drawing.Size(0, 15)
        Me.dbLabel24.TabIndex = 57
        Me.dbLabel24.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dbLabel23
        '
        Me.dbLabel23.AutoSize = True
        Me.dbLabel23.BackColor = System.Drawing.SystemColors.Control
        Me.dbLabel23.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbLabel23.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dbLabel23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbLabel23.Location = New System.Drawing.Point(513, 270)
        Me.dbLabel23.Name = "dbLabel23"
        Me.dbLabel23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbLabel23.Size = New System.Drawing.Size(0, 15)
        Me.dbLabel23.TabIndex = 56
        Me.dbLabel23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dbLabel22
        '
        Me.dbLabel22.AutoSize = True
        Me.dbLabel22.BackColor = System.Drawing.SystemColors.Control
        Me.dbLabel22.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbLabel22.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dbLabel22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbLabel22.Location = New System.Drawing.Point(513, 240)
        Me.dbLabel22.Name = "dbLabel22"
        Me.dbLabel22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbLabel22.Size = New System.Drawing.Size(0, 15)
        Me.dbLabel22.TabIndex = 55
        Me.dbLabel22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dbLabel21
        '
        Me.dbLabel21.AutoSize = True
        Me.dbLabel21.BackColor = System.Drawing.SystemColors.Control
        Me.dbLabel21.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbLabel21.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dbLabel21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbLabel21.Location = New System.Drawing.Point(513, 200)
        Me.dbLabel21.Name = "dbLabel21"
        Me.dbLabel21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbLabel21.Size = New System.Drawing.Size(0, 15)
        Me.dbLabel21.TabIndex = 54
        Me.dbLabel21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dbLabel20
        '
        Me.dbLabel20.AutoSize = True
        Me.dbLabel20.BackColor = System.Drawing.SystemColors.Control
        Me.dbLabel20.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbLabel20.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dbLabel20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbLabel20.Location = New System.Drawing.Point(513, 170)
        Me.dbLabel20.Name = "dbLabel20"
        Me.dbLabel20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbLabel20.Size = New System.Drawing.Size(0, 15)
        Me.dbLabel20.TabIndex = 53
        Me.dbLabel20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dbLabel19
        '
        Me.dbLabel19.AutoSize = True
        Me.dbLabel19.BackColor = System.Drawing.SystemColors.Control
        Me.dbLabel19.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbLabel19.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dbLabel19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbLabel19.Location = New System.Drawing.Point(513, 140)
        Me.dbLabel19.Name = "dbLabel19"
        Me.dbLabel19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbLabel19.Size = New System.Drawing.Size(0, 15)
        Me.dbLabel19.TabIndex = 52
        Me.dbLabel19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dbLabel18
        '
        Me.dbLabel18.AutoSize = True
        Me.dbLabel18.BackColor = System.Drawing.SystemColors.Control
        Me.dbLabel18.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbLabel18.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dbLabel18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbLabel18.Location = New System.Drawing.Point(513, 110)
        Me.dbLabel18.Name = "dbLabel18"
        Me.dbLabel18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbLabel18.Size = New System.Drawing.Size(0, 15)
        Me.dbLabel18.TabIndex = 51
        Me.dbLabel18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dbLabel17
        '
        Me.dbLabel17.AutoSize = True
        Me.dbLabel17.BackColor = System.Drawing.SystemColors.Control
        Me.dbLabel17.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbLabel17.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dbLabel17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbLabel17.Location = New System.Drawing.Point(513, 80)
        Me.dbLabel17.Name = "dbLabel17"
        Me.dbLabel17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbLabel17.Size = New System.Drawing.Size(0, 15)
        Me.dbLabel17.TabIndex = 50
        Me.dbLabel17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dbLabel16
        '
        Me.dbLabel16.AutoSize = True
        Me.dbLabel16.BackColor = System.Drawing.SystemColors.Control
        Me.dbLabel16.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbLabel16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbLabel16.Location = New System.Drawing.Point(261, 360)
        Me.dbLabel16.Name = "dbLabel16"
        Me.dbLabel16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbLabel16.Size = New System.Drawing.Size(0, 15)
        Me.dbLabel16.TabIndex = 49
        Me.dbLabel16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dbLabel15
        '
        Me.dbLabel15.AutoSize = True
        Me.dbLabel15.BackColor = System.Drawing.SystemColors.Control
        Me.dbLabel15.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbLabel15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbLabel15.Location = New System.Drawing.Point(261, 330)
        Me.dbLabel15.Name = "dbLabel15"
        Me.dbLabel15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbLabel15.Size = New System.Drawing.Size(0, 15)
        Me.dbLabel15.TabIndex = 48
        Me.dbLabel15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dbLabel14
        '
        Me.dbLabel14.AutoSize = True
        Me.dbLabel14.BackColor = System.Drawing.SystemColors.Control
        Me.dbLabel14.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbLabel14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbLabel14.Location = New System.Drawing.Point(261, 300)
        Me.dbLabel14.Name = "dbLabel14"
        Me.dbLabel14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbLabel14.Size = New System.Drawing.Size(0, 15)
        Me.dbLabel14.TabIndex = 47
        Me.dbLabel14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dbLabel13
        '
        Me.dbLabel13.AutoSize = True
        Me.dbLabel13.BackColor = System.Drawing.SystemColors.Control
        Me.dbLabel13.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbLabel13.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dbLabel13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbLabel13.Location = New System.Drawing.Point(261, 270)
        Me.dbLabel13.Name = "dbLabel13"
        Me.dbLabel13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbLabel13.Size = New System.Drawing.Size(0, 15)
        Me.dbLabel13.TabIndex = 46
        Me.dbLabel13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dbLabel12
        '
        Me.dbLabel12.AutoSize = True
        Me.dbLabel12.BackColor = System.Drawing.SystemColors.Control
        Me.dbLabel12.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbLabel12.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dbLabel12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbLabel12.Location = New System.Drawing.Point(261, 240)
        Me.dbLabel12.Name = "dbLabel12"
        Me.dbLabel12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbLabel12.Size = New System.Drawing.Size(0, 15)
        Me.dbLabel12.TabIndex = 45
        Me.dbLabel12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dbLabel11
        '
        Me.dbLabel11.AutoSize = True
        Me.dbLabel11.BackColor = System.Drawing.SystemColors.Control
        Me.dbLabel11.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbLabel11.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dbLabel11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbLabel11.Location = New System.Drawing.Point(261, 200)
        Me.dbLabel11.Name = "dbLabel11"
        Me.dbLabel11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbLabel11.Size = New System.Drawing.Size(0, 15)
        Me.dbLabel11.TabIndex = 44
        Me.dbLabel11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dbLabel10
        '
        Me.dbLabel10.AutoSize = True
        Me.dbLabel10.BackColor = System.Drawing.SystemColors.Control
        Me.dbLabel10.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbLabel10.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dbLabel10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbLabel10.Location = New System.Drawing.Point(261, 170)
        Me.dbLabel10.Name = "dbLabel10"
        Me.dbLabel10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbLabel10.Size = New System.Drawing.Size(0, 15)
        Me.dbLabel10.TabIndex = 43
        Me.dbLabel10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dbLabel9
        '
        Me.dbLabel9.AutoSize = True
        Me.dbLabel9.BackColor = System.Drawing.SystemColors.Control
        Me.dbLabel9.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbLabel9.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dbLabel9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbLabel9.Location = New System.Drawing.Point(261, 140)
        Me.dbLabel9.Name = "dbLabel9"
        Me.dbLabel9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbLabel9.Size = New System.Drawing.Size(0, 15)
        Me.dbLabel9.TabIndex = 42
        Me.dbLabel9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dbLabel8
        '
        Me.dbLabel8.AutoSize = True
        Me.dbLabel8.BackColor = System.Drawing.SystemColors.Control
        Me.dbLabel8.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbLabel8.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dbLabel8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbLabel8.Location = New System.Drawing.Point(261, 110)
        Me.dbLabel8.Name = "dbLabel8"
        Me.dbLabel8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbLabel8.Size = New System.Drawing.Size(0, 15)
        Me.dbLabel8.TabIndex = 41
        Me.dbLabel8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dbLabel7
        '
        Me.dbLabel7.AutoSize = True
        Me.dbLabel7.BackColor = System.Drawing.SystemColors.Control
        Me.dbLabel7.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbLabel7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbLabel7.Location = New System.Drawing.Point(261, 80)
        Me.dbLabel7.Name = "dbLabel7"
        Me.dbLabel7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbLabel7.Size = New System.Drawing.Size(0, 15)
        Me.dbLabel7.TabIndex = 40
        Me.dbLabel7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.SystemColors.Control
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(373, 58)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(101, 15)
        Me.Label38.TabIndex = 37
        Me.Label38.Text = "CSVファイル項目名"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.SystemColors.Control
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(121, 58)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(101, 15)
        Me.Label36.TabIndex = 36
        Me.Label36.Text = "CSVファイル項目名"
        '
        'dbLabel0
        '
        Me.dbLabel0.BackColor = System.Drawing.SystemColors.Control
        Me.dbLabel0.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbLabel0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbLabel0.Location = New System.Drawing.Point(9, 80)
        Me.dbLabel0.Name = "dbLabel0"
        Me.dbLabel0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbLabel0.Size = New System.Drawing.Size(104, 21)
        Me.dbLabel0.TabIndex = 35
        Me.dbLabel0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dbLabel3
        '
        Me.dbLabel3.AutoSize = True
        Me.dbLabel3.BackColor = System.Drawing.SystemColors.Control
        Me.dbLabel3.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbLabel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbLabel3.Location = New System.Drawing.Point(9, 170)
        Me.dbLabel3.Name = "dbLabel3"
        Me.dbLabel3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbLabel3.Size = New System.Drawing.Size(0, 15)
        Me.dbLabel3.TabIndex = 34
        Me.dbLabel3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dbLabel2
        '
        Me.dbLabel2.AutoSize = True
        Me.dbLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.dbLabel2.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbLabel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbLabel2.Location = New System.Drawing.Point(9, 140)
        Me.dbLabel2.Name = "dbLabel2"
        Me.dbLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbLabel2.Size = New System.Drawing.Size(0, 15)
        Me.dbLabel2.TabIndex = 33
        Me.dbLabel2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dbLabel1
        '
        Me.dbLabel1.AutoSize = True
        Me.dbLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.dbLabel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbLabel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbLabel1.Location = New System.Drawing.Point(9, 110)
        Me.dbLabel1.Name = "dbLabel1"
        Me.dbLabel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbLabel1.Size = New System.Drawing.Size(0, 15)
        Me.dbLabel1.TabIndex = 32
        Me.dbLabel1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dbLabel4
        '
        Me.dbLabel4.AutoSize = True
        Me.dbLabel4.BackColor = System.Drawing.SystemColors.Control
        Me.dbLabel4.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbLabel4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbLabel4.Location = New System.Drawing.Point(9, 200)
        Me.dbLabel4.Name = "dbLabel4"
        Me.dbLabel4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbLabel4.Size = New System.Drawing.Size(0, 15)
        Me.dbLabel4.TabIndex = 31
        Me.dbLabel4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dbLabel5
        '
        Me.dbLabel5.AutoSize = True
        Me.dbLabel5.BackColor = System.Drawing.SystemColors.Control
        Me.dbLabel5.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbLabel5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbLabel5.Location = New System.Drawing.Point(9, 230)
        Me.dbLabel5.Name = "dbLabel5"
        Me.dbLabel5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbLabel5.Size = New System.Drawing.Size(0, 15)
        Me.dbLabel5.TabIndex = 30
        Me.dbLabel5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dbLabel6
        '
        Me.dbLabel6.AutoSize = True
        Me.dbLabel6.BackColor = System.Drawing.SystemColors.Control
        Me.dbLabel6.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbLabel6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbLabel6.Location = New System.Drawing.Point(9, 260)
        Me.dbLabel6.Name = "dbLabel6"
        Me.dbLabel6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbLabel6.Size = New System.Drawing.Size(0, 15)
        Me.dbLabel6.TabIndex = 29
        Me.dbLabel6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FCsvFldSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(771, 460)
        Me.Controls.Add(Me.BackButton)
        Me.Controls.Add(Me.TargetAccessTable)
        Me.Controls.Add(Me.TargetAccessFile)
        Me.Controls.Add(Me.ConvertButton)
        Me.Controls.Add(Me.CancelButton_Renamed)
        Me.Controls.Add(Me.ComboBox0)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.ComboBox4)
        Me.Controls.Add(Me.ComboBox5)
        Me.Controls.Add(Me.ComboBox6)
        Me.Controls.Add(Me.ComboBox7)
        Me.Controls.Add(Me.ComboBox8)
        Me.Controls.Add(Me.ComboBox9)
        Me.Controls.Add(Me.ComboBox10)
        Me.Controls.Add(Me.ComboBox11)
        Me.Controls.Add(Me.ComboBox12)
        Me.Controls.Add(Me.ComboBox13)
        Me.Controls.Add(Me.ComboBox14)
        Me.Controls.Add(Me.ComboBox15)
        Me.Controls.Add(Me.ComboBox16)
        Me.Controls.Add(Me.ComboBox17)
        Me.Controls.Add(Me.ComboBox18)
        Me.Controls.Add(Me.ComboBox19)
        Me.Controls.Add(Me.ComboBox20)
        Me.Controls.Add(Me.ComboBox21)
        Me.Controls.Add(Me.ComboBox22)
        Me.Controls.Add(Me.ComboBox23)
        Me.Controls.Add(Me.ComboBox24)
        Me.Controls.Add(Me.ComboBox25)
        Me.Controls.Add(Me.ComboBox26)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dbLabel26)
        Me.Controls.Add(Me.dbLabel25)
        Me.Controls.Add(Me.dbLabel24)
        Me.Controls.Add(Me.dbLabel23)
        Me.Controls.Add(Me.dbLabel22)
        Me.Controls.Add(Me.dbLabel21)
        Me.Controls.Add(Me.dbLabel20)
        Me.Controls.Add(Me.dbLabel19)
        Me.Controls.Add(Me.dbLabel18)
        Me.Controls.Add(Me.dbLabel17)
        Me.Controls.Add(Me.dbLabel16)
        Me.Controls.Add(Me.dbLabel15)
        Me.Controls.Add(Me.dbLabel14)
        Me.Controls.Add(Me.dbLabel13)
        Me.Controls.Add(Me.dbLabel12)
        Me.Controls.Add(Me.dbLabel11)
        Me.Controls.Add(Me.dbLabel10)
        Me.Controls.Add(Me.dbLabel9)
        Me.Controls.Add(Me.dbLabel8)
        Me.Controls.Add(Me.dbLabel7)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.dbLabel0)
        Me.Controls.Add(Me.dbLabel3)
        Me.Controls.Add(Me.dbLabel2)
        Me.Controls.Add(Me.dbLabel1)
        Me.Controls.Add(Me.dbLabel4)
        Me.Controls.Add(Me.dbLabel5)
        Me.Controls.Add(Me.dbLabel6)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FCsvFldSet"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "フィールド設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
