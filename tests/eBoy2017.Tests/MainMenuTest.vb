''' <summary>
''' The start through mdlMain.main — the terms dialog, the database, the main menu.
''' </summary>
Public Class MainMenuTest

    <Fact>
    Public Sub RefusingTheTermsEndsTheProgram()
        Env.NewDb()
        ' A stored agreement of "0" is what makes main open frmAgree before the menu in this test.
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
        ' The second start's 環境設定 is expected to show the eBoy2017.sdf beside the test binaries,
        ' so the fresh database is copied there, replacing any copy from an earlier run.
        File.Copy(Path.Combine(strDir, "eBoy2017.sdf"), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "eBoy2017.sdf"), True)
        SaveSetting(APLI_MAKE_COM, APLICATION_NAME, REG_AGREE_KEY, "0")

        ' Agree, quit, start again: each start is eBoy2017.exe's own, in a domain of its own, so
        ' My.Settings goes through the shipped eBoy2017.exe.config.
        Dim strShown As String = ""
        For Each blnFirst As Boolean In {True, False}
            Dim setup As New AppDomainSetup With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory,
                                                  .ConfigurationFile = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "eBoy2017.exe.config")}
            Dim domain As AppDomain = AppDomain.CreateDomain("eBoy2017", Nothing, setup)
            ' Only a Boolean goes in and a String comes out across the domain boundary.
            ' StartTheExe is Shared, so the DoCallBack delegate has no instance to marshal.
            domain.SetData("first", blnFirst)
            domain.DoCallBack(AddressOf StartTheExe)
            strShown &= CStr(domain.GetData("shown"))
        Next

        Dim strExeDir As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)
        ' The first start adds the menu title, then "True" when btnSend, Button2 and Button3 are
        ' enabled and Button7 is visible. The second adds the three paths, joined with "\" after
        ' Env.Home, then "True" when both move options are checked.
        Assert.Equal("eBoy2017 Version " & GetType(mdlMain).Assembly.GetName.Version.ToString & " 【フリー版】|True" &
                     strExeDir & "\eBoy2017.sdf|" & Env.Home & "\eBoy\Logs|" & Env.Home & "\eBoy\MsgQuee|True", strShown)
        ' Agreeing stores "1" and creates the folders checked below under Env.Home.
        Assert.Equal("1", GetSetting(APLI_MAKE_COM, APLICATION_NAME, REG_AGREE_KEY, ""))
        For Each strFolder In {"eBoy/Logs", "eBoy/MsgQuee/sent", "eBoy/MsgQuee/err", "株式会社サンプルソフト/eBoy"}
            Assert.True(Directory.Exists(Path.Combine(Env.Home, strFolder)), strFolder)
        Next
    End Sub

    ' In the program's domain: the first start agrees and notes the menu; the next one goes straight
    ' to the menu and notes what 環境設定 shows.
    Private Shared Sub StartTheExe()
        Dim strShown As String = ""
        Dim steps As New List(Of Func(Of Ui, Form, Boolean))
        If CBool(AppDomain.CurrentDomain.GetData("first")) Then
            steps.Add(Ui.OnForm(Of frmAgree)(Sub(f)
                                                 ' RadioButton2 is checked before Button1, so this
                                                 ' start agrees, whereas the refusing test keeps the
                                                 ' preset choice.
                                                 f.RadioButton2.Checked = True
                                                 f.Button1.PerformClick()
                                             End Sub))
            steps.Add(Ui.OnForm(Of fmMainMenu)(Sub(f)
                                                   ' And on Booleans evaluates all four operands, and
                                                   ' the result concatenates as "True" or "False".
                                                   strShown = f.Text & "|" & (f.btnSend.Enabled And f.Button2.Enabled And f.Button3.Enabled And f.Button7.Visible)
                                                   f.btnEnd.PerformClick()
                                               End Sub))
        Else
            ' Button6 opens frm05Env, which the next step expects.
            steps.Add(Ui.OnForm(Of fmMainMenu)(Sub(f) f.Button6.PerformClick()))
            steps.Add(Ui.OnForm(Of frm05Env)(Sub(f)
                                                 strShown = f.txtDBPath.Text & "|" & f.txtLogPath.Text & "|" & f.txtMsgQPath.Text & "|" & (f.chkMoveSent.Checked And f.chkMoveErr.Checked)
                                                 f.Button1.PerformClick()
                                             End Sub))
            steps.Add(Ui.OnForm(Of fmMainMenu)(Sub(f) f.btnEnd.PerformClick()))
        End If
        ' In both branches, the last step answers the exit question that btnEnd raises.
        steps.Add(Ui.Answer("終了確認", DialogResult.Yes))
        ' ExecuteAssemblyByName runs eBoy2017's entry point inside this domain, so it reads the
        ' configuration file set in AppDomainSetup; the steps fill strShown before this returns.
        Ui.Run(Sub() AppDomain.CurrentDomain.ExecuteAssemblyByName("eBoy2017"), steps.ToArray)
        ' Handed back for the caller's GetData("shown").
        AppDomain.CurrentDomain.SetData("shown", strShown)
    End Sub

    <Fact>
    Public Sub AMissingDatabaseIsShownAndDisablesTheDataButtons()
        Env.NewDb()
        ' A path with no file makes the connection fail, so main shows エラー before the menu.
        gstrDBPath = Path.Combine(Env.Home, "none.sdf")
        Dim blnDisabled, blnEnabled As Boolean

        Dim boxes = Ui.Run(AddressOf mdlMain.main,
            Ui.Answer("エラー", DialogResult.OK),
            Ui.OnForm(Of fmMainMenu)(Sub(f)
                                         ' True only when all three data buttons are disabled;
                                         ' btnEnd and Button6 must still be usable.
                                         blnDisabled = Not (f.btnSend.Enabled Or f.Button2.Enabled Or f.Button3.Enabled)
                                         blnEnabled = f.btnEnd.Enabled And f.Button6.Enabled
                                         f.btnEnd.PerformClick()
                                     End Sub),
            Ui.Answer("終了確認", DialogResult.Yes))

        Assert.StartsWith("エラー: データベースへの接続でエラーになりました。", boxes(0))
        Assert.Equal("", gstrAttachSubject & gstrAttachBody)       ' no error text as warning words
        Assert.True(blnDisabled)
        Assert.True(blnEnabled)
    End Sub

    <Fact>
    Public Sub PurchaseOpensThePageEndAsksFirstAndTheLockRegistersAndClears()
        Env.NewDb()
        Dim blnLocked, blnWrongKeeps, blnUnlocked As Boolean
        ' Counts the pages opened before this run, so the one that Button7 opens is picked out by
        ' skipping them.
        Dim intOpened As Integer = Env.Opened().Length

        Env.Main(
            Ui.OnForm(Of fmMainMenu)(Sub(f) f.Button7.PerformClick()),
            Ui.OnForm(Of fmMainMenu)(Sub(f) f.btnEnd.PerformClick()),
            Ui.Answer("終了確認", DialogResult.No),
            Ui.OnForm(Of fmMainMenu)(Sub(f)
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
                                         ' Not binds tighter than And, and = tighter than Not, so
                                         ' this means btnSend is still disabled and the stored
                                         ' Lock is still "pw1" after the wrong password.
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
        ' The default "x" tells an absent key from an empty one: after unlocking, Lock is stored
        ' as an empty string.
        Assert.Equal("", GetSetting("IPC", "eBoy", "Lock", "x"))
        ' ライセンス版購入 (free edition) opens the vendor's page.
        Assert.Equal({"http://vendor.example/eboy/PaidVersionInfo.htm"}, Env.Opened(intOpened + 1).Skip(intOpened))
    End Sub

End Class
