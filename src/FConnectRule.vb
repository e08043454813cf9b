' Declares the controls and working fields of a Windows Forms dialog class. The form is built
' around a TabControl, SSTab1, with four tab pages holding labels, combo boxes, radio buttons
' grouped in panels, a check box and several buttons. Under the Japanese region title, which means
' "code generated by the Windows Forms designer", it also keeps class-level strings, short flags
' and byte counters, plus two public arrays that can hold combo box and check box references.
' Fields marked WithEvents can be named in Handles clauses, so event handlers for these controls
' attach to whatever instance each field holds.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class FConnectRule
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナーで生成されたコード "

	''' <summary>
	''' Only the IContainer type is declared here; the field holds Nothing until something assigns
	''' it.
	''' </summary>
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' Declared Public and without WithEvents, so code outside the assembly can reach it, but no
	''' Handles clause can name it.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Assigning a new control to a WithEvents field detaches any Handles-clause handlers from the
    ''' old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents _SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    ''' <summary>
    ''' Field order does not set layout or tab order: TabIndex and the order in which controls are
    ''' added decide those.
    ''' </summary>
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox0 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox9 As System.Windows.Forms.ComboBox
    Friend WithEvents Option9 As System.Windows.Forms.RadioButton
    Friend WithEvents Option13 As System.Windows.Forms.RadioButton
    Friend WithEvents Option10 As System.Windows.Forms.RadioButton
    Friend WithEvents Option12 As System.Windows.Forms.RadioButton
    Friend WithEvents Option11 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Radio buttons placed in the same panel form one exclusive group, separate from radio buttons
    ''' in other containers.
    ''' </summary>
    Friend WithEvents Frame5 As System.Windows.Forms.Panel
    Friend WithEvents ComboBox10 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox11 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox12 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox13 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox14 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox15 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox16 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox17 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox18 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox19 As System.Windows.Forms.ComboBox
    Friend WithEvents _SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Option8 As System.Windows.Forms.RadioButton
    Friend WithEvents Option7 As System.Windows.Forms.RadioButton
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Frame4 As System.Windows.Forms.Panel
    Friend WithEvents Option4 As System.Windows.Forms.RadioButton
    Friend WithEvents Option3 As System.Windows.Forms.RadioButton
    Friend WithEvents Frame2 As System.Windows.Forms.Panel
    Friend WithEvents Option2 As System.Windows.Forms.RadioButton
    Friend WithEvents Option1 As System.Windows.Forms.RadioButton
    Friend WithEvents Frame1 As System.Windows.Forms.Panel
    Friend WithEvents chkTitle As System.Windows.Forms.CheckBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents _SSTab1_TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents _SSTab1_TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents SSTab1 As System.Windows.Forms.TabControl
    Friend WithEvents Label19 As System.Windows.Forms.Label
    ''' <summary>
    ''' These declarations use the short names Panel and Button, so they compile only if
    ''' System.Windows.Forms is imported for the project.
    ''' </summary>
    Friend WithEvents PanelOAuth As Panel
    Friend WithEvents btnGetToken As Button
    Friend WithEvents btnGetAuthorizeCode As Button
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents btnSaveMicrosoftSingle As Button
    Friend WithEvents btnAccountVerify As Button
#End Region

	''' <summary>
	''' Dim at class level makes these fields Private to the form; each string holds Nothing, not an
	''' empty string, until it is assigned.
	''' </summary>
	Dim tmpRefIDNo As String
	Dim tmpRefSendCheck As String
	Dim tmpRefName As String
	Dim tmpRefEmail As String
	Dim tmpRefCompany As String
	Dim tmpRefDepartment As String
	Dim tmpRefTitle As String
	Dim tmpRefTestSend As String
	Dim tmpRefExclude As String
	Dim tmpRefReplyCheck As String
	Dim tmpAttach1 As String
	Dim tmpAttach2 As String
	Dim tmpAttach3 As String
	Dim tmpCCName As String
	Dim tmpCCEmail As String
	Dim rtn As Short
	''' <summary>
	''' As Byte, these fields hold 0 to 255; with VB's default overflow checking, adding 1 to 255
	''' throws OverflowException.
	''' </summary>
	Dim NotAddData As Byte
	Dim NotDataCnt As Byte
	''' <summary>
	''' Starts False.
	''' </summary>
	Dim ChkSame As Boolean
    ''' <summary>
    ''' Short flags hold -32768 to 32767 and start at 0.
    ''' </summary>
    Dim UnloadFlag As Short
    Dim DelFlag As Short
    Dim ChkNicNameFlag As Short
    Dim intAdditemFlag As Short
    ''' <summary>
    ''' The array is Nothing until it is assigned or ReDim'd, so indexing it before then throws
    ''' NullReferenceException. Because it is Public, other code can replace the whole array.
    ''' </summary>
    Public iStrs() As ComboBox
    Public i_nulls() As System.Windows.Forms.CheckBox
End Class
