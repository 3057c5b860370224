''' <summary>
''' 環境設定 as the main menu opens it, starting from a database that is missing.
''' </summary>
Public Class SettingsTest

    <Fact>
    Public Sub SettingsAreCheckedSavedAndTheMenuFollows()
        Dim strDir As String = Env.NewDb()
        Dim strDb As String = gstrDBPath
        gstrDBPath = Path.Combine(strDir, "none.sdf")
        Dim strShown As String = ""
        Dim strReloaded As String = ""
        Dim blnEnabled As Boolean

        ' Env.Main plays the scripted steps in order against the dialogs the app opens, so the
        ' steps must match the app's dialog order; boxes holds the message texts, and boxes(1) is
        ' the second box, the DB指定エラー one.
        Dim boxes = Env.Main(
            Ui.Answer("エラー", DialogResult.OK),
            Ui.OnForm(Of fmMainMenu)(Sub(f) f.Button6.PerformClick()),
            Ui.OnForm(Of frm05Env)(Sub(f)
                                       strShown = f.txtDBPath.Text & "|" & f.txtLogPath.Text & "|" & f.txtMsgQPath.Text
                                       ' Saving while the database file is missing is expected to
                                       ' raise DB指定エラー rather than save.
                                       f.Button3.PerformClick()
                                   End Sub),
            Ui.Answer("DB指定エラー", DialogResult.OK),
            Ui.OnForm(Of frm05Env)(Sub(f) f.Button7.PerformClick()),
            Ui.Answer("確認", DialogResult.OK),
            Ui.ChooseFile(strDb),
            Ui.OnForm(Of frm05Env)(Sub(f)
                                       ' After the real database is chosen through Button7, the
                                       ' subject list reloads from it as 添付,資料.
                                       strReloaded = f.txtDBPath.Text & "|" & f.txtAttchSubject.Text
                                       ' Each new folder leads to one フォルダー作成確認 prompt, which the
                                       ' script answers Yes; the test expects sent and err under
                                       ' Queue2 afterwards.
                                       f.txtLogPath.Text = Path.Combine(strDir, "Log2")
                                       f.txtMsgQPath.Text = Path.Combine(strDir, "Queue2")
                                       f.chkMoveSent.Checked = True
                                       f.chkMoveErr.Checked = True
                                       f.txtAttchSubject.Text = "添付,見積"
                                       f.Button3.PerformClick()
                                   End Sub),
            Ui.Answer("フォルダー作成確認", DialogResult.Yes),
            Ui.Answer("フォルダー作成確認", DialogResult.Yes),
            Ui.Answer("正常終了", DialogResult.OK),
            Ui.OnForm(Of frm05Env)(Sub(f) f.Button1.PerformClick()),
            Ui.OnForm(Of fmMainMenu)(Sub(f)
                                         ' All three buttons must be enabled for this to be True.
                                         blnEnabled = f.btnSend.Enabled And f.Button2.Enabled And f.Button3.Enabled
                                         f.btnEnd.PerformClick()
                                     End Sub),
            Ui.Answer("終了確認", DialogResult.Yes))

        Assert.Equal(Path.Combine(strDir, "none.sdf") & "|" & Path.Combine(strDir, "Logs") & "|" & Path.Combine(strDir, "MsgQuee"), strShown)
        Assert.Equal("DB指定エラー: 指定のデータベースは存在しません。", boxes(1))
        Assert.Equal(strDb & "|添付,資料", strReloaded)
        Assert.True(blnEnabled)
        Assert.True(Directory.Exists(Path.Combine(strDir, "Queue2", "sent")) And Directory.Exists(Path.Combine(strDir, "Queue2", "err")))
        ' Reload reads back the stored settings, so the checks below see saved values, not values
        ' held in memory.
        Global.eBoy2017.My.Settings.Reload()
        Assert.Equal(strDb, Global.eBoy2017.My.Settings.setDBPath)
        Assert.Equal(Path.Combine(strDir, "Log2"), Global.eBoy2017.My.Settings.setLogPath)
        Assert.Equal(Path.Combine(strDir, "Queue2"), Global.eBoy2017.My.Settings.setMsgQPath)
        ' The attach subject list is checked in the M_設定 table of the chosen database.
        Assert.Equal("添付,見積", Env.Query("select 値 from M_設定 where キー = 'Attach' and セクション = 'Subject'"))
    End Sub

End Class
