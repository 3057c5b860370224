''' <summary>
''' The send screen as the main menu opens it, with the vendor-site stand-in running or
''' stopped; and the Japanese era that its placeholders use.
''' </summary>
Public Class SendScreenTest

    Public Const Book As String =
        "INSERT INTO M_アカウント情報 (Account_Name, MailAdress, SMTP_Server, SMTP_Port, SMTP_ID, SMTP_PWD, SMTP_Auth, SMTP_SSL_TLS, SMTP_POPAuth, SMTP_APOP, SMTP_MailCnt, SMTP_Interval, POP_Server, POP_Port, POP_ID, POP_Pwd)" &
        " VALUES ('営業部', 'sales@example.jp', '127.0.0.1', 2525, '', '', '0', '0', 0, 0, 0, 0, '', 110, '', '');" & vbLf &
        "INSERT INTO M_アドレス帳 (姓, 名, 会社名, 役職, 敬称, メールアドレス, 条件1) VALUES ('山田', '太郎', '山田商事', '部長', '様', 'yamada@example.jp', 'A');" & vbLf &
        "INSERT INTO M_アドレス帳 (姓, 名, 会社名, 役職, 敬称, メールアドレス, 条件1) VALUES ('佐藤', '花子', '佐藤工業', '課長', '様', 'sato@example.jp', 'B');" & vbLf &
        "INSERT INTO M_アドレス帳 (姓, 名, 会社名, メールアドレス) VALUES ('鈴木', '一郎', '鈴木物産', 'suzuki@example.jp');" & vbLf &
        "INSERT INTO M_アドレス帳 (姓, 名, 部署, メールアドレス) VALUES ('高橋', '次郎', '総務部', 'takahashi@example.jp');" & vbLf

    Private Shared Function VendorFile(ByVal strName As String) As String
        ' The expected vendor texts are read from the files under www/eboy in the test folder
        ' instead of being written into the assertions.
        Return File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "www", "eboy", strName))
    End Function

    Private Shared Function Checked(ByVal f As frm03MainList) As String
        ' One digit per row from chk_Send, e.g. "1111" with all four rows checked.
        Return String.Join("", f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) If(CBool(r.Cells("chk_Send").Value), "1", "0")))
    End Function

    <Fact>
    Public Sub TheSendScreenOpensWithTheVendorInformationAndTheAddressBook()
        Env.NewDb(Book)
        Env.StartVendor()
        Dim strOpened As String = ""
        Dim strChecks As String = ""

        Env.Main(
            Ui.OnForm(Of fmMainMenu)(Sub(f) f.btnSend.PerformClick()),
            Ui.OnForm(Of frm03MainList)(Sub(f)
                                            ' Read before btnShow: DataGridView1 is still empty
                                            ' while DataGridView2 already holds the four
                                            ' addresses.
                                            strOpened = f.BelleroStreamLabel1.Message & "|" & txtKoukoku & "|" & gblnRestrictCondition & "|" &
                                                        f.cmbSendmail.Text & "|" & f.DataGridView1.RowCount & "|" & f.DataGridView2.RowCount
                                            f.btnShow.PerformClick()
                                            strChecks = Checked(f)
                                            ' Button10 clears every check and Button9 sets them
                                            ' all again, giving "0000" and then "1111".
                                            f.Button10.PerformClick()
                                            strChecks &= "|" & Checked(f)
                                            f.Button9.PerformClick()
                                            strChecks &= "|" & Checked(f) & "|" & f.DataGridView1.Rows(1).Cells("メールアドレス").Value.ToString
                                            f.Button1.PerformClick()
                                        End Sub),
            Ui.Answer("終了確認", DialogResult.Yes),
            Ui.OnForm(Of fmMainMenu)(Sub(f) f.btnEnd.PerformClick()),
            Ui.Answer("終了確認", DialogResult.Yes))

        Assert.Equal(VendorFile("LineMessage.txt") & "|" & VendorFile("MailKokoku.txt") & "|True|sales@example.jp|0|4", strOpened)
        Assert.Equal("1111|0000|1111|sato@example.jp", strChecks)
    End Sub

    <Fact>
    Public Sub WithoutTheVendorSiteEachStartUpErrorIsShownAndTheRestrictionStays()
        Env.NewDb(Book)
        Env.StopVendor()
        ' Set beforehand so the test can see that the failed start-up fetches leave it True.
        gblnRestrictCondition = True
        Dim strOpened As String = ""

        ' Each error asks (through Application.Exit) whether to end; No keeps the program going.
        Dim steps As New List(Of Func(Of Ui, Form, Boolean)) From {Ui.OnForm(Of fmMainMenu)(Sub(f) f.btnSend.PerformClick())}
        ' Three fetches fail in turn, so the OK and No pair repeats three times before the send
        ' screen shows.
        For i As Integer = 1 To 3
            steps.Add(Ui.Answer("起動情報取得エラー", DialogResult.OK))
            steps.Add(Ui.Answer("終了確認", DialogResult.No))
        Next
        steps.Add(Ui.OnForm(Of frm03MainList)(Sub(f)
                                                   strOpened = f.BelleroStreamLabel1.Message & "|" & gblnRestrictCondition & "|" & f.Text
                                                   f.Button1.PerformClick()
                                               End Sub))
        steps.Add(Ui.Answer("終了確認", DialogResult.Yes))
        steps.Add(Ui.OnForm(Of fmMainMenu)(Sub(f) f.btnEnd.PerformClick()))
        steps.Add(Ui.Answer("終了確認", DialogResult.Yes))
        Dim boxes = Env.Main(steps.ToArray)
        ' Started again so that later tests find it running.
        Env.StartVendor()

        Assert.Equal("起動情報取得エラー: ixbebexより起動情報が取得できません。" & vbCrLf & vbCrLf & "インターネットに接続していることを確認してください", boxes(0))
        Assert.Equal(3, boxes.Where(Function(b) b = boxes(0)).Count)
        Assert.Equal("株式会社pelvator|True|【送信処理】   フリー版", strOpened)
    End Sub

    <Fact>
    Public Sub TheEraChangesOnItsFirstDay()
        ' Each pair is the last day of one era and the first day of the next, so an era's first
        ' day reads year 1 of the new era; 12/15/2026 gives 令和8.
        Assert.Equal({"平成31", "令和1", "昭和64", "平成1", "令和8", "大正15", "昭和1", "明治45", "大正1"},
                     {#4/30/2019#, #5/1/2019#, #1/7/1989#, #1/8/1989#, #12/15/2026#, #12/24/1926#, #12/25/1926#, #7/29/1912#, #7/30/1912#}.
                     Select(Function(d) WLDays.Gengo(d)))
        Assert.Equal("令和", WLDays.Gengo_N(#12/15/2026#))
        Assert.Equal(8, WLDays.Gengo_Y(#12/15/2026#))
    End Sub

End Class
