''' <summary>
''' 送信アカウント設定 as the main menu opens it.
''' </summary>
Public Class AccountTest

    <Fact>
    Public Sub AccountsAreCheckedRegisteredUpdatedAndDeleted()
        ' Each test starts from a fresh database made by Env.NewDb.
        Env.NewDb()
        Dim lstYellow As New List(Of String)
        Dim strLoaded As String = ""

        ' Each refused try names the field it stopped at (coloured yellow).
        Dim tryRegister = Function(fill As Action(Of frmAccountSet)) Ui.OnForm(Of frmAccountSet)(
            Sub(f)
                ' This records which of the five checked fields are yellow before the fill. The
                ' result shows where the previous click was refused, and the first entry is ""
                ' because the form has just opened.
                lstYellow.Add(String.Join(",", {f.strAccountName, f.strMailAdress, f.strSMTP_ID, f.strSMTP_PWD, f.strPOP_Server}.
                                          Where(Function(t) t.BackColor = Drawing.Color.Yellow).Select(Function(t) t.Name)))
                ' The same form stays open between tries, so earlier values persist and each fill
                ' changes only what the next check needs.
                fill(f)
                f.Button3.PerformClick()
            End Sub)

        ' Env.Main plays the steps in order and returns each message box as "caption: text", as
        ' compared at 526.
        Dim boxes = Env.Main(
            Ui.OnForm(Of fmMainMenu)(Sub(f) f.Button3.PerformClick()),
            tryRegister(Sub(f) f.strMailAdress.Text = "sales@example.jp"),
            Ui.Answer("エラー", DialogResult.OK),
            tryRegister(Sub(f)
                            ' Blanking the mail after the name is filled moves the next refusal
                            ' from the account name to the mail.
                            f.strAccountName.Text = "営業部"
                            f.strMailAdress.Text = ""
                        End Sub),
            Ui.Answer("エラー", DialogResult.OK),
            tryRegister(Sub(f)
                            f.strMailAdress.Text = "sales@example.jp"
                            f.strSMTP_Server.Text = "127.0.0.1"
                            ' With cmbAuth at index 2, the next two refusals require a login ID
                            ' and then a login password.
                            f.cmbAuth.SelectedIndex = 2
                        End Sub),
            Ui.Answer("エラー", DialogResult.OK),
            tryRegister(Sub(f) f.strSMTP_ID.Text = "sales"),
            Ui.Answer("エラー", DialogResult.OK),
            tryRegister(Sub(f)
                            f.strSMTP_PWD.Text = "pw"
                            ' Checking blnPOP makes the receive server required, which is the
                            ' fifth refusal.
                            f.blnPOP.Checked = True
                        End Sub),
            Ui.Answer("エラー", DialogResult.OK),
            tryRegister(Sub(f)
                            f.strPOP_Server.Text = "127.0.0.1"
                            f.strPOP_ID.Text = "sales"
                            f.strPOP_PWD.Text = "popw"
                        End Sub),
            Ui.Answer("登録確認", DialogResult.Yes),
            Ui.Answer("正常終了", DialogResult.OK),
            tryRegister(Sub(f)
                            ' A new name with an already registered mail passes the field checks
                            ' and the 登録確認 box, then is refused as a duplicate.
                            f.strAccountName.Text = "別名"
                            f.strMailAdress.Text = "sales@example.jp"
                            f.strSMTP_Server.Text = "127.0.0.1"
                        End Sub),
            Ui.Answer("登録確認", DialogResult.Yes),
            Ui.Answer("エラー", DialogResult.OK),
            Ui.OnForm(Of frmAccountSet)(Sub(f)
                                            ' Row 0 is the account registered as 営業部, since the 別名
                                            ' insert was refused. strLoaded captures 営業部, cmbAuth
                                            ' text "2", POP checked, the POP password, and that
                                            ' Button4 is visible.
                                            Ui.ClickCell(f.DataGridView1, "Button", 0)
                                            strLoaded = f.strAccountName.Text & "|" & f.cmbAuth.Text & "|" & f.blnPOP.Checked & "|" & f.strPOP_PWD.Text & "|" & f.Button4.Visible
                                            f.strAccountName.Text = "営業一課"
                                            f.Button4.PerformClick()
                                        End Sub),
            Ui.Answer("修正確認", DialogResult.Yes),
            Ui.OnForm(Of frmAccountSet)(Sub(f)
                                            ' The rename is in the database before the next step
                                            ' runs.
                                            Assert.Equal("営業一課", Env.Query("select Account_Name from M_アカウント情報"))
                                            Ui.ClickCell(f.DataGridView1, "Button", 0)
                                            f.Button5.PerformClick()
                                        End Sub),
            Ui.Answer("削除確認", DialogResult.Yes),
            Ui.OnForm(Of frmAccountSet)(Sub(f) f.Button1.PerformClick()),
            Ui.Answer("終了確認", DialogResult.Yes),
            Ui.OnForm(Of fmMainMenu)(Sub(f) f.btnEnd.PerformClick()),
            Ui.Answer("終了確認", DialogResult.Yes))

        Assert.Equal({"エラー: アカウント名は入力必須です。",
                      "エラー: メールアドレスは入力必須です。",
                      "エラー: 認証設定の場合、ログインIDは入力必須です。",
                      "エラー: 認証設定の場合、ログインパスワードは入力必須です。",
                      "エラー: POP認証の場合、受信サーバーは入力必須です。",
                      "登録確認: 登録しますか", "正常終了: 正しく登録しました。",
                      "登録確認: 登録しますか", "エラー: sales@example.jpは既に登録されています。",
                      "修正確認: 修正しますか。", "削除確認: 削除しますか。", "終了確認: 終了しますか？", "終了確認: 終了しますか？"}, boxes)
        ' There are seven tryRegister calls. The first and last entries are "" because the form
        ' was fresh, and after the successful registration it was reset. The middle five name the
        ' field that each refusal stopped at.
        Assert.Equal({"", "strAccountName", "strMailAdress", "strSMTP_ID", "strSMTP_PWD", "strPOP_Server", ""}, lstYellow.Take(7))
        Assert.Equal("営業部|2|True|popw|True", strLoaded)
        Assert.Equal("0", Env.Query("select count(*) from M_アカウント情報"))
    End Sub

    <Fact>
    Public Sub AnInsertOrUpdateTheDatabaseRefusesIsShownAsAnError()
        ' Both triggers abort every INSERT and UPDATE on M_アカウント情報 with their own text. The
        ' account in the Book script stays as the only row.
        Env.NewDb(SendScreenTest.Book &
                  "CREATE TRIGGER 書込不可 BEFORE INSERT ON M_アカウント情報 BEGIN SELECT RAISE(ABORT, '書込不可'); END;" &
                  "CREATE TRIGGER 更新不可 BEFORE UPDATE ON M_アカウント情報 BEGIN SELECT RAISE(ABORT, '更新不可'); END;")

        Dim boxes = Env.Main(
            Ui.OnForm(Of fmMainMenu)(Sub(f) f.Button3.PerformClick()),
            Ui.OnForm(Of frmAccountSet)(Sub(f)
                                            f.strAccountName.Text = "総務部"
                                            f.strMailAdress.Text = "soumu@example.jp"
                                            f.strSMTP_Server.Text = "127.0.0.1"
                                            f.Button3.PerformClick()
                                        End Sub),
            Ui.Answer("登録確認", DialogResult.Yes),
            Ui.Answer("エラー", DialogResult.OK),
            Ui.OnForm(Of frmAccountSet)(Sub(f)
                                            ' Row 0 is the account from the Book script, because
                                            ' the insert was refused.
                                            Ui.ClickCell(f.DataGridView1, "Button", 0)
                                            f.strAccountName.Text = "営業一課"
                                            f.Button4.PerformClick()
                                        End Sub),
            Ui.Answer("修正確認", DialogResult.Yes),
            Ui.Answer("エラー", DialogResult.OK),
            Ui.OnForm(Of frmAccountSet)(Sub(f) f.Button1.PerformClick()),
            Ui.Answer("終了確認", DialogResult.Yes),
            Ui.OnForm(Of fmMainMenu)(Sub(f) f.btnEnd.PerformClick()),
            Ui.Answer("終了確認", DialogResult.Yes))

        ' boxes(0) is the 登録確認 box, so boxes(1) is the error after it. The trigger's text reaches
        ' that box, and likewise boxes(3) follows 修正確認.
        Assert.Contains("書込不可", boxes(1))
        Assert.Contains("更新不可", boxes(3))
        ' Only the row from the Book script remains, with its name unchanged.
        Assert.Equal("営業部", Env.Query("select group_concat(Account_Name) from M_アカウント情報"))
    End Sub

End Class
