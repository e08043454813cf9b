' Event handlers for this form keep the condition grid consistent with the mode chosen by three
' option buttons, stop typing into combo boxes that should be picked from a list, and control the
' sender, CC, SSL and numbered check-box options. The grid has five rows of wCol/wKey boxes linked
' by four wJoin boxes. The wOption handlers store the mode as 0, 1 or 2 in wFlag.Text, and
' wObjControll later rebuilds the enable states from that stored value alone. Row availability
' flows downward: a non-empty wJoin n enables row n+1, and emptying wCol n cascades through the
' TextChanged handlers to clear row n's key and join and every later row. setOAuthProvider binds
' the provider combo to the M_OAuthProvider table, so TestButton_Click can read the provider ID as
' SelectedValue before it runs the connection test.
Imports System.Data.OleDb

Partial Friend Class FConnectRule
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Mode 0 is the first option. The whole grid and the free-text wString are disabled and then
    ''' emptied, so no condition stays filled while its controls cannot be used.
    ''' </summary>
    Private Sub wOption1_CheckedChanged(sender As Object, e As EventArgs) Handles wOption1.CheckedChanged
        Try
            If wOption1.Checked = True Then
                ' wFlag.Text holds the mode as text ("0", "1" or "2"). wObjControll reads it back
                ' to restore the same pattern, so the numbers set in the three option handlers
                ' must match the branches there.
                wFlag.Text = 0
                Label_w1.Enabled = False
                Label_w2.Enabled = False
                Label_w3.Enabled = False
                Label_w4.Enabled = False
                Label_w5.Enabled = False
                Label_wCol.Enabled = False
                Label_wKey.Enabled = False
                Label_wJoin.Enabled = False
                wCol1.Enabled = False
                wCol2.Enabled = False
                wCol3.Enabled = False
                wCol4.Enabled = False
                wCol5.Enabled = False
                wKey1.Enabled = False
                wKey2.Enabled = False
                wKey3.Enabled = False
                wKey4.Enabled = False
                wKey5.Enabled = False
                wJoin1.Enabled = False
                wJoin2.Enabled = False
                wJoin3.Enabled = False
                wJoin4.Enabled = False
                Label_wString.Enabled = False
                wString.Enabled = False
                ' wTabClear resets SelectedIndex and then empties Text, so neither a selected item
                ' nor typed text survives. Emptying wCol1 also triggers the row-clearing cascade in
                ' wCol1_TextChanged.
                wTabClear()
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Mode 1 always enables row 1. Rows 2-5 are enabled only if their column box already holds
    ''' text, so switching back to this mode reopens exactly the rows that were filled. For example,
    ''' if wCol1 and wCol2 are filled and wCol3 is empty, rows 1 and 2 are enabled and rows 3-5 stay
    ''' disabled.
    ''' </summary>
    Private Sub wOption2_CheckedChanged(sender As Object, e As EventArgs) Handles wOption2.CheckedChanged

        Try
            If wOption2.Checked = True Then
                wFlag.Text = 1
                Label_w1.Enabled = True
                Label_w2.Enabled = True
                Label_w3.Enabled = True
                Label_w4.Enabled = True
                Label_w5.Enabled = True
                Label_wCol.Enabled = True
                Label_wKey.Enabled = True
                Label_wJoin.Enabled = True
                wCol1.Enabled = True
                wKey1.Enabled = True
                wJoin1.Enabled = True
                If String.IsNullOrEmpty(wCol2.Text) Then
                    wCol2.Enabled = False
                    wKey2.Enabled = False
                    wJoin2.Enabled = False
                Else
                    wCol2.Enabled = True
                    wKey2.Enabled = True
                    wJoin2.Enabled = True
                End If
                If String.IsNullOrEmpty(wCol3.Text) Then
                    wCol3.Enabled = False
                    wKey3.Enabled = False
                    wJoin3.Enabled = False
                Else
                    wCol3.Enabled = True
                    wKey3.Enabled = True
                    wJoin3.Enabled = True
                End If
                If String.IsNullOrEmpty(wCol4.Text) Then
                    wCol4.Enabled = False
                    wKey4.Enabled = False
                    wJoin4.Enabled = False
                Else
                    wCol4.Enabled = True
                    wKey4.Enabled = True
                    wJoin4.Enabled = True
                End If
                ' Row 5 has no join box, so only wCol5 and wKey5 are toggled; four wJoin boxes
                ' link five rows.
                If String.IsNullOrEmpty(wCol5.Text) Then
                    wCol5.Enabled = False
                    wKey5.Enabled = False
                Else
                    wCol5.Enabled = True
                    wKey5.Enabled = True
                End If
                ' The free-text condition is emptied here but the grid values are kept. Mode 2
                ' does the reverse: it empties the grid and keeps wString.
                Label_wString.Enabled = False
                wString.Enabled = False
                wString.Text = ""
                ' getFieldName runs only when this option becomes checked, not when it is
                ' unchecked, and only after all enable states are set.
                getFieldName()
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Mode 2 leaves only wString usable. The grid is cleared inline with the same steps as
    ''' wTabClear, except that wString is not emptied, so text already typed there survives the
    ''' switch.
    ''' </summary>
    Private Sub wOption3_CheckedChanged(sender As Object, e As EventArgs) Handles wOption3.CheckedChanged
        Try
            If wOption3.Checked = True Then
                wFlag.Text = 2
                Label_w1.Enabled = False
                Label_w2.Enabled = False
                Label_w3.Enabled = False
                Label_w4.Enabled = False
                Label_w5.Enabled = False
                Label_wCol.Enabled = False
                Label_wKey.Enabled = False
                Label_wJoin.Enabled = False
                wCol1.Enabled = False
                wCol2.Enabled = False
                wCol3.Enabled = False
                wCol4.Enabled = False
                wCol5.Enabled = False
                wKey1.Enabled = False
                wKey2.Enabled = False
                wKey3.Enabled = False
                wKey4.Enabled = False
                wKey5.Enabled = False
                wJoin1.Enabled = False
                wJoin2.Enabled = False
                wJoin3.Enabled = False
                wJoin4.Enabled = False
                Label_wString.Enabled = True
                wString.Enabled = True
                wCol1.SelectedIndex = -1
                wCol2.SelectedIndex = -1
                wCol3.SelectedIndex = -1
                wCol4.SelectedIndex = -1
                wCol5.SelectedIndex = -1
                ' Emptying wCol1 fires wCol1_TextChanged. That handler clears every later row's
                ' column, key and join text before the explicit lines below run.
                wCol1.Text = ""
                wCol2.Text = ""
                wCol3.Text = ""
                wCol4.Text = ""
                wCol5.Text = ""
                wKey1.Text = ""
                wKey2.Text = ""
                wKey3.Text = ""
                wKey4.Text = ""
                wKey5.Text = ""
                wJoin1.SelectedIndex = -1
                wJoin2.SelectedIndex = -1
                wJoin3.SelectedIndex = -1
                wJoin4.SelectedIndex = -1
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Unlike the wOption handlers, this method changes only Enabled flags and clears no values, so
    ''' filled conditions survive. The comparisons turn wFlag.Text into a number. Any value other
    ''' than 0, 1 or 2 leaves every control as it was.
    ''' </summary>
    Private Sub wObjControll()
        If wFlag.Text = 0 Then
            Label_w1.Enabled = False
            Label_w2.Enabled = False
            Label_w3.Enabled = False
            Label_w4.Enabled = False
            Label_w5.Enabled = False
            Label_wCol.Enabled = False
            Label_wKey.Enabled = False
            Label_wJoin.Enabled = False
            wCol1.Enabled = False
            wCol2.Enabled = False
            wCol3.Enabled = False
            wCol4.Enabled = False
            wCol5.Enabled = False
            wKey1.Enabled = False
            wKey2.Enabled = False
            wKey3.Enabled = False
            wKey4.Enabled = False
            wKey5.Enabled = False
            wJoin1.Enabled = False
            wJoin2.Enabled = False
            wJoin3.Enabled = False
            wJoin4.Enabled = False
            Label_wString.Enabled = False
            wString.Enabled = False
        ElseIf wFlag.Text = 1 Then
            Label_w1.Enabled = True
            Label_w2.Enabled = True
            Label_w3.Enabled = True
            Label_w4.Enabled = True
            Label_w5.Enabled = True
            Label_wCol.Enabled = True
            Label_wKey.Enabled = True
            Label_wJoin.Enabled = True
            wCol1.Enabled = True
            wKey1.Enabled = True
            wJoin1.Enabled = True
            If String.IsNullOrEmpty(wCol2.Text) Then
                wCol2.Enabled = False
                wKey2.Enabled = False
                wJoin2.Enabled = False
            Else
                wCol2.Enabled = True
                wKey2.Enabled = True
                wJoin2.Enabled = True
            End If
            If String.IsNullOrEmpty(wCol3.Text) Then
                wCol3.Enabled = False
                wKey3.Enabled = False
                wJoin3.Enabled = False
            Else
                wCol3.Enabled = True
                wKey3.Enabled = True
                wJoin3.Enabled = True
            End If
            If String.IsNullOrEmpty(wCol4.Text) Then
                wCol4.Enabled = False
                wKey4.Enabled = False
                wJoin4.Enabled = False
            Else
                wCol4.Enabled = True
                wKey4.Enabled = True
                wJoin4.Enabled = True
            End If
            If String.IsNullOrEmpty(wCol5.Text) Then
                wCol5.Enabled = False
                wKey5.Enabled = False
            Else
                wCol5.Enabled = True
                wKey5.Enabled = True
            End If
            Label_wString.Enabled = False
            wString.Enabled = False
        ElseIf wFlag.Text = 2 Then
            Label_w1.Enabled = False
            Label_w2.Enabled = False
            Label_w3.Enabled = False
            Label_w4.Enabled = False
            Label_w5.Enabled = False
            Label_wCol.Enabled = False
            Label_wKey.Enabled = False
            Label_wJoin.Enabled = False
            wCol1.Enabled = False
            wCol2.Enabled = False
            wCol3.Enabled = False
            wCol4.Enabled = False
            wCol5.Enabled = False
            wKey1.Enabled = False
            wKey2.Enabled = False
            wKey3.Enabled = False
            wKey4.Enabled = False
            wKey5.Enabled = False
            wJoin1.Enabled = False
            wJoin2.Enabled = False
            wJoin3.Enabled = False
            wJoin4.Enabled = False
            Label_wString.Enabled = True
            wString.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' A non-empty join in row n enables row n+1. For example, picking a value in wJoin1 enables
    ''' wCol2, wKey2 and wJoin2. Emptying wJoin1 disables them again, but row 3 changes only if
    ''' wJoin2's own text changes. This gate depends on join text, while wObjControll depends on
    ''' column text.
    ''' </summary>
    Private Sub wJoin1_TextChanged(sender As Object, e As EventArgs) Handles wJoin1.TextChanged
        If String.IsNullOrEmpty(wJoin1.Text) Then
            wCol2.Enabled = False
            wKey2.Enabled = False
            wJoin2.Enabled = False
        Else
            wCol2.Enabled = True
            wKey2.Enabled = True
            wJoin2.Enabled = True
        End If
    End Sub

    Private Sub wJoin2_TextChanged(sender As Object, e As EventArgs) Handles wJoin2.TextChanged
        If String.IsNullOrEmpty(wJoin2.Text) Then
            wCol3.Enabled = False
            wKey3.Enabled = False
            wJoin3.Enabled = False
        Else
            wCol3.Enabled = True
            wKey3.Enabled = True
            wJoin3.Enabled = True
        End If
    End Sub

    Private Sub wJoin3_TextChanged(sender As Object, e As EventArgs) Handles wJoin3.TextChanged
        If String.IsNullOrEmpty(wJoin3.Text) Then
            wCol4.Enabled = False
            wKey4.Enabled = False
            wJoin4.Enabled = False
        Else
            wCol4.Enabled = True
            wKey4.Enabled = True
            wJoin4.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' This is the last link: wJoin4 gates row 5, which has no join of its own, so the chain ends
    ''' here.
    ''' </summary>
    Private Sub wJoin4_TextChanged(sender As Object, e As EventArgs) Handles wJoin4.TextChanged
        If String.IsNullOrEmpty(wJoin4.Text) Then
            wCol5.Enabled = False
            wKey5.Enabled = False
        Else
            wCol5.Enabled = True
            wKey5.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' SelectedIndex is reset and the column boxes' Text is emptied, so neither a selected item nor
    ''' typed text survives. The wKey boxes and wString are emptied fully.
    ''' </summary>
    Private Sub wTabClear()
        wCol1.SelectedIndex = -1
        wCol2.SelectedIndex = -1
        wCol3.SelectedIndex = -1
        wCol4.SelectedIndex = -1
        wCol5.SelectedIndex = -1
        wCol1.Text = ""
        wCol2.Text = ""
        wCol3.Text = ""
        wCol4.Text = ""
        wCol5.Text = ""
        wKey1.Text = ""
        wKey2.Text = ""
        wKey3.Text = ""
        wKey4.Text = ""
        wKey5.Text = ""
        wJoin1.SelectedIndex = -1
        wJoin2.SelectedIndex = -1
        wJoin3.SelectedIndex = -1
        wJoin4.SelectedIndex = -1
        wString.Text = ""
    End Sub

    ''' <summary>
    ''' Emptying column n wipes key n, join n and everything after it, so a later row never stays
    ''' filled beneath an empty one. Each assignment that changes a text raises that box's
    ''' TextChanged again. The wJoin handlers then disable the later rows, and the later wCol
    ''' handlers repeat the wipe on boxes that are already empty.
    ''' </summary>
    Private Sub wCol1_TextChanged(sender As Object, e As EventArgs) Handles wCol1.TextChanged
        If wCol1.Text = "" Then
            wKey1.Text = ""
            wJoin1.Text = ""
            wCol2.Text = ""
            wKey2.Text = ""
            wJoin2.Text = ""
            wCol3.Text = ""
            wKey3.Text = ""
            wJoin3.Text = ""
            wCol4.Text = ""
            wKey4.Text = ""
            wJoin4.Text = ""
            wCol5.Text = ""
            wKey5.Text = ""
        End If
    End Sub

    Private Sub wCol2_TextChanged(sender As Object, e As EventArgs) Handles wCol2.TextChanged
        If wCol2.Text = "" Then
            wKey2.Text = ""
            wJoin2.Text = ""
            wCol3.Text = ""
            wKey3.Text = ""
            wJoin3.Text = ""
            wCol4.Text = ""
            wKey4.Text = ""
            wJoin4.Text = ""
            wCol5.Text = ""
            wKey5.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' For example, if rows 1-4 are filled and wCol3 is emptied, then wKey3, wJoin3, wCol4, wKey4,
    ''' wJoin4, wCol5 and wKey5 are emptied. Rows 1 and 2 are untouched.
    ''' </summary>
    Private Sub wCol3_TextChanged(sender As Object, e As EventArgs) Handles wCol3.TextChanged
        If wCol3.Text = "" Then
            wKey3.Text = ""
            wJoin3.Text = ""
            wCol4.Text = ""
            wKey4.Text = ""
            wJoin4.Text = ""
            wCol5.Text = ""
            wKey5.Text = ""
        End If
    End Sub

    Private Sub wCol4_TextChanged(sender As Object, e As EventArgs) Handles wCol4.TextChanged
        If wCol4.Text = "" Then
            wKey4.Text = ""
            wJoin4.Text = ""
            wCol5.Text = ""
            wKey5.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Row 5 has only a key to clear, since there is no fifth join.
    ''' </summary>
    Private Sub wCol5_TextChanged(sender As Object, e As EventArgs) Handles wCol5.TextChanged
        If wCol5.Text = "" Then
            wKey5.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Any CheckState other than Checked disables both sender boxes. Their list selection and their
    ''' text are both reset, so an old sender value is not kept while the option is off.
    ''' </summary>
    Private Sub SenderChange_CheckedChanged(sender As Object, e As EventArgs) Handles SenderChange.CheckedChanged
        If SenderChange.CheckState = CheckState.Checked Then
            SenderName.Enabled = True
            SenderEmail.Enabled = True
            Label_SenderName.Enabled = True
            Label_SenderEmail.Enabled = True
        Else
            SenderName.Enabled = False
            SenderEmail.Enabled = False
            Label_SenderName.Enabled = False
            Label_SenderEmail.Enabled = False
            SenderName.SelectedIndex = -1
            SenderEmail.SelectedIndex = -1
            SenderName.Text = ""
            SenderEmail.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' SmtpOmitMode is a class-level flag. After every change it equals SmtpOmit.Checked, so code
    ''' that reads the flag does not need to touch the control.
    ''' </summary>
    Private Sub SmtpOmit_CheckedChanged(sender As Object, e As EventArgs) Handles SmtpOmit.CheckedChanged
        If SmtpOmit.Checked Then
            SmtpOmitMode = True
        Else
            SmtpOmitMode = False
        End If
    End Sub

    ''' <summary>
    ''' RC receives SmtpConnectTest's result code. Only 0 counts as success here; any other value
    ''' makes this handler show nothing.
    ''' </summary>
    Private Sub TestButton_Click(sender As Object, e As EventArgs) Handles TestButton.Click
        Dim RC As Short

        ' SelectedValue is the provider's ID column, because setOAuthProvider sets ValueMember to
        ' "ID". The value is stored in strOAuthProviderCode before SmtpConnectTest is called.
        strOAuthProviderCode = cmbOAuthProvider.SelectedValue
        ' A token refreshed by the test is written to this setting's row (TokenInfoUpdate).
        strNicName = NicName.Text.Trim

        ' The wait cursor is set before the blocking test call. It is restored only after the
        ' success message box, if shown, is dismissed.
        Cursor.Current = Cursors.WaitCursor
        RC = SmtpConnectTest(0)

        If RC = 0 Then
            MessageBox.Show("接続成功", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' The prompt appears only when the currently active form's caption equals the literal in the
    ''' guard. Changes made while another form is active, or before this one is shown, set the box
    ''' without any prompt.
    ''' </summary>
    Private Sub SSLConn_CheckedChanged(sender As Object, e As EventArgs) Handles SSLConn.CheckedChanged
        Dim Frm As Form = Form.ActiveForm

        If Frm IsNot Nothing AndAlso Frm.Text = "送信設定" Then
            If SSLConn.Checked Then
                Dim res As DialogResult
                res = MessageBox.Show("「セキュリティで保護されたパスワード認証で接続」が選択されましたが、プロバイダーやメールサーバー管理者の指示がなければこのオプションをチェックする必要はありません。",
                                      _AssemblyName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                ' Answering Yes unchecks SSLConn. That raises this handler again with Checked
                ' False, so no second prompt appears. Answering No leaves the option checked.
                If res = Windows.Forms.DialogResult.Yes Then
                    SSLConn.Checked = False
                Else
                End If
            Else
            End If
        Else
        End If
    End Sub

    ''' <summary>
    ''' Checking the box shows only a warning; enabling the CC boxes is done in
    ''' CcUse_CheckStateChanged. Inside the caption guard, unchecking disables the CC name and email
    ''' and also empties them. Outside the guard nothing here runs, so the texts are kept and only
    ''' CcUse_CheckStateChanged disables the boxes.
    ''' </summary>
    Private Sub CcUse_CheckedChanged(sender As Object, e As EventArgs) Handles CcUse.CheckedChanged
        Dim Frm As Form = Form.ActiveForm

        If Frm IsNot Nothing AndAlso Frm.Text = "送信設定" Then
            If CcUse.Checked Then
                MessageBox.Show("CC(カーボンコピー)を使用できるようにします。" & vbCrLf & "CCに指定したアドレスは他の受信者にも見える状態となりますのでご注意ください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                If CcUse.CheckState = CheckState.Checked Then
                    CCName.Enabled = True
                    CCEmail.Enabled = True
                    Label_CCName.Enabled = True
                    Label_CCEmail.Enabled = True
                Else
                    CCName.Enabled = False
                    CCEmail.Enabled = False
                    Label_CCName.Enabled = False
                    Label_CCEmail.Enabled = False
                    CCName.SelectedIndex = -1
                    CCEmail.SelectedIndex = -1
                    CCName.Text = ""
                    CCEmail.Text = ""
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' This handler runs on every CheckState change, whichever form is active. Each box's
    ''' background color is switched together with its Enabled flag through ColorTranslator.FromOle,
    ''' so the two always change in step. No text is cleared here.
    ''' </summary>
    Private Sub CcUse_CheckStateChanged(sender As Object, e As EventArgs) Handles CcUse.CheckStateChanged
        Try
            If CcUse.CheckState = CheckState.Unchecked Then
                CCName.Enabled = False
                CCName.BackColor = ColorTranslator.FromOle(&H8000000F)
                CCEmail.Enabled = False
                CCEmail.BackColor = ColorTranslator.FromOle(&H8000000F)
                Label_CCName.Enabled = False
                Label_CCEmail.Enabled = False
            Else
                CCName.Enabled = True
                CCName.BackColor = ColorTranslator.FromOle(&H80000005)
                CCEmail.Enabled = True
                CCEmail.BackColor = ColorTranslator.FromOle(&H80000005)

                Label_CCName.Enabled = True
                Label_CCEmail.Enabled = True
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' TextUpdate is raised when the user edits a combo's text. Resetting Text to empty throws away
    ''' typed input, so this box, like every box with the same handler below, takes a value only by
    ''' picking an item from its list.
    ''' </summary>
    Private Sub DatabaseType_TextUpdate(sender As Object, e As EventArgs) Handles DatabaseType.TextUpdate
        DatabaseType.Text = ""
    End Sub

    Private Sub CTable_TextUpdate(sender As Object, e As EventArgs) Handles CTable.TextUpdate
        CTable.Text = ""
    End Sub

    Private Sub CIDNo_TextUpdate(sender As Object, e As EventArgs) Handles CIDNo.TextUpdate
        CIDNo.Text = ""
    End Sub

    Private Sub CSendCheck_TextUpdate(sender As Object, e As EventArgs) Handles CSendCheck.TextUpdate
        CSendCheck.Text = ""
    End Sub

    Private Sub CName_TextUpdate(sender As Object, e As EventArgs) Handles CName.TextUpdate
        CName.Text = ""
    End Sub

    Private Sub CEmail_TextUpdate(sender As Object, e As EventArgs) Handles CEmail.TextUpdate
        CEmail.Text = ""
    End Sub

    Private Sub CCompany_TextUpdate(sender As Object, e As EventArgs) Handles CCompany.TextUpdate
        CCompany.Text = ""
    End Sub

    Private Sub CDepartment_TextUpdate(sender As Object, e As EventArgs) Handles CDepartment.TextUpdate
        CDepartment.Text = ""
    End Sub

    Private Sub CTitle_TextUpdate(sender As Object, e As EventArgs) Handles CTitle.TextUpdate
        CTitle.Text = ""
    End Sub

    Private Sub CTestSend_TextUpdate(sender As Object, e As EventArgs) Handles CTestSend.TextUpdate
        CTestSend.Text = ""
    End Sub

    Private Sub CExclude_TextUpdate(sender As Object, e As EventArgs) Handles CExclude.TextUpdate
        CExclude.Text = ""
    End Sub

    Private Sub CReplyCheck_TextUpdate(sender As Object, e As EventArgs) Handles CReplyCheck.TextUpdate
        CReplyCheck.Text = ""
    End Sub

    Private Sub CAttach1_TextUpdate(sender As Object, e As EventArgs) Handles CAttach1.TextUpdate
        CAttach1.Text = ""
    End Sub

    Private Sub CAttach2_TextUpdate(sender As Object, e As EventArgs) Handles CAttach2.TextUpdate
        CAttach2.Text = ""
    End Sub

    Private Sub CAttach3_TextUpdate(sender As Object, e As EventArgs) Handles CAttach3.TextUpdate
        CAttach3.Text = ""
    End Sub

    ''' <summary>
    ''' ComboBox0-19 are paired with CheckBox0-19 below. Whenever one of these boxes is empty, its
    ''' check box cannot stay checked.
    ''' </summary>
    Private Sub ComboBox0_TextUpdate(sender As Object, e As EventArgs) Handles ComboBox0.TextUpdate
        ComboBox0.Text = ""
    End Sub

    Private Sub ComboBox1_TextUpdate(sender As Object, e As EventArgs) Handles ComboBox1.TextUpdate
        ComboBox1.Text = ""
    End Sub

    Private Sub ComboBox2_TextUpdate(sender As Object, e As EventArgs) Handles ComboBox2.TextUpdate
        ComboBox2.Text = ""
    End Sub

    Private Sub ComboBox3_TextUpdate(sender As Object, e As EventArgs) Handles ComboBox3.TextUpdate
        ComboBox3.Text = ""
    End Sub

    Private Sub ComboBox4_TextUpdate(sender As Object, e As EventArgs) Handles ComboBox4.TextUpdate
        ComboBox4.Text = ""
    End Sub

    Private Sub ComboBox5_TextUpdate(sender As Object, e As EventArgs) Handles ComboBox5.TextUpdate
        ComboBox5.Text = ""
    End Sub

    Private Sub ComboBox6_TextUpdate(sender As Object, e As EventArgs) Handles ComboBox6.TextUpdate
        ComboBox6.Text = ""
    End Sub

    Private Sub ComboBox7_TextUpdate(sender As Object, e As EventArgs) Handles ComboBox7.TextUpdate
        ComboBox7.Text = ""
    End Sub

    Private Sub ComboBox8_TextUpdate(sender As Object, e As EventArgs) Handles ComboBox8.TextUpdate
        ComboBox8.Text = ""
    End Sub

    Private Sub ComboBox9_TextUpdate(sender As Object, e As EventArgs) Handles ComboBox9.TextUpdate
        ComboBox9.Text = ""
    End Sub

    Private Sub ComboBox10_TextUpdate(sender As Object, e As EventArgs) Handles ComboBox10.TextUpdate
        ComboBox10.Text = ""
    End Sub

    Private Sub ComboBox11_TextUpdate(sender As Object, e As EventArgs) Handles ComboBox11.TextUpdate
        ComboBox11.Text = ""
    End Sub

    Private Sub ComboBox12_TextUpdate(sender As Object, e As EventArgs) Handles ComboBox12.TextUpdate
        ComboBox12.Text = ""
    End Sub

    Private Sub ComboBox13_TextUpdate(sender As Object, e As EventArgs) Handles ComboBox13.TextUpdate
        ComboBox13.Text = ""
    End Sub

    Private Sub ComboBox14_TextUpdate(sender As Object, e As EventArgs) Handles ComboBox14.TextUpdate
        ComboBox14.Text = ""
    End Sub

    Private Sub ComboBox15_TextUpdate(sender As Object, e As EventArgs) Handles ComboBox15.TextUpdate
        ComboBox15.Text = ""
    End Sub

    Private Sub ComboBox16_TextUpdate(sender As Object, e As EventArgs) Handles ComboBox16.TextUpdate
        ComboBox16.Text = ""
    End Sub

    Private Sub ComboBox17_TextUpdate(sender As Object, e As EventArgs) Handles ComboBox17.TextUpdate
        ComboBox17.Text = ""
    End Sub

    Private Sub ComboBox18_TextUpdate(sender As Object, e As EventArgs) Handles ComboBox18.TextUpdate
        ComboBox18.Text = ""
    End Sub

    Private Sub ComboBox19_TextUpdate(sender As Object, e As EventArgs) Handles ComboBox19.TextUpdate
        ComboBox19.Text = ""
    End Sub

    ''' <summary>
    ''' Emptying a wCol box here also fires that box's TextChanged handler. So a single keystroke in
    ''' wCol1 empties wCol1 and also wipes every row's key and join and all later columns.
    ''' </summary>
    Private Sub wCol1_TextUpdate(sender As Object, e As EventArgs) Handles wCol1.TextUpdate
        wCol1.Text = ""
    End Sub

    Private Sub wCol2_TextUpdate(sender As Object, e As EventArgs) Handles wCol2.TextUpdate
        wCol2.Text = ""
    End Sub

    Private Sub wCol3_TextUpdate(sender As Object, e As EventArgs) Handles wCol3.TextUpdate
        wCol3.Text = ""
    End Sub

    Private Sub wCol4_TextUpdate(sender As Object, e As EventArgs) Handles wCol4.TextUpdate
        wCol4.Text = ""
    End Sub

    Private Sub wCol5_TextUpdate(sender As Object, e As EventArgs) Handles wCol5.TextUpdate
        wCol5.Text = ""
    End Sub

    ''' <summary>
    ''' Emptying a wJoin box fires its TextChanged handler, which disables the row after it.
    ''' </summary>
    Private Sub wJoin1_TextUpdate(sender As Object, e As EventArgs) Handles wJoin1.TextUpdate
        wJoin1.Text = ""
    End Sub

    Private Sub wJoin2_TextUpdate(sender As Object, e As EventArgs) Handles wJoin2.TextUpdate
        wJoin2.Text = ""
    End Sub

    Private Sub wJoin3_TextUpdate(sender As Object, e As EventArgs) Handles wJoin3.TextUpdate
        wJoin3.Text = ""
    End Sub

    Private Sub wJoin4_TextUpdate(sender As Object, e As EventArgs) Handles wJoin4.TextUpdate
        wJoin4.Text = ""
    End Sub

    Private Sub cboMailChar_TextUpdate(sender As Object, e As EventArgs) Handles cboMailChar.TextUpdate
        cboMailChar.Text = ""
    End Sub

    Private Sub CCName_TextUpdate(sender As Object, e As EventArgs) Handles CCName.TextUpdate
        CCName.Text = ""
    End Sub

    Private Sub CCEmail_TextUpdate(sender As Object, e As EventArgs) Handles CCEmail.TextUpdate
        CCEmail.Text = ""
    End Sub

    Private Sub SenderName_TextUpdate(sender As Object, e As EventArgs) Handles SenderName.TextUpdate
        SenderName.Text = ""
    End Sub

    Private Sub SenderEmail_TextUpdate(sender As Object, e As EventArgs) Handles SenderEmail.TextUpdate
        SenderEmail.Text = ""
    End Sub

    ''' <summary>
    ''' A check box can stay checked only while its paired combo has text. For example, if ComboBox5
    ''' is empty and the user ticks CheckBox5, the tick is removed at once; if ComboBox5 holds a
    ''' value, the tick stays. Setting Unchecked raises this handler again, but that pass finds the
    ''' box already unchecked and ends. Emptying the combo later does not untick a box that is
    ''' already checked.
    ''' </summary>
    Private Sub CheckBox0_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox0.CheckedChanged
        If ComboBox0.Text.Length = 0 Then CheckBox0.CheckState = CheckState.Unchecked
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If ComboBox1.Text.Length = 0 Then CheckBox1.CheckState = CheckState.Unchecked
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        If ComboBox2.Text.Length = 0 Then CheckBox2.CheckState = CheckState.Unchecked
    End Sub

    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox3.CheckedChanged
        If ComboBox3.Text.Length = 0 Then CheckBox3.CheckState = CheckState.Unchecked
    End Sub

    Private Sub CheckBox4_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox4.CheckedChanged
        If ComboBox4.Text.Length = 0 Then CheckBox4.CheckState = CheckState.Unchecked
    End Sub

    Private Sub CheckBox5_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox5.CheckedChanged
        If ComboBox5.Text.Length = 0 Then CheckBox5.CheckState = CheckState.Unchecked
    End Sub

    Private Sub CheckBox6_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox6.CheckedChanged
        If ComboBox6.Text.Length = 0 Then CheckBox6.CheckState = CheckState.Unchecked
    End Sub

    Private Sub CheckBox7_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox7.CheckedChanged
        If ComboBox7.Text.Length = 0 Then CheckBox7.CheckState = CheckState.Unchecked
    End Sub

    Private Sub CheckBox8_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox8.CheckedChanged
        If ComboBox8.Text.Length = 0 Then CheckBox8.CheckState = CheckState.Unchecked
    End Sub

    Private Sub CheckBox9_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox9.CheckedChanged
        If ComboBox9.Text.Length = 0 Then CheckBox9.CheckState = CheckState.Unchecked
    End Sub

    Private Sub CheckBox10_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox10.CheckedChanged
        If ComboBox10.Text.Length = 0 Then CheckBox10.CheckState = CheckState.Unchecked
    End Sub

    Private Sub CheckBox11_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox11.CheckedChanged
        If ComboBox11.Text.Length = 0 Then CheckBox11.CheckState = CheckState.Unchecked
    End Sub

    Private Sub CheckBox12_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox12.CheckedChanged
        If ComboBox12.Text.Length = 0 Then CheckBox12.CheckState = CheckState.Unchecked
    End Sub

    Private Sub CheckBox13_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox13.CheckedChanged
        If ComboBox13.Text.Length = 0 Then CheckBox13.CheckState = CheckState.Unchecked
    End Sub

    Private Sub CheckBox14_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox14.CheckedChanged
        If ComboBox14.Text.Length = 0 Then CheckBox14.CheckState = CheckState.Unchecked
    End Sub

    Private Sub CheckBox15_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox15.CheckedChanged
        If ComboBox15.Text.Length = 0 Then CheckBox15.CheckState = CheckState.Unchecked
    End Sub

    Private Sub CheckBox16_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox16.CheckedChanged
        If ComboBox16.Text.Length = 0 Then CheckBox16.CheckState = CheckState.Unchecked
    End Sub

    Private Sub CheckBox17_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox17.CheckedChanged
        If ComboBox17.Text.Length = 0 Then CheckBox17.CheckState = CheckState.Unchecked
    End Sub

    Private Sub CheckBox18_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox18.CheckedChanged
        If ComboBox18.Text.Length = 0 Then CheckBox18.CheckState = CheckState.Unchecked
    End Sub

    Private Sub CheckBox19_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox19.CheckedChanged
        If ComboBox19.Text.Length = 0 Then CheckBox19.CheckState = CheckState.Unchecked
    End Sub

    'OAuth認証対象ProviderのコンボボックスにDB（M_OAuthProviderテーブル）を設定する
    Private Sub setOAuthProvider()
        ' The connection is declared outside the Try so that the Finally block can close it even
        ' when Open or Fill throws.
        Dim OAuthProviderConn As New OleDbConnection

        Try
            ' The connection string comes from setSysConnectionString, not from any of this form's
            ' own fields.
            OAuthProviderConn.ConnectionString = setSysConnectionString()
            OAuthProviderConn.Open()

            Dim command As OleDbCommand = New OleDbCommand()
            command.Connection = OAuthProviderConn
            command.CommandText = "SELECT * FROM M_OAuthProvider ORDER BY ID"

            Dim oAd As OleDbDataAdapter
            oAd = New OleDbDataAdapter
            Dim dtOAuthProvider As New DataTable

            oAd.SelectCommand = command
            ' Fill loads every provider row in ID order. If the table has no rows, the combo is
            ' bound to an empty table and there is nothing to select.
            oAd.Fill(dtOAuthProvider)

            ' The DataSource is bound before DisplayMember and ValueMember are set. The columns
            ' ProviderName and ID must exist in the query result for the binding to succeed;
            ' ProviderName is shown and ID becomes SelectedValue.
            cmbOAuthProvider.DataSource = dtOAuthProvider
            cmbOAuthProvider.DisplayMember = "ProviderName"
            cmbOAuthProvider.ValueMember = "ID"

        Catch ex As Exception
            ' On any failure the exception text is shown in the error dialog, and the provider
            ' combo keeps whatever binding it had before.
            MessageBox.Show("OAuth認証の接続先情報取得時にエラーが発生しました。" & vbCrLf & ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Calling Close here is allowed even if Open failed and the connection never opened.
            If (OAuthProviderConn IsNot Nothing) Then OAuthProviderConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The button only calls GmailAccountVerify and holds no logic of its own.
    ''' </summary>
    Private Sub BtnAccountVerify_Click(sender As Object, e As EventArgs) Handles btnAccountVerify.Click
        GmailAccountVerify()
    End Sub
End Class
