' Checks whether a network is available, reports the current user and computer names, and scans
' each domain or workgroup visible through the WinNT directory provider for another computer whose
' registry-stored serial matches the one held in RegSerialKey1 to RegSerialKey3. NetworkCheck only
' shows an error box when no network is found and tells the caller nothing. RemoteComputerCheck
' reads each remote computer's serial through getRemoteRegistryValue and returns 1 on a match,
' otherwise 0.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.DirectoryServices
Module ClassNetwork

    'ネットワークの接続状態を調査します。
    '引数　　：なし
    '戻り値　：なし
    Sub NetworkCheck()

        'ネットワークの接続状態のチェック
        If My.Computer.Network.IsAvailable = True Then

        Else
            MessageBox.Show("このコンピュータは、現在ネットワークに接続されていません。" & vbCrLf & _
                            "この状態でメールを送信することはできません。", _AssemblyName, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    'コンピュータのユーザー名を取得する。
    '引数　　：なし
    '戻り値　：String
    Function getUserName() As String
        Return SystemInformation.UserName
    End Function

    'コンピュータ名を取得する。
    '引数　　：なし
    '戻り値　：string
    Function getComputerName() As String
        Return SystemInformation.ComputerName
    End Function

    '指定したコンピュータにレジストリ登録されたシリアル番号をチェックする。
    '引数　　：コンピュータ名
    '戻り値　：Byte
    '        ：0...登録されていない、または今のパソコン
    '        ：1...登録されている
    Function RemoteComputerCheck(ByVal LocalComputerName As String) As Byte

        Dim ComEntry, DomEntry As DirectoryEntry
        Dim returncode As Byte = 0
        Dim cmp, RegSerial As String

        DomEntry = New DirectoryEntry
        Try
            ' このパソコンが含まれるワークグループやドメインのパソコンの一覧を取得する
            DomEntry.Path = "WinNT:"

            ' ドメインごとに調査
            For Each ComEntry In DomEntry.Children
                ' Only entries whose schema class is "Domain" are searched; other entries at the
                ' WinNT root are skipped.
                Select Case ComEntry.SchemaClassName
                    Case "Domain" ' ドメイン(ワークグループ)
                        ' 調査用エントリを作成
                        Dim CmpEntry As New DirectoryEntry
                        CmpEntry.Path = "WinNT://" & ComEntry.Name
                        ' ドメイン内のコンピュータごとに調査
                        For Each CmpEntry In CmpEntry.Children
                            cmp = CmpEntry.Name
                            Select Case cmp
                                ' The given computer name is skipped so that this machine's own
                                ' registration does not count as another computer using the
                                ' serial.
                                Case LocalComputerName, "Schema"
                                ' 何もしない
                                ' ただし "Schema" は、
                                ' Active Directory の時に入っているもので、スキーマ情報
                                Case Else
                                    RegSerial = getRemoteRegistryValue(cmp)

                                    'シリアル番号を登録としているパソコンが存在すれば、シリアル登録とする。
                                    'フラグが1ならば、既に登録されていることにする。
                                    If RegSerialKey1 & RegSerialKey2 & RegSerialKey3 <> "" And _
                                         RegSerial = RegSerialKey1 & _
                                                     RegSerialKey2 & _
                                                     RegSerialKey3 Then
                                        returncode = 1
                                        ' This leaves only the computer loop; the domain loop
                                        ' still runs, but returncode stays 1.
                                        Exit For
                                    End If
                            End Select
                        Next
                End Select
            Next
            Return returncode
        Catch ex As Exception
        Finally
        End Try

    End Function
End Module
