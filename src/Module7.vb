''' <summary>
''' 試用期間と登録情報の処理。
''' </summary>
Module Module7

    ''' <summary>
    ''' 最初の送信で30日間の試用期間が始まった時に一度だけ呼ばれる。期限は ClassRegistry が記録済みで、
    ''' 試用の案内(残り日数)を表示する。
    ''' </summary>
    Public Sub setLicenseNote()
        DialogTrial.ShowDialog()
    End Sub

    ''' <summary>
    ''' 登録情報(ユーザー、団体、暗証番号、シリアル)を削除する。
    ''' </summary>
    Public Sub RegistDelete()
        Call ClassRegistry.delMasterValue()
        RegUserName = ""
        RegGroupName = ""
        RegCodeNumber = ""
        RegSerialKey1 = ""
        RegSerialKey2 = ""
        RegSerialKey3 = ""
        ModeFlag = 0
    End Sub

End Module
