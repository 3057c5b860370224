''' <summary>
''' J01–J03: the start through mdlMain.main — the terms dialog, the database, the main menu.
''' </summary>
Public Class MainMenuTest

    <Fact>
    Public Sub RefusingTheTermsEndsTheProgram()
        Env.NewDb()
        ' NewDb stores "1" (agreed); it is set back to "0" so frmAgree opens. The assert after the
        ' run shows that refusing leaves it at "0".
        SaveSetting(APLI_MAKE_COM, APLICATION_NAME, REG_AGREE_KEY, "0")

        ' 同意しない is checked when the dialog opens; no main menu follows.
        Dim boxes = Ui.Run(AddressOf mdlMain.main,
            Ui.OnForm(Of frmAgree)(Sub(f) f.Button1.PerformClick()),
            Ui.Answer("使用不可", DialogResult.OK))

        Assert.Equal({"使用不可: 当ソフトウェアの使用はできません。"}, boxes)
        Assert.Equal("0", GetSetting(APLI_MAKE_COM, APLICATION_NAME, REG_AGREE_KEY, ""))
    End Sub

    <Fact>
    Public Sub AgreeingSavesTheDefaultsMakesTheFoldersAndOpensTheMenu()
        Dim strDir As String = Env.NewDb()
        Dim strExeDir As String = Path.GetDirectoryName(GetType(mdlMain).Assembly.Location)
        ' A copy is put beside the program's assembly, because the defaults saved on agreeing
        ' point setDBPath there.
        File.Copy(Path.Combine(strDir, "eBoy2017.sdf"), Path.Combine(strExeDir, "eBoy2017.sdf"), True)
        SaveSetting(APLI_MAKE_COM, APLICATION_NAME, REG_AGREE_KEY, "0")
        Dim strTitle As String = ""
        Dim blnEnabled As Boolean

        Env.Main(
            Ui.OnForm(Of frmAgree)(Sub(f)
                                       ' RadioButton2 is checked before Button1; this is the
                                       ' choice the test treats as agreeing, since the other one
                                       ' is checked when the dialog opens.
                                       f.RadioButton2.Checked = True
                                       f.Button1.PerformClick()
                                   End Sub),
            Ui.OnForm(Of fmMainMenu)(Sub(f)
                                         strTitle = f.Text
                                         blnEnabled = f.btnSend.Enabled And f.Button2.Enabled And f.Button3.Enabled And f.Button7.Visible
                                         f.btnEnd.PerformClick()
                                     End Sub),
            Ui.Answer("終了確認", DialogResult.Yes))

        Assert.Equal("eBoy2017 Version " & GetType(mdlMain).Assembly.GetName.Version.ToString & " 【フリー版】", strTitle)
        Assert.True(blnEnabled)
        Assert.Equal("1", GetSetting(APLI_MAKE_COM, APLICATION_NAME, REG_AGREE_KEY, ""))
        ' Reloaded so the asserts read what the program saved, not values held from an earlier
        ' read.
        Global.eBoy2017.My.Settings.Reload()
        Assert.Equal(strExeDir & "\eBoy2017.sdf", Global.eBoy2017.My.Settings.setDBPath)
        ' The log and queue defaults are built from the home folder with backslashes, so the
        ' expected strings are too.
        Assert.Equal(Env.Home & "\eBoy\Logs", Global.eBoy2017.My.Settings.setLogPath)
        Assert.Equal(Env.Home & "\eBoy\MsgQuee", Global.eBoy2017.My.Settings.setMsgQPath)
        Assert.True(Global.eBoy2017.My.Settings.setChkMoveSent And Global.eBoy2017.My.Settings.setChkMoveErr)
        ' Each of these four folders must exist under the emptied home after agreeing; the folder
        ' name is passed as the assert message so a failure shows which one is missing.
        For Each strFolder In {"eBoy/Logs", "eBoy/MsgQuee/sent", "eBoy/MsgQuee/err", "株式会社サンプルソフト/eBoy"}
            Assert.True(Directory.Exists(Path.Combine(Env.Home, strFolder)), strFolder)
        Next

        ' Agreed once: the next start goes straight to the menu.
        Env.Main(Ui.OnForm(Of fmMainMenu)(Sub(f) f.btnEnd.PerformClick()), Ui.Answer("終了確認", DialogResult.Yes))
    End Sub

    <Fact>
    Public Sub AMissingDatabaseIsShownAndDisablesTheDataButtons()
        Env.NewDb()
        ' NewDb set the path to a real database; it is pointed at a file that does not exist, so a
        ' connection error comes before the menu opens.
        gstrDBPath = Path.Combine(Env.Home, "none.sdf")
        Dim blnDisabled, blnEnabled As Boolean

        Dim boxes = Ui.Run(AddressOf mdlMain.main,
            Ui.Answer("エラー", DialogResult.OK),
            Ui.OnForm(Of fmMainMenu)(Sub(f)
                                         ' Not (a Or b Or c) is True only when all three data
                                         ' buttons are disabled, while btnEnd and Button6 must
                                         ' still be usable.
                                         blnDisabled = Not (f.btnSend.Enabled Or f.Button2.Enabled Or f.Button3.Enabled)
                                         blnEnabled = f.btnEnd.Enabled And f.Button6.Enabled
                                         f.btnEnd.PerformClick()
                                     End Sub),
            Ui.Answer("終了確認", DialogResult.Yes))

        ' Only the start of the message is checked.
        Assert.StartsWith("エラー: データベースへの接続でエラーになりました。", boxes(0))
        Assert.True(blnDisabled)
        Assert.True(blnEnabled)
    End Sub

    <Fact>
    Public Sub PurchaseOpensThePageEndAsksFirstAndTheLockRegistersAndClears()
        Env.NewDb()
        Dim blnLocked, blnWrongKeeps, blnUnlocked As Boolean
        ' opened.txt is kept for the whole run, so earlier lines are counted here and skipped in
        ' the last assert.
        Dim intOpened As Integer = Env.Opened().Length

        ' Button7 is clicked first; then answering No to 終了確認 keeps the program running for the
        ' lock steps.
        Env.Main(
            Ui.OnForm(Of fmMainMenu)(Sub(f) f.Button7.PerformClick()),
            Ui.OnForm(Of fmMainMenu)(Sub(f) f.btnEnd.PerformClick()),
            Ui.Answer("終了確認", DialogResult.No),
            Ui.OnForm(Of fmMainMenu)(Sub(f)
                                         ' PerformClick raises Click only on a button that can be
                                         ' selected, so the button is made visible first.
                                         f.btnLock.Visible = True     ' hidden by design
                                         f.btnLock.PerformClick()
                                     End Sub),
            Ui.Input("ロックパスワード登録", "pw1"),
            Ui.OnForm(Of fmMainMenu)(Sub(f)
                                         blnLocked = Not (f.btnSend.Enabled Or f.Button2.Enabled Or f.Button3.Enabled)
                                         f.btnLock.PerformClick()
                                     End Sub),
            Ui.Input("ロックパスワード解除", "pw2"),
            Ui.OnForm(Of fmMainMenu)(Sub(f)
                                         ' The wrong password pw2 must leave the screen locked and
                                         ' the stored lock value still pw1.
                                         blnWrongKeeps = Not f.btnSend.Enabled And GetSetting("IPC", "eBoy", "Lock", "") = "pw1"
                                         f.btnLock.PerformClick()
                                     End Sub),
            Ui.Input("ロックパスワード解除", "pw1"),
            Ui.OnForm(Of fmMainMenu)(Sub(f)
                                         blnUnlocked = f.btnSend.Enabled And f.Button2.Enabled And f.Button3.Enabled
                                         f.btnEnd.PerformClick()
                                     End Sub),
            Ui.Answer("終了確認", DialogResult.Yes))

        Assert.True(blnLocked)
        Assert.True(blnWrongKeeps)
        Assert.True(blnUnlocked)
        ' The default "x" would come back if the value were removed, so "" shows it was set to an
        ' empty string.
        Assert.Equal("", GetSetting("IPC", "eBoy", "Lock", "x"))
        ' ライセンス版購入 (free edition) opens the vendor's page.
        Assert.Equal({"http://vendor.example/eboy/PaidVersionInfo.htm"}, Env.Opened(intOpened + 1).Skip(intOpened))
    End Sub

End Class
