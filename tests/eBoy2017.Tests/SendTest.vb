' Sends mail from frm03MainList to a local SMTP server started by Env.StartSmtp, then checks the
' received messages, the per-row sts marks, the message boxes, the logs and the hold folder.
' OnSendScreen wraps each test's steps between opening the screen with its list shown and ending
' the program. It turns CheckForIllegalCrossThreadCalls on for that run only, so a control touched
' off the UI thread throws during the test. Each test seeds SendScreenTest.Book, sometimes with an
' UPDATE of the account, and reads the received mail as MimeKit MimeMessage objects.
Imports MimeKit

''' <summary>
''' Composing and sending from the send screen as the main menu opens it, through the
''' mail component to a local SMTP server.
''' </summary>
Public Class SendTest
    ''' <summary>
    ''' Same port as SMTP_Port in SendScreenTest.Book; the down-server test moves the account to
    ''' 2526, where no server is started.
    ''' </summary>
    Private Const Port As Integer = 2525

    ' Opens the send screen with every address checked, runs act on it, then closes the program. The
    ' sending worker may reach the screen's controls only through the UI thread.
    Private Shared Function OnSendScreen(ParamArray steps() As Func(Of Ui, Form, Boolean)) As List(Of String)
        Dim lst As New List(Of Func(Of Ui, Form, Boolean)) From {
            Ui.OnForm(Of fmMainMenu)(Sub(f) f.btnSend.PerformClick()),
            Ui.OnForm(Of frm03MainList)(Sub(f) f.btnShow.PerformClick())}
        lst.AddRange(steps)
        lst.Add(Ui.OnForm(Of frm03MainList)(Sub(f) f.Button1.PerformClick()))
        lst.Add(Ui.Answer("終了確認", DialogResult.Yes))
        lst.Add(Ui.OnForm(Of fmMainMenu)(Sub(f) f.btnEnd.PerformClick()))
        lst.Add(Ui.Answer("終了確認", DialogResult.Yes))
        ' Set only around this run; Finally sets it back to False even if Env.Main throws.
        Control.CheckForIllegalCrossThreadCalls = True
        Try
            Return Env.Main(lst.ToArray)
        Finally
            Control.CheckForIllegalCrossThreadCalls = False
        End Try
    End Function

    Private Shared Function Marks(ByVal f As frm03MainList) As String
        ' One mark per row from sts, e.g. "○○--" for two sent and two unchecked rows, or "××××"
        ' for four failures.
        Return String.Join("", f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("sts").Value.ToString))
    End Function

    <Fact>
    Public Sub SendNowSendsOnePersonalisedMailPerCheckedRow()
        ' Setting both values to 1 puts the two sends about a second apart; the gap is measured
        ' below from the files' write times, with a 0.9-second margin.
        Dim strDir As String = Env.NewDb(SendScreenTest.Book & "UPDATE M_アカウント情報 SET SMTP_MailCnt = 1, SMTP_Interval = 1;")
        Env.StartVendor()
        Dim strMaildir As String = Env.StartSmtp(Port)
        Dim strAttach As String = Path.Combine(strDir, "見積書.txt")
        ' The file to attach, chosen later through Ui.ChooseFile after Button7.
        File.WriteAllText(strAttach, "見積")
        Dim strMarks As String = ""

        Dim boxes = OnSendScreen(
            Ui.OnForm(Of frm03MainList)(Sub(f)
                                            f.DataGridView1.Rows(2).Cells("chk_Send").Value = False
                                            ' Rows 2 and 3 are unchecked, so only the first two
                                            ' addresses are sent to.
                                            f.DataGridView1.Rows(3).Cells("chk_Send").Value = False
                                            ' CC/BCC tab: a click adds the address to CC, →BCC switches to BCC
                                            f.TabControl1.SelectedTab = f.TabPage3
                                            ' Row 2's address lands in CC; after Button11, row 3's
                                            ' address lands in BCC.
                                            Ui.ClickCell(f.DataGridView2, "CCメールアドレス", 2)
                                            f.Button11.PerformClick()
                                            Ui.ClickCell(f.DataGridView2, "CCメールアドレス", 3)
                                            f.TabControl1.SelectedTab = f.TabPage2
                                            f.txtSubject.Text = "[%姓]様 ご案内"
                                            ' Placeholders are filled per recipient;
                                            ' [%日付_元号名][%日付_元号年] becomes 令和 followed by the
                                            ' current year minus 2018, e.g. 令和8 in 2026.
                                            f.txtMessage.Text = "[%会社名] [%姓][%名][%敬称]([%役職]) 条件:[%条件1] [%メールアドレス]" & vbCrLf &
                                                                "資料をお送りします。[%自分] [%自分メール] [%日付_元号名][%日付_元号年]"
                                            f.Button7.PerformClick()
                                        End Sub),
            Ui.ChooseFile(strAttach),
            Ui.OnForm(Of frm03MainList)(Sub(f) f.Button2.PerformClick()),
            Ui.Answer("メール送信/保留メール作成", DialogResult.Yes),
            Ui.Answer("処理終了", DialogResult.OK),
            Ui.OnForm(Of frm03MainList)(Sub(f) strMarks = Marks(f)))

        ' 資料 with a file attached asks nothing.
        Assert.Equal("処理終了: 送信処理が終了しました。" & vbCrLf & vbCrLf & "【送信対象件数】2 件" & vbCrLf & "【エラー　件数】0 件", boxes(1))
        Assert.Equal("○○--", strMarks)
        Dim mails = Env.Received(strMaildir)
        Assert.Equal({"yamada@example.jp", "sato@example.jp"}, mails.Select(Function(m) m.To.Mailboxes.Single.Address))
        Dim mail As MimeMessage = mails(0)
        Assert.Equal("山田様 ご案内", mail.Subject)
        Assert.Equal("sales@example.jp", mail.From.ToString)      ' 認証無: the bare address
        ' The advertising text from MailKokoku.txt comes first; CR characters are removed from the
        ' expected text, so only the LF line breaks are compared.
        Assert.Equal((File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "www", "eboy", "MailKokoku.txt")) &
                      "山田商事 山田太郎様(部長) 条件:A yamada@example.jp" & vbCrLf &
                      "資料をお送りします。営業部 sales@example.jp 令和" & (DateTime.Now.Year - 2018)).Replace(vbCr, ""), mail.TextBody.TrimEnd())
        Assert.Equal("suzuki@example.jp", mail.Cc.ToString)
        Assert.Empty(mail.Bcc)
        ' X-RcptTo lists each envelope recipient: the To address, the CC address, and the BCC
        ' address, which appears in no header, as the empty Bcc shows.
        Assert.Equal("yamada@example.jp, suzuki@example.jp, takahashi@example.jp", mail.Headers("X-RcptTo"))
        Assert.Equal("見積書.txt", mail.Attachments.Single.ContentDisposition.FileName)
        ' One mail per session, then a pause of SMTP_Interval seconds.
        Dim dtSent = Directory.GetFiles(Path.Combine(strMaildir, "new")).Select(Function(s) File.GetLastWriteTime(s)).OrderBy(Function(d) d).ToList
        Assert.True((dtSent(1) - dtSent(0)).TotalSeconds >= 0.9)
        ' gstrLogPath holds a single log file here, with one line ending in OK for each sent mail.
        Assert.Equal(2, File.ReadAllLines(Directory.GetFiles(gstrLogPath).Single).Count(Function(l) l.EndsWith("OK")))
    End Sub

    <Fact>
    Public Sub AServerThatIsDownMarksEveryMailAsAnError()
        ' No SMTP server is started in this test, and the account points at port 2526.
        Env.NewDb(SendScreenTest.Book & "UPDATE M_アカウント情報 SET SMTP_Port = 2526;")
        Env.StartVendor()
        Dim strMarks As String = ""

        Dim boxes = OnSendScreen(
            Ui.OnForm(Of frm03MainList)(Sub(f)
                                            f.txtSubject.Text = "資料のご案内"
                                            f.Button2.PerformClick()
                                        End Sub),
            Ui.Answer("添付ファイル確認", DialogResult.Yes),
            Ui.Answer("メール送信/保留メール作成", DialogResult.Yes),
            Ui.Answer("処理終了", DialogResult.OK),
            Ui.OnForm(Of frm03MainList)(Sub(f) strMarks = Marks(f)))

        ' 資料 with no file attached asks first.
        Assert.Equal("添付ファイル確認: 添付ファイルを確認してください。" & vbCrLf & "このまま送信しますか？", boxes(0))
        ' All four rows stay checked, so four mails are tried and all four fail.
        Assert.Equal("処理終了: 送信処理が終了しました。" & vbCrLf & vbCrLf & "【送信対象件数】4 件" & vbCrLf & "【エラー　件数】4 件", boxes(2))
        Assert.Equal("××××", strMarks)
    End Sub

    <Fact>
    Public Sub ATestSendGoesOnlyToTheAccountsOwnAddress()
        Env.NewDb(SendScreenTest.Book)
        Env.StartVendor()
        Dim strMaildir As String = Env.StartSmtp(Port)

        Dim boxes = OnSendScreen(
            Ui.OnForm(Of frm03MainList)(Sub(f)
                                            ' rdoTEST sends once, to the account's own address,
                                            ' instead of to the checked rows.
                                            f.rdoTEST.Checked = True
                                            f.txtSubject.Text = "ご案内"
                                            f.txtMessage.Text = "[%姓]様"
                                            f.Button2.PerformClick()
                                        End Sub),
            Ui.Answer("メール送信/保留メール作成", DialogResult.Yes),
            Ui.Answer("処理終了", DialogResult.OK))

        Assert.Equal("メール送信/保留メール作成: テスト送信として自身のアカウントへメールを送信します。", boxes(0))
        Dim mail As MimeMessage = Env.Received(strMaildir).Single
        Assert.Equal("sales@example.jp", mail.Headers("X-RcptTo"))
        Assert.Equal("**テスト** ご案内", mail.Subject)
        ' The test mail leaves placeholders unfilled and prefixes the subject with **テスト**.
        Assert.EndsWith("[%姓]様", mail.TextBody.TrimEnd())
    End Sub

    <Fact>
    Public Sub HeldMailsAreWrittenAndSentLaterOnlyPastTheLicenceCheck()
        Env.NewDb(SendScreenTest.Book)
        Env.StartVendor()
        Dim strMaildir As String = Env.StartSmtp(Port)
        Dim intHeld As Integer

        Dim boxes = OnSendScreen(
            Ui.OnForm(Of frm03MainList)(Sub(f)
                                            ' rdoHold writes one mail file per checked row into
                                            ' gstrMsgQPath instead of sending; four rows give four
                                            ' files.
                                            f.rdoHold.Checked = True
                                            f.txtSubject.Text = "[%姓]様 ご案内"
                                            f.Button2.PerformClick()
                                        End Sub),
            Ui.Answer("メール送信/保留メール作成", DialogResult.Yes),
            Ui.Answer("処理終了", DialogResult.OK),
            Ui.OnForm(Of frm03MainList)(Sub(f)
                                            intHeld = Directory.GetFiles(gstrMsgQPath).Length
                                            ' Button3 sends the held mails. The free edition
                                            ' refuses with フリー版制約, and the retry after
                                            ' blnPaidVersions is set goes through.
                                            f.Button3.PerformClick()
                                        End Sub),
            Ui.Answer("フリー版制約", DialogResult.OK),
            Ui.OnForm(Of frm03MainList)(Sub(f)
                                            blnPaidVersions = True     ' the licensed edition, set by the test itself
                                            f.Button3.PerformClick()
                                        End Sub),
            Ui.Answer("送信保留メールの送信", DialogResult.Yes),
            Ui.Answer("正常終了", DialogResult.OK))

        Assert.Equal(4, intHeld)
        Assert.StartsWith("処理終了: 送信保留フォルダーにメールを作成しました。" & vbCrLf & "ライセンス版では", boxes(1))
        Assert.Equal("フリー版制約: フリー版では保留メールの一括送信はできません。", boxes(2))
        Assert.StartsWith("正常終了: 送信が完了しました。" & vbCrLf & "処理件数：4 件", boxes(4))
        ' Both sides are sorted because the arrival order is not asserted.
        Assert.Equal({"山田様 ご案内", "佐藤様 ご案内", "鈴木様 ご案内", "高橋様 ご案内"}.OrderBy(Function(s) s), Env.Received(strMaildir).Select(Function(m) m.Subject).OrderBy(Function(s) s))
        Assert.Empty(Directory.GetFiles(gstrMsgQPath))
        ' Each sent file is moved into the sent subfolder, which leaves the queue folder itself
        ' empty.
        Assert.Equal(4, Directory.GetFiles(Path.Combine(gstrMsgQPath, "sent")).Length)
        ' The hold-send log gets one line per mail.
        Assert.Equal(4, File.ReadAllLines(Directory.GetFiles(gstrLogPath, "保留送信Log*.txt").Single).Length)
    End Sub

    <Fact>
    Public Sub SubjectAndBodyAreSavedAndLoadedAgain()
        Dim strDir As String = Env.NewDb(SendScreenTest.Book)
        Env.StartVendor()
        Dim strFile As String = Path.Combine(strDir, "文書.txt")
        Dim strLoaded As String = ""
        gstr初回オープン = "0"     ' as each start of the program has it: the help text is still shown

        OnSendScreen(
            Ui.OnForm(Of frm03MainList)(Sub(f)
                                            f.TabControl1.SelectedTab = f.TabPage2
                                            f.txtSubject.Text = "[%姓]様 ご案内"
                                            f.txtMessage.Text = "いつもお世話になっております。" & vbCrLf & "[%会社名]"
                                            ' Button14 saves the subject and body to the file
                                            ' chosen next, then shows the Save Message box.
                                            f.Button14.PerformClick()
                                        End Sub),
            Ui.ChooseFile(strFile),
            Ui.Answer("Save Message", DialogResult.OK),
            Ui.OnForm(Of frm03MainList)(Sub(f)
                                            f.txtSubject.Text = ""
                                            f.txtMessage.Text = ""
                                            ' Both boxes are emptied before Button15 loads the
                                            ' same file, so the check sees only loaded text.
                                            f.Button15.PerformClick()
                                        End Sub),
            Ui.ChooseFile(strFile),
            Ui.OnForm(Of frm03MainList)(Sub(f)
                                            f.ActiveControl = f.txtMessage     ' the body entered after loading
                                            strLoaded = f.txtSubject.Text & "|" & f.txtMessage.Text
                                        End Sub))

        Assert.Equal("[%姓]様 ご案内|いつもお世話になっております。" & vbCrLf & "[%会社名]", strLoaded)
    End Sub

    <Fact>
    Public Sub TheHoldAndLogFoldersAreHandedToTheDesktop()
        Env.NewDb(SendScreenTest.Book)
        Env.StartVendor()
        ' The folders as 同意する makes them, with the program's "\".
        gstrLogPath = Env.Home & "\eBoy\Logs"
        gstrMsgQPath = Env.Home & "\eBoy\MsgQuee"
        Directory.CreateDirectory(gstrLogPath)
        Directory.CreateDirectory(gstrMsgQPath)
        Dim intBefore As Integer = Env.Opened().Length

        OnSendScreen(Ui.OnForm(Of frm03MainList)(Sub(f)
                                                     f.Button12.PerformClick()
                                                     f.Button13.PerformClick()
                                                 End Sub))

        ' Button12 and Button13 each hand one folder to the desktop; the two new entries after
        ' intBefore are sorted because their order is not asserted.
        Dim strOpened() As String = Env.Opened(intBefore + 2).Skip(intBefore).OrderBy(Function(s) s).ToArray
        ' Built with Path.Combine, these equal the "\"-joined paths set above.
        Assert.Equal({Path.Combine(Env.Home, "eBoy", "Logs"), Path.Combine(Env.Home, "eBoy", "MsgQuee")}, strOpened)
        Assert.All(strOpened, Sub(s) Assert.True(Directory.Exists(s), s))
    End Sub

End Class
