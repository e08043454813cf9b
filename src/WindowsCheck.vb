''' <summary>
''' OSの確認。WinOs に入る名前は、サーバー版でだけ "Server" を含む
''' (例 "Microsoft Windows Server 2019 Standard")。Mono では "Unix" などになる。
''' </summary>
Module WindowsCheck

    'OSの製品名を返します。
    '引数　　：なし
    '戻り値　：OS名
    Public Function WindowsVesionCheck() As String
        Return My.Computer.Info.OSFullName
    End Function

End Module
