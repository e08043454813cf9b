Partial Class FConnectRule
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナーで生成されたコード "
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponentPart3()
		Me.defDatabaseName.Size = New System.Drawing.Size(140, 35)
		Me.defDatabaseName.TabIndex = 20
		Me._SSTab1_TabPage2.Controls.Add(Label4)
		Me._SSTab1_TabPage2.Controls.Add(CheckBox19)
		Me._SSTab1_TabPage2.Controls.Add(CheckBox18)
		Me._SSTab1_TabPage2.Controls.Add(CheckBox17)
		Me._SSTab1_TabPage2.Controls.Add(CheckBox16)
		Me._SSTab1_TabPage2.Controls.Add(CheckBox15)
		Me._SSTab1_TabPage2.Controls.Add(CheckBox14)
		Me._SSTab1_TabPage2.Controls.Add(CheckBox13)
		Me._SSTab1_TabPage2.Controls.Add(CheckBox12)
		Me._SSTab1_TabPage2.Controls.Add(CheckBox11)
		Me._SSTab1_TabPage2.Controls.Add(CheckBox10)
		Me._SSTab1_TabPage2.Controls.Add(CheckBox9)
		Me._SSTab1_TabPage2.Controls.Add(CheckBox8)
		Me._SSTab1_TabPage2.Controls.Add(CheckBox7)
		Me._SSTab1_TabPage2.Controls.Add(CheckBox6)
		Me._SSTab1_TabPage2.Controls.Add(CheckBox5)
		Me._SSTab1_TabPage2.Controls.Add(CheckBox4)
		Me._SSTab1_TabPage2.Controls.Add(CheckBox3)
		Me._SSTab1_TabPage2.Controls.Add(CheckBox2)
		Me._SSTab1_TabPage2.Controls.Add(CheckBox1)
		Me._SSTab1_TabPage2.Controls.Add(CheckBox0)
		Me._SSTab1_TabPage2.Controls.Add(Label26)
		Me._SSTab1_TabPage2.Controls.Add(Label29)
		Me._SSTab1_TabPage2.Controls.Add(Label31)
		Me._SSTab1_TabPage2.Controls.Add(Label32)
		Me._SSTab1_TabPage2.Controls.Add(Label33)
		Me._SSTab1_TabPage2.Controls.Add(Label34)
		Me._SSTab1_TabPage2.Controls.Add(Label35)
		Me._SSTab1_TabPage2.Controls.Add(Label36)
		Me._SSTab1_TabPage2.Controls.Add(Label37)
		Me._SSTab1_TabPage2.Controls.Add(Label38)
		Me._SSTab1_TabPage2.Controls.Add(Label39)
		Me._SSTab1_TabPage2.Controls.Add(Label5)
		Me._SSTab1_TabPage2.Controls.Add(Label40)
		Me._SSTab1_TabPage2.Controls.Add(Label41)
		Me._SSTab1_TabPage2.Controls.Add(Label42)
		Me._SSTab1_TabPage2.Controls.Add(Label43)
		Me._SSTab1_TabPage2.Controls.Add(Label44)
		Me._SSTab1_TabPage2.Controls.Add(Label45)
		Me._SSTab1_TabPage2.Controls.Add(Label46)
		Me._SSTab1_TabPage2.Controls.Add(Label47)
		Me._SSTab1_TabPage2.Controls.Add(Label48)
		Me._SSTab1_TabPage2.Controls.Add(ComboBox6)
		Me._SSTab1_TabPage2.Controls.Add(ComboBox5)
		Me._SSTab1_TabPage2.Controls.Add(ComboBox4)
		Me._SSTab1_TabPage2.Controls.Add(ComboBox3)
		Me._SSTab1_TabPage2.Controls.Add(ComboBox2)
		Me._SSTab1_TabPage2.Controls.Add(ComboBox1)
		Me._SSTab1_TabPage2.Controls.Add(ComboBox0)
		Me._SSTab1_TabPage2.Controls.Add(ComboBox7)
		Me._SSTab1_TabPage2.Controls.Add(ComboBox8)
		Me._SSTab1_TabPage2.Controls.Add(ComboBox9)
		Me._SSTab1_TabPage2.Controls.Add(Frame5)
		Me._SSTab1_TabPage2.Controls.Add(InsertFlag)
		Me._SSTab1_TabPage2.Controls.Add(ComboBox10)
		Me._SSTab1_TabPage2.Controls.Add(ComboBox11)
		Me._SSTab1_TabPage2.Controls.Add(ComboBox12)
		Me._SSTab1_TabPage2.Controls.Add(ComboBox13)
		Me._SSTab1_TabPage2.Controls.Add(ComboBox14)
		Me._SSTab1_TabPage2.Controls.Add(ComboBox15)
		Me._SSTab1_TabPage2.Controls.Add(ComboBox16)
		Me._SSTab1_TabPage2.Controls.Add(ComboBox17)
		Me._SSTab1_TabPage2.Controls.Add(ComboBox18)
		Me._SSTab1_TabPage2.Controls.Add(ComboBox19)
		Me._SSTab1_TabPage2.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._SSTab1_TabPage2.Location = New System.Drawing.Point(8, 29)
		Me._SSTab1_TabPage2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me._SSTab1_TabPage2.Name = "_SSTab1_TabPage2"
		Me._SSTab1_TabPage2.Size = New System.Drawing.Size(731, 550)
		Me._SSTab1_TabPage2.TabIndex = 2
		Me._SSTab1_TabPage2.Text = "挿入文字"
		Me._SSTab1_TabPage2.UseVisualStyleBackColor = True
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.ForeColor = System.Drawing.Color.Red
		Me.Label4.Location = New System.Drawing.Point(44, 397)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(998, 29)
		Me.Label4.TabIndex = 124
		Me.Label4.Text = "※ご注意：チェックボックスを選択すると指定したフィールドに値がない場合でもエラーと判断せず送信します。"
		'
		'CheckBox19
		'
		Me.CheckBox19.AutoSize = True
		Me.CheckBox19.Location = New System.Drawing.Point(687, 356)
		Me.CheckBox19.Name = "CheckBox19"
		Me.CheckBox19.Size = New System.Drawing.Size(28, 27)
		Me.CheckBox19.TabIndex = 123
		Me.CheckBox19.UseVisualStyleBackColor = True
		'
		'CheckBox18
		'
		Me.CheckBox18.AutoSize = True
		Me.CheckBox18.Location = New System.Drawing.Point(687, 326)
		Me.CheckBox18.Name = "CheckBox18"
		Me.CheckBox18.Size = New System.Drawing.Size(28, 27)
		Me.CheckBox18.TabIndex = 122
		Me.CheckBox18.UseVisualStyleBackColor = True
		'
		'CheckBox17
		'
		Me.CheckBox17.AutoSize = True
		Me.CheckBox17.Location = New System.Drawing.Point(687, 296)
		Me.CheckBox17.Name = "CheckBox17"
		Me.CheckBox17.Size = New System.Drawing.Size(28, 27)
		Me.CheckBox17.TabIndex = 121
		Me.CheckBox17.UseVisualStyleBackColor = True
		'
		'CheckBox16
		'
		Me.CheckBox16.AutoSize = True
		Me.CheckBox16.Location = New System.Drawing.Point(687, 266)
		Me.CheckBox16.Name = "CheckBox16"
		Me.CheckBox16.Size = New System.Drawing.Size(28, 27)
		Me.CheckBox16.TabIndex = 120
		Me.CheckBox16.UseVisualStyleBackColor = True
		'
		'CheckBox15
		'
		Me.CheckBox15.AutoSize = True
		Me.CheckBox15.Location = New System.Drawing.Point(687, 236)
		Me.CheckBox15.Name = "CheckBox15"
		Me.CheckBox15.Size = New System.Drawing.Size(28, 27)
		Me.CheckBox15.TabIndex = 119
		Me.CheckBox15.UseVisualStyleBackColor = True
		'
		'CheckBox14
		'
		Me.CheckBox14.AutoSize = True
		Me.CheckBox14.Location = New System.Drawing.Point(687, 206)
		Me.CheckBox14.Name = "CheckBox14"
		Me.CheckBox14.Size = New System.Drawing.Size(28, 27)
		Me.CheckBox14.TabIndex = 118
		Me.CheckBox14.UseVisualStyleBackColor = True
		'
		'CheckBox13
		'
		Me.CheckBox13.AutoSize = True
		Me.CheckBox13.Location = New System.Drawing.Point(687, 176)
		Me.CheckBox13.Name = "CheckBox13"
		Me.CheckBox13.Size = New System.Drawing.Size(28, 27)
		Me.CheckBox13.TabIndex = 117
		Me.CheckBox13.UseVisualStyleBackColor = True
		'
		'CheckBox12
		'
		Me.CheckBox12.AutoSize = True
		Me.CheckBox12.Location = New System.Drawing.Point(687, 146)
		Me.CheckBox12.Name = "CheckBox12"
		Me.CheckBox12.Size = New System.Drawing.Size(28, 27)
		Me.CheckBox12.TabIndex = 116
		Me.CheckBox12.UseVisualStyleBackColor = True
		'
		'CheckBox11
		'
		Me.CheckBox11.AutoSize = True
		Me.CheckBox11.Location = New System.Drawing.Point(687, 116)
		Me.CheckBox11.Name = "CheckBox11"
		Me.CheckBox11.Size = New System.Drawing.Size(28, 27)
		Me.CheckBox11.TabIndex = 115
		Me.CheckBox11.UseVisualStyleBackColor = True
		'
		'CheckBox10
		'
		Me.CheckBox10.AutoSize = True
		Me.CheckBox10.Location = New System.Drawing.Point(687, 86)
		Me.CheckBox10.Name = "CheckBox10"
		Me.CheckBox10.Size = New System.Drawing.Size(28, 27)
		Me.CheckBox10.TabIndex = 114
		Me.CheckBox10.UseVisualStyleBackColor = True
		'
		'CheckBox9
		'
		Me.CheckBox9.AutoSize = True
		Me.CheckBox9.Location = New System.Drawing.Point(325, 356)
		Me.CheckBox9.Name = "CheckBox9"
		Me.CheckBox9.Size = New System.Drawing.Size(28, 27)
		Me.CheckBox9.TabIndex = 113
		Me.CheckBox9.UseVisualStyleBackColor = True
		'
		'CheckBox8
		'
		Me.CheckBox8.AutoSize = True
		Me.CheckBox8.Location = New System.Drawing.Point(325, 326)
		Me.CheckBox8.Name = "CheckBox8"
		Me.CheckBox8.Size = New System.Drawing.Size(28, 27)
		Me.CheckBox8.TabIndex = 112
		Me.CheckBox8.UseVisualStyleBackColor = True
		'
		'CheckBox7
		'
		Me.CheckBox7.AutoSize = True
		Me.CheckBox7.Location = New System.Drawing.Point(325, 296)
		Me.CheckBox7.Name = "CheckBox7"
		Me.CheckBox7.Size = New System.Drawing.Size(28, 27)
		Me.CheckBox7.TabIndex = 111
		Me.CheckBox7.UseVisualStyleBackColor = True
		'
		'CheckBox6
		'
		Me.CheckBox6.AutoSize = True
		Me.CheckBox6.Location = New System.Drawing.Point(325, 266)
		Me.CheckBox6.Name = "CheckBox6"
		Me.CheckBox6.Size = New System.Drawing.Size(28, 27)
		Me.CheckBox6.TabIndex = 110
		Me.CheckBox6.UseVisualStyleBackColor = True
		'
		'CheckBox5
		'
		Me.CheckBox5.AutoSize = True
		Me.CheckBox5.Location = New System.Drawing.Point(325, 236)
		Me.CheckBox5.Name = "CheckBox5"
		Me.CheckBox5.Size = New System.Drawing.Size(28, 27)
		Me.CheckBox5.TabIndex = 109
		Me.CheckBox5.UseVisualStyleBackColor = True
		'
		'CheckBox4
		'
		Me.CheckBox4.AutoSize = True
		Me.CheckBox4.Location = New System.Drawing.Point(325, 206)
		Me.CheckBox4.Name = "CheckBox4"
		Me.CheckBox4.Size = New System.Drawing.Size(28, 27)
		Me.CheckBox4.TabIndex = 108
		Me.CheckBox4.UseVisualStyleBackColor = True
		'
		'CheckBox3
		'
		Me.CheckBox3.AutoSize = True
		Me.CheckBox3.Location = New System.Drawing.Point(325, 176)
		Me.CheckBox3.Name = "CheckBox3"
		Me.CheckBox3.Size = New System.Drawing.Size(28, 27)
		Me.CheckBox3.TabIndex = 107
		Me.CheckBox3.UseVisualStyleBackColor = True
		'
		'CheckBox2
		'
		Me.CheckBox2.AutoSize = True
		Me.CheckBox2.Location = New System.Drawing.Point(325, 146)
		Me.CheckBox2.Name = "CheckBox2"
		Me.CheckBox2.Size = New System.Drawing.Size(28, 27)
		Me.CheckBox2.TabIndex = 106
		Me.CheckBox2.UseVisualStyleBackColor = True
		'
		'CheckBox1
		'
		Me.CheckBox1.AutoSize = True
		Me.CheckBox1.Location = New System.Drawing.Point(325, 116)
		Me.CheckBox1.Name = "CheckBox1"
		Me.CheckBox1.Size = New System.Drawing.Size(28, 27)
		Me.CheckBox1.TabIndex = 105
		Me.CheckBox1.UseVisualStyleBackColor = True
		'
		'CheckBox0
		'
		Me.CheckBox0.AutoSize = True
		Me.CheckBox0.Location = New System.Drawing.Point(325, 86)
		Me.CheckBox0.Name = "CheckBox0"
		Me.CheckBox0.Size = New System.Drawing.Size(28, 27)
		Me.CheckBox0.TabIndex = 104
		Me.CheckBox0.UseVisualStyleBackColor = True
		'
		'Label26
		'
		Me.Label26.BackColor = System.Drawing.Color.Transparent
		Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label26.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label26.Location = New System.Drawing.Point(19, 31)
		Me.Label26.Name = "Label26"
		Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label26.Size = New System.Drawing.Size(102, 21)
		Me.Label26.TabIndex = 82
		Me.Label26.Text = "挿入文字使用数"
		'
		'Label29
		'
		Me.Label29.BackColor = System.Drawing.Color.Transparent
		Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label29.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label29.Location = New System.Drawing.Point(375, 82)
		Me.Label29.Name = "Label29"
		Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label29.Size = New System.Drawing.Size(48, 21)
		Me.Label29.TabIndex = 84
		Me.Label29.Text = "\⑪"
		Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label31
		'
		Me.Label31.BackColor = System.Drawing.Color.Transparent
		Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label31.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label31.Location = New System.Drawing.Point(375, 112)
		Me.Label31.Name = "Label31"
		Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label31.Size = New System.Drawing.Size(48, 21)
		Me.Label31.TabIndex = 85
		Me.Label31.Text = "\⑫"
		Me.Label31.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label32
		'
		Me.Label32.BackColor = System.Drawing.Color.Transparent
		Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label32.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label32.Location = New System.Drawing.Point(375, 142)
		Me.Label32.Name = "Label32"
		Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label32.Size = New System.Drawing.Size(48, 21)
		Me.Label32.TabIndex = 86
		Me.Label32.Text = "\⑬"
		Me.Label32.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label33
		'
		Me.Label33.BackColor = System.Drawing.Color.Transparent
		Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label33.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label33.Location = New System.Drawing.Point(375, 172)
		Me.Label33.Name = "Label33"
		Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label33.Size = New System.Drawing.Size(48, 21)
		Me.Label33.TabIndex = 87
		Me.Label33.Text = "\⑭"
		Me.Label33.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label34
		'
		Me.Label34.BackColor = System.Drawing.Color.Transparent
		Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label34.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label34.Location = New System.Drawing.Point(375, 202)
		Me.Label34.Name = "Label34"
		Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label34.Size = New System.Drawing.Size(48, 21)
		Me.Label34.TabIndex = 88
		Me.Label34.Text = "\⑮"
		Me.Label34.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label35
		'
		Me.Label35.BackColor = System.Drawing.Color.Transparent
		Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label35.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label35.Location = New System.Drawing.Point(375, 232)
		Me.Label35.Name = "Label35"
		Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label35.Size = New System.Drawing.Size(48, 21)
		Me.Label35.TabIndex = 89
		Me.Label35.Text = "\⑯"
		Me.Label35.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label36
		'
		Me.Label36.BackColor = System.Drawing.Color.Transparent
		Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label36.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label36.Location = New System.Drawing.Point(375, 262)
		Me.Label36.Name = "Label36"
		Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label36.Size = New System.Drawing.Size(48, 21)
		Me.Label36.TabIndex = 90
		Me.Label36.Text = "\⑰"
		Me.Label36.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label37
		'
		Me.Label37.BackColor = System.Drawing.Color.Transparent
		Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label37.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label37.Location = New System.Drawing.Point(375, 292)
		Me.Label37.Name = "Label37"
		Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label37.Size = New System.Drawing.Size(48, 21)
		Me.Label37.TabIndex = 91
		Me.Label37.Text = "\⑱"
		Me.Label37.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label38
		'
		Me.Label38.BackColor = System.Drawing.Color.Transparent
		Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label38.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label38.Location = New System.Drawing.Point(375, 322)
		Me.Label38.Name = "Label38"
		Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label38.Size = New System.Drawing.Size(48, 21)
		Me.Label38.TabIndex = 92
		Me.Label38.Text = "\⑲"
		Me.Label38.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label39
		'
		Me.Label39.BackColor = System.Drawing.Color.Transparent
		Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label39.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label39.Location = New System.Drawing.Point(375, 352)
		Me.Label39.Name = "Label39"
		Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label39.Size = New System.Drawing.Size(48, 21)
		Me.Label39.TabIndex = 93
		Me.Label39.Text = "\⑳"
		Me.Label39.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.Color.Transparent
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(13, 82)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(48, 21)
		Me.Label5.TabIndex = 94
		Me.Label5.Text = "\①"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label40
		'
		Me.Label40.BackColor = System.Drawing.Color.Transparent
		Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label40.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label40.Location = New System.Drawing.Point(13, 112)
		Me.Label40.Name = "Label40"
		Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label40.Size = New System.Drawing.Size(48, 21)
		Me.Label40.TabIndex = 95
		Me.Label40.Text = "\②"
		Me.Label40.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label41
		'
		Me.Label41.BackColor = System.Drawing.Color.Transparent
		Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label41.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label41.Location = New System.Drawing.Point(13, 142)
		Me.Label41.Name = "Label41"
		Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label41.Size = New System.Drawing.Size(48, 21)
		Me.Label41.TabIndex = 96
		Me.Label41.Text = "\③"
		Me.Label41.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label42
		'
		Me.Label42.BackColor = System.Drawing.Color.Transparent
		Me.Label42.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label42.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label42.Location = New System.Drawing.Point(13, 172)
		Me.Label42.Name = "Label42"
		Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label42.Size = New System.Drawing.Size(48, 21)
		Me.Label42.TabIndex = 97
		Me.Label42.Text = "\④"
		Me.Label42.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label43
		'
		Me.Label43.BackColor = System.Drawing.Color.Transparent
		Me.Label43.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label43.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label43.Location = New System.Drawing.Point(13, 202)
		Me.Label43.Name = "Label43"
		Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label43.Size = New System.Drawing.Size(48, 21)
		Me.Label43.TabIndex = 98
		Me.Label43.Text = "\⑤"
		Me.Label43.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label44
		'
		Me.Label44.BackColor = System.Drawing.Color.Transparent
		Me.Label44.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label44.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label44.Location = New System.Drawing.Point(13, 232)
		Me.Label44.Name = "Label44"
		Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label44.Size = New System.Drawing.Size(48, 21)
		Me.Label44.TabIndex = 99
		Me.Label44.Text = "\⑥"
		Me.Label44.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label45
		'
		Me.Label45.BackColor = System.Drawing.Color.Transparent
		Me.Label45.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label45.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label45.Location = New System.Drawing.Point(13, 262)
		Me.Label45.Name = "Label45"
		Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label45.Size = New System.Drawing.Size(48, 21)
		Me.Label45.TabIndex = 100
		Me.Label45.Text = "\⑦"
		Me.Label45.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label46
		'
		Me.Label46.BackColor = System.Drawing.Color.Transparent
		Me.Label46.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label46.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label46.Location = New System.Drawing.Point(13, 292)
		Me.Label46.Name = "Label46"
		Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label46.Size = New System.Drawing.Size(48, 21)
		Me.Label46.TabIndex = 101
		Me.Label46.Text = "\⑧"
		Me.Label46.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label47
		'
		Me.Label47.BackColor = System.Drawing.Color.Transparent
		Me.Label47.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label47.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label47.Location = New System.Drawing.Point(23, 322)
		Me.Label47.Name = "Label47"
		Me.Label47.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label47.Size = New System.Drawing.Size(38, 21)
		Me.Label47.TabIndex = 102
		Me.Label47.Text = "\⑨"
		Me.Label47.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label48
		'
		Me.Label48.BackColor = System.Drawing.Color.Transparent
		Me.Label48.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label48.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label48.Location = New System.Drawing.Point(13, 352)
		Me.Label48.Name = "Label48"
		Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label48.Size = New System.Drawing.Size(48, 21)
		Me.Label48.TabIndex = 103
		Me.Label48.Text = "\⑩"
		Me.Label48.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'ComboBox6
		'
		Me.ComboBox6.BackColor = System.Drawing.SystemColors.Window
		Me.ComboBox6.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboBox6.Enabled = False
		Me.ComboBox6.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ComboBox6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboBox6.Location = New System.Drawing.Point(69, 262)
		Me.ComboBox6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.ComboBox6.MaxDropDownItems = 20
		Me.ComboBox6.Name = "ComboBox6"
		Me.ComboBox6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboBox6.Size = New System.Drawing.Size(250, 37)
		Me.ComboBox6.TabIndex = 46
		'
		'ComboBox5
		'
		Me.ComboBox5.BackColor = System.Drawing.SystemColors.Window
		Me.ComboBox5.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboBox5.Enabled = False
		Me.ComboBox5.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ComboBox5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboBox5.Location = New System.Drawing.Point(69, 232)
		Me.ComboBox5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.ComboBox5.MaxDropDownItems = 20
		Me.ComboBox5.Name = "ComboBox5"
		Me.ComboBox5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboBox5.Size = New System.Drawing.Size(250, 37)
		Me.ComboBox5.TabIndex = 45
		'
		'ComboBox4
		'
		Me.ComboBox4.BackColor = System.Drawing.SystemColors.Window
		Me.ComboBox4.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboBox4.Enabled = False
		Me.ComboBox4.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ComboBox4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboBox4.Location = New System.Drawing.Point(69, 202)
		Me.ComboBox4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.ComboBox4.MaxDropDownItems = 20
		Me.ComboBox4.Name = "ComboBox4"
		Me.ComboBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboBox4.Size = New System.Drawing.Size(250, 37)
		Me.ComboBox4.TabIndex = 44
		'
		'ComboBox3
		'
		Me.ComboBox3.BackColor = System.Drawing.SystemColors.Window
		Me.ComboBox3.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboBox3.Enabled = False
		Me.ComboBox3.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ComboBox3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboBox3.Location = New System.Drawing.Point(69, 172)
		Me.ComboBox3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.ComboBox3.MaxDropDownItems = 20
		Me.ComboBox3.Name = "ComboBox3"
		Me.ComboBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboBox3.Size = New System.Drawing.Size(250, 37)
		Me.ComboBox3.TabIndex = 43
		'
		'ComboBox2
		'
		Me.ComboBox2.BackColor = System.Drawing.SystemColors.Window
		Me.ComboBox2.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboBox2.Enabled = False
		Me.ComboBox2.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ComboBox2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboBox2.Location = New System.Drawing.Point(69, 142)
		Me.ComboBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.ComboBox2.MaxDropDownItems = 20
		Me.ComboBox2.Name = "ComboBox2"
		Me.ComboBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboBox2.Size = New System.Drawing.Size(250, 37)
		Me.ComboBox2.TabIndex = 42
		'
		'ComboBox1
		'
		Me.ComboBox1.BackColor = System.Drawing.SystemColors.Window
		Me.ComboBox1.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboBox1.Enabled = False
		Me.ComboBox1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ComboBox1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboBox1.Location = New System.Drawing.Point(69, 112)
		Me.ComboBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.ComboBox1.MaxDropDownItems = 20
		Me.ComboBox1.Name = "ComboBox1"
		Me.ComboBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboBox1.Size = New System.Drawing.Size(250, 37)
		Me.ComboBox1.TabIndex = 41
		'
		'ComboBox0
		'
		Me.ComboBox0.BackColor = System.Drawing.SystemColors.Window
		Me.ComboBox0.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboBox0.Enabled = False
		Me.ComboBox0.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ComboBox0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboBox0.Location = New System.Drawing.Point(69, 82)
		Me.ComboBox0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.ComboBox0.MaxDropDownItems = 20
		Me.ComboBox0.Name = "ComboBox0"
		Me.ComboBox0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboBox0.Size = New System.Drawing.Size(250, 37)
		Me.ComboBox0.TabIndex = 40
		'
		'ComboBox7
		'
		Me.ComboBox7.BackColor = System.Drawing.SystemColors.Window
		Me.ComboBox7.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboBox7.Enabled = False
		Me.ComboBox7.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ComboBox7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboBox7.Location = New System.Drawing.Point(69, 292)
		Me.ComboBox7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.ComboBox7.MaxDropDownItems = 20
		Me.ComboBox7.Name = "ComboBox7"
		Me.ComboBox7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboBox7.Size = New System.Drawing.Size(250, 37)
		Me.ComboBox7.TabIndex = 47
		'
		'ComboBox8
		'
		Me.ComboBox8.BackColor = System.Drawing.SystemColors.Window
		Me.ComboBox8.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboBox8.Enabled = False
		Me.ComboBox8.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ComboBox8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboBox8.Location = New System.Drawing.Point(69, 322)
		Me.ComboBox8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.ComboBox8.MaxDropDownItems = 20
		Me.ComboBox8.Name = "ComboBox8"
		Me.ComboBox8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboBox8.Size = New System.Drawing.Size(250, 37)
		Me.ComboBox8.TabIndex = 48
		'
		'ComboBox9
		'
		Me.ComboBox9.BackColor = System.Drawing.SystemColors.Window
		Me.ComboBox9.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboBox9.Enabled = False
		Me.ComboBox9.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ComboBox9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboBox9.Location = New System.Drawing.Point(69, 352)
		Me.ComboBox9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.ComboBox9.MaxDropDownItems = 20
		Me.ComboBox9.Name = "ComboBox9"
		Me.ComboBox9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboBox9.Size = New System.Drawing.Size(250, 37)
		Me.ComboBox9.TabIndex = 49
		'
		'Frame5
		'
		Me.Frame5.BackColor = System.Drawing.Color.Transparent
		Me.Frame5.Controls.Add(Option9)
		Me.Frame5.Controls.Add(Option13)
		Me.Frame5.Controls.Add(Option10)
		Me.Frame5.Controls.Add(Option12)
		Me.Frame5.Controls.Add(Option11)
		Me.Frame5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Frame5.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame5.Location = New System.Drawing.Point(127, 21)
		Me.Frame5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Frame5.Name = "Frame5"
		Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame5.Size = New System.Drawing.Size(322, 34)
		Me.Frame5.TabIndex = 76
		'
		'Option9
		'
		Me.Option9.BackColor = System.Drawing.Color.Transparent
		Me.Option9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option9.Location = New System.Drawing.Point(7, 9)
		Me.Option9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Option9.Name = "Option9"
		Me.Option9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option9.Size = New System.Drawing.Size(50, 21)
		Me.Option9.TabIndex = 35
		Me.Option9.TabStop = True
		Me.Option9.Text = "0個"
		Me.Option9.UseVisualStyleBackColor = False
		'
		'Option13
		'
		Me.Option13.BackColor = System.Drawing.Color.Transparent
		Me.Option13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option13.Location = New System.Drawing.Point(250, 9)
		Me.Option13.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Option13.Name = "Option13"
		Me.Option13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option13.Size = New System.Drawing.Size(57, 21)
		Me.Option13.TabIndex = 39
		Me.Option13.TabStop = True
		Me.Option13.Text = "20個"
		Me.Option13.UseVisualStyleBackColor = False
		'
		'Option10
		'
		Me.Option10.BackColor = System.Drawing.Color.Transparent
		Me.Option10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option10.Location = New System.Drawing.Point(63, 9)
		Me.Option10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Option10.Name = "Option10"
		Me.Option10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option10.Size = New System.Drawing.Size(48, 21)
		Me.Option10.TabIndex = 36
		Me.Option10.TabStop = True
		Me.Option10.Text = "5個"
		Me.Option10.UseVisualStyleBackColor = False
		'
		'Option12
		'
		Me.Option12.BackColor = System.Drawing.Color.Transparent
		Me.Option12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option12.Location = New System.Drawing.Point(184, 9)
		Me.Option12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Option12.Name = "Option12"
		Me.Option12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option12.Size = New System.Drawing.Size(57, 21)
		Me.Option12.TabIndex = 38
		Me.Option12.TabStop = True
		Me.Option12.Text = "15個"
		Me.Option12.UseVisualStyleBackColor = False
		'
		'Option11
		'
		Me.Option11.BackColor = System.Drawing.Color.Transparent
		Me.Option11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option11.Location = New System.Drawing.Point(119, 9)
		Me.Option11.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Option11.Name = "Option11"
		Me.Option11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option11.Size = New System.Drawing.Size(57, 21)
		Me.Option11.TabIndex = 37
		Me.Option11.TabStop = True
		Me.Option11.Text = "10個"
		Me.Option11.UseVisualStyleBackColor = False
		'
		'InsertFlag
		'
		Me.InsertFlag.AcceptsReturn = True
		Me.InsertFlag.BackColor = System.Drawing.SystemColors.Window
		Me.InsertFlag.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.InsertFlag.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.InsertFlag.ForeColor = System.Drawing.SystemColors.WindowText
		Me.InsertFlag.Location = New System.Drawing.Point(474, 31)
		Me.InsertFlag.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.InsertFlag.MaxLength = 0
		Me.InsertFlag.Name = "InsertFlag"
		Me.InsertFlag.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.InsertFlag.Size = New System.Drawing.Size(28, 35)
		Me.InsertFlag.TabIndex = 81
		Me.InsertFlag.Visible = False
		'
		'ComboBox10
		'
		Me.ComboBox10.BackColor = System.Drawing.SystemColors.Window
		Me.ComboBox10.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboBox10.Enabled = False
		Me.ComboBox10.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ComboBox10.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboBox10.Location = New System.Drawing.Point(431, 82)
		Me.ComboBox10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.ComboBox10.MaxDropDownItems = 20
		Me.ComboBox10.Name = "ComboBox10"
		Me.ComboBox10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboBox10.Size = New System.Drawing.Size(250, 37)
		Me.ComboBox10.TabIndex = 50
		'
		'ComboBox11
		'
		Me.ComboBox11.BackColor = System.Drawing.SystemColors.Window
		Me.ComboBox11.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboBox11.Enabled = False
		Me.ComboBox11.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ComboBox11.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboBox11.Location = New System.Drawing.Point(431, 112)
		Me.ComboBox11.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.ComboBox11.MaxDropDownItems = 20
		Me.ComboBox11.Name = "ComboBox11"
		Me.ComboBox11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboBox11.Size = New System.Drawing.Size(250, 37)
		Me.ComboBox11.TabIndex = 51
		'
		'ComboBox12
		'
		Me.ComboBox12.BackColor = System.Drawing.SystemColors.Window
		Me.ComboBox12.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboBox12.Enabled = False
		Me.ComboBox12.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ComboBox12.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboBox12.Location = New System.Drawing.Point(431, 142)
		Me.ComboBox12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.ComboBox12.MaxDropDownItems = 20
		Me.ComboBox12.Name = "ComboBox12"
		Me.ComboBox12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboBox12.Size = New System.Drawing.Size(250, 37)
		Me.ComboBox12.TabIndex = 52
		'
		'ComboBox13
		'
		Me.ComboBox13.BackColor = System.Drawing.SystemColors.Window
		Me.ComboBox13.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboBox13.Enabled = False
		Me.ComboBox13.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ComboBox13.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboBox13.Location = New System.Drawing.Point(431, 172)
		Me.ComboBox13.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.ComboBox13.MaxDropDownItems = 20
		Me.ComboBox13.Name = "ComboBox13"
		Me.ComboBox13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboBox13.Size = New System.Drawing.Size(250, 37)
		Me.ComboBox13.TabIndex = 53
		'
		'ComboBox14
		'
		Me.ComboBox14.BackColor = System.Drawing.SystemColors.Window
		Me.ComboBox14.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboBox14.Enabled = False
		Me.ComboBox14.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ComboBox14.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboBox14.Location = New System.Drawing.Point(431, 202)
		Me.ComboBox14.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.ComboBox14.MaxDropDownItems = 20
		Me.ComboBox14.Name = "ComboBox14"
		Me.ComboBox14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboBox14.Size = New System.Drawing.Size(250, 37)
		Me.ComboBox14.TabIndex = 54
		'
		'ComboBox15
		'
		Me.ComboBox15.BackColor = System.Drawing.SystemColors.Window
		Me.ComboBox15.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboBox15.Enabled = False
		Me.ComboBox15.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ComboBox15.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboBox15.Location = New System.Drawing.Point(431, 232)
		Me.ComboBox15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.ComboBox15.MaxDropDownItems = 20
		Me.ComboBox15.Name = "ComboBox15"
		Me.ComboBox15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboBox15.Size = New System.Drawing.Size(250, 37)
		Me.ComboBox15.TabIndex = 55
		'
		'ComboBox16
		'
		Me.ComboBox16.BackColor = System.Drawing.SystemColors.Window
		Me.ComboBox16.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboBox16.Enabled = False
		Me.ComboBox16.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ComboBox16.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboBox16.Location = New System.Drawing.Point(431, 262)
		Me.ComboBox16.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.ComboBox16.MaxDropDownItems = 20
		Me.ComboBox16.Name = "ComboBox16"
		Me.ComboBox16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboBox16.Size = New System.Drawing.Size(250, 37)
		Me.ComboBox16.TabIndex = 56
		'
		'ComboBox17
		'
		Me.ComboBox17.BackColor = System.Drawing.SystemColors.Window
		Me.ComboBox17.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboBox17.Enabled = False
		Me.ComboBox17.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ComboBox17.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboBox17.Location = New System.Drawing.Point(431, 292)
		Me.ComboBox17.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.ComboBox17.MaxDropDownItems = 20
		Me.ComboBox17.Name = "ComboBox17"
		Me.ComboBox17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboBox17.Size = New System.Drawing.Size(250, 37)
		Me.ComboBox17.TabIndex = 57
		'
		'ComboBox18
		'
		Me.ComboBox18.BackColor = System.Drawing.SystemColors.Window
		Me.ComboBox18.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboBox18.Enabled = False
		Me.ComboBox18.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ComboBox18.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboBox18.Location = New System.Drawing.Point(431, 322)
		Me.ComboBox18.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.ComboBox18.MaxDropDownItems = 20
		Me.ComboBox18.Name = "ComboBox18"
		Me.ComboBox18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboBox18.Size = New System.Drawing.Size(250, 37)
		Me.ComboBox18.TabIndex = 58
		'
		'ComboBox19
		'
		Me.ComboBox19.BackColor = System.Drawing.SystemColors.Window
		Me.ComboBox19.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboBox19.Enabled = False
		Me.ComboBox19.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ComboBox19.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboBox19.Location = New System.Drawing.Point(431, 352)
		Me.ComboBox19.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.ComboBox19.MaxDropDownItems = 20
		Me.ComboBox19.Name = "ComboBox19"
		Me.ComboBox19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboBox19.Size = New System.Drawing.Size(250, 37)
		Me.ComboBox19.TabIndex = 59
		'
		'_SSTab1_TabPage3
		'
		Me._SSTab1_TabPage3.Controls.Add(Label_CCName)
		Me._SSTab1_TabPage3.Controls.Add(CCName)
		Me._SSTab1_TabPage3.Controls.Add(Label_CCEmail)
		Me._SSTab1_TabPage3.Controls.Add(CCEmail)
		Me._SSTab1_TabPage3.Controls.Add(CcUse)
		Me._SSTab1_TabPage3.Controls.Add(Label61)
		Me._SSTab1_TabPage3.Controls.Add(Label62)
		Me._SSTab1_TabPage3.Controls.Add(Label_SenderName)
		Me._SSTab1_TabPage3.Controls.Add(SenderName)
		Me._SSTab1_TabPage3.Controls.Add(Label_SenderEmail)
		Me._SSTab1_TabPage3.Controls.Add(SenderEmail)
		Me._SSTab1_TabPage3.Controls.Add(SenderChange)
		Me._SSTab1_TabPage3.Controls.Add(SmtpOmit)
		Me._SSTab1_TabPage3.Controls.Add(CheckInterval)
		Me._SSTab1_TabPage3.Controls.Add(memberFlag)
		Me._SSTab1_TabPage3.Controls.Add(Splitter1)
		Me._SSTab1_TabPage3.Controls.Add(Panel1)
		Me._SSTab1_TabPage3.Controls.Add(Label3)
		Me._SSTab1_TabPage3.Controls.Add(MailCharCode)
		Me._SSTab1_TabPage3.Controls.Add(Label2)
		Me._SSTab1_TabPage3.Controls.Add(cboMailChar)
		Me._SSTab1_TabPage3.Controls.Add(CheckStatusQuo)
		Me._SSTab1_TabPage3.Controls.Add(CheckRFC)
		Me._SSTab1_TabPage3.Controls.Add(ReconnectInterval)
		Me._SSTab1_TabPage3.Controls.Add(MemberFormat)
		Me._SSTab1_TabPage3.Controls.Add(NewLinePosition)
		Me._SSTab1_TabPage3.Controls.Add(Label_ReconnectInterval2)
		Me._SSTab1_TabPage3.Controls.Add(Label_ReconnectInterval)
		Me._SSTab1_TabPage3.Controls.Add(Label_NewLinePosition2)
		Me._SSTab1_TabPage3.Controls.Add(Label_NewLinePosition)
		Me._SSTab1_TabPage3.Controls.Add(CheckMobile)
		Me._SSTab1_TabPage3.Controls.Add(SendLimitValue)
		Me._SSTab1_TabPage3.Controls.Add(MemberStr)
		Me._SSTab1_TabPage3.Controls.Add(Frame4)
		Me._SSTab1_TabPage3.Controls.Add(Frame2)
		Me._SSTab1_TabPage3.Controls.Add(Frame1)
		Me._SSTab1_TabPage3.Controls.Add(sendCheckClear)
		Me._SSTab1_TabPage3.Controls.Add(importFlag)
		Me._SSTab1_TabPage3.Controls.Add(chkTitle)
		Me._SSTab1_TabPage3.Controls.Add(MailBodyType)
		Me._SSTab1_TabPage3.Controls.Add(SaveText)
		Me._SSTab1_TabPage3.Controls.Add(Label_SendLimitValue2)
		Me._SSTab1_TabPage3.Controls.Add(Label_SendLimitValue)
		Me._SSTab1_TabPage3.Controls.Add(Label57)
		Me._SSTab1_TabPage3.Controls.Add(Label25)
		Me._SSTab1_TabPage3.Controls.Add(Label27)
		Me._SSTab1_TabPage3.Controls.Add(Label13)
		Me._SSTab1_TabPage3.Controls.Add(Label12)
		Me._SSTab1_TabPage3.Controls.Add(TrackBar1)
		Me._SSTab1_TabPage3.Controls.Add(Label60)
		Me._SSTab1_TabPage3.Location = New System.Drawing.Point(8, 29)
		Me._SSTab1_TabPage3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me._SSTab1_TabPage3.Name = "_SSTab1_TabPage3"
		Me._SSTab1_TabPage3.Size = New System.Drawing.Size(731, 550)
		Me._SSTab1_TabPage3.TabIndex = 3
		Me._SSTab1_TabPage3.Text = "オプション"
		Me._SSTab1_TabPage3.UseVisualStyleBackColor = True
		'
		'Label_CCName
		'
		Me.Label_CCName.BackColor = System.Drawing.Color.Transparent
		Me.Label_CCName.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label_CCName.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label_CCName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label_CCName.Location = New System.Drawing.Point(415, 226)
		Me.Label_CCName.Name = "Label_CCName"
		Me.Label_CCName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label_CCName.Size = New System.Drawing.Size(48, 21)
		Me.Label_CCName.TabIndex = 180
		Me.Label_CCName.Text = "名前"
		Me.Label_CCName.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label_CCEmail
		'
		Me.Label_CCEmail.BackColor = System.Drawing.Color.Transparent
		Me.Label_CCEmail.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label_CCEmail.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label_CCEmail.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label_CCEmail.Location = New System.Drawing.Point(415, 257)
		Me.Label_CCEmail.Name = "Label_CCEmail"
		Me.Label_CCEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label_CCEmail.Size = New System.Drawing.Size(48, 21)
		Me.Label_CCEmail.TabIndex = 178
		Me.Label_CCEmail.Text = "Email"
		Me.Label_CCEmail.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'CcUse
		'
		Me.CcUse.AutoSize = True
		Me.CcUse.Location = New System.Drawing.Point(394, 194)
		Me.CcUse.Name = "CcUse"
		Me.CcUse.Size = New System.Drawing.Size(291, 33)
		Me.CcUse.TabIndex = 176
		Me.CcUse.Text = "CC(カーボンコピー)を使用"
		Me.CcUse.UseVisualStyleBackColor = True
		'
		'Label61
		'
		Me.Label61.BackColor = System.Drawing.Color.Transparent
		Me.Label61.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label61.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label61.Location = New System.Drawing.Point(468, 129)
		Me.Label61.Name = "Label61"
		Me.Label61.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label61.Size = New System.Drawing.Size(85, 21)
		Me.Label61.TabIndex = 137
		Me.Label61.Text = "高速（標準）"
		Me.Label61.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label62
		'
		Me.Label62.BackColor = System.Drawing.Color.Transparent
		Me.Label62.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label62.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label62.Location = New System.Drawing.Point(672, 129)
		Me.Label62.Name = "Label62"
		Me.Label62.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label62.Size = New System.Drawing.Size(38, 21)
		Me.Label62.TabIndex = 138
		Me.Label62.Text = "低速"
		Me.Label62.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label_SenderName
		'
		Me.Label_SenderName.BackColor = System.Drawing.Color.Transparent
		Me.Label_SenderName.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label_SenderName.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label_SenderName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label_SenderName.Location = New System.Drawing.Point(415, 352)
		Me.Label_SenderName.Name = "Label_SenderName"
		Me.Label_SenderName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label_SenderName.Size = New System.Drawing.Size(48, 21)
		Me.Label_SenderName.TabIndex = 174
		Me.Label_SenderName.Text = "送信者"
		Me.Label_SenderName.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label_SenderEmail
		'
		Me.Label_SenderEmail.BackColor = System.Drawing.Color.Transparent
		Me.Label_SenderEmail.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label_SenderEmail.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label_SenderEmail.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label_SenderEmail.Location = New System.Drawing.Point(415, 383)
		Me.Label_SenderEmail.Name = "Label_SenderEmail"
		Me.Label_SenderEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label_SenderEmail.Size = New System.Drawing.Size(48, 21)
		Me.Label_SenderEmail.TabIndex = 172
		Me.Label_SenderEmail.Text = "Email"
		Me.Label_SenderEmail.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'SenderChange
		'
		Me.SenderChange.AutoSize = True
		Me.SenderChange.Location = New System.Drawing.Point(394, 320)
		Me.SenderChange.Name = "SenderChange"
		Me.SenderChange.Size = New System.Drawing.Size(523, 33)
		Me.SenderChange.TabIndex = 168
		Me.SenderChange.Text = "送信者名・送信者アドレスをデータファイルから取得"
		Me.SenderChange.UseVisualStyleBackColor = True
		'
		'CheckInterval
		'
		Me.CheckInterval.AutoSize = True
		Me.CheckInterval.Location = New System.Drawing.Point(34, 255)
		Me.CheckInterval.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.CheckInterval.Name = "CheckInterval"
		Me.CheckInterval.Size = New System.Drawing.Size(205, 33)
		Me.CheckInterval.TabIndex = 166
		Me.CheckInterval.Text = "インターバル送信"
		Me.CheckInterval.UseVisualStyleBackColor = True
		'
		'memberFlag
		'
		Me.memberFlag.AutoSize = True
		Me.memberFlag.Location = New System.Drawing.Point(394, 31)
		Me.memberFlag.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.memberFlag.Name = "memberFlag"
		Me.memberFlag.Size = New System.Drawing.Size(164, 33)
		Me.memberFlag.TabIndex = 165
		Me.memberFlag.Text = "ID番号差込"
		Me.memberFlag.UseVisualStyleBackColor = True
		'
		'Splitter1
		'
		Me.Splitter1.Location = New System.Drawing.Point(0, 0)
		Me.Splitter1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Splitter1.Name = "Splitter1"
		Me.Splitter1.Size = New System.Drawing.Size(3, 550)
		Me.Splitter1.TabIndex = 164
		Me.Splitter1.TabStop = False
		'
		'Panel1
		'
		Me.Panel1.Controls.Add(txtPrivacyLevel)
		Me.Panel1.Controls.Add(RadioButton3)
		Me.Panel1.Controls.Add(RadioButton2)
		Me.Panel1.Controls.Add(RadioButton1)
		Me.Panel1.Location = New System.Drawing.Point(532, 155)
		Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(164, 32)
		Me.Panel1.TabIndex = 163
		'
		'txtPrivacyLevel
		'
		Me.txtPrivacyLevel.Location = New System.Drawing.Point(143, 0)
		Me.txtPrivacyLevel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtPrivacyLevel.Name = "txtPrivacyLevel"
		Me.txtPrivacyLevel.Size = New System.Drawing.Size(20, 35)
		Me.txtPrivacyLevel.TabIndex = 3
		Me.txtPrivacyLevel.Visible = False
		'
		'RadioButton3
		'
		Me.RadioButton3.AutoSize = True
		Me.RadioButton3.Checked = True
		Me.RadioButton3.Location = New System.Drawing.Point(100, 4)
		Me.RadioButton3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.RadioButton3.Name = "RadioButton3"
		Me.RadioButton3.Size = New System.Drawing.Size(68, 33)
		Me.RadioButton3.TabIndex = 2
		Me.RadioButton3.TabStop = True
		Me.RadioButton3.Text = "低"
		Me.RadioButton3.UseVisualStyleBackColor = True
		'
		'RadioButton2
		'
		Me.RadioButton2.AutoSize = True
		Me.RadioButton2.Location = New System.Drawing.Point(52, 4)
		Me.RadioButton2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.RadioButton2.Name = "RadioButton2"
		Me.RadioButton2.Size = New System.Drawing.Size(68, 33)
		Me.RadioButton2.TabIndex = 1
	End Sub
#End Region
End Class
