#Region " Imports "

Imports System.Data.SqlServerCe
Imports System.Text
Imports System.IO
#End Region

Public Class frm03MainList

#Region "プロパティー"
    ''' <summary>
    ''' Shared by ShowGrid (recipient grid) and ShowGrid2 (CC/BCC grid), and each call replaces it,
    ''' so it holds whichever view was built last. btnNewAdress_Click reads its RowFilter, which
    ''' carries a search filter only when ShowGrid ran last with one.
    ''' </summary>
    Private dv As DataView
#End Region

#Region "変数・定数"
    ''' <summary>
    ''' Toggled together with Button11's caption in Button11_Click and read by
    ''' DataGridView2_CellClick to choose which text box a clicked address is appended to.
    ''' </summary>
    Private strCcBcc As String = "0" '0:CC 1:Bcc
    ''' <summary>
    ''' Reset at the start of every DoWork run and read by RunWorkerCompleted for the summary.
    ''' intSendCnt counts checked rows, including checked rows skipped for an empty address.
    ''' </summary>
    Private intErrCnt As Integer '送信エラー件数
    Private intSendCnt As Integer '送信対象件数
    ''' <summary>
    ''' Counts messages sent since the last pause. When it reaches gintSMTP_MailCnt, DoWork sleeps
    ''' and resets it to zero.
    ''' </summary>
    Private intSessionCnt As Integer 'セッション内の送信件数
    ''' <summary>
    ''' Holds a log directive rather than a plain path. getAcountInfo builds it as "&gt;#log " plus
    ''' a file path plus a tab, or leaves it empty in hold mode or when no log folder is set, and
    ''' DoWork prefixes it to every recipient string.
    ''' </summary>
    Private strSendLogPath As String 'ログフォルダパス
    ''' <summary>
    ''' Set from rdoTEST in Button2_Click before the worker starts and read by DoWork, which then
    ''' skips the grid entirely and sends one message to the account's own address.
    ''' </summary>
    Private flgSendTest As Boolean   'テスト送信フラグ
