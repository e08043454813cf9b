' Declares part of the Windows Forms form FBase: menu items, separators, search input controls, a
' tooltip and labels, plus private state fields and a shell32 import. The controls are declared
' WithEvents, so handlers with Handles clauses bind to them. The fields are form-level, so every
' method of the class shares them across calls.
Imports System.Runtime.InteropServices
Imports System.Data
Imports System.Data.OleDb
Imports System.DateTime
Imports System.Text.Json


Imports System.Net.Mail


Imports Google.Apis.Gmail.v1
Imports Google.Apis.Gmail.v1.Data
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Services
Imports Google.Apis.Util.Store

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FBase
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。

    Friend WithEvents mnuSearchCheckOff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDuplicationCheck As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuConnLogView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuConnLogCsvExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuConLogDel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuConnLogClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSearchExpectCheck As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSearchExpectCheckOff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SearchKey2 As System.Windows.Forms.TextBox
    Friend WithEvents SearchColumn2 As System.Windows.Forms.ComboBox
    Friend WithEvents SearchJoin As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Declared Public rather than Friend like the other controls, so code outside this assembly
    ''' can also reach this tooltip, while WithEvents still lets handlers in this class subscribe to
    ''' its events.
    ''' </summary>
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents mnuReplyCheckOff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPCCheck As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMobileCheck As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuRegClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSupport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRegServerKey As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label_TimerState As System.Windows.Forms.Label
    Friend WithEvents mnuRegSpecialKey As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHome As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDelRule As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSystemFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents テストコードToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SSLTLST As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRuleExport As Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRuleImport As Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelVersion As Windows.Forms.Label

    Dim objMutex As System.Threading.Mutex  'ミューテックスオブジェクト
    Dim bConnect As Boolean 'データベース接続中を示すフラグ
    ''' <summary>
    ''' None of these counters and flags has an initializer, so each starts at zero when the form is
    ''' created and keeps its value between calls until a method sets it; the Int16 ones overflow
    ''' past 32767.
    ''' </summary>
    Dim DataGridSource As Int16
    Dim SortFlag As Int16
    Dim delID As Int32
    Dim LastPos        As Integer
    Dim TrueCount As Integer
    Dim TestTrueCount As Integer

    Dim FBaseStateFlag As Int16
    Dim ColIndex As Int16
    Dim ColIndex2 As Int16

    ''' <summary>
    ''' With the A suffix and no Unicode or Auto modifier, Declare marshals each String as ANSI. The
    ''' function writes the path of the program associated with lpFile into lpResult, so callers
    ''' must pass a string already padded to buffer length; Win32 expects room for MAX_PATH, 260
    ''' characters. A return value above 32 means success.
    ''' </summary>
    Private Declare Function FindExecutableA Lib "shell32" (ByVal lpFile As String, _
ByVal lpDir As String, ByVal lpResult As String) As Int32

End Class
