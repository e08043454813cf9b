Partial Public Class DialogEmoji
    Inherits System.Windows.Forms.Form

#Region "絵文字挿入"
    ' The buttons' Chr(code) calls take the DoCoMo code through EmojiChr, as CheckEmoji does.
    Private Shared Function Chr(ByVal code As Integer) As Char
        ' The code is passed on unchanged, and whatever EmojiChr returns or throws reaches the
        ' calling handler. Because this function is a member of the class, it wins over
        ' Microsoft.VisualBasic's Chr for every unqualified Chr call in DialogEmoji, so the click
        ' handlers below always go through EmojiChr.
        Return EmojiChr(code)
    End Function

    ''' <summary>
    ''' Inserts one character into whichever editor opened this dialog, chosen by EmojiFlag: 0 is a
    ''' new message, 1 a scheduled message, 2 a sorting rule. Any other value inserts nothing.
    ''' </summary>
    Private Sub InsertE(ByRef InsertMOJI As Char)
        ' EmojiFlag is read again on every call rather than once when the dialog opens. If its
        ' value changes while this dialog stays open, later clicks write into the newly chosen
        ' editor.
        If EmojiFlag = 0 Then
            '新規メッセージ
            If FMakeMsg.ActiveControl Is FMakeMsg.MailSubject Then
                ' Setting SelectedText replaces the current selection, or inserts at the caret
                ' when nothing is selected.
                FMakeMsg.MailSubject.SelectedText = InsertMOJI
            Else
                ' The target form's ActiveControl still names its last focused control after focus
                ' moves to this dialog's button, which is what lets the test find the subject box.
                ' Any other active control falls through to the body, not only the body itself. So
                ' does Nothing, because Nothing Is MailSubject is False.
                FMakeMsg.MailBody.SelectedText = InsertMOJI
            End If
        ElseIf EmojiFlag = 1 Then
            '予約メール新規・編集
            If FMakeMsgR.ActiveControl Is FMakeMsgR.RsvMailSubject Then
                ' Only one box changes per click here. The other box's text and selection are left
                ' as they were.
                FMakeMsgR.RsvMailSubject.SelectedText = InsertMOJI
            Else
                ' This is also reached when nothing on FMakeMsgR is active, since a Nothing
                ' ActiveControl fails the Is test.
                FMakeMsgR.RsvMailBody.SelectedText = InsertMOJI
            End If
        ElseIf EmojiFlag = 2 Then
            'ルール新規・編集
            If FConnectRule.ActiveControl Is FConnectRule.SubjectText Then
                ' The rule form follows the same subject-or-body split, with SubjectText and
                ' BodyText as the pair.
                FConnectRule.SubjectText.SelectedText = InsertMOJI
            Else
                ' BodyText is the fallback, so a click made while any rule field other than
                ' SubjectText has focus adds the character to BodyText.
                FConnectRule.BodyText.SelectedText = InsertMOJI
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each button EB_n inserts the code &amp;HF89F + n, so the codes run without gaps from EB_0 to
    ''' EB_35. For example, EB_35 gives &amp;HF89F + 35 = &amp;HF8C2.
    ''' </summary>
    Private Sub EB_0_Click(sender As Object, e As EventArgs) Handles EB_0.Click
        ' Any exception from Chr or from InsertE is caught and dropped here, so a failed click
        ' inserts nothing and shows no message.
        Try
            ' Chr reads a code above 255 through the current thread's ANSI code page rather than
            ' as a Unicode code point, so the character produced depends on that code page. Under
            ' a single-byte code page it throws ArgumentException instead.
            Dim str As Char = Chr(&HF89F)
            ' str is passed ByRef, but InsertE only reads it, so the local keeps the value Chr
            ' produced.
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_1_Click(sender As Object, e As EventArgs) Handles EB_1.Click
        ' This catch-all covers both steps: an exception from EmojiChr or from touching the target
        ' form's controls ends the click with nothing inserted.
        Try
            ' The literal is an Integer without a type suffix, so &HF8A0 is 41120 + 22528 = 63648,
            ' positive and within range of Chr's Integer parameter.
            Dim str As Char = Chr(&HF8A0)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_2_Click(sender As Object, e As EventArgs) Handles EB_2.Click
        Try
            ' EB_2 follows the offset rule: &HF89F + 2 = &HF8A1.
            Dim str As Char = Chr(&HF8A1)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_3_Click(sender As Object, e As EventArgs) Handles EB_3.Click
        Try
            Dim str As Char = Chr(&HF8A2)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_4_Click(sender As Object, e As EventArgs) Handles EB_4.Click
        Try
            Dim str As Char = Chr(&HF8A3)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_5_Click(sender As Object, e As EventArgs) Handles EB_5.Click
        Try
            Dim str As Char = Chr(&HF8A4)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_6_Click(sender As Object, e As EventArgs) Handles EB_6.Click
        Try
            ' EB_6 gives &HF89F + 6 = &HF8A5. Changing one literal breaks the gap-free run the
            ' other handlers keep.
            Dim str As Char = Chr(&HF8A5)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_7_Click(sender As Object, e As EventArgs) Handles EB_7.Click
        Try
            Dim str As Char = Chr(&HF8A6)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_8_Click(sender As Object, e As EventArgs) Handles EB_8.Click
        Try
            Dim str As Char = Chr(&HF8A7)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_9_Click(sender As Object, e As EventArgs) Handles EB_9.Click
        Try
            Dim str As Char = Chr(&HF8A8)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_10_Click(sender As Object, e As EventArgs) Handles EB_10.Click
        Try
            ' EB_10 crosses a hex digit: &HF89F + 10 = &HF8A9, because 0x9F + 0x0A = 0xA9.
            Dim str As Char = Chr(&HF8A9)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_11_Click(sender As Object, e As EventArgs) Handles EB_11.Click
        Try
            Dim str As Char = Chr(&HF8AA)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_12_Click(sender As Object, e As EventArgs) Handles EB_12.Click
        Try
            ' EB_12 gives &HF89F + 12 = &HF8AB.
            Dim str As Char = Chr(&HF8AB)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_13_Click(sender As Object, e As EventArgs) Handles EB_13.Click
        Try
            Dim str As Char = Chr(&HF8AC)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_14_Click(sender As Object, e As EventArgs) Handles EB_14.Click
        Try
            Dim str As Char = Chr(&HF8AD)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_15_Click(sender As Object, e As EventArgs) Handles EB_15.Click
        Try
            Dim str As Char = Chr(&HF8AE)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_16_Click(sender As Object, e As EventArgs) Handles EB_16.Click
        Try
            ' EB_16 adds 0x10, so &HF89F + 16 = &HF8AF, with only the second-lowest hex digit
            ' changing.
            Dim str As Char = Chr(&HF8AF)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_17_Click(sender As Object, e As EventArgs) Handles EB_17.Click
        Try
            Dim str As Char = Chr(&HF8B0)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_18_Click(sender As Object, e As EventArgs) Handles EB_18.Click
        Try
            Dim str As Char = Chr(&HF8B1)
            ' Each handler repeats the same Chr-then-InsertE pair. A change to how a character is
            ' built or inserted belongs in Chr or InsertE, not in one handler, or the buttons stop
            ' agreeing.
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_19_Click(sender As Object, e As EventArgs) Handles EB_19.Click
        Try
            Dim str As Char = Chr(&HF8B2)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_20_Click(sender As Object, e As EventArgs) Handles EB_20.Click
        Try
            Dim str As Char = Chr(&HF8B3)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_21_Click(sender As Object, e As EventArgs) Handles EB_21.Click
        Try
            Dim str As Char = Chr(&HF8B4)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_22_Click(sender As Object, e As EventArgs) Handles EB_22.Click
        Try
            ' EB_22 gives &HF89F + 22 = &HF8B5, since 22 is 0x16.
            Dim str As Char = Chr(&HF8B5)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_23_Click(sender As Object, e As EventArgs) Handles EB_23.Click
        Try
            Dim str As Char = Chr(&HF8B6)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_24_Click(sender As Object, e As EventArgs) Handles EB_24.Click
        Try
            Dim str As Char = Chr(&HF8B7)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_25_Click(sender As Object, e As EventArgs) Handles EB_25.Click
        Try
            Dim str As Char = Chr(&HF8B8)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_26_Click(sender As Object, e As EventArgs) Handles EB_26.Click
        Try
            ' EB_26 gives &HF89F + 26 = &HF8B9, since 26 is 0x1A.
            Dim str As Char = Chr(&HF8B9)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_27_Click(sender As Object, e As EventArgs) Handles EB_27.Click
        Try
            Dim str As Char = Chr(&HF8BA)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_28_Click(sender As Object, e As EventArgs) Handles EB_28.Click
        Try
            Dim str As Char = Chr(&HF8BB)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_29_Click(sender As Object, e As EventArgs) Handles EB_29.Click
        Try
            Dim str As Char = Chr(&HF8BC)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_30_Click(sender As Object, e As EventArgs) Handles EB_30.Click
        Try
            ' EB_30 gives &HF89F + 30 = &HF8BD, since 30 is 0x1E.
            Dim str As Char = Chr(&HF8BD)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_31_Click(sender As Object, e As EventArgs) Handles EB_31.Click
        Try
            Dim str As Char = Chr(&HF8BE)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_32_Click(sender As Object, e As EventArgs) Handles EB_32.Click
        Try
            Dim str As Char = Chr(&HF8BF)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_33_Click(sender As Object, e As EventArgs) Handles EB_33.Click
        Try
            ' EB_33 carries into the next hex digit: &HF89F + 33 = &HF8C0, because 0x9F + 0x21 =
            ' 0xC0.
            Dim str As Char = Chr(&HF8C0)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_34_Click(sender As Object, e As EventArgs) Handles EB_34.Click
        Try
            ' EB_34 gives &HF89F + 34 = &HF8C1.
            Dim str As Char = Chr(&HF8C1)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Handles binds this method to EB_35's Click, so the clause, not the method name, ties a
    ''' button to its code. EB_35 must be declared WithEvents for the clause to compile.
    ''' </summary>
    Private Sub EB_35_Click(sender As Object, e As EventArgs) Handles EB_35.Click
        Try
            ' &HF8C2 is 63682, the top of the run. A button added after EB_35 would continue at
            ' &HF8C3 to keep the offset rule.
            Dim str As Char = Chr(&HF8C2)
            InsertE(str)
        Catch ex As Exception
        End Try
    End Sub

#End Region


End Class
