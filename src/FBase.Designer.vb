Partial Friend Class FBase
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Form_Initialize_Renamed()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Public WithEvents TimerFalse As System.Windows.Forms.PictureBox
    Public WithEvents TimerTrue As System.Windows.Forms.PictureBox
    Public WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents _SendMailList_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
    Public WithEvents _SendMailList_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
    Public WithEvents _SendMailList_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
    Public WithEvents _SendMailList_ColumnHeader_4 As System.Windows.Forms.ColumnHeader
    Public WithEvents _SendMailList_ColumnHeader_5 As System.Windows.Forms.ColumnHeader
    Public WithEvents _SendMailList_ColumnHeader_6 As System.Windows.Forms.ColumnHeader
    Public WithEvents _SendMailList_ColumnHeader_7 As System.Windows.Forms.ColumnHeader
    Public WithEvents _SendMailList_ColumnHeader_8 As System.Windows.Forms.ColumnHeader
    Public WithEvents _SendMailList_ColumnHeader_9 As System.Windows.Forms.ColumnHeader
    Public WithEvents _SendMailList_ColumnHeader_10 As System.Windows.Forms.ColumnHeader
    Public WithEvents SendMailList As System.Windows.Forms.ListView

    Private dtSetLog As New System.Data.DataSet("SendLog")
    Private dtSetConnLog As New System.Data.DataSet("ConnLog")
End Class
