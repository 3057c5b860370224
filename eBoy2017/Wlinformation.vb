''' <summary>
''' 起動情報: the vendor's information files that the send screen reads when it opens. Each
''' function returns isError with the message when the file cannot be read.
''' </summary>
Module Wlinformation

    '起動情報-文字候補（送信画面の流れる文字）
    Public Function Get_LineMessage() As stcError
        Return Download(cLineMessage, txtStream)
    End Function

    '起動情報-告知文（フリー版の本文の先頭に付く）
    Public Function Get_Kokoku() As stcError
        Return Download(cKokoku, txtKoukoku)
    End Function

    ''' <summary>
    ''' 起動情報-使用制約: the free edition's restriction stays in force unless the file holds "0"
    ''' (restriction lifted).
    ''' </summary>
    Public Function Set_RestrictCondition() As stcError
        Dim strRestrict As String = ""
        Set_RestrictCondition = Download(cRestrict, strRestrict)
        If Set_RestrictCondition.isError = False Then
            gblnRestrictCondition = (strRestrict.Trim <> "0")
        End If
    End Function

    Private Function Download(ByVal strURL As String, ByRef strText As String) As stcError
        Dim stcEr As stcError
        stcEr.isError = False
        stcEr.Message = ""

        Try
            Using wc As New System.Net.WebClient
                wc.Encoding = System.Text.Encoding.UTF8
                strText = wc.DownloadString(strURL)
            End Using
        Catch ex As Exception
            stcEr.isError = True
            stcEr.Message = ex.Message
        End Try

        Return stcEr
    End Function

End Module
