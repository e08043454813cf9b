' Strips HTML from a string in three passes: script and noscript blocks with their contents, then
' every remaining tag, then empty lines.
Option Explicit On
Imports System.Text.RegularExpressions

Module RegexReplace
    ''' <summary>
    ''' HTML形式を判別してタグを除去する (余計な空行も除去)
    ''' </summary>
    Public Function UntaggedText(ByVal strHtml As String) As String
        Dim strRtn As String

        Try
            strRtn = ""

            '正規表現オブジェクトを生成
            Dim objRegScr As Regex = New Regex("<(no)?script.*?script>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            ' Both patterns are lazy and use Singleline, so each match ends at the first closing
            ' ">" even across lines: "<b>x</b>" becomes "x".
            Dim objRegTag As Regex = New Regex("<.*?>", RegexOptions.Singleline)

            'scriptなどをタグ除去
            strHtml = objRegScr.Replace(strHtml, "")

            '残りのタグをすべて除去
            strHtml = objRegTag.Replace(strHtml, "")

            '空の行を削除
            strHtml = Regex.Replace(strHtml, "^\r?\n", "", RegexOptions.Multiline)

            '返却
            UntaggedText = strHtml
        Catch excpt As Exception
            ' Any exception, such as a Nothing input, yields an empty string.
            UntaggedText = ""
        End Try

    End Function

End Module
