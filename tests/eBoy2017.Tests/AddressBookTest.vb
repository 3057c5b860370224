''' <summary>
''' アドレス帳, as the main menu opens it and from the send screen's アドレス帳管理.
''' </summary>
Public Class AddressBookTest

    ''' <summary>
    ''' This builds a step that fills the fields and clicks 登録. 会社名 is derived from 姓 ("木村" becomes
    ''' "木村商会"), and 条件10 gets "Z" to check that the last column is stored and read back.
    ''' </summary>
    Private Shared Function Fill(ByVal strSei As String, ByVal strAddress As String) As Action(Of frm04AdressBook)
        Return Sub(f)
                   f.str姓.Text = strSei
                   f.str名.Text = "花子"
                   f.str会社名.Text = strSei & "商会"
                   f.str敬称.Text = "様"
                   f.strメールアドレス.Text = strAddress
                   f.str条件10.Text = "Z"
                   f.Button3.PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub EntriesAreCheckedAddedChangedAndDeleted()
        Env.NewDb()
        Dim strYellow As String = ""
        Dim strLoaded As String = ""

        Dim boxes = Env.Main(
            Ui.OnForm(Of fmMainMenu)(Sub(f) f.Button2.PerformClick()),
            Ui.OnForm(Of frm04AdressBook)(Fill("未入力", "")),
            Ui.Answer("エラー", DialogResult.OK),
            Ui.OnForm(Of frm04AdressBook)(Sub(f)
                                              ' The colour is read before Fill clicks again, since
                                              ' RegCheck resets it at the start of each click.
                                              strYellow = f.strメールアドレス.BackColor.Name
                                              Fill("木村", "kimura@example.jp")(f)
                                          End Sub),
            Ui.Answer("登録確認", DialogResult.Yes),
            Ui.Answer("正常終了", DialogResult.OK),
            Ui.OnForm(Of frm04AdressBook)(Fill("林", "hayashi@example.jp")),
            Ui.Answer("登録確認", DialogResult.Yes),
            Ui.Answer("正常終了", DialogResult.OK),
            Ui.OnForm(Of frm04AdressBook)(Sub(f)
                                              ' Row 0 is the first entry, 木村, which strLoaded
                                              ' checks along with the now visible Button4.
                                              Ui.ClickCell(f.DataGridView1, "Button", 0)
                                              strLoaded = f.str姓.Text & "|" & f.strメールアドレス.Text & "|" & f.str条件10.Text & "|" & f.Button4.Visible
                                              ' Only 会社名 changes, while the other loaded fields
                                              ' are written back as they were.
                                              f.str会社名.Text = "木村工務店"
                                              f.Button4.PerformClick()
                                          End Sub),
            Ui.Answer("修正確認", DialogResult.Yes),
            Ui.OnForm(Of frm04AdressBook)(Sub(f)
                                              ' Deleting row 1 (林) leaves one row, so the query at
                                              ' 630 returns a single line.
                                              Ui.ClickCell(f.DataGridView1, "Button", 1)
                                              f.Button5.PerformClick()
                                          End Sub),
            Ui.Answer("削除確認", DialogResult.Yes),
            Ui.OnForm(Of frm04AdressBook)(Sub(f) f.Button1.PerformClick()),
            Ui.Answer("終了確認", DialogResult.Yes),
            Ui.OnForm(Of fmMainMenu)(Sub(f) f.btnEnd.PerformClick()),
            Ui.Answer("終了確認", DialogResult.Yes))

        Assert.Equal("エラー: メールアドレスは入力必須です。", boxes(0))
        Assert.Equal("Yellow", strYellow)
        Assert.Equal("木村|kimura@example.jp|Z|True", strLoaded)
        ' 条件1 was never filled and is stored as "", so it shows as nothing between the pipes. If
        ' it were NULL, SQLite's || would make the whole line NULL.
        Assert.Equal("木村工務店|kimura@example.jp||Z", Env.Query("select 会社名 || '|' || メールアドレス || '|' || 条件1 || '|' || 条件10 from M_アドレス帳"))
    End Sub

    <Fact>
    Public Sub AnEntryAddedFromTheSendScreenAppearsInItsList()
        Env.NewDb(SendScreenTest.Book)
        ' The send screen reads its startup information from the web, and these requests reach
        ' this server through the proxy.
        Env.StartVendor()
        Dim strListed As String = ""

        Env.Main(
            Ui.OnForm(Of fmMainMenu)(Sub(f) f.btnSend.PerformClick()),
            Ui.OnForm(Of frm03MainList)(Sub(f)
                                            f.btnShow.PerformClick()
                                            ' The address book is opened from the send screen,
                                            ' which reloads its list when the address book closes.
                                            f.btnNewAdress.PerformClick()
                                        End Sub),
            Ui.OnForm(Of frm04AdressBook)(Fill("木村", "kimura@example.jp")),
            Ui.Answer("登録確認", DialogResult.Yes),
            Ui.Answer("正常終了", DialogResult.OK),
            Ui.OnForm(Of frm04AdressBook)(Sub(f) f.Button1.PerformClick()),
            Ui.Answer("終了確認", DialogResult.Yes),
            Ui.OnForm(Of frm03MainList)(Sub(f)
                                            strListed = String.Join(",", f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("姓").Value))
                                            f.Button1.PerformClick()
                                        End Sub),
            Ui.Answer("終了確認", DialogResult.Yes),
            Ui.OnForm(Of fmMainMenu)(Sub(f) f.btnEnd.PerformClick()),
            Ui.Answer("終了確認", DialogResult.Yes))

        ' The four names from the Book script come first, followed by the entry just added.
        Assert.Equal("山田,佐藤,鈴木,高橋,木村", strListed)
    End Sub

End Class
