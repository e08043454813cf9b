Imports BitMailPRO9
Imports Microsoft.Win32

''' <summary>The program's start, its data files, the main window's state and the 登録 menu.</summary>
Public Class StartTests

    <Fact>
    Public Sub StartCopiesDataFilesUpdatesThemAndReadsSchedule()
        ' Messages are cleared before the window is made, so start-up messages count toward the
        ' final エラー check.
        UiHost.Messages.Clear()
        Dim f = UiHost.MainWindow()
        For Each n In {"regPRO.nbs", "rsvPRO.nbs", "logPRO.nbs"}
            Assert.True(IO.File.Exists(IO.Path.Combine(TestData.DataFolder(), n)), n)
        Next
        ' A reservation of a version whose TimeTable had no rsvMailClass yet; the update adds it empty.
        Dim rsv = IO.Path.Combine(TestData.DataFolder(), "rsvPRO.nbs")
        ' Dropping rsvMailClass makes the file look like an older one. The row inserted without
        ' that column is dated a day ahead.
        TestData.Exec(rsv, "ALTER TABLE TimeTable DROP COLUMN rsvMailClass")
        TestData.Exec(rsv, "INSERT INTO TimeTable (rsvTime, rsvSetupName, rsvMailName, rsvState, rsvMode, rsvInterval, rsvImportance) VALUES (?, 'old', 'old-text', '予約', '通常', 0, '標準')", Now.AddDays(1))
        UiHost.Run(Sub()
                       ' The upgrade passes run again on files that already hold their columns.
                       Module1.UpdateRsvFile()
                       ' After both upgrade passes, the reservations are read into dtSetRsv, whose
                       ' reservation table must have tmpInterval.
                       Module1.UpdateLogFile()
                       Module1.getReserveDataSet()
                       Assert.True(Module1.dtSetRsv.Tables("rsvTimeTable").Columns.Contains("tmpInterval"))
                   End Sub)
        Dim listed = ""
        UiHost.OnDialog = Sub(d)
                              ' The third cell of each reservation row is collected, so old-text
                              ' in it shows the old row was listed after the upgrade.
                              If TypeOf d Is FReserve Then listed = String.Join(",", CType(d, FReserve).ReserveList.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(2).Text))
                              d.Close()
                          End Sub
        Try
            UiHost.Run(Sub() f.mnuReserve.PerformClick())
        Finally
            UiHost.OnDialog = Nothing
            ' The inserted row is removed in Finally, so later tests never see it.
            TestData.Exec(rsv, "DELETE FROM TimeTable WHERE rsvSetupName='old'")
        End Try
        Assert.Contains("old-text", listed)
        Assert.False(UiHost.Said("エラー"), String.Join(vbLf, UiHost.Messages))
    End Sub

    <Fact>
    Public Sub FreshStartListsTheSettings()
        Dim srv As New MailServer()
        TestData.AddSetting("start-list", TestData.MemberFile("a@example.test,A,Co"), srv)
        ' Closing and remaking the main window makes the start read the settings file afresh.
        UiHost.CloseMainWindow()
        Dim f = UiHost.MainWindow()
        UiHost.Run(Sub() Assert.Contains("start-list", f.SelectRule.Items.Cast(Of String)()))
        ' A settings file left by an older install under the user's VisualStore folder is taken over.
        Dim old = IO.Directory.CreateDirectory(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "VisualStore", "Program Files", "BitMailPRO9")).FullName
        ' The settings file is moved out of the data folder into the old folder. After the restart
        ' start-list must still be listed, so the start picked it up from there.
        IO.File.Move(IO.Path.Combine(TestData.DataFolder(), "regPRO.nbs"), IO.Path.Combine(old, "regPRO.nbs"))
        UiHost.CloseMainWindow()
        f = UiHost.MainWindow()
        UiHost.Run(Sub() Assert.Contains("start-list", f.SelectRule.Items.Cast(Of String)()))
    End Sub

    <Fact>
    Public Sub ExpiredTrialLeavesSendAndFileMenusDisabled()
        ' The four registry values are saved first and restored in Finally, so whatever
        ' setTrialLimitYesterday changed among them is put back.
        Dim saved = SaveTrial()
        Try
            UiHost.Run(Sub() ClassRegistry.setTrialLimitYesterday())
            UiHost.CloseMainWindow()
            Dim ended = False
            UiHost.OnDialog = Sub(d)
                                  ' The trial-end dialog must appear during start. Its OK is
                                  ' pressed so the start can finish.
                                  If TypeOf d Is DialogTrialEnd Then ended = True : CType(d, DialogTrialEnd).OK_Button.PerformClick()
                              End Sub
            Dim f = UiHost.MainWindow()
            UiHost.OnDialog = Nothing
            Assert.True(ended)
            UiHost.Run(Sub()
                           ' The send and file menus and the toolbar stay off, while the
                           ' registration menu stays on.
                           Assert.False(f.mnuSend.Enabled)
                           Assert.False(f.mnuFile.Enabled)
                           Assert.False(f.ToolStrip1.Enabled)
                           Assert.True(f.mnuReg.Enabled)
                       End Sub)
        Finally
            UiHost.OnDialog = Nothing
            RestoreTrial(saved)
            UiHost.CloseMainWindow()
        End Try
    End Sub

    <Fact>
    Public Sub RegUserStoresTheUserAndRegLicenseRefusesASerial()
        Dim f = UiHost.MainWindow()
        Dim steps = 0
        UiHost.OnDialog = Sub(d)
                              ' steps keeps the filling to the first RegUser dialog.
                              If TypeOf d Is RegUser AndAlso steps = 0 Then
                                  steps = 1
                                  Dim u = CType(d, RegUser)
                                  u.RegistrationName.Text = "Test User"
                                  u.RegistrationGroup.Text = ""
                                  u.RegistrationCode.Text = "1234"
                                  u.OkButton.PerformClick()
                              End If
                          End Sub
        UiHost.Run(Sub() f.mnuRegUser.PerformClick())
        UiHost.Run(Sub()
                       Module1.RegUserName = ""
                       ' RegUserName is emptied and then read back from storage, so the checks see
                       ' what was saved rather than what was left in memory.
                       ClassRegistry.getMasterValue()
                       Assert.Equal("Test User", Module1.RegUserName)
                       Assert.Equal("1234", Module1.RegCodeNumber)
                       Assert.True(f.mnuRegKey.Enabled)
                   End Sub)
        UiHost.Messages.Clear()
        steps = 0
        UiHost.OnDialog = Sub(d)
                              If TypeOf d Is RegLicense Then
                                  Dim l = CType(d, RegLicense)
                                  steps += 1
                                  ' The first RegLicense gets a serial and OK. Any later one is
                                  ' just closed, so a dialog shown again after the refusal cannot
                                  ' repeat the attempt.
                                  If steps = 1 Then
                                      l.KeyNum1.Text = "ABCDE" : l.KeyNum2.Text = "FGHIJ" : l.KeyNum3.Text = "KLMNOPQR"
                                      l.OkButton.PerformClick()
                                  Else
                                      l.Close()
                                  End If
                              End If
                          End Sub
        UiHost.Run(Sub() f.mnuRegKey.PerformClick())
        UiHost.OnDialog = Nothing
        Assert.True(UiHost.Said("シリアル番号を登録することができません"))
        UiHost.Run(Sub()
                       ' ModeFlag stays 0 and the clear menu stays off, showing that no serial was
                       ' registered.
                       Assert.Equal(0, Module1.ModeFlag)
                       Assert.True(f.mnuRegKey.Enabled)
                       Assert.False(f.mnuRegClear.Enabled)
                   End Sub)
    End Sub

    ' The trial values as the run had them before a test changed them.
    Private Shared ReadOnly TrialKeys As String() = {"Software\Pelvolor\Common|3378", "Software\Pelvolor\BitMailPRO9|100", "Software\Pelvolor\BitMailPRO9|010", "Software\Pelvolor\BitMailPRO9|001"}

    Private Shared Function SaveTrial() As Object()
        ' Each entry is split into key path and value name and read under HKEY_CURRENT_USER. With
        ' Nothing as the default, a missing key or value comes back as Nothing.
        Return TrialKeys.Select(Function(k) Registry.GetValue("HKEY_CURRENT_USER\" & k.Split("|"c)(0), k.Split("|"c)(1), Nothing)).ToArray()
    End Function

    Private Shared Sub RestoreTrial(saved As Object())
        For i = 0 To TrialKeys.Length - 1
            Dim p = TrialKeys(i).Split("|"c)
            Using key = Registry.CurrentUser.CreateSubKey(p(0))
                ' A value that was missing before is deleted again, with no error if it is already
                ' absent, and the others are written back. CreateSubKey opens the key, making it
                ' first if needed.
                If saved(i) Is Nothing Then key.DeleteValue(p(1), False) Else key.SetValue(p(1), saved(i))
            End Using
        Next
    End Sub
End Class
