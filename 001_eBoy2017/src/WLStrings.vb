''' <summary>
''' 文字列の共通処理
''' </summary>
Module WLStrings

    '右から指定文字数を取り出す（"2026" の 2 文字 → "26"）
    Public Function Right(ByVal strText As String, ByVal intLength As Integer) As String
        Return Strings.Right(strText, intLength)
    End Function

End Module
