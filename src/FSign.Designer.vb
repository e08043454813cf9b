<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FSign
#Region "Windows フォーム デザイナで必要です。"
	Inherits System.Windows.Forms.Form
#End Region
	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
	Public WithEvents OKButton As System.Windows.Forms.Button
	Public WithEvents sigID As System.Windows.Forms.TextBox
	Public WithEvents sigText As System.Windows.Forms.TextBox
	Public WithEvents sigName As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FSign))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.sigText = New System.Windows.Forms.TextBox()
        Me.sigName = New System.Windows.Forms.TextBox()
        Me.CancelButton_Renamed = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.sigID = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'sigText
        '
        Me.sigText.AcceptsReturn = True
        Me.sigText.BackColor = System.Drawing.SystemColors.Window
        Me.sigText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.sigText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.sigText.Location = New System.Drawing.Point(9, 40)
        Me.sigText.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.sigText.MaxLength = 0
        Me.sigText.Multiline = True
        Me.sigText.Name = "sigText"
        Me.sigText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sigText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.sigText.Size = New System.Drawing.Size(616, 190)
        Me.sigText.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.sigText, "署名を入力してください。")
        '
        'sigName
        '
        Me.sigName.AcceptsReturn = True
        Me.sigName.BackColor = System.Drawing.SystemColors.Window
        Me.sigName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.sigName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.sigName.Location = New System.Drawing.Point(83, 6)
        Me.sigName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.sigName.MaxLength = 0
        Me.sigName.Name = "sigName"
        Me.sigName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sigName.Size = New System.Drawing.Size(308, 23)
        Me.sigName.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.sigName, "署名を識別するために分かりやすい名称を入力してください。")
        '
        'CancelButton_Renamed
        '
        Me.CancelButton_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton_Renamed.Location = New System.Drawing.Point(532, 240)
        Me.CancelButton_Renamed.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
        Me.CancelButton_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton_Renamed.Size = New System.Drawing.Size(94, 31)
        Me.CancelButton_Renamed.TabIndex = 6
        Me.CancelButton_Renamed.Text = "キャンセル"
        Me.CancelButton_Renamed.UseVisualStyleBackColor = False
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(420, 240)
        Me.OKButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OKButton.Size = New System.Drawing.Size(94, 31)
        Me.OKButton.TabIndex = 5
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = False
        '
        'sigID
        '
        Me.sigID.AcceptsReturn = True
        Me.sigID.BackColor = System.Drawing.SystemColors.Window
        Me.sigID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.sigID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.sigID.Location = New System.Drawing.Point(588, 10)
        Me.sigID.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.sigID.MaxLength = 0
        Me.sigID.Name = "sigID"
        Me.sigID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sigID.Size = New System.Drawing.Size(38, 23)
        Me.sigID.TabIndex = 2
        Me.sigID.TabStop = False
        Me.sigID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.sigID.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(14, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(43, 15)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "登録名"
        '
        'FSign
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(636, 280)
        Me.Controls.Add(Me.CancelButton_Renamed)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.sigID)
        Me.Controls.Add(Me.sigText)
        Me.Controls.Add(Me.sigName)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(10, 29)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FSign"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "署名"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
