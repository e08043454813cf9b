Partial Public Class DialogEmoji
    Inherits Form

    ''' <summary>
    ''' Each EB_ handler passes one code to InsertE inside a Try with an empty Catch, so a failing
    ''' click inserts nothing and shows no message. Button numbers and codes do not run in step, so
    ''' check the code in each handler rather than working it out from the button number.
    ''' </summary>
    Private Sub EB_112_Click(sender As Object, e As EventArgs) Handles EB_112.Click
        Try
            ' Chr reads any code above 255 through the system ANSI code page as a double-byte
            ' value, not as a UTF-16 code unit. For example, 63866 = 249 * 256 + 122, so the lead
            ' byte is 0xF9 and the trail byte is 0x7A. On a single-byte code page Chr throws
            ' ArgumentException for this range, and the empty Catch then drops the click.
            InsertE(Chr(63866))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_112 through EB_116 share one rule: code equals button number plus 63754. For this button
    ''' that gives 113 + 63754 = 63867.
    ''' </summary>
    Private Sub EB_113_Click(sender As Object, e As EventArgs) Handles EB_113.Click
        Try
            ' Chr is evaluated before InsertE is entered, so when Chr throws for this code,
            ' InsertE is not called at all and the text being edited stays unchanged.
            InsertE(Chr(63867))
        Catch ex As Exception
        End Try
    End Sub
    Private Sub EB_114_Click(sender As Object, e As EventArgs) Handles EB_114.Click
        ' The Try covers the InsertE call as well as Chr, so an exception raised inside InsertE
        ' itself is swallowed here just like one raised by Chr.
        Try
            InsertE(Chr(63868))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_115_Click(sender As Object, e As EventArgs) Handles EB_115.Click
        Try
            InsertE(Chr(63869))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_116 closes the five-code run 63866 to 63870 that opens this file. By the offset rule
    ''' above, 116 + 63754 = 63870.
    ''' </summary>
    Private Sub EB_116_Click(sender As Object, e As EventArgs) Handles EB_116.Click
        Try
            InsertE(Chr(63870))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_117_Click(sender As Object, e As EventArgs) Handles EB_117.Click
        Try
            ' The codes skip 63871 here, so this button is one code past the previous one, not the
            ' next in sequence.
            InsertE(Chr(63872))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' From EB_117 up to EB_133 the offset is 63755 rather than 63754, because one code was
    ''' skipped. For example, 118 + 63755 = 63873.
    ''' </summary>
    Private Sub EB_118_Click(sender As Object, e As EventArgs) Handles EB_118.Click
        Try
            InsertE(Chr(63873))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_119_Click(sender As Object, e As EventArgs) Handles EB_119.Click
        Try
            InsertE(Chr(63874))
        Catch ex As Exception
        End Try
    End Sub
    Private Sub EB_120_Click(sender As Object, e As EventArgs) Handles EB_120.Click
        Try
            InsertE(Chr(63875))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_121_Click(sender As Object, e As EventArgs) Handles EB_121.Click
        Try
            InsertE(Chr(63876))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_122_Click(sender As Object, e As EventArgs) Handles EB_122.Click
        Try
            InsertE(Chr(63877))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Still on offset 63755: 123 + 63755 = 63878. A handler whose code does not fit this sum has
    ''' been shifted relative to its neighbours.
    ''' </summary>
    Private Sub EB_123_Click(sender As Object, e As EventArgs) Handles EB_123.Click
        Try
            InsertE(Chr(63878))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_124_Click(sender As Object, e As EventArgs) Handles EB_124.Click
        Try
            InsertE(Chr(63879))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_125_Click(sender As Object, e As EventArgs) Handles EB_125.Click
        Try
            InsertE(Chr(63880))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_126_Click(sender As Object, e As EventArgs) Handles EB_126.Click
        Try
            InsertE(Chr(63881))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_127_Click(sender As Object, e As EventArgs) Handles EB_127.Click
        Try
            InsertE(Chr(63882))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_128_Click(sender As Object, e As EventArgs) Handles EB_128.Click
        Try
            InsertE(Chr(63883))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_129_Click(sender As Object, e As EventArgs) Handles EB_129.Click
        Try
            InsertE(Chr(63884))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_130_Click(sender As Object, e As EventArgs) Handles EB_130.Click
        Try
            InsertE(Chr(63885))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_131_Click(sender As Object, e As EventArgs) Handles EB_131.Click
        Try
            InsertE(Chr(63886))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_132_Click(sender As Object, e As EventArgs) Handles EB_132.Click
        Try
            InsertE(Chr(63887))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' EB_133 ends a run of 17 buttons, EB_117 to EB_133, that maps onto the 17 codes 63872 to
    ''' 63888 in order.
    ''' </summary>
    Private Sub EB_133_Click(sender As Object, e As EventArgs) Handles EB_133.Click
        Try
            InsertE(Chr(63888))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Between EB_117 and EB_165, EB_134 is the only button whose code breaks the ascending order.
    ''' Its 63920 is higher than EB_135's 63889 that follows it.
    ''' </summary>
    Private Sub EB_134_Click(sender As Object, e As EventArgs) Handles EB_134.Click
        Try
            ' This code is out of order: 63920 sits after the 63889 to 63919 run used by EB_135
            ' through EB_165, not before 63889. Moving it would change which symbol this button
            ' inserts.
            InsertE(Chr(63920))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' EB_135 through EB_165 go back to the offset 63754 used by EB_112 to EB_116. So 135 + 63754 =
    ''' 63889 here, and 165 + 63754 = 63919 at the end of the run.
    ''' </summary>
    Private Sub EB_135_Click(sender As Object, e As EventArgs) Handles EB_135.Click
        Try
            InsertE(Chr(63889))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_136_Click(sender As Object, e As EventArgs) Handles EB_136.Click
        Try
            InsertE(Chr(63890))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_137_Click(sender As Object, e As EventArgs) Handles EB_137.Click
        Try
            InsertE(Chr(63891))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_138_Click(sender As Object, e As EventArgs) Handles EB_138.Click
        Try
            InsertE(Chr(63892))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_139_Click(sender As Object, e As EventArgs) Handles EB_139.Click
        Try
            InsertE(Chr(63893))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_140_Click(sender As Object, e As EventArgs) Handles EB_140.Click
        Try
            InsertE(Chr(63894))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_141_Click(sender As Object, e As EventArgs) Handles EB_141.Click
        Try
            InsertE(Chr(63895))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_142_Click(sender As Object, e As EventArgs) Handles EB_142.Click
        Try
            InsertE(Chr(63896))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_143_Click(sender As Object, e As EventArgs) Handles EB_143.Click
        Try
            InsertE(Chr(63897))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_144_Click(sender As Object, e As EventArgs) Handles EB_144.Click
        Try
            InsertE(Chr(63898))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_145_Click(sender As Object, e As EventArgs) Handles EB_145.Click
        Try
            InsertE(Chr(63899))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Offset check in the middle of the run: 146 + 63754 = 63900, which matches the code passed
    ''' below.
    ''' </summary>
    Private Sub EB_146_Click(sender As Object, e As EventArgs) Handles EB_146.Click
        Try
            InsertE(Chr(63900))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_147_Click(sender As Object, e As EventArgs) Handles EB_147.Click
        Try
            InsertE(Chr(63901))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_148_Click(sender As Object, e As EventArgs) Handles EB_148.Click
        Try
            InsertE(Chr(63902))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_149_Click(sender As Object, e As EventArgs) Handles EB_149.Click
        Try
            InsertE(Chr(63903))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_150_Click(sender As Object, e As EventArgs) Handles EB_150.Click
        Try
            InsertE(Chr(63904))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_151_Click(sender As Object, e As EventArgs) Handles EB_151.Click
        Try
            InsertE(Chr(63905))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_152_Click(sender As Object, e As EventArgs) Handles EB_152.Click
        Try
            InsertE(Chr(63906))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_153_Click(sender As Object, e As EventArgs) Handles EB_153.Click
        Try
            InsertE(Chr(63907))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_154_Click(sender As Object, e As EventArgs) Handles EB_154.Click
        Try
            InsertE(Chr(63908))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_155_Click(sender As Object, e As EventArgs) Handles EB_155.Click
        Try
            InsertE(Chr(63909))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Offset check: 156 + 63754 = 63910, the code passed below.
    ''' </summary>
    Private Sub EB_156_Click(sender As Object, e As EventArgs) Handles EB_156.Click
        Try
            InsertE(Chr(63910))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_157_Click(sender As Object, e As EventArgs) Handles EB_157.Click
        Try
            InsertE(Chr(63911))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_158_Click(sender As Object, e As EventArgs) Handles EB_158.Click
        Try
            InsertE(Chr(63912))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_159_Click(sender As Object, e As EventArgs) Handles EB_159.Click
        Try
            InsertE(Chr(63913))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_160_Click(sender As Object, e As EventArgs) Handles EB_160.Click
        Try
            InsertE(Chr(63914))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_161_Click(sender As Object, e As EventArgs) Handles EB_161.Click
        Try
            InsertE(Chr(63915))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_162_Click(sender As Object, e As EventArgs) Handles EB_162.Click
        Try
            InsertE(Chr(63916))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_163_Click(sender As Object, e As EventArgs) Handles EB_163.Click
        Try
            InsertE(Chr(63917))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_164_Click(sender As Object, e As EventArgs) Handles EB_164.Click
        Try
            InsertE(Chr(63918))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' EB_165 stops at 63919, one below EB_134's 63920. Taken together, EB_117 to EB_165 use every
    ''' code from 63872 to 63920 exactly once: 49 buttons for 49 codes.
    ''' </summary>
    Private Sub EB_165_Click(sender As Object, e As EventArgs) Handles EB_165.Click
        Try
            InsertE(Chr(63919))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_166_Click(sender As Object, e As EventArgs) Handles EB_166.Click
        Try
            ' The codes jump back here to the 63824 block. This block leaves gaps at 63827 to
            ' 63828 and at 63832 to 63834, so new buttons cannot assume the codes are contiguous.
            InsertE(Chr(63824))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' In the block starting at EB_166 the offset from the button number grows at each gap. It is
    ''' 63658 for EB_166 to EB_168, so 167 + 63658 = 63825 here.
    ''' </summary>
    Private Sub EB_167_Click(sender As Object, e As EventArgs) Handles EB_167.Click
        Try
            InsertE(Chr(63825))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_168_Click(sender As Object, e As EventArgs) Handles EB_168.Click
        Try
            InsertE(Chr(63826))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' After the first gap the offset becomes 63660: 169 + 63660 = 63829. It stays at 63660 through
    ''' EB_171, giving 63831.
    ''' </summary>
    Private Sub EB_169_Click(sender As Object, e As EventArgs) Handles EB_169.Click
        Try
            InsertE(Chr(63829))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_170_Click(sender As Object, e As EventArgs) Handles EB_170.Click
        Try
            InsertE(Chr(63830))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_171_Click(sender As Object, e As EventArgs) Handles EB_171.Click
        Try
            InsertE(Chr(63831))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' After the second gap the offset becomes 63663: 172 + 63663 = 63835. It stays at 63663
    ''' through EB_175.
    ''' </summary>
    Private Sub EB_172_Click(sender As Object, e As EventArgs) Handles EB_172.Click
        Try
            InsertE(Chr(63835))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_173_Click(sender As Object, e As EventArgs) Handles EB_173.Click
        Try
            InsertE(Chr(63836))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EB_174_Click(sender As Object, e As EventArgs) Handles EB_174.Click
        Try
            InsertE(Chr(63837))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' EB_175 is the last emoji button here, at 63838. The whole 63824 block stays below EB_112's
    ''' 63866, so no code in this file is used by two buttons.
    ''' </summary>
    Private Sub EB_175_Click(sender As Object, e As EventArgs) Handles EB_175.Click
        Try
            InsertE(Chr(63838))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only a click on Close_Button runs these steps. Closing the form any other way, such as the
    ''' title bar, skips this handler, and its reset of EmojiFlag does not happen.
    ''' </summary>
    Private Sub Close_Button_Click(sender As Object, e As EventArgs) Handles Close_Button.Click
        ' EmojiFlag is cleared before the form closes, so it already reads 0 when control returns
        ' to whatever opened the picker.
        EmojiFlag = 0
        ' Setting DialogResult before Close makes a ShowDialog caller get Cancel back. For a form
        ' shown with ShowDialog, this assignment alone already ends the modal loop. Close then
        ' also shuts a form that was opened with Show, where DialogResult does not close it.
        DialogResult = DialogResult.Cancel
        ' Me.Close raises FormClosing and FormClosed. Any handlers on those events therefore run
        ' with EmojiFlag already set to 0 and DialogResult already set to Cancel.
        Me.Close()
    End Sub
End Class