#End Region


    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : 新規メール作成画面オープン時処理
    ' 機能   : 
    ' 返値   : True:正常終了 False:異常終了
    ' 備考   :
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub frm03MainList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim stcReturn As stcError

        Me.Text = "【送信処理】   " & txtPaidVersions

        '初期処理
        Call Me.frmInitial()

        ' The suffix is added only for the free build while the restriction flag is off. That flag
        ' is fetched in frmInitial, which therefore has to run before this check.
        If blnPaidVersions = False AndAlso gblnRestrictCondition = False Then
            Me.Text = Me.Text & " (使用制約解除中)"
        End If

        'ログファイルディレクトリが存在しなければ作成する。
        If gstrLogPath <> "" Then
            ' Both folders are created up front so that blnSendHall and Button3_Click can list the
            ' queue folder. MakeDir ignores every failure, so a path can be set while its folder
            ' is still absent.
            Me.MakeDir(gstrLogPath)
        End If

        'メッセージキューのディレクトリがあるか否か
        If gstrMsgQPath <> "" Then
            Me.MakeDir(gstrMsgQPath)
        End If

        ' The scrolling label starts with the text frmInitial assigned to it. Button2_Click stops
        ' it for the duration of a run and RunWorkerCompleted restarts it.
        BelleroStreamLabel1.StartStream()

        '送信アカウントコンボボックス設定
        stcReturn = set_cmbSendAcount()
        ' A failure here is only reported and the form still opens with an empty combo.
        ' Button2_Click then stops with the account error, because getAcountInfo finds no account
        ' row.
        If stcReturn.isError = True Then
            MessageBox.Show(stcReturn.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        'CC/BCC設定
        stcReturn = Me.ShowGrid2()
        If stcReturn.isError = True Then
            MessageBox.Show("CC,BCCのアドレス一覧でエラーが発生しました。" & vbCrLf & stcReturn.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' The hold-send button and its menu item are enabled only while the queue folder holds at
        ' least one file. RunWorkerCompleted and Button3_Click re-evaluate this after each batch.
        Button3.Enabled = blnSendHall()
        登録ToolStripMenuItem.Enabled = blnSendHall()
    End Sub

   '-----------------------------------------------------------------------------------------------------------------------------
   ' 名称   : 初期処理
   ' 機能   : 起動情報の取得
   ' 引数   : 
   '          
   ' 返値   : 
   ' 備考   : 
   ' 　　　　　　　
   '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub frmInitial()


        '起動情報-文字候補
        Dim stcReturn As stcError
        Dim stcRestrict As stcError
        stcReturn = Wlinformation.Get_LineMessage

        ' Each failed fetch calls Application.Exit. That call returns to this method rather than
        ' ending it, so the remaining setup steps still run before the application closes.
        If stcReturn.isError = True Then
            MessageBox.Show("ixbebexより起動情報が取得できません。" & vbCrLf & vbCrLf & "インターネットに接続していることを確認してください", "起動情報取得エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Application.Exit()
        Else
            BelleroStreamLabel1.Message = txtStream
        End If

        ' Only the free build fetches the notice and the restriction state. The paid build blanks
        ' txtKoukoku, so WlSend adds nothing in front of the body.
        If blnPaidVersions = False Then 'フリー版のみ
            '起動情報-告知文取得
            stcReturn = Wlinformation.Get_Kokoku
            If stcReturn.isError = True Then
                MessageBox.Show("ixbebexより起動情報が取得できません。" & vbCrLf & vbCrLf & "インターネットに接続していることを確認してください", "起動情報取得エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Application.Exit()
            End If

            '起動情報-使用制約
            stcRestrict = Wlinformation.Set_RestrictCondition
            If stcRestrict.isError = True Then
                MessageBox.Show("ixbebexより起動情報が取得できません。" & vbCrLf & vbCrLf & "インターネットに接続していることを確認してください", "起動情報取得エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Application.Exit()
            End If

            ' The free build keeps the notice text only while the restriction is active. Once the
            ' restriction is lifted, the notice is blanked just as in the paid build.
            If gblnRestrictCondition = False Then
                txtKoukoku = ""
            End If
        Else
            '告知の表示を消去
            txtKoukoku = ""
        End If

        '画面表示
        閉じるToolStripMenuItem.Visible = True
        ' Sets which menu items this screen shows. 実行 starts disabled and is enabled later by
        ' ComboBox1_SelectionChangeCommitted, or by Button2_Click while a run is in progress.
        SousaToolStripMenuItem.Visible = True
        実行ToolStripMenuItem.Visible = True
        実行ToolStripMenuItem.Text = "送信"
        実行ToolStripMenuItem.Enabled = False '送信先が選択されたら使用可能
        登録ToolStripMenuItem.Visible = True
        登録ToolStripMenuItem.Text = "保留メール送信"
        修正ToolStripMenuItem.Visible = False
        削除ToolStripMenuItem.Visible = False

        Button1.Visible = True

        Button2.Visible = True
        Button2.Text = "送信(F5)"
        ' Button2 doubles as the cancel button. Button2_Click switches its caption to the cancel
        ' text and branches on that exact caption, so any change to either caption has to be made
        ' in those checks too.
        Button2.Enabled = True

        Button3.Visible = True

        Button3.Text = "保留メール送信(F6)"
        Button4.Visible = False
        Button5.Visible = False

        Button6.Visible = True
        Button6.Text = "検索"

        lblProgress.Text = ""

        'プログレスバー初期表示
        BackgroundWorker1.WorkerReportsProgress = True
        ' Both flags must be on. ReportProgress throws without the first and CancelAsync throws
        ' without the second, and DoWork and Button2_Click use both.
        BackgroundWorker1.WorkerSupportsCancellation = True

        ProgressBar1.Minimum = 0
        ' DoWork reports percentages from 0 to 100, which matches this range, so ProgressChanged
        ' can assign them directly.
        ProgressBar1.Maximum = 100

        TabControl1.SelectedTab = TabPage1

        '初期表示文字候補
        txtMessage.Text = "【件名・本文で使用できる置き換え文字】" & vbCrLf & vbCrLf & _
                          "以下の置き換え文字を使用することでメールを個別に置き換え致します。" & vbCrLf & vbCrLf & vbCrLf & _
                          "詳しくはメニューバーの「ヘルプ」から操作マニュアルをご覧ください。" & vbCrLf & vbCrLf & _
                          "[%姓] →　アドレス帳の「姓」" & vbCrLf & _
                          "[%名] →　アドレス帳の「名」" & vbCrLf & _
                          "[%会社名] →　アドレス帳の「会社名」" & vbCrLf & _
                          "[%部署] →　アドレス帳の「部署」" & vbCrLf & _
                          "[%役職] →　アドレス帳の「役職」" & vbCrLf & _
                          "[%敬称] →　アドレス帳の「敬称」" & vbCrLf & _
                          "[%メールアドレス] →　アドレス帳の「メールアドレス」" & vbCrLf & _
                          "[%条件1] →　アドレス帳の「条件1」" & vbCrLf & _
                          "[%条件2] →　アドレス帳の「条件2」" & vbCrLf & _
                          "[%条件3] →　アドレス帳の「条件3」" & vbCrLf & _
                          "[%条件4] →　アドレス帳の「条件4」" & vbCrLf & _
                          "[%条件5] →　アドレス帳の「条件5」" & vbCrLf & _
                          "[%条件6] →　アドレス帳の「条件6」" & vbCrLf & _
                          "[%条件7] →　アドレス帳の「条件7」" & vbCrLf & _
                          "[%条件8] →　アドレス帳の「条件8」" & vbCrLf & _
                          "[%条件9] →　アドレス帳の「条件9」" & vbCrLf & _
                          "[%条件10] →　アドレス帳の「条件10」" & vbCrLf & _
                          "[%自分メール] →　送信元（あなたの）のメールアドレス" & vbCrLf & _
                          "[%自分] →　送信元（あなたの）の名前" & vbCrLf & _
                          "[%日付_西暦YYYY] →　送信時の西暦年4桁" & vbCrLf & _
                          "[%日付_西暦YY] →　送信時の西暦年下2桁" & vbCrLf & _
                          "[%日付_西暦] →　送信時の年（西暦）" & vbCrLf & _
                          "[%日付_元号] →　送信時の年（和暦）" & vbCrLf & _
                          "[%日付_元号名] →　送信時の元号" & vbCrLf & _
                          "[%日付_元号年] →　送信時の和暦年" & vbCrLf & _
                          "[%曜日] →　送信時の曜日" & vbCrLf & _
                          "[%時] →　送信時の時間（時）" & vbCrLf & _
                          "[%分] →　送信時の時間（分）" & vbCrLf & _
                          "[%秒] →　送信時の時間（秒）"

    End Sub


    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : set_cmbSendAcount コンボボックス設定
    ' 機能   : メール送信アカウントの一覧をコンボボックスにセットする
    ' 返し値 : True:正常終了 False:異常終了
    ' 備考   : 
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Function set_cmbSendAcount() As stcError
        Dim stcReturn As stcError

        Try
            stcReturn.isError = False
            stcReturn.Message = ""

            ' Only the address column is loaded, and it serves as both the display text and the
            ' value. getAcountInfo later looks up the full account again by that address.
            Dim strSQL As String = "Select MailAdress from M_アカウント情報"
            Dim cmd As SqlCeCommand = New SqlCeCommand(strSQL, cn)
            Dim Adapter As SqlCeDataAdapter = New SqlCeDataAdapter(cmd)
            Dim dtst As DataSet = New DataSet
            Adapter.Fill(dtst, "M_アカウント情報")

            cmbSendmail.DataSource = dtst.Tables("M_アカウント情報")
            cmbSendmail.DisplayMember = "MailAdress"
            cmbSendmail.ValueMember = "MailAdress"

            ' Only the command is disposed. The DataSet stays alive because its table is now the
            ' combo's data source.
            cmd.Dispose()

            ' With no accounts the combo stays empty and no selection is made, so later lookups by
            ' address find nothing.
            If cmbSendmail.Items.Count > 0 Then
                cmbSendmail.SelectedIndex = 0
            End If

            Return stcReturn
        Catch ex As Exception
            stcReturn.isError = True
            stcReturn.Message = ex.Message

            Return stcReturn
        Finally
        End Try
    End Function

    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : 検索ボタンクリック時処理
    ' 機能   : 検索画面を開く
    ' 返し値 : ADO.NETコマンド返し値
    ' 備考   : Seveチェックボックスチェック
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim stcReturn As stcError

        Try
            ' frm02Filter is shown modally through its default instance, and its isCancel and
            ' SQLWhere are read after it closes. SQLWhere becomes the DataView RowFilter in
            ' ShowGrid, so it has to be in DataView expression syntax.
            With frm02Filter
                .ShowDialog()

                If .isCancel = False Then
                    stcReturn = ShowGrid(.SQLWhere)
                    If stcReturn.isError = True Then
                        MessageBox.Show("送信先の抽出でエラーが発生しました。" & vbCrLf & stcReturn.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : Button1 ボタン押下時処理
    ' 機能   : 終了処理
    ' 返値   : 無し
    ' 備考   :
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The dialog defaults to No, so pressing Enter does not close the form.
        If MessageBox.Show("終了しますか？", "終了確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            Me.Close()
        Else
            Exit Sub
        End If
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : 送信先表示クリック時処理
    ' 機能   : なし
    ' 返し値 : なし
    ' 備考   :
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        Dim stcReturn As stcError

        'グリッド表示
        stcReturn = ShowGrid("")
        ' An empty filter reloads every address-book row. ShowGrid2 then reloads the CC/BCC list,
        ' which also leaves dv pointing at that list's view instead of the recipient view.
        If stcReturn.isError = True Then
            MessageBox.Show(stcReturn.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        'CC/BCC
        stcReturn = Me.ShowGrid2()
        If stcReturn.isError = True Then
            MessageBox.Show(stcReturn.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        'アドレス帳件数チェック
        If DataGridView1.RowCount = 0 Then
            ' An empty address book leads here. Otherwise Button9 checks every row, so a fresh
            ' load starts with every recipient selected.
            MessageBox.Show("アドレス帳には送信先が登録されていません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            'チェックボックスON
            Button9.PerformClick()
        End If
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : グリッド表示処理
    ' 機能   : 送信先一覧を表示する
    ' 引数   : prmFilter:フィルタ文字（Where句）（空白は全件表示）
    ' 返し値 : True:正常終了 False:異常終了
    ' 備考   :
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Function ShowGrid(ByVal prmFilter As String) As stcError
        Dim stcReturn As stcError

        Try
            stcReturn.isError = False
            stcReturn.Message = ""

            ' The constant empty sts column gives each row a status cell that DoWork later fills
            ' with ○, × or -. The other columns are read by name in DoWork and feed the [%...]
            ' placeholders, so renaming a column affects both places.
            Dim strSQL As String = "Select " & vbCrLf & _
                                    "'' as sts," & vbCrLf & _
                                    " ID," & vbCrLf & _
                                    " 姓," & vbCrLf & _
                                    " 名," & vbCrLf & _
                                    " 会社名," & vbCrLf & _
                                    " 部署," & vbCrLf & _
                                    " 役職," & vbCrLf & _
                                    " 敬称," & vbCrLf & _
                                    " メールアドレス," & vbCrLf & _
                                    " 条件1," & vbCrLf & _
                                    " 条件2," & vbCrLf & _
                                    " 条件3," & vbCrLf & _
                                    " 条件4," & vbCrLf & _
                                    " 条件5," & vbCrLf & _
                                    " 条件6," & vbCrLf & _
                                    " 条件7," & vbCrLf & _
                                    " 条件8," & vbCrLf & _
                                    " 条件9," & vbCrLf & _
                                    " 条件10" & vbCrLf & _
                                    " From M_アドレス帳"
            Dim cmd As SqlCeCommand = New SqlCeCommand(strSQL, cn)
            Dim adp As SqlCeDataAdapter = New SqlCeDataAdapter(cmd)
            Dim tbl As DataTable = New DataTable

            adp.Fill(tbl)

            ' A new table and view are built on every call, so status marks from an earlier run
            ' disappear when the grid is reloaded.
            dv = New DataView(tbl)
            If prmFilter <> "" Then
                ' prmFilter is a DataView filter expression, for example 会社名 = 'X'. An invalid
                ' expression throws here and is returned to the caller as an error message.
                dv.RowFilter = prmFilter
            End If

            DataGridView1.DataSource = dv
            DataGridView1.Refresh()

            cmd.Dispose()

            Return stcReturn
        Catch ex As Exception
            stcReturn.isError = True
            stcReturn.Message = ex.Message

            Return stcReturn
        End Try
    End Function

    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : Button2 ボタン押下時処理
    ' 機能   : メール送信
    ' 返値   : 無し
    ' 備考   : 全てのメールを一括送信
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim stcReturn As stcError '返し値
        Dim stcReturnAttach As stcError '返し値-添付ファイル
        Dim stcReturnBody As stcError '返し値-本文
        Dim strKakunin As String
        Dim strMessage As String

        Try
            'キャンセル
            If Button2.Text = "キャンセル(F5)" Then
                ' Cancellation is only requested here. DoWork notices it at the next row, and
                ' RunWorkerCompleted then restores the caption and the disabled controls.
                If BackgroundWorker1.IsBusy Then
                    BackgroundWorker1.CancelAsync()
                    ProgressBar1.Value = 0
                    Button2.Text = "送信(F5)"
                End If
                Exit Sub
            End If

            'テスト送信 or 本送信
            If rdoTEST.Checked = True Then
                flgSendTest = True
            Else
                flgSendTest = False
            End If

            '送信先ゼロ件
            If DataGridView1.RowCount = 0 And flgSendTest = False Then
                ' An empty grid is refused only for a real send. A test send goes to the account's
                ' own address and needs no recipients.
                MessageBox.Show("送信先を指定してください。", "送信確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If


            '送信者A/Cのゲット
            stcReturn = getAcountInfo("1")
            ' getAcountInfo, just called, loaded the selected account into the globals and built
            ' the CC/BCC, log and attachment strings. It must run before the worker starts because
            ' DoWork and WlSend read only those globals. With "1", the server becomes host:port in
            ' send mode and the queue folder in hold mode.
            If stcReturn.isError Then
                MessageBox.Show(stcReturn.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            '送信情報Nullチェック
            If gstrSMTP_Server Is Nothing Then gstrSMTP_Server = ""
            If gstrSMTP_ID Is Nothing Then gstrSMTP_ID = ""
            If gstrSMTP_Pwd Is Nothing Then gstrSMTP_Pwd = ""
            If gstrMailAdress Is Nothing Then gstrMailAdress = ""
            If txtCC.Text Is Nothing Then txtCC.Text = ""
            If txtBCC.Text Is Nothing Then txtBCC.Text = ""
            If txtSubject.Text Is Nothing Then txtBCC.Text = ""
            If txtMessage.Text Is Nothing Then txtMessage.Text = ""
            If txtAttachFile.Text Is Nothing Then
                txtAttachFile.Text = ""
                gstrsnd_Attach = ""
            Else
                ' Rebuilds the attachment list after getAcountInfo and replaces its version. A
                ' single trailing semicolon is dropped and the remaining semicolons become tabs,
                ' so "x;y;" turns into x, tab, y before UniToJis is applied.
                If Strings.Right(txtAttachFile.Text, 1) = ";" Then
                    gstrsnd_Attach = Strings.Left(txtAttachFile.Text, Len(txtAttachFile.Text) - 1)
                Else
                    gstrsnd_Attach = txtAttachFile.Text
                End If
                gstrsnd_Attach = UniToJis(Replace(gstrsnd_Attach, ";", vbTab))
            End If

            '添付ファイル確認-件名
            stcReturnAttach = chkAttachForget(gstrAttachSubject, txtSubject.Text)
            '添付ファイル確認-本文
            stcReturnBody = chkAttachForget(gstrAttachBody, txtMessage.Text)
            ' isError here means a warning word was found in the subject or body. The prompt
            ' appears only when no attachment is set.
            If (stcReturnAttach.isError Or stcReturnBody.isError) And Trim(txtAttachFile.Text) = "" Then
                If MessageBox.Show("添付ファイルを確認してください。" & vbCrLf & _
                                   "このまま送信しますか？", _
                                   "添付ファイル確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                   MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If

            'プログレスバー 初期表示
            ProgressBar1.Value = 0

            '送信開始確認
            strKakunin = ""
            If flgSendTest Then 'テスト送信
                strKakunin = "テスト送信として自身のアカウント"
            Else
                strKakunin = "送信チェックした送信先"
            End If

            ' The second half of the prompt depends on send versus hold mode. In hold mode the
            ' prompt points the user to Button3's caption for the later batch send.
            If rdoSend.Checked = True Then
                strMessage = "へメールを送信します。"
            Else
                strMessage = "のメールを作成し、" & vbCrLf & "送信保留フォルダーに保存します。" & vbCrLf & "保存したメールを送信するにはボタン[" & Me.Button3.Text & "]で送信します。"
            End If
            If MessageBox.Show(strKakunin & strMessage, _
                               "メール送信/保留メール作成", MessageBoxButtons.YesNo, MessageBoxIcon.Information, _
                               MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            '***** キャンセル対応ここから
            'ボタンキャプション変更
            Button2.Text = "キャンセル(F5)"

            '各コントロール使用停止
            Me.Cursor = Cursors.WaitCursor
            ' Controls are disabled while the worker runs so the inputs and the account cannot
            ' change under it. Button2 stays enabled because it now acts as cancel, and
            ' RunWorkerCompleted reverses all of this in its Finally block.
            TabControl1.Enabled = False
            閉じるToolStripMenuItem.Enabled = False
            実行ToolStripMenuItem.Enabled = True
            登録ToolStripMenuItem.Enabled = False
            修正ToolStripMenuItem.Enabled = False
            削除ToolStripMenuItem.Enabled = False
            Button2.Enabled = True
            Button3.Enabled = False
            Button4.Enabled = False
            Button5.Enabled = False
            Button6.Enabled = False
            lblProgress.Visible = True
            ' Cleared after getAcountInfo has used it. The next getAcountInfo call reads the
            ' address from the combo again.
            lblFromAdress.Text = ""

            BelleroStreamLabel1.StopStream()

            '***** キャンセル対応ここまで

            '！！Worker開始！！
            BackgroundWorker1.RunWorkerAsync()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End Try
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : BackgroundWorker1_ProgressChanged イベントハンドラ
    ' 機能   : Thread[BackgroundWorker1]の中で、UI(本スレッド)を更新するためのデリゲートを呼びだす
    ' 返し値 : なし
    ' 備考   : 
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        Try
            ' Runs on the UI thread. Any exception, such as a value outside the bar's range, is
            ' swallowed so that progress display never interrupts the run.
            ProgressBar1.Value = e.ProgressPercentage
            lblProgress.Text = ProgressBar1.Value & "%"
        Catch ex As Exception
        End Try

    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : BackgroundWorker1_RunWorkerCompleted イベントハンドラ
    ' 機能   : Thread[BackgroundWorker1]の終了時、呼ばれるメソッド
    ' 返し値 : なし
    ' 備考   : 
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try
            ' DoWork rethrows failures as an ApplicationException that carries only the message
            ' text, and that exception arrives here as e.Error. A POP failure inside DoWork exits
            ' normally instead, so it falls through to the count branches: before any row is sent,
            ' intSendCnt is 0 and the no-target message appears.
            If e.Error IsNot Nothing Then
                MessageBox.Show("送信処理中にエラーが発生しました。" & vbCrLf & e.Error.ToString, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                MessageBox.Show(e.Error.ToString)
            ElseIf e.Cancelled Then
                MessageBox.Show("キャンセルされました")
            ElseIf Me.intSendCnt = 0 Then
                ' intSendCnt counts checked rows only. A test send sets it to 1, so a test never
                ' shows this message.
                MessageBox.Show("処理が終了しましたが、処理対象がありませんでした。", "処理終了", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Else
                ' The wording follows the mode radio button as it stands at completion. The counts
                ' come from the same fields either way.
                If rdoSend.Checked = True Then
                    MessageBox.Show("送信処理が終了しました。" & vbCrLf & vbCrLf & _
                                    "【送信対象件数】" & String.Format("{0:#,0} 件", Me.intSendCnt) & vbCrLf & _
                                    "【エラー　件数】" & String.Format("{0:#,0} 件", Me.intErrCnt), _
                                    "処理終了", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    ' The free build with the restriction active gets a note that batch sending
                    ' belongs to the licensed version, which matches the refusal in Button3_Click.
                    If blnPaidVersions = False AndAlso gblnRestrictCondition = True Then
                        MessageBox.Show( _
        "送信保留フォルダーにメールを作成しました。" & vbCrLf & _
        "ライセンス版では作成したメールはいつでも一括送信が可能です。" & vbCrLf & vbCrLf & _
        "【作成対象件数】" & String.Format("{0:#,0} 件", Me.intSendCnt) & vbCrLf & _
        "【エラー　件数】" & String.Format("{0:#,0} 件", Me.intErrCnt), "処理終了", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show( _
        "送信保留フォルダーにメールを作成しました。" & vbCrLf & _
        "作成したメールはいつでも一括送信が可能です。" & vbCrLf & vbCrLf & _
        "【作成対象件数】" & String.Format("{0:#,0} 件", Me.intSendCnt) & vbCrLf & _
        "【エラー　件数】" & String.Format("{0:#,0} 件", Me.intErrCnt), "処理終了", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            'ボタンアクティブ
            Me.Cursor = Cursors.Default
            ' Runs on every outcome, including errors and cancellation, to undo what Button2_Click
            ' disabled and to restore the send caption.
            TabControl1.Enabled = True
            閉じるToolStripMenuItem.Enabled = True
            実行ToolStripMenuItem.Enabled = True
            登録ToolStripMenuItem.Enabled = True
            修正ToolStripMenuItem.Enabled = True
            削除ToolStripMenuItem.Enabled = True
            Button2.Enabled = True
            Button4.Enabled = True
            Button5.Enabled = True
            Button6.Enabled = True

            Button2.Text = "送信(F5)"
            ' Rechecked because a hold-mode run may have just added files to the queue folder.
            Button3.Enabled = blnSendHall()
            登録ToolStripMenuItem.Enabled = blnSendHall()

            BelleroStreamLabel1.StartStream()
        End Try
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : BackgroundWorker1_DoWork イベントハンドラ
    ' 機能   : Thread[BackgroundWorker1]の実処理
    ' 返し値 : なし
    ' 備考   : 
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        '返し値
        Dim stcReturn As stcError
        Dim stcReturnMenbersOnly As stcError
        Dim blnIntervalSet As Boolean
        Dim blnPOPAuthSend As Boolean
        Dim intRowCnt As Integer

        ' RowCount is read once at the start, and the loop below visits exactly that many rows.
        Try
            '全行数
            intRowCnt = DataGridView1.RowCount

            '初期化
            intErrCnt = 0
            intSendCnt = 0
            intSessionCnt = 0

            '一覧ステータス列クリア
            ' The grid and the text boxes belong to the UI thread, so this worker reads and writes
            ' them through Invoke.
            Me.Invoke(Sub()
                          ' Clearing every status first keeps marks from a previous run from
                          ' mixing with this one. The editing placeholder row is skipped.
                          For Each r As DataGridViewRow In DataGridView1.Rows
                              If Not r.IsNewRow Then
                                  r.Cells("sts").Value = ""
                              End If
                          Next
                      End Sub)

            '間隔設定
            blnIntervalSet = False
            ' Pausing between batches applies only to real sending with a positive per-session
            ' limit. Hold mode writes to the queue folder and never pauses.
            If gintSMTP_MailCnt > 0 AndAlso rdoSend.Checked Then
                blnIntervalSet = True
            End If

            'POP認証
            blnPOPAuthSend = False
            ' POP-before-SMTP runs only when the account enables it and mail is not being held. A
            ' failure ends the run before any row is sent.
            If gblnSMTP_POPAuth = True And rdoHold.Checked = False Then
                blnPOPAuthSend = True
            End If

            If blnPOPAuthSend Then
                If POPSmtp() = False Then
                    MessageBox.Show("POP認証でエラーになりました。" & vbCrLf & "POPサーバー名,ID,パスワードを確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If

            ' In this branch progress is reported after each row as (i + 1) * 100 / intRowCnt.
            ' That is a Double converted to Integer with rounding, so 3 rows give 33, 67 and 100.
            If flgSendTest = False Then '本送信

                '一行ずつ送信
                For i As Integer = 0 To intRowCnt - 1
                    ' A copy of i for the Invoke lambdas below.
                    Dim intRow As Integer = i
                    'キャンセル処理
                    If BackgroundWorker1.CancellationPending = True Then
                        ' Cancellation is checked once per row, so a send already in progress
                        ' finishes first. Rows after it keep an empty status, and
                        ' RunWorkerCompleted sees e.Cancelled.
                        e.Cancel = True
                        Exit Sub
                    End If

                    ' The check cell is read on the UI thread. A True value selects the row for
                    ' sending, and any other value marks it "-".
                    If Me.Invoke(Function() DataGridView1.Rows(intRow).Cells("chk_Send").Value) = True Then

                        intSendCnt = intSendCnt + 1
                        'SMTP 一つのセッションで送信できる最大数 gintSMTP_MailCnt達する時
                        If blnIntervalSet = True AndAlso intSessionCnt >= gintSMTP_MailCnt Then
                            ' The session counter is compared with the limit before each send.
                            ' With a limit of 50 and an interval of 10, mails 1 to 50 go out at
                            ' once; then the worker sleeps 10 seconds, resets the counter, repeats
                            ' POP authentication if enabled, and sends mail 51.
                            Threading.Thread.Sleep(gintSMTP_Interval * 1000)
                            intSessionCnt = 0
                            If blnPOPAuthSend Then
                                If POPSmtp() = False Then
                                    MessageBox.Show("POP認証でエラーになりました。" & vbCrLf & "POPサーバー名,ID,パスワードを確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End If
                            End If
                        End If

                        '送信情報の生成
                        Me.Invoke(Sub()
                                      ' Every cell value is copied into the shared gstrsnd_
                                      ' globals first, because RepMessage reads only those globals
                                      ' and not the grid.
                                      gstrsnd_姓 = DataGridView1.Rows(intRow).Cells("姓").Value
                                      gstrsnd_名 = DataGridView1.Rows(intRow).Cells("名").Value
                                      gstrsnd_会社名 = DataGridView1.Rows(intRow).Cells("会社名").Value
                                      gstrsnd_部署 = DataGridView1.Rows(intRow).Cells("部署").Value
                                      gstrsnd_役職 = DataGridView1.Rows(intRow).Cells("役職").Value
                                      gstrsnd_敬称 = DataGridView1.Rows(intRow).Cells("敬称").Value
                                      gstrsnd_メールアドレス = UniToJis(DataGridView1.Rows(intRow).Cells("メールアドレス").Value)
                                      gstrsnd_条件1 = DataGridView1.Rows(intRow).Cells("条件1").Value
                                      gstrsnd_条件2 = DataGridView1.Rows(intRow).Cells("条件2").Value
                                      gstrsnd_条件3 = DataGridView1.Rows(intRow).Cells("条件3").Value
                                      gstrsnd_条件4 = DataGridView1.Rows(intRow).Cells("条件4").Value
                                      gstrsnd_条件5 = DataGridView1.Rows(intRow).Cells("条件5").Value
                                      gstrsnd_条件6 = DataGridView1.Rows(intRow).Cells("条件6").Value
                                      gstrsnd_条件7 = DataGridView1.Rows(intRow).Cells("条件7").Value
                                      gstrsnd_条件8 = DataGridView1.Rows(intRow).Cells("条件8").Value
                                      gstrsnd_条件9 = DataGridView1.Rows(intRow).Cells("条件9").Value
                                      gstrsnd_条件10 = DataGridView1.Rows(intRow).Cells("条件10").Value

                                      ' The subject and body are rebuilt from the text boxes for
                                      ' every row, so each recipient gets their own placeholder
                                      ' values and the send time of that moment.
                                      gstrsnd_Subject = UniToJis(RepMessage(txtSubject.Text))
                                      gstrsnd_Message = UniToJis(RepMessage(txtMessage.Text))
                                  End Sub)
                        ' The log directive built in getAcountInfo becomes the first tab-separated
                        ' item of the recipient string, ahead of the address, after [%メールアドレス]
                        ' has taken the bare address. In hold mode strSendLogPath is empty, so only
                        ' the address is passed.
                        gstrsnd_メールアドレス = UniToJis(strSendLogPath) & gstrsnd_メールアドレス

                        ' A checked row with an empty address (the log directive alone) has
                        ' already been counted in intSendCnt, but it is not sent and gets no status
                        ' mark. It also does not count toward the session limit.
                        If gstrsnd_メールアドレス <> UniToJis(strSendLogPath) Then
                            ' CC and BCC follow the recipient after a tab, so every message
                            ' carries the same CC/BCC list. The final string is: log directive,
                            ' address, "cc", the CC addresses, "bcc", the BCC addresses, all
                            ' separated by tabs.
                            If gstrsnd_CC_BCC <> "" Then
                                gstrsnd_メールアドレス = gstrsnd_メールアドレス & UniToJis(vbTab & gstrsnd_CC_BCC)
                            End If

                            ' WlSend reports failure through isError. A failed row adds to the
                            ' error count and is marked ×, a successful one is marked ○, and both
                            ' advance the session counter.
                            stcReturn = WlSend()
                            If stcReturn.isError = True Then
                                intErrCnt = intErrCnt + 1
                                Me.Invoke(Sub() DataGridView1.Rows(intRow).Cells("sts").Value = "×")
                            Else
                                Me.Invoke(Sub() DataGridView1.Rows(intRow).Cells("sts").Value = "○")
                            End If
                            intSessionCnt = intSessionCnt + 1
                        End If

                    Else
                        Me.Invoke(Sub() DataGridView1.Rows(intRow).Cells("sts").Value = "-")
                    End If

                    '処理状況表示
                    BackgroundWorker1.ReportProgress((i + 1) * 100 / intRowCnt)
                Next
            Else

                ' A test send skips the grid and RepMessage, so placeholders stay exactly as
                ' typed. The subject only gets a prefix, and the message goes to the account's
                ' bare address with no log directive and no CC/BCC.
                gstrsnd_Subject = UniToJis("**テスト** " & Me.Invoke(Function() txtSubject.Text))
                gstrsnd_Message = UniToJis(Me.Invoke(Function() txtMessage.Text))
                gstrsnd_メールアドレス = gstrMailAdress_アドレスのみ 'テストは自身のアドレスに送る

                'プログレスバー 初期表示
                BackgroundWorker1.ReportProgress(100)
                ' Progress jumps to 100 before the single send. The counts are then set to one
                ' target with either zero or one error.
                stcReturnMenbersOnly = WlSend()

                If stcReturnMenbersOnly.isError = True Then
                    intSendCnt = 1
                    intErrCnt = 1
                Else
                    intSendCnt = 1
                    intErrCnt = 0
                End If


            End If

        Catch ex As Exception
            ' Only the message text survives the rethrow. RunWorkerCompleted receives this
            ' ApplicationException as e.Error.
            Throw New ApplicationException(ex.Message)
        End Try
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : RepMessage 送信文書き換え
    ' 機能   : メール字面処理
    ' 返し値 : 置き換え送信文（件名／本文）
    ' 備考   : 実行時の用意する置き換え文字
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Function RepMessage(ByVal prmMessage As String) As String
        Try
            ' One timestamp is taken per call, so all date and time placeholders within a subject
            ' or body agree with each other. DoWork's subject and body calls each take their own
            ' timestamp.
            Dim nowDateTime As System.DateTime = System.DateTime.Now
            ' Every token ends in a closing bracket, so no token is a prefix of another. For
            ' example, [%条件1] does not match inside [%条件10], and the order of replacements does
            ' not matter between tokens.
            prmMessage = Replace(prmMessage, "[%姓]", gstrsnd_姓)
            prmMessage = Replace(prmMessage, "[%名]", gstrsnd_名)
            prmMessage = Replace(prmMessage, "[%会社名]", gstrsnd_会社名)
            prmMessage = Replace(prmMessage, "[%部署]", gstrsnd_部署)
            prmMessage = Replace(prmMessage, "[%役職]", gstrsnd_役職)
            prmMessage = Replace(prmMessage, "[%敬称]", gstrsnd_敬称)
            prmMessage = Replace(prmMessage, "[%メールアドレス]", gstrsnd_メールアドレス)
            prmMessage = Replace(prmMessage, "[%条件1]", gstrsnd_条件1)
            prmMessage = Replace(prmMessage, "[%条件2]", gstrsnd_条件2)
            prmMessage = Replace(prmMessage, "[%条件3]", gstrsnd_条件3)
            prmMessage = Replace(prmMessage, "[%条件4]", gstrsnd_条件4)
            prmMessage = Replace(prmMessage, "[%条件5]", gstrsnd_条件5)
            prmMessage = Replace(prmMessage, "[%条件6]", gstrsnd_条件6)
            prmMessage = Replace(prmMessage, "[%条件7]", gstrsnd_条件7)
            prmMessage = Replace(prmMessage, "[%条件8]", gstrsnd_条件8)
            prmMessage = Replace(prmMessage, "[%条件9]", gstrsnd_条件9)
            prmMessage = Replace(prmMessage, "[%条件10]", gstrsnd_条件10)
            prmMessage = Replace(prmMessage, "[%自分メール]", gstrMailAdress_アドレスのみ)
            prmMessage = Replace(prmMessage, "[%自分]", gstrAccount_Name)
            prmMessage = Replace(prmMessage, "[%日付_西暦YYYY]", nowDateTime.Year.ToString)
            ' Takes the last two characters of the four-digit year string.
            prmMessage = Replace(prmMessage, "[%日付_西暦YY]", Strings.Right(nowDateTime.Year.ToString, 2))
            prmMessage = Replace(prmMessage, "[%日付_西暦]", nowDateTime.Year.ToString)
            prmMessage = Replace(prmMessage, "[%日付_元号]", WLDays.Gengo(nowDateTime))
            prmMessage = Replace(prmMessage, "[%日付_元号名]", WLDays.Gengo_N(nowDateTime))
            prmMessage = Replace(prmMessage, "[%日付_元号年]", WLDays.Gengo_Y(nowDateTime).ToString)
            ' Takes the first character of the culture's weekday name. On a Japanese system, a
            ' Monday gives 月.
            prmMessage = Replace(prmMessage, "[%曜日]", WeekdayName(Weekday(nowDateTime)).Substring(0, 1))
            ' Hour, minute and second are not zero-padded, so five minutes past the hour gives
            ' "5".
            prmMessage = Replace(prmMessage, "[%時]", nowDateTime.Hour.ToString)
            prmMessage = Replace(prmMessage, "[%分]", nowDateTime.Minute.ToString)
            prmMessage = Replace(prmMessage, "[%秒]", nowDateTime.Second.ToString)

            Return prmMessage
        Catch ex As Exception
            ' Any failure yields an empty string, which DoWork then sends as an empty subject or
            ' body.
            Return ""
        End Try
    End Function

    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : getAcountInfo アカウント情報ゲット
    ' 機能   : アカウント情報テーブルから、送信情報
    ' 引数   :   SendBtnVal      1:すぐに送信　　2:送信保留フォルダに移す
    '                 
    ' 返し値 : なし
    ' 備考   : 
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Function getAcountInfo(ByVal SendBtnVal As String) As stcError
        Dim stcReturn As stcError
        Dim stcClear As stcError
        Dim sql As String
        Dim com As SqlCeCommand = Nothing
        Dim dr As SqlCeDataReader = Nothing
        Dim strSMTP_Frm As String
        Dim lstCc As List(Of String)
        Dim strConcat As String
        Dim stArrayWd() As String
        Dim iCount As Integer

        Try
            '返し値
            stcReturn.isError = False
            stcReturn.Message = ""

            Try
                Me.lblFromAdress.Text = Me.cmbSendmail.SelectedItem(Me.cmbSendmail.SelectedIndex) 'エラー・未送信が残った状態で、送信者が変更された場合のおまじない
            Catch ex As Exception
                ' Falls back to SelectedValue when the indexer on the selected item throws.
                ' SelectedValue is the MailAdress column, set as ValueMember in set_cmbSendAcount.
                Me.lblFromAdress.Text = cmbSendmail.SelectedValue
            End Try

            '送信者情報の初期化
            stcClear = clrSendInfo()
            ' Resetting the globals first keeps a previous account's server and credentials from
            ' carrying over when the lookup finds no row.
            If stcClear.isError = True Then
                MessageBox.Show("送信情報のクリアに失敗しました。" & vbCrLf & stcClear.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return stcReturn
            End If

            sql = "Select " & vbCrLf & _
                  " ID," & vbCrLf & _
                  " Account_Name," & vbCrLf & _
                  " MailAdress," & vbCrLf & _
                  " SMTP_Server," & vbCrLf & _
                  " SMTP_Port," & vbCrLf & _
                  " SMTP_ID," & vbCrLf & _
                  " SMTP_PWD," & vbCrLf & _
                  " SMTP_Auth," & vbCrLf & _
                  " SMTP_SSL_TLS," & vbCrLf & _
                  " SMTP_POPAuth," & vbCrLf & _
                  " SMTP_APOP," & vbCrLf & _
                  " SMTP_MailCnt," & vbCrLf & _
                  " SMTP_Interval," & vbCrLf & _
                  " POP_Server," & vbCrLf & _
                  " POP_Port," & vbCrLf & _
                  " POP_ID," & vbCrLf & _
                  " POP_Pwd" & vbCrLf & _
                  " From M_アカウント情報 Where MailAdress = @MailAdress"

            ' The address is passed as a parameter. SingleRow reads at most one account even if
            ' the same address is stored twice.
            com = New SqlCeCommand(sql, cn)
            com.Parameters.AddWithValue("@MailAdress", lblFromAdress.Text)
            dr = com.ExecuteReader(CommandBehavior.SingleRow)

            '送信者情報
            If dr.Read = True Then
                gstrMailAdress = dr("mailadress")
                gstrMailAdress_アドレスのみ = dr("mailadress")
                gstrAccount_Name = dr("Account_Name")

                gstrSMTP_Server = dr("SMTP_Server")
                ' Numeric and Boolean columns are parsed from their values, so a null or
                ' non-numeric value throws into the Catch below and becomes the returned error
                ' message.
                gintSMTP_Port = Integer.Parse(dr("SMTP_Port"))
                gstrSMTP_ID = dr("SMTP_ID")
                gstrSMTP_Pwd = dr("SMTP_Pwd")

                If IsNothing(gstrAccount_Name) Then gstrAccount_Name = ""

                ' SMTP_Auth decides the sender string. With "0" it stays the bare address; with
                ' "1" to "3" it becomes Name<address>, tab, ID:password, tab, method. For example,
                ' code "2" with name N, address M, ID u and password p gives N<M>, tab, u:p, tab,
                ' LOGIN.
                strSMTP_Frm = dr("SMTP_Auth")
                If strSMTP_Frm = "0" Then
                    gstrSMTP_Auth = gstrAccount_Name & "<" & gstrMailAdress & ">"
                ElseIf strSMTP_Frm = "1" Then
                    gstrSMTP_Auth = "PLAIN"
                    gstrMailAdress = gstrAccount_Name & "<" & gstrMailAdress & ">" & vbTab & gstrSMTP_ID & ":" & gstrSMTP_Pwd & vbTab & "PLAIN"
                ElseIf strSMTP_Frm = "2" Then
                    gstrSMTP_Auth = "LOGIN"
                    gstrMailAdress = gstrAccount_Name & "<" & gstrMailAdress & ">" & vbTab & gstrSMTP_ID & ":" & gstrSMTP_Pwd & vbTab & "LOGIN"
                ElseIf strSMTP_Frm = "3" Then
                    gstrMailAdress = gstrAccount_Name & "<" & gstrMailAdress & ">" & vbTab & gstrSMTP_ID & ":" & gstrSMTP_Pwd & vbTab & "CRAM-MD5"
                    gstrSMTP_Auth = "CRAM-MD5"
                End If
                ' The whole sender string, credentials included, is converted once here.
                ' gstrMailAdress_アドレスのみ keeps the unconverted bare address for test sends and
                ' [%自分メール].
                gstrMailAdress = UniToJis(gstrMailAdress)


                ' Only "0", "1" and "2" set the SSL/TLS label and flag. Any other value leaves
                ' them as they were, because clrSendInfo does not reset them.
                strSMTP_Frm = dr("SMTP_SSL_TLS")
                If strSMTP_Frm = "0" Then
                    gstrSMTP_SSL_TLS = ""
                    gblnSMTP_SSL = False
                ElseIf strSMTP_Frm = "1" Then
                    gstrSMTP_SSL_TLS = "SSL"
                    gblnSMTP_SSL = True
                ElseIf strSMTP_Frm = "2" Then
                    gstrSMTP_SSL_TLS = "TLS"
                    gblnSMTP_SSL = True
                End If

                gblnSMTP_POPAuth = Boolean.Parse(dr("SMTP_POPAuth"))
                gblnSMTP_APOP = Boolean.Parse(dr("SMTP_APOP"))
                gintSMTP_MailCnt = Integer.Parse(dr("SMTP_MailCnt"))
                gintSMTP_Interval = Integer.Parse(dr("SMTP_Interval"))
                gstrPOP_Server = dr("POP_Server")
                gintPOP_Port = Integer.Parse(dr("POP_Port"))
                gstrPOP_ID = dr("POP_ID")
                ' With both POP authentication and APOP enabled, the password that POPSmtp hands
                ' to RcvMail is prefixed with "A ".
                If gblnSMTP_POPAuth And gblnSMTP_APOP Then
                    gstrPOP_Pwd = "A " & dr("POP_Pwd") 'A(APOP認証)
                Else
                    gstrPOP_Pwd = dr("POP_Pwd")
                End If
            End If

            'サーバー名&port
            If rdoSend.Checked = True Or SendBtnVal = "2" Then
                ' Hold mode puts the queue folder where the server argument goes, and that is how
                ' the send call writes the message into the folder. Button3_Click passes "2" to
                ' force host:port for the batch flush even while hold mode is selected.
                gstrSMTP_Server = gstrSMTP_Server & ":" & gintSMTP_Port
            Else
                gstrSMTP_Server = gstrMsgQPath
            End If

            'ログ情報(TO,CC,BccのはじめにFLUSHMAILで使われる)
            If rdoSend.Checked = True Then
                If gstrLogPath <> "" Then
                    ' In send mode with a log folder, the directive reads ">#log " + folder +
                    ' "\Log" + timestamp + ".txt" + tab. The timestamp is fixed here, so all mails
                    ' of one run share one log file.
                    Me.strSendLogPath = ">#log " & gstrLogPath
                    If Strings.Right(strSendLogPath, 1) <> "\" Then
                        Me.strSendLogPath = Me.strSendLogPath & "\"
                    End If
                    Me.strSendLogPath = Me.strSendLogPath & "Log" & System.DateTime.Now.ToString("yyyyMMddHHmmss") & ".txt" & vbTab
                Else
                    Me.strSendLogPath = ""
                End If
            Else
                Me.strSendLogPath = ""
            End If

            'CC 2010.09.02
            lstCc = GetMailAddress(txtCC.Text)
            ' Each non-empty line of the CC box becomes one address. After joining with tabs and
            ' adding the prefix, CC lines a and b give "cc", tab, a, tab, b.
            strConcat = ConcatMailAddress(lstCc)
            If Not String.IsNullOrEmpty(strConcat) Then
                gstrsnd_CC = "cc" & vbTab & strConcat
            Else
                gstrsnd_CC = ""
            End If


            'BCC 2010.09.02
            lstCc = GetMailAddress(txtBCC.Text)
            strConcat = ConcatMailAddress(lstCc)
            If Not String.IsNullOrEmpty(strConcat) Then
                gstrsnd_BCC = "bcc" & vbTab & strConcat
            Else
                gstrsnd_BCC = ""
            End If

            ' The combined string puts CC before BCC: CC a and BCC c give cc, tab, a, tab, bcc,
            ' tab, c. Either part alone is used as it is, and when both are empty the result is
            ' empty, so DoWork appends nothing.
            gstrsnd_CC_BCC = gstrsnd_CC
            If gstrsnd_BCC <> "" Then
                If gstrsnd_CC_BCC <> "" Then
                    gstrsnd_CC_BCC = gstrsnd_CC_BCC & vbTab & gstrsnd_BCC
                Else
                    gstrsnd_CC_BCC = gstrsnd_BCC
                End If
            End If

            '添付ファイル
            '**複数ファイル 2010/08/17
            If Trim(txtAttachFile.Text) <> "" Then
                ' Every listed file must exist. The first missing one shows a message and returns
                ' an error, leaving gstrsnd_Attach only partly built.
                gstrsnd_Attach = ""
                stArrayWd = Split(txtAttachFile.Text, ";")
                For iCount = 0 To stArrayWd.Length - 1
                    If IsNothing(stArrayWd(iCount)) Then Continue For
                    If System.IO.File.Exists(stArrayWd(iCount)) = False Then
                        MessageBox.Show("添付ファイル:" & stArrayWd(iCount) & "は存在しません。", "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        stcReturn.isError = True
                        stcReturn.Message = "添付ファイル:" & stArrayWd(iCount) & "は存在しません。"
                        Return stcReturn
                    End If
                    If gstrsnd_Attach <> "" Then
                        gstrsnd_Attach = gstrsnd_Attach & vbTab & stArrayWd(iCount)
                    Else
                        gstrsnd_Attach = stArrayWd(iCount)
                    End If
                Next
            Else
                gstrsnd_Attach = ""
            End If
            ' Button2_Click rebuilds this list afterwards from the text box. Within a send, the
            ' value here mainly serves to run the existence check above.
            gstrsnd_Attach = UniToJis(gstrsnd_Attach)

            ' clrSendInfo leaves the address "" when no account row was read.
            If gstrMailAdress = "" Then
                stcReturn.isError = True
                stcReturn.Message = "アカウント情報が取得できません"
            End If

            Return stcReturn
        Catch ex As Exception
            stcReturn.isError = True
            stcReturn.Message = ex.Message
            Return stcReturn
        Finally
            ' Closed on every return, the missing-attachment one and errors among them.
            If dr IsNot Nothing Then dr.Close()
            If com IsNot Nothing Then com.Dispose()
        End Try
    End Function

    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : clrSendInfo 送信情報クリア
    ' 機能   : sendmailのパラメータに渡す情報の初期化
    ' 引数   :   
    '              
    ' 返し値 : なし
    ' 備考   : 
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Function clrSendInfo() As stcError
        Dim stcReturn As stcError

        Try
            '返し値
            stcReturn.isError = False
            stcReturn.Message = ""

            gstrMailAdress = ""
            gstrAccount_Name = ""
            gstrSMTP_Server = ""
            ' The ports fall back to the standard SMTP and POP ports, 25 and 110. These defaults
            ' stay in place when no account row overwrites them.
            gintSMTP_Port = 25
            gstrSMTP_ID = ""
            gstrSMTP_Pwd = ""
            gintSMTP_MailCnt = 0
            gintSMTP_Interval = 0
            gstrPOP_Server = ""
            gintPOP_Port = 110
            gstrPOP_ID = ""
            gstrPOP_Pwd = ""

            gstrMailAdress_アドレスのみ = ""

            Return stcReturn
        Catch ex As Exception
            stcReturn.isError = True
            stcReturn.Message = ex.Message
            Return stcReturn
        End Try
    End Function

    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : WlSend メール送信
    ' 機能   : NBasp.dll 外部関数（basp21.dll) で実装。
    ' 返し値 : True:正常終了 False:異常終了
    ' 備考   : 
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Function WlSend() As stcError
        Dim stcReturn As stcError
        ' A new basp21 COM object is created through late binding for every message. The arguments
        ' are, in order: server or queue folder, recipient string, sender string, subject, notice
        ' plus body, and the attachment list.
        Dim objWl As Object
        Dim strResult As Object

        Try
            '返し値
            stcReturn.isError = False
            stcReturn.Message = ""

            '外部関数
            objWl = CreateObject("basp21")

            'メール送信
            strResult = objWl.SendMail(gstrSMTP_Server, _
                                        gstrsnd_メールアドレス, _
                                        gstrMailAdress, _
                                        gstrsnd_Subject, _
                                        txtKoukoku & gstrsnd_Message, _
                                        gstrsnd_Attach)
            ' An empty result means success, and any other text is returned as the error message.
            ' Only NullReferenceException is caught here; other exceptions reach DoWork's Catch
            ' and end the run.
            If strResult <> "" Then
                stcReturn.isError = True
                stcReturn.Message = strResult
            End If

            Return stcReturn
        Catch ex As NullReferenceException
            stcReturn.isError = True
            stcReturn.Message = ex.Message
            Return stcReturn
        End Try
    End Function

    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : Button3_Click ボタン押下時処理
    ' 機能   : 送信保留メールの一括送信
    ' 返し値 : なし
    ' 備考   : 
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim stcReturn As stcError
        Dim intHoldCnt As Integer
        Dim objWl As Object
        Dim intResult As Integer
        Dim strFileName As String

        Dim strFolderPath As String 'FlushMail実行フォルダー
        Dim strFiles() As String '送信保留ファイル一覧
        Dim strErrMessage As String
        Dim strLogPath As String

        'キューディレクトリーが存在するか否か => メールを送信
        If gstrMsgQPath = "" Then
            MessageBox.Show("送信保留フォルダーは設定されていません。" & vbCrLf & "環境設定で設定してください。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else

            '二代目以降フリーバージョン
            If blnPaidVersions = False AndAlso gblnRestrictCondition Then
                MessageBox.Show("フリー版では保留メールの一括送信はできません。", "フリー版制約", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            Else
                strFolderPath = gstrMsgQPath '送信保留フォルダパス
                ' GetFiles lists only the folder's own files, so mail already moved into its sent
                ' and err subfolders is not counted again.
                strFiles = System.IO.Directory.GetFiles(strFolderPath, "*.*")

                intHoldCnt = 0
                For Each strFileName In strFiles
                    intHoldCnt = intHoldCnt + 1
                Next

                If intHoldCnt = 0 Then 'strFilesのファイル数が0
                    MessageBox.Show("送信保留にしているメールはありません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                '送信開始確認
                If MessageBox.Show("送信保留にしているメールを一括で送信します。" & vbCrLf & "送信対象件数：" & String.Format("{0:#,0} 件", intHoldCnt), _
                                   "送信保留メールの送信", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

                '送信者A/Cのゲット
                stcReturn = getAcountInfo("2")
                If stcReturn.isError = True Then

                    MessageBox.Show(stcReturn.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                Else

                    objWl = CreateObject("basp21")
                    '2009.07.24追加
                    If gstrLogPath <> "" Then
                        ' The batch flush gets its own timestamped log file, separate from the
                        ' per-run log directive built in getAcountInfo.
                        strLogPath = gstrLogPath
                        If Strings.Right(strLogPath, 1) <> "\" Then
                            strLogPath = strLogPath & "\"
                        End If
                        strLogPath = strLogPath & "保留送信Log" & System.DateTime.Now.ToString("yyyyMMddHHmmss") & ".txt"
                    Else
                        strLogPath = ""
                    End If
                    ' FlushMail returns the number of mails processed, or a negative code. A
                    ' result of 0 or an unlisted code falls into the error branch with an empty
                    ' detail line.
                    intResult = objWl.FlushMail(gstrSMTP_Server, strFolderPath, strLogPath)

                    If intResult > 0 Then
                        MessageBox.Show("送信が完了しました。" & vbCrLf & "処理件数：" & String.Format("{0:#,0} 件", intResult) & vbCrLf & "送信済みは保留フォルダーのサブフォルダー「sent」に" & vbCrLf & "送信エラーは「err」に保存しました。", _
                                        "正常終了", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        Select Case intResult
                            Case -1
                                strErrMessage = "ビジー。同一メールキューでFlushMailメソッド実行中。"
                            Case -18
                                strErrMessage = "メールキューが見つからない"
                            Case -26
                                strErrMessage = "コネクトエラー。"
                            Case -67
                                strErrMessage = "bsendm.exeが実行できない。バックグラウンド（別プロセス）モード。"
                            Case Else
                                strErrMessage = ""
                        End Select

                        MessageBox.Show("送信エラーが発生しました。" & vbCrLf & strErrMessage, "送信エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    ' Recomputed because a successful flush moves files out of the queue folder,
                    ' which may leave it empty.
                    Button3.Enabled = blnSendHall()
                    登録ToolStripMenuItem.Enabled = blnSendHall()

                End If
            End If

        End If
    End Sub


    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : chkAttachForget 添付ファイルの確認
    ' 機能   : 「添付」「資料」等の添付ファイルを示唆する言葉があり、かつ添付指定がない場合に警告
    '          ファイル添付の指定がある場合は、警告しない
    ' 引数   : 　strWords 検索する言葉　カンマ区切り
    '            strDetail 検索対象（本文）
    ' 返し値 : なし
    ' 備考   : False:添付指定の可能性あり      True:添付指定なし
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Function chkAttachForget(ByVal strWords As String, ByVal strDetail As String) As stcError
        Dim stcReturn As stcError

        stcReturn.isError = False
        stcReturn.Message = ""
        Dim stw() As String
        Dim stw2 As String

        Try
            ' An empty word list turns the check off and never warns.
            If strWords = "" Then
                Return stcReturn
            End If

            'カンマ区切りで全ての単語がなければリターン
            stw = Split(strWords, ",")
            If stw.Length = 0 Then
                Return stcReturn
            End If

            ' Returns at the first word found anywhere in the text, with that word as Message. An
            ' empty item, such as one produced by two commas in a row, matches any text, because
            ' IndexOf with an empty string returns 0.
            For Each stw2 In stw
                If strDetail.IndexOf(stw2) >= 0 Then
                    stcReturn.isError = True
                    stcReturn.Message = stw2
                    Return stcReturn
                End If
            Next
            Return stcReturn
        Catch ex As Exception
            ' Any failure counts as no warning, so the send continues without the attachment
            ' prompt.
            stcReturn.isError = False
            stcReturn.Message = ""

            Return stcReturn
        End Try
    End Function

    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : MakeFolder フォルダ作成
    ' 機能   : フォルダ作成
    ' 返し値 : .NET例外
    ' 備考   :
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub MakeDir(ByVal dirPath As String)
        Try

            ' CreateDirectory also creates missing parent folders and does nothing when the folder
            ' already exists. Every failure is ignored.
            System.IO.Directory.CreateDirectory(dirPath)
        Catch ex As Exception
        End Try
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : POPSmtp 
    ' 機能   : POP-SMPT認証
    ' 返し値 : True:認証成功
    ' 備考   :
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Function POPSmtp() As Boolean
        Dim w As Object
        Dim strAuthPath As String
        Dim vAuth As Object
        Try
            w = CreateObject("basp21")
            strAuthPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData)
            ' Logs in with the POP STAT command, which only queries the mailbox, and that login is
            ' what authenticates POP-before-SMTP. The application-data folder is passed as the
            ' last argument.
            vAuth = w.RcvMail(gstrPOP_Server & ":" & gintPOP_Port, _
                              gstrPOP_ID, _
                              gstrPOP_Pwd, _
                              "STAT", _
                              strAuthPath)

            ' A successful call returns an array. Any other result is treated as failed
            ' authentication.
            If IsArray(vAuth) = False Then
                Return False
            End If

            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function

    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : Button7_Click ボタン押下時処理
    ' 機能   : ファイル添付
    ' 返し値 : なし
    ' 備考   : 
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim s As DialogResult
        s = OpenFileDialog1.ShowDialog

        If s = DialogResult.Cancel Then
            Exit Sub
        End If

        ' Paths are joined with semicolons, the separator that getAcountInfo and Button2_Click
        ' split on.
        If txtAttachFile.Text <> "" Then
            txtAttachFile.Text = txtAttachFile.Text & ";" & OpenFileDialog1.FileName
        Else
            txtAttachFile.Text = txtAttachFile.Text & OpenFileDialog1.FileName
        End If
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : btnNewAdress_Click ボタン押下時処理
    ' 機能   : アドレス帳追加・修正
    ' 返し値 : なし
    ' 備考   : 閉じた後に検索処理を行い、表示条件があれば反映
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub btnNewAdress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewAdress.Click
        frm04AdressBook.ShowDialog()
        ' The default instance is disposed after it closes, so the next open builds a fresh form.
        frm04AdressBook.Dispose()
        ' Reloads the grid so address-book edits appear, reusing dv's current filter. See dv for
        ' when that filter is still the search filter.
        Call ShowGrid(dv.RowFilter)
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : Button12_Click ボタン押下時処理
    ' 機能   : 送信保留フォルダーオープン
    ' 返し値 : なし
    ' 備考   : 
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        If gstrMsgQPath <> "" Then
            OpenByDesktop(gstrMsgQPath)
        Else
            MessageBox.Show("送信保留フォルダーは設定されていません。" & vbCrLf & "環境設定で設定してください。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : rdoHold_CheckedChanged ボタン押下時処理
    ' 機能   : メールをキューにためるチェックボックスが変更された時
    ' 返し値 : なし
    ' 備考   : 
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub rdoHold_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoHold.CheckedChanged
        If rdoHold.Checked = True Then
            ' Hold mode needs a queue folder. Without one, the selection is switched back to send
            ' mode at once.
            If gstrMsgQPath = "" Then
                MessageBox.Show("送信保留フォルダーが設定されていません。" & vbCrLf & "環境設定で設定してください。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                rdoHold.Checked = False
                rdoSend.Checked = True
            End If
        End If
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : Button13_Click ボタン押下時処理
    ' 機能   : ログフォルダーオープン
    ' 返し値 : なし
    ' 備考   : 
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        If gstrLogPath <> "" Then
            OpenByDesktop(gstrLogPath)
        Else
            MessageBox.Show("ログフォルダーは設定されていません。" & vbCrLf & "環境設定で設定してください。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : txtMessage_Enter 置き換え文字が記載されている文字候補をクリア
    ' 機能   : 
    ' 返し値 : なし
    ' 備考   : 
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub txtMessage_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMessage.Enter
        ' "0" means the box still shows the placeholder help written by frmInitial. The first
        ' focus clears that text and flips the flag, so later typing is kept.
        If gstr初回オープン = "0" Then
            txtMessage.Text = ""
            gstr初回オープン = "1"
        End If
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : Button9_Click ボタン押下時処理
    ' 機能   : 表示中の全てのチェックボックスをチェックする
    ' 返し値 : なし
    ' 備考   : 
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' Walks the grid's rows, which are the rows passing the current filter, and skips the
        ' editing placeholder row.
        For Each r As DataGridViewRow In DataGridView1.Rows
            If Not r.IsNewRow Then
                r.Cells("chk_send").Value = True
            End If
        Next
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : Button10_Click ボタン押下時処理
    ' 機能   : 表示中の全てのチェックボックスのチェックを解除する
    ' 返し値 : なし
    ' 備考   : 
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        For Each r As DataGridViewRow In DataGridView1.Rows
            If Not r.IsNewRow Then
                r.Cells("chk_send").Value = False
            End If
        Next
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : TabControl1_SelectedIndexChanged タブインデックス変更時処理
    ' 機能   : 検索ボタン有効・無効
    ' 返し値 : なし
    ' 備考   : 
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Search filters the recipient grid on the first tab, so the search button is enabled only
        ' there.
        If TabControl1.SelectedIndex = 0 Then
            Button6.Enabled = True
        Else
            Button6.Enabled = False
        End If
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : ComboBox1_SelectionChangeCommitted 送信アカウント変更時処理
    ' 機能   : 送信ボタンの有効・無効
    ' 返し値 : なし
    ' 備考   :
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub ComboBox1_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSendmail.SelectionChangeCommitted
        ' Runs only for choices the user commits. It enables the send controls that frmInitial
        ' left disabled on the menu.
        If cmbSendmail.Text <> "" Then
            実行ToolStripMenuItem.Enabled = True
            Button2.Enabled = True
        End If
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : cmbSendmail_SelectedIndexChanged 送信アカウント選択変更時処理
    ' 機能   : 
    ' 返し値 : なし
    ' 備考   : ノート-結果に関係ない処理？必要のおまじない全てに付加しているため残しておく
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub cmbSendmail_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSendmail.SelectedIndexChanged
        Dim stcReturn As stcError 'ただのおまじない

        ' Reloads the account globals on every selection change, including changes made in code. A
        ' lookup failure is therefore reported at once rather than at send time.
        stcReturn = getAcountInfo("1")
        If stcReturn.isError Then
            MessageBox.Show(stcReturn.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : Button15_Click ボタン押下時処理
    ' 機能   : 文書読込み
    ' 返し値 : なし
    ' 備考   : 
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        If OFDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim strLine As String = ""
            ' Files without a byte order mark are read as Shift_JIS. A file written by
            ' Button14_Click carries a UTF-8 mark, which the reader detects.
            Dim sr As New System.IO.StreamReader(OFDialog.FileName, System.Text.Encoding.GetEncoding("Shift_JIS"))

            ' The first line becomes the subject, and every later line becomes the body, joined
            ' back together with CrLf.
            txtSubject.Text = sr.ReadLine
            txtMessage.Text = ""
            ' The loaded body replaces the help text, so the first entry must not clear it.
            gstr初回オープン = "1"
            Do While (strLine IsNot Nothing)
                strLine = sr.ReadLine
                If strLine Is Nothing Then Exit Do
                If txtMessage.Text <> "" Then
                    txtMessage.Text = txtMessage.Text & vbCrLf & strLine
                Else
                    txtMessage.Text = strLine
                End If
            Loop
            sr.Close()
        End If
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : Button14_Click ボタン押下時処理
    ' 機能   : 文書保存
    ' 返し値 : なし
    ' 備考   : 
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        Dim strWrite As String

        If SFDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Saved as subject, line break, body, which is the layout Button15_Click reads back.
            strWrite = txtSubject.Text & vbCrLf & txtMessage.Text
            ' 保存
            System.IO.File.WriteAllText(SFDialog.FileName, strWrite, System.Text.Encoding.GetEncoding("UTF-8"))
            MessageBox.Show("保存しました。", "Save Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

#Region "CC/BCC"
#Region "機能"
    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : Button11_Click
    ' 機能   : 左の表でクリックしたアドレスの追加先（CC/BCC）を切り替える
    ' 返し値 : なし
    ' 備考   : 
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' The caption doubles as the state, so the caption and strCcBcc always flip together.
        If Button11.Text = "→CC" Then
            Button11.Text = "→BCC"
            strCcBcc = "1"
        Else
            Button11.Text = "→CC"
            strCcBcc = "0"
        End If
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : ShowGrid2 グリッド表示
    ' 機能   : CC/BCC管理エリアのグリッドに表示
    ' 返し値 : True:正常終了 False:異常終了
    ' 備考   :
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Function ShowGrid2() As stcError
        Dim stcReturn As stcError

        Try
            stcReturn.isError = False
            stcReturn.Message = ""

            Dim strSQL As String = "Select " & vbCrLf & _
                                   " 姓," & vbCrLf & _
                                   " 名," & vbCrLf & _
                                   " 会社名," & vbCrLf & _
                                   " メールアドレス" & vbCrLf & _
                                   " From M_アドレス帳"
            Dim cmd As SqlCeCommand = New SqlCeCommand(strSQL, cn)
            Dim adp As SqlCeDataAdapter = New SqlCeDataAdapter(cmd)
            Dim tbl As DataTable = New DataTable

            adp.Fill(tbl)

            ' Overwrites the shared dv, so after this call dv no longer refers to the recipient
            ' grid's view.
            dv = New DataView(tbl)

            DataGridView2.DataSource = dv
            DataGridView2.Refresh()

            cmd.Dispose()

            Return stcReturn
        Catch ex As Exception
            stcReturn.isError = True
            stcReturn.Message = ex.Message

            Return stcReturn
        End Try
    End Function

    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : DataGridView2_CellClick
    ' 機能   : CC/BCC一覧のセルクリック時に右側のtextboxに値を書き込む。
    ' 返し値 : なし
    ' 備考   : vbCrLf  改行させないと使い物にならない
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub DataGridView2_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellClick

        ' The clicked address is appended as a new line. A line break is the separator
        ' GetMailAddress splits on when getAcountInfo builds the CC/BCC strings.
        If IsNothing(DataGridView2.Rows(e.RowIndex).Cells("CCメールアドレス").Value) = False Then

            Select Case strCcBcc
                Case "0"
                    If txtCC.Text <> "" Then
                        txtCC.Text = txtCC.Text & vbCrLf
                    End If

                    txtCC.Text = txtCC.Text & DataGridView2.Rows(e.RowIndex).Cells("CCメールアドレス").Value
                Case "1"
                    If txtBCC.Text <> "" Then
                        txtBCC.Text = txtBCC.Text & vbCrLf
                    End If

                    txtBCC.Text = txtBCC.Text & DataGridView2.Rows(e.RowIndex).Cells("CCメールアドレス").Value
            End Select
        End If
    End Sub
#End Region
#End Region

#Region "送信保留"

    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : blnSendHall
    ' 機能   : 送信保留フォルダの有無を確認し、送信保留対象が一件以上あるか否か
    ' 返し値 : True:1件以上 False:0件 ホールドフォルダが存在しない失敗
    ' 備考   :
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Function blnSendHall() As Boolean
        Dim blnResult As Boolean = True
        Dim strFolderPath As String   'FlushMail実行フォルダー
        Dim strFiles() As String      '送信保留ファイル一覧
        Dim strFileName As String
        Dim intHoldCnt As Integer             '保留ファイルの数

        ' Returns False when no queue folder is set or when the folder holds no files, and True
        ' when it holds at least one. If listing the folder throws, for example because it does
        ' not exist, the result is also True.
        Try
            'キューディレクトリーが存在するか否か
            If gstrMsgQPath = "" Then
                blnResult = False
                Exit Try
            End If

            strFolderPath = gstrMsgQPath        '送信保留フォルダパス
            strFiles = System.IO.Directory.GetFiles(strFolderPath, "*.*")

            intHoldCnt = 0
            For Each strFileName In strFiles
                intHoldCnt = intHoldCnt + 1
            Next

            If intHoldCnt = 0 Then
                blnResult = False
                Exit Try
            End If
            blnResult = True

        Catch ex As Exception
            blnResult = True
        End Try

        Return blnResult
    End Function

#End Region

    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : GetMailAddress
    ' 機能   : 
    ' 返し値 : List(Of String)　メールアドレスのリスト
    ' 備考   :
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Function GetMailAddress(ByVal paraAddress As String) As List(Of String)
        Dim lstAddress As New List(Of String)
        Dim wk As String = String.Empty
        If Trim(paraAddress) <> "" Then
            ' Each line is trimmed and stripped of tabs, since tabs separate fields in the strings
            ' built from these addresses. Empty pieces are dropped, so blank lines and stray
            ' line-break characters add no address.
            Dim strCc() As String = paraAddress.Split(Environment.NewLine)
            For cnt As Integer = 0 To strCc.Length - 1
                wk = strCc(cnt).Trim
                wk = wk.Replace(vbTab, "")
                If Not String.IsNullOrEmpty(wk) Then
                    lstAddress.Add(wk)
                End If
            Next
        End If
        Return lstAddress
    End Function

    '-----------------------------------------------------------------------------------------------------------------------------
    ' 名称   : ConcatMailAddress
    ' 機能   : 
    ' 返し値 : String　連結したメールアドレス
    ' 備考   :
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Function ConcatMailAddress(ByVal paraLst As List(Of String)) As String
        Dim strRet As String = String.Empty

        ' Joins with tabs and leaves no trailing separator. An empty list gives an empty string,
        ' which getAcountInfo treats as no CC or BCC.
        For cnt As Integer = 0 To paraLst.Count - 1
            If cnt <> 0 Then
                strRet += vbTab
            End If
            strRet += paraLst(cnt)
        Next
        Return strRet
    End Function

End Class
