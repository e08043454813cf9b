<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FSignList
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public WithEvents SignCopyButton As System.Windows.Forms.Button
    Public WithEvents CloseButton As System.Windows.Forms.Button
    Public WithEvents SignDeleteButton As System.Windows.Forms.Button
    Public WithEvents SignEditButton As System.Windows.Forms.Button
    Public WithEvents NewSignButton As System.Windows.Forms.Button
    Public WithEvents SignList As System.Windows.Forms.ListBox
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FSignList))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SignCopyButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.SignDeleteButton = New System.Windows.Forms.Button()
        Me.SignEditButton = New System.Windows.Forms.Button()
        Me.NewSignButton = New System.Windows.Forms.Button()
        Me.SignList = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'SignCopyButton
        '
        Me.SignCopyButton.BackColor = System.Drawing.SystemColors.Control
        Me.SignCopyButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.SignCopyButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SignCopyButton.Location = New System.Drawing.Point(336, 50)
        Me.SignCopyButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SignCopyButton.Name = "SignCopyButton"
        Me.SignCopyButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SignCopyButton.Size = New System.Drawing.Size(113, 31)
        Me.SignCopyButton.TabIndex = 5
        Me.SignCopyButton.Text = "コピー"
        Me.SignCopyButton.UseVisualStyleBackColor = False
        '
        'CloseButton
        '
        Me.CloseButton.BackColor = System.Drawing.SystemColors.Control
        Me.CloseButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CloseButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CloseButton.Location = New System.Drawing.Point(336, 220)
        Me.CloseButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CloseButton.Size = New System.Drawing.Size(113, 31)
        Me.CloseButton.TabIndex = 4
        Me.CloseButton.Text = "閉じる"
        Me.CloseButton.UseVisualStyleBackColor = False
        '
        'SignDeleteButton
        '
        Me.SignDeleteButton.BackColor = System.Drawing.SystemColors.Control
        Me.SignDeleteButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.SignDeleteButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SignDeleteButton.Location = New System.Drawing.Point(336, 130)
        Me.SignDeleteButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SignDeleteButton.Name = "SignDeleteButton"
        Me.SignDeleteButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SignDeleteButton.Size = New System.Drawing.Size(113, 31)
        Me.SignDeleteButton.TabIndex = 3
        Me.SignDeleteButton.Text = "削除"
        Me.SignDeleteButton.UseVisualStyleBackColor = False
        '
        'SignEditButton
        '
        Me.SignEditButton.BackColor = System.Drawing.SystemColors.Control
        Me.SignEditButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.SignEditButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SignEditButton.Location = New System.Drawing.Point(336, 90)
        Me.SignEditButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SignEditButton.Name = "SignEditButton"
        Me.SignEditButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SignEditButton.Size = New System.Drawing.Size(113, 31)
        Me.SignEditButton.TabIndex = 2
        Me.SignEditButton.Text = "編集"
        Me.SignEditButton.UseVisualStyleBackColor = False
        '
        'NewSignButton
        '
        Me.NewSignButton.BackColor = System.Drawing.SystemColors.Control
        Me.NewSignButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.NewSignButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NewSignButton.Location = New System.Drawing.Point(336, 10)
        Me.NewSignButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.NewSignButton.Name = "NewSignButton"
        Me.NewSignButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NewSignButton.Size = New System.Drawing.Size(113, 31)
        Me.NewSignButton.TabIndex = 1
        Me.NewSignButton.Text = "新規作成"
        Me.NewSignButton.UseVisualStyleBackColor = False
        '
        'SignList
        '
        Me.SignList.BackColor = System.Drawing.SystemColors.Window
        Me.SignList.Cursor = System.Windows.Forms.Cursors.Default
        Me.SignList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SignList.ItemHeight = 15
        Me.SignList.Location = New System.Drawing.Point(9, 10)
        Me.SignList.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SignList.Name = "SignList"
        Me.SignList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SignList.Size = New System.Drawing.Size(318, 244)
        Me.SignList.TabIndex = 0
        '
        'FSignList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(456, 264)
        Me.Controls.Add(Me.SignCopyButton)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.SignDeleteButton)
        Me.Controls.Add(Me.SignEditButton)
        Me.Controls.Add(Me.NewSignButton)
        Me.Controls.Add(Me.SignList)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FSignList"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.Text = "署名一覧"
        Me.ResumeLayout(False)

    End Sub
End Class
