<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FInsert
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
	Public WithEvents InsertList As System.Windows.Forms.ListBox
	Public WithEvents InsertButton As System.Windows.Forms.Button
	Public WithEvents CloseButton As System.Windows.Forms.Button
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.InsertList = New System.Windows.Forms.ListBox()
        Me.InsertButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'InsertList
        '
        Me.InsertList.BackColor = System.Drawing.SystemColors.Window
        Me.InsertList.ItemHeight = 15
        Me.InsertList.Location = New System.Drawing.Point(9, 10)
        Me.InsertList.Name = "InsertList"
        Me.InsertList.Size = New System.Drawing.Size(220, 304)
        Me.InsertList.TabIndex = 0
        '
        'InsertButton
        '
        Me.InsertButton.Location = New System.Drawing.Point(9, 322)
        Me.InsertButton.Name = "InsertButton"
        Me.InsertButton.Size = New System.Drawing.Size(105, 31)
        Me.InsertButton.TabIndex = 1
        Me.InsertButton.Text = "挿入"
        Me.InsertButton.UseVisualStyleBackColor = True
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(124, 322)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(105, 31)
        Me.CloseButton.TabIndex = 2
        Me.CloseButton.Text = "閉じる"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'FInsert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(238, 363)
        Me.Controls.Add(Me.InsertList)
        Me.Controls.Add(Me.InsertButton)
        Me.Controls.Add(Me.CloseButton)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FInsert"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "挿入文字"
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
