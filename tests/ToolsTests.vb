Imports System.IO
Imports BitMailPRO9

''' <summary>
''' The 設定 menu's send-setting export/import and the ツール menu: a new Access-type file
''' (FAccessMake → FAccessFile), its base fields, and a CSV file converted into it (FCsvConvert → FCsvFldSet).
''' </summary>
Public Class ToolsTests
    ''' <summary>
    ''' A folder per class instance; xUnit makes a new instance for each test, so each test gets its
    ''' own folder.
    ''' </summary>
    Private ReadOnly dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "tools-" & Guid.NewGuid().ToString("N"))).FullName
    ''' <summary>
    ''' Holds any exception raised while answering a dialog; tests assert it is still Nothing at the
    ''' end.
    ''' </summary>
    Private failure As Exception

    ' Answers each dialog a step opens once, after the step has gone on to wait for it: a file dialog
    ' gets the next of files typed into its name box, then Open/Save; a form of the program goes to act.
    ' The dialog taken is the innermost one open (UiHost offers the outermost while it stays open).
    Private Sub Answer(files As Queue(Of String), act As Action(Of Form))
        ' Forms already answered are remembered, so a dialog the hook sees again is answered only
        ' once.
        Dim seen As New HashSet(Of Form)
        UiHost.Messages.Clear()
        failure = Nothing
        UiHost.OnDialog = Sub(outer)
                              ' The last visible modal form in Application.OpenForms is the
                              ' innermost dialog, which is the one waiting for an answer.
                              Dim f As Form = Application.OpenForms.Cast(Of Form)().Last(Function(x) x.Visible And x.Modal)
                              ' Message boxes are left alone and don't use up a queued file name.
                              If f.GetType().Name = "MessageBoxForm" OrElse Not seen.Add(f) Then Return
                              ' BeginInvoke queues the answer on the dialog's own message loop, so
                              ' it runs after ShowDialog is waiting and not inside the call that
                              ' opened the dialog.
                              f.BeginInvoke(Sub()
                                                Try
                                                    ' A standard file dialog's name box is its editable
                                                    ' ComboBox. Its button text is taken to be Open or
                                                    ' Save.
                                                    If f.GetType().Namespace = "System.Windows.Forms" Then
                                                        Dim all = Descendants(f)
                                                        ' Names are used in the order the dialogs appear.
                                                        ' With {csv, mdb}, the first file dialog gets csv
                                                        ' and the next gets mdb. An empty queue throws, and
                                                        ' the Catch handles it.
                                                        all.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = files.Dequeue()
                                                        all.OfType(Of Button)().First(Function(b) b.Text = "Open" Or b.Text = "Save").PerformClick()
                                                    Else
                                                        act(f)
                                                    End If
                                                Catch ex As Exception
                                                    ' The dialog is closed after a failure so the
                                                    ' waiting step can return instead of hanging.
                                                    failure = ex
                                                    f.Close()
                                                End Try
                                            End Sub)
                          End Sub
    End Sub

    ''' <summary>
    ''' Walks the control tree depth-first, listing each parent before its children, because a file
    ''' dialog's controls sit inside nested containers.
    ''' </summary>
    Private Shared Function Descendants(c As Control) As List(Of Control)
        Dim all As New List(Of Control)
        For Each child As Control In c.Controls
            all.Add(child)
            all.AddRange(Descendants(child))
        Next
        Return all
    End Function

    ' ツール › ACCESSファイル新規作成: the file and table named in FAccessMake, then FAccessFile
    ' (which act works in before its OK).
    Private Sub MakeFile(mdb As String, table As String, act As Action(Of FAccessFile))
        Dim mw = UiHost.MainWindow()
        ' The queue holds one name, for the save dialog opened by FAccessMake's button.
        Answer(New Queue(Of String)({mdb}), Sub(f)
                                                If TypeOf f Is FAccessMake Then
                                                    Dim m As FAccessMake = f
                                                    m.SaveFileDialog_OpenButton.PerformClick()
                                                    m.AccessTableName.Text = table
                                                    m.MakeAccessFile.PerformClick()
                                                Else
                                                    act(f)
                                                    ' OK is clicked only after act, so any fields act
                                                    ' adds are in place before FAccessFile finishes.
                                                    CType(f, FAccessFile).Command_Ok.PerformClick()
                                                End If
                                            End Sub)
        UiHost.Run(Sub() mw.mnuMdbFile.PerformClick())
    End Sub

    <Fact>
    Public Sub SettingExportedAndImportedComesBackUnderANewName()
        Dim mw = UiHost.MainWindow()
        Dim json As String = Path.Combine(dir, "rule.json")
        Dim reg As String = Path.Combine(TestData.DataFolder(), "regPRO.nbs")
        ' A rule with several non-default columns, so the copy can be compared column by column.
        TestData.Exec(reg, "INSERT INTO ConnectRule (NicName, SMTPServerName, SMTPPort, SSLConnect, FixedBody) VALUES ('ToolsRule', 'smtp.example.test', 587, -1, '本文')")
        UiHost.Run(Sub()
                       getSelectRuleItem()
                       mw.SelectRule.SelectedItem = "ToolsRule"
                   End Sub)
        ' The export's save dialog and the import's open dialog both get the same JSON path. No
        ' program form is expected, so act is Nothing.
        Answer(New Queue(Of String)({json, json}), Nothing)
        UiHost.Run(Sub()
                       mw.mnuRuleExport.PerformClick()
                       mw.mnuRuleImport.PerformClick()
                   End Sub)
        ' Removed so that later tests don't get this hook.
        UiHost.OnDialog = Nothing

        Assert.Null(failure)
        Assert.True(UiHost.Said("送信設定「ToolsRuleのコピー」をインポートしました。"), String.Join("|", UiHost.Messages))
        Assert.Contains("ToolsRuleのコピー", mw.SelectRule.Items.Cast(Of String)())
        ' LIKE matches both the original and the copy, and ordering by ID puts the original first.
        Dim rows = TestData.Query(reg, "SELECT * FROM ConnectRule WHERE NicName LIKE 'ToolsRule%' ORDER BY ID")
        Assert.Equal(2, rows.Rows.Count)
        For Each c As DataColumn In rows.Columns
            ' Every column except ID and NicName must match between the original and the imported
            ' copy.
            If c.ColumnName <> "ID" And c.ColumnName <> "NicName" Then Assert.Equal(rows.Rows(0)(c), rows.Rows(1)(c))
        Next
    End Sub

    <Fact>
    Public Sub CsvOfThreeMembersGoesIntoANewFile()
        Dim mw = UiHost.MainWindow()
        Dim mdb As String = Path.Combine(dir, "members.accdb")
        Dim csv As String = Path.Combine(dir, "members.csv")
        ' A header line and three members; 佐藤 has an empty address but must still be converted,
        ' giving 3件 with an empty MailAddress.
        File.WriteAllText(csv, "名前,メール" & vbCrLf & "山田,yamada@example.test" & vbCrLf & "佐藤," & vbCrLf & "鈴木,suzuki@example.test" & vbCrLf)
        ' Creates the target file with a Members table and the base fields that AddFld adds.
        MakeFile(mdb, "Members", Sub(f) f.AddFld.PerformClick())

        ' The CSV open dialog gets csv first and the next file dialog gets mdb.
        Answer(New Queue(Of String)({csv, mdb}), Sub(f)
                                                     If TypeOf f Is FCsvConvert Then
                                                         Dim c As FCsvConvert = f
                                                         c.DialogOpen.PerformClick()
                                                         c.TargetAccessTable.SelectedItem = "Members"
                                                         c.FldID.SelectedItem = "ID"
                                                         c.FldSend.SelectedItem = "SendCheck"
                                                         c.FldName.SelectedItem = "CustomerName"
                                                         c.FldEmail.SelectedItem = "MailAddress"
                                                         c.FldCompany.SelectedIndex = 0
                                                         c.FldPost.SelectedIndex = 0
                                                         c.FldTitle.SelectedIndex = 0
                                                         c.ConvertNext.PerformClick()
                                                     Else
                                                         Dim s As FCsvFldSet = f
                                                         s.ComboBox1.SelectedItem = "該当なし"
                                                         s.ComboBox2.SelectedItem = "名前"
                                                         s.ComboBox3.SelectedItem = "メール"
                                                         s.ConvertButton.PerformClick()
                                                     End If
                                                 End Sub)
        UiHost.Run(Sub() mw.mnuCsvConvert.PerformClick())
        UiHost.OnDialog = Nothing

        Assert.Null(failure)
        Assert.True(UiHost.Said("CSVファイルのコンバートが正常に終了しました。3件"), String.Join("|", UiHost.Messages))
        Dim rows = TestData.Query(mdb, "SELECT CustomerName, MailAddress, SendCheck FROM Members ORDER BY ID")
        Assert.Equal({"山田", "佐藤", "鈴木"}, rows.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))
        Assert.Equal({"yamada@example.test", "", "suzuki@example.test"}, rows.Rows.Cast(Of DataRow)().Select(Function(r) r(1).ToString()))
        ' Every converted row has SendCheck false.
        Assert.All(rows.Rows.Cast(Of DataRow)(), Sub(r) Assert.False(CBool(r(2))))
    End Sub

    <Fact>
    Public Sub BaseFieldsAreAddedBesideOnesTheTableHas()
        Dim fields As New List(Of String)
        MakeFile(Path.Combine(dir, "some.accdb"), "Some", Sub(f)
                                                              ' SendCheck is added by hand as a Yes/No field
                                                              ' before AddFld, to check that the base fields go in
                                                              ' beside it.
                                                              f.FldName.Text = "SendCheck"
                                                              f.FldType.Text = "Yes/No型"
                                                              f.addField.PerformClick()
                                                              f.AddFld.PerformClick()
                                                              fields.AddRange(f.FldList.Items.Cast(Of String)())
                                                              ' A file gone from its place is refused with the add message.
                                                              Dim mdb = f.AccessFile.Text
                                                              ' A path that doesn't exist makes addField show its
                                                              ' error. The path is then put back so the final OK
                                                              ' works on the real file.
                                                              f.AccessFile.Text = mdb & ".gone"
                                                              f.addField.PerformClick()
                                                              f.AccessFile.Text = mdb
                                                          End Sub)
        UiHost.OnDialog = Nothing

        Assert.Null(failure)
        ' The missing-file attempt produces the only error message; adding the base fields beside
        ' SendCheck produced none.
        Assert.Equal({"フィールド追加の際にエラーが発生しました"}, UiHost.Messages.Where(Function(m) m.Contains("エラー")).Select(Function(m) m.Trim()))
        ' Sorted so order doesn't matter. SendCheck appears once, so AddFld didn't add a field the
        ' table already had.
        Assert.Equal({"CustomerName", "ID", "MailAddress", "SendCheck"}, fields.OrderBy(Function(n) n))
    End Sub
End Class
