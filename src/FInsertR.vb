''' <summary>
''' FMakeMsgR's insertion-word picker: FInsert's list of the loaded setting's insertion fields,
''' inserting into the reserved mail and closing.
''' </summary>
Friend Class FInsertR
    Inherits FInsert

    Protected Overrides Function FieldName(ByVal i As Short) As String
        Return refiStr(i)
    End Function

    '選択された挿入文字を予約メールに挿入する
    Protected Overrides Sub InsertWord(ByVal InsertMOJI As String)
        FMakeMsgR.InsertPlace(InsertMOJI)
        Me.Close()
    End Sub

End Class
