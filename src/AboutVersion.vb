''' <summary>
''' Shows version and registration details: on load it builds the window title from the assembly
''' title, or from the assembly file name when the title is empty, fills the labels from
''' My.Application.Info and the registration values, and picks one of four license messages; closing
''' the form by any means calls TimerOn.
''' </summary>
Public NotInheritable Class AboutVersion

    Private Sub AboutVersion_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        TimerOn()
    End Sub

    Private Sub AboutVersion_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' My.Application.Info から、タイトル設定以外のアセンブリ情報を設定します。
        ' フォームのタイトルを設定します。
        Dim ApplicationTitle As String
        If My.Application.Info.Title <> "" Then
            ApplicationTitle = My.Application.Info.Title
        Else
            ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("{0} のバージョン情報", ApplicationTitle)
        ' ラベルに、すべてのアセンブリ情報を設定します。
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Dim vers As String = My.Application.Info.Version.ToString(3)
        Me.LabelVersion.Text = String.Format("バージョン {0}", vers)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = My.Application.Info.CompanyName
        Me.TextBoxDescription.Text = My.Application.Info.Description
        Me.RegistrationName.Text = " " & RegUserName
        Me.RegistrationGroup.Text = " " & RegGroupName
        ' RegSerialKey1 takes precedence over RegSerialKey4, and trial text appears only when both
        ' are empty; RegUserName then picks the anonymous or named trial message, and Serial is
        ' cleared.
        If RegSerialKey1 <> "" Then
            Me.lblDescription.Text = " この製品は次の方にライセンスされております。"
            Me.Serial.Text = " Serial No. " & RegSerialKey1 & "-" & RegSerialKey2 & "-" & RegSerialKey3
        Else
            If RegSerialKey4 <> "" Then
                Me.lblDescription.Text = " この製品は下記のサーバーライセンスで動作しています。"
                Me.Serial.Text = " Serial No. " & RegSerialKey4 & "-" & RegSerialKey5 & "-" & RegSerialKey6
            Else
                If RegUserName = "" Then
                    Me.lblDescription.Text = " 試用モードで動作しています。"
                Else
                    Me.lblDescription.Text = " この製品は下記の方が試用中です。"
                End If
                Me.Serial.Text = ""
            End If
        End If
    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
