Partial Friend Class FConnectRule
    Inherits System.Windows.Forms.Form

    Public tmpRefiStr(20) As String

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

	Public WithEvents Cancel As System.Windows.Forms.Button
	Public WithEvents CloseButton As System.Windows.Forms.Button
	Public WithEvents NicName As System.Windows.Forms.TextBox
	Public WithEvents Label18 As System.Windows.Forms.Label
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Label20 As System.Windows.Forms.Label
	Public WithEvents Label28 As System.Windows.Forms.Label
	Public WithEvents Label24 As System.Windows.Forms.Label
	Public WithEvents Label23 As System.Windows.Forms.Label
	Public WithEvents Label22 As System.Windows.Forms.Label
	Public WithEvents Label21 As System.Windows.Forms.Label
	Public WithEvents Label49 As System.Windows.Forms.Label
	Public WithEvents Label50 As System.Windows.Forms.Label
	Public WithEvents Label71 As System.Windows.Forms.Label
	Public WithEvents SMTPServerName As System.Windows.Forms.TextBox
	Public WithEvents Pop3Account As System.Windows.Forms.TextBox
	Public WithEvents Sender As System.Windows.Forms.TextBox
	Public WithEvents address As System.Windows.Forms.TextBox
	Public WithEvents POP3ServerName As System.Windows.Forms.TextBox
	Public WithEvents Pop3Password As System.Windows.Forms.TextBox
	Public WithEvents APOP As System.Windows.Forms.CheckBox
	Public WithEvents SMTPPort As System.Windows.Forms.TextBox
	Public WithEvents POP3Port As System.Windows.Forms.TextBox
	Public WithEvents SmtpAccount As System.Windows.Forms.TextBox
	Public WithEvents SmtpPassword As System.Windows.Forms.TextBox
	Public WithEvents Option16 As System.Windows.Forms.RadioButton
	Public WithEvents Option15 As System.Windows.Forms.RadioButton
	Public WithEvents Option17 As System.Windows.Forms.RadioButton
	Public WithEvents Option14 As System.Windows.Forms.RadioButton
	Public WithEvents Frame6 As System.Windows.Forms.Panel
	Public WithEvents AuthSystem As System.Windows.Forms.TextBox
	Public WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents Label_CIDNo As System.Windows.Forms.Label
	Public WithEvents Label_CSendCheck As System.Windows.Forms.Label
	Public WithEvents Label_CName As System.Windows.Forms.Label
	Public WithEvents Label_CEmail As System.Windows.Forms.Label
	Public WithEvents Label_CCompany As System.Windows.Forms.Label
	Public WithEvents Label_CTitle As System.Windows.Forms.Label
	Public WithEvents Label_CDepartment As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label_CExclude As System.Windows.Forms.Label
	Public WithEvents Label52 As System.Windows.Forms.Label
	Public WithEvents Label53 As System.Windows.Forms.Label
	Public WithEvents Label54 As System.Windows.Forms.Label
	Public WithEvents Label55 As System.Windows.Forms.Label
	Public WithEvents Label_DatabaseType As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label66 As System.Windows.Forms.Label
	Public WithEvents Label69 As System.Windows.Forms.Label
	Public WithEvents Label70 As System.Windows.Forms.Label
	Public WithEvents Label_CTestSend As System.Windows.Forms.Label
	Public WithEvents Label59 As System.Windows.Forms.Label
	Public WithEvents Label72 As System.Windows.Forms.Label
	Public WithEvents CIDNo As System.Windows.Forms.ComboBox
	Public WithEvents CSendCheck As System.Windows.Forms.ComboBox
	Public WithEvents CName As System.Windows.Forms.ComboBox
	Public WithEvents CEmail As System.Windows.Forms.ComboBox
	Public WithEvents CCompany As System.Windows.Forms.ComboBox
	Public WithEvents CTitle As System.Windows.Forms.ComboBox
	Public WithEvents CDepartment As System.Windows.Forms.ComboBox
	Public WithEvents CTable As System.Windows.Forms.ComboBox
	Public WithEvents OpenFileDialog_OpenButton As System.Windows.Forms.Button
End Class
