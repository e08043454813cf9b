''' <summary>
''' Dialog for two log-retention numbers: load shows ClassRegistry.getLogSave1 and getLogSave2, with
''' negatives raised to 0; Set stores both spinner texts through ClassRegistry.setLogSave and
''' closes; Cancel closes without saving.
''' </summary>
Public Class RegLogDelete

    Private Sub Set_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Set_Button.Click
        Dim iInt1 As String = NumericUpDown1.Text
        Dim iInt2 As String = NumericUpDown2.Text

        '設定内容を記憶する
        ClassRegistry.setLogSave(iInt1, iInt2)
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub

    Private Sub RegLogDelete_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NumericUpDown1.Value = Math.Max(ClassRegistry.getLogSave1(), 0)
        NumericUpDown2.Value = Math.Max(ClassRegistry.getLogSave2(), 0)
    End Sub
End Class
