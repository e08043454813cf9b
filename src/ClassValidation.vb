''' <summary>
''' Tests whether text parses as a Double under NumberStyles.Any; the Object overload converts its
''' argument with ToString and passes it to the String overload.
''' </summary>
Public Class ClassValidation
    ''' <summary>
    ''' 文字列が数値として認識されるかを調べる
    ''' </summary>
    ''' <param name="stTarget">チェック対象文字列</param>
    ''' <returns>True:数値/False:数値以外</returns>
    ''' <remarks></remarks>
    Public Shared Function IsNumeric(ByVal stTarget As String) As Boolean
        '数値認識用スタイル（数値、空白、符号、括弧、小数点、桁区切り、通貨記号、指数表記）
        Const iStyle As Integer = Globalization.NumberStyles.Any

        Dim dTemp As Double = 0
        ' A Nothing provider makes the current culture's separators and currency symbol apply, and
        ' a Nothing string returns False.
        Return Double.TryParse(stTarget, iStyle, Nothing, dTemp)
    End Function

    ''' <summary>
    ''' オブジェクトが数値として認識されるかを調べる（オーバーロード）
    ''' </summary>
    ''' <param name="oTarget">チェック対象オブジェクト</param>
    ''' <returns>True:数値/False:数値以外</returns>
    ''' <remarks></remarks>
    Public Shared Function IsNumeric(ByVal oTarget As Object) As Boolean
        Return IsNumeric(oTarget.ToString)
    End Function

End Class
