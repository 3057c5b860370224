''' <summary>
''' 和暦: the Japanese era of a date. An era starts on its first day, so 2019-04-30 is 平成31 and
''' 2019-05-01 is 令和1.
''' </summary>
Module WLDays

    '元号と開始日（新しい順）
    Private ReadOnly strGengo() As String = {"令和", "平成", "昭和", "大正", "明治"}
    Private ReadOnly dtGengo() As Date = {#5/1/2019#, #1/8/1989#, #12/25/1926#, #7/30/1912#, #10/23/1868#}

    '元号と和暦年（令和8）
    Public Function Gengo(ByVal dtDate As Date) As String
        Return Gengo_N(dtDate) & Gengo_Y(dtDate)
    End Function

    '元号名（令和）
    Public Function Gengo_N(ByVal dtDate As Date) As String
        Return strGengo(GengoIndex(dtDate))
    End Function

    '和暦年（8）
    Public Function Gengo_Y(ByVal dtDate As Date) As Integer
        Return dtDate.Year - dtGengo(GengoIndex(dtDate)).Year + 1
    End Function

    Private Function GengoIndex(ByVal dtDate As Date) As Integer
        For i As Integer = 0 To dtGengo.Length - 2
            If dtDate.Date >= dtGengo(i) Then Return i
        Next
        Return dtGengo.Length - 1
    End Function

End Module
