' Startup and shutdown for the main form. Initialization enforces a single instance on non-server
' Windows, requests licensing if needed, and seeds per-user data files. It then reconciles the
' stored version with the running one and fixes the stored system file path before loading reserve
' data and starting the timer. Closing releases the instance mutex and saves the window geometry.
Partial Class FBase
    Inherits System.Windows.Forms.Form

    Private Sub Form_Initialize_Renamed()
        ''bitMail起動時イニシャライズ

        Dim intRegVer As Integer
        '2021.01.16
        ''22.01.19
        Dim intPrgVer As Integer
        Dim intPrgVer2 As Integer

        connectInfo = 0
        ' Any exception from here on skips every remaining step, including the timer start, and
        ' only shows the error message at the end.
        Try

            WinOs = WindowsCheck.WindowsVesionCheck

            ' Server editions skip the mutex, so several instances may run there; WinOsType
            ' records which branch was taken.
            If WinOs.IndexOf("Server") = -1 Then
                ' The mutex is named after the assembly, so a second copy of the same program
                ' finds it already owned and exits through End.
                objMutex = New System.Threading.Mutex(False, _AssemblyName)

                ''ミューテックスの所有権を要求する
                If objMutex.WaitOne(0, False) = False Then
                    ''すでに起動していると判断する
                    MessageBox.Show(_AssemblyName & "は既に起動しているので二重に起動することはできません。",
                                    _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End
                End If
                WinOsType = 0
            Else
                WinOsType = 1
            End If

            If ClassRegistry.getLicensingValue() = 1 Then
                ''OK
            Else
                ''認証用シリアルコード　入力
                DialogLicensing.StartPosition = FormStartPosition.CenterScreen
                DialogLicensing.ShowDialog()
            End If
            ''フォルダ
            prgDirName = My.Application.Info.DirectoryPath 'システム出力先

            ' Each missing file is copied from the older per-user folder if it exists there, else
            ' from the startup folder. Because errors are swallowed here, one failed copy skips
            ' the files after it without stopping startup.
            Try
                strAppDataPath = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Pelvolor\" & _AssemblyName

                ''2021.01.05
                strCommonAppDataPath = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Pelvolor\" & _AssemblyName

                Dim MS_SYS As String
                MS_SYS = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\VisualStore\Program Files\BitMailPRO9"

                If Not System.IO.Directory.Exists(strAppDataPath) Then
                    System.IO.Directory.CreateDirectory(strAppDataPath & "\")
                End If
                If Not System.IO.File.Exists(strAppDataPath & "\regPRO.nbs") Then
                    If System.IO.File.Exists(MS_SYS & "\regPRO.nbs") Then
                        System.IO.File.Copy(MS_SYS & "\regPRO.nbs", strAppDataPath & "\regPRO.nbs")
                    Else
                        System.IO.File.Copy(Application.StartupPath & "\regPRO.nbs", strAppDataPath & "\regPRO.nbs")
                    End If
                End If
                If Not System.IO.File.Exists(strAppDataPath & "\rsvPRO.nbs") Then
                    If System.IO.File.Exists(MS_SYS & "\rsvPRO.nbs") Then
                        System.IO.File.Copy(MS_SYS & "\rsvPRO.nbs", strAppDataPath & "\rsvPRO.nbs")
                    Else
                        System.IO.File.Copy(Application.StartupPath & "\rsvPRO.nbs", strAppDataPath & "\rsvPRO.nbs")
                    End If
                End If
                If Not System.IO.File.Exists(strAppDataPath & "\logPRO.nbs") Then
                    If System.IO.File.Exists(MS_SYS & "\logPRO.nbs") Then
                        System.IO.File.Copy(MS_SYS & "\logPRO.nbs", strAppDataPath & "\logPRO.nbs")
                    Else
                        System.IO.File.Copy(Application.StartupPath & "\logPRO.nbs", strAppDataPath & "\logPRO.nbs")
                    End If
                End If
            Catch ex As Exception
            End Try

            SysFileType = ClassRegistry.getSysFileType()

            RegVersion = ClassRegistry.getVersionValue()

            If String.IsNullOrEmpty(RegVersion) Then
                intRegVer = 0
            Else
                ' Dots are removed so "8.0.1" becomes 801, comparable with intPrgVer.
                intRegVer = Integer.Parse(RegVersion.Replace(".", ""))
            End If

            If ClassRegistry.get3378Value() = 1 Then
                ClassRegistry.setStateValue() 'OK
            Else
                'NG
                If RegVersion = vbNullString Then
                    ClassRegistry.setPrimaryStateValue()
                Else
                    ' Only the first character of the stored version is compared with the running
                    ' major version.
                    If Not RegVersion.Substring(0, 1) = My.Application.Info.Version.Major Then
                        ClassRegistry.setPrimaryStateValue()
                    End If
                End If
            End If

            ' Version parts are concatenated as digits. For example, 9.0.2 gives 902, and
            ' intPrgVer2 becomes 900.
            intPrgVer = Integer.Parse(My.Application.Info.Version.Major & My.Application.Info.Version.Minor & My.Application.Info.Version.Build)
            intPrgVer2 = Integer.Parse(My.Application.Info.Version.Major & "00")

            ' With no stored version, the stored version is written as 8 and both values are
            ' forced to 800. The update below then runs whenever the program is newer than 800.
            If RegVersion = vbNullString Then
                ClassRegistry.setVersionValue8()
                intRegVer = 800
                intPrgVer2 = 800   ''システムファイルバージョンを８と判断する
            End If

            ' The update runs only for a stored version within the current major baseline and
            ' older than the program. For example, 901 runs against 902, while 802 against a
            ' baseline of 900 does not.
            If (intRegVer >= intPrgVer2) And (intRegVer < intPrgVer) Then
                'システムファイルを読み込む
                SystemFileUpdate()
            End If

            'システムファイルをレジストリから読み込む
            ClassRegistry.getFilePathValue()
            If sysFileName = vbNullString Then
                ClassRegistry.setFilePathValue()
                ClassRegistry.getFilePathValue()
            End If

            ' The trailing "\sysPRO.nbs" is cut off, so "C:\App\sysPRO.nbs" becomes "C:\App". If
            ' that folder differs from the program folder, the path is rewritten and reread.
            If prgDirName <> Strings.Left(sysFileName, sysFileName.Length - "sysPRO.nbs".Length - "\".Length) Then
                ClassRegistry.setFilePathValue()
                ClassRegistry.getFilePathValue()
            End If
            getReserveDataSet()
            ' Both logs are only checked and warned about above 100,000 records, never trimmed
            ' here.
            If SendLogCount() > 100000 Then
                MessageBox.Show("送信ログのレコード数が100,000を超えています。送信ログの削除を行ってください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            If ConnLogCount() > 100000 Then
                MessageBox.Show("接続ログのレコード数が100,000を超えています。接続ログの削除を行ってください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            ' TIMER_INTERVAL, 10000 ms, is a 10-second tick.
            Timer1.Interval = TIMER_INTERVAL
            TimerOnMe()

        Catch ex As Exception
            MessageBox.Show("トップ画面のイニシャライズでエラーが発生しました", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Errors during shutdown are ignored so that closing always completes.
    ''' </summary>
    Private Sub FBase_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ''終了

        Try
            If objMutex IsNot Nothing Then
                objMutex.Close()
            End If

            ' The window state is stored as "state,x,y,width,height".
            ClassRegistry.setWindowPos(CStr(WindowState) & "," & CStr(Location.X) & "," & CStr(Location.Y) & "," & CStr(Size.Width) & "," & CStr(Size.Height))

        Catch ex As Exception

        End Try

    End Sub

End Class
