<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RegSpecialLicense
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents KeyNum9 As System.Windows.Forms.TextBox
    Public WithEvents KeyNum8 As System.Windows.Forms.TextBox
    Public WithEvents KeyNum7 As System.Windows.Forms.TextBox
    Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
    Public WithEvents OkButton As System.Windows.Forms.Button
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RegSpecialLicense))
        Me.Label3 = New System.Windows.Forms.Label()
        Me.KeyNum9 = New System.Windows.Forms.TextBox()
        Me.KeyNum8 = New System.Windows.Forms.TextBox()
        Me.KeyNum7 = New System.Windows.Forms.TextBox()
        Me.CancelButton_Renamed = New System.Windows.Forms.Button()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Meiryo UI", 9.0!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(97, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(178, 15)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "※大文字と小文字も区別されます。"
        '
        'KeyNum9
        '
        Me.KeyNum9.AcceptsReturn = True
        Me.KeyNum9.BackColor = System.Drawing.SystemColors.Window
        Me.KeyNum9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.KeyNum9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.KeyNum9.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.KeyNum9.Location = New System.Drawing.Point(281, 20)
        Me.KeyNum9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.KeyNum9.MaxLength = 8
        Me.KeyNum9.Name = "KeyNum9"
        Me.KeyNum9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KeyNum9.Size = New System.Drawing.Size(94, 23)
        Me.KeyNum9.TabIndex = 22
        '
        'KeyNum8
        '
        Me.KeyNum8.AcceptsReturn = True
        Me.KeyNum8.BackColor = System.Drawing.SystemColors.Window
        Me.KeyNum8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.KeyNum8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.KeyNum8.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.KeyNum8.Location = New System.Drawing.Point(197, 20)
        Me.KeyNum8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.KeyNum8.MaxLength = 5
        Me.KeyNum8.Name = "KeyNum8"
        Me.KeyNum8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KeyNum8.Size = New System.Drawing.Size(66, 23)
        Me.KeyNum8.TabIndex = 21
        '
        'KeyNum7
        '
        Me.KeyNum7.AcceptsReturn = True
        Me.KeyNum7.BackColor = System.Drawing.SystemColors.Window
        Me.KeyNum7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.KeyNum7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.KeyNum7.Location = New System.Drawing.Point(113, 20)
        Me.KeyNum7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.KeyNum7.MaxLength = 5
        Me.KeyNum7.Name = "KeyNum7"
        Me.KeyNum7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KeyNum7.Size = New System.Drawing.Size(66, 23)
        Me.KeyNum7.TabIndex = 20
        '
        'CancelButton_Renamed
        '
        Me.CancelButton_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton_Renamed.Location = New System.Drawing.Point(281, 120)
        Me.CancelButton_Renamed.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
        Me.CancelButton_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton_Renamed.Size = New System.Drawing.Size(94, 31)
        Me.CancelButton_Renamed.TabIndex = 24
        Me.CancelButton_Renamed.Text = "キャンセル"
        Me.CancelButton_Renamed.UseVisualStyleBackColor = False
        '
        'OkButton
        '
        Me.OkButton.BackColor = System.Drawing.SystemColors.Control
        Me.OkButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OkButton.Location = New System.Drawing.Point(169, 120)
        Me.OkButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OkButton.Size = New System.Drawing.Size(94, 31)
        Me.OkButton.TabIndex = 23
        Me.OkButton.Text = "OK"
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Meiryo UI", 9.0!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(97, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(206, 15)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "※シリアルコードを正確に入力してください。"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(262, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(20, 21)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "-"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(178, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(20, 21)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "-"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(1, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(94, 21)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "シリアルコード"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'RegSpecialLicense
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(408, 166)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.KeyNum9)
        Me.Controls.Add(Me.KeyNum8)
        Me.Controls.Add(Me.KeyNum7)
        Me.Controls.Add(Me.CancelButton_Renamed)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RegSpecialLicense"
        Me.ShowInTaskbar = False
        Me.Text = "SPライセンス登録"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
