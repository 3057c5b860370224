' Manages the mail account rows in M_アカウント情報: it lists them, registers new ones, and edits or
' deletes the selected one. ShowGrid loads every row into DataGridView1. Clicking a row's 選択 cell
' copies that row into the input controls and shows the update and delete buttons. frmInitial puts
' the form back into new-entry state with cleared inputs and default ports. Each write handler
' validates, asks for confirmation, calls InsertData, UpdateData or DeleteData, then reloads the
' grid and resets the form. Results travel as stcError values (isError plus Message), and strID
' carries the selected row's id that updates and deletes depend on.
Imports System.Data.SqlServerCe

Public Class frmAccountSet

    Private chkError As stcError

    ''' <summary>
    ''' frmInitial runs before the grid is filled, so the form opens with an empty entry area. If
    ''' the table cannot be read, only a message box is shown and the form still opens.
    ''' </summary>
    Private Sub frmAccountSet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "【アカウント情報設定】"
        Call frmInitial()
        Dim ret As stcError = ShowGrid()
        If ret.isError = True Then MessageBox.Show(ret.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>
    ''' An auth value of "0" disables the SSL/TLS choice. RegCheck uses the same "0" test to decide
    ''' whether the SMTP ID and password are required, so the two checks must change together.
    ''' </summary>
    Private Sub cmbAuth_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAuth.SelectedIndexChanged
        If cmbAuth.Text = "0" Then
            cmbSSLTLS.Enabled = False
        Else
            cmbSSLTLS.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' RegCheck checks the receive-server fields only while blnPOP is checked, so disabling grpRcv
    ''' here matches what validation will demand.
    ''' </summary>
    Private Sub blnPOP_CheckedChanged(sender As Object, e As EventArgs) Handles blnPOP.CheckedChanged
        If blnPOP.Checked = True Then
            blnAPOP.Enabled = True
            grpRcv.Enabled = True
        Else
            blnAPOP.Enabled = False
            grpRcv.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Any text that chkNum rejects becomes "0", and a count of "0" greys out the interval. For
    ''' example, typing "abc" leaves "0" with the interval disabled.
    ''' </summary>
    Private Sub strSMTP_MailCnt_LostFocus(sender As Object, e As EventArgs) Handles strSMTP_MailCnt.LostFocus
        If chkNum(strSMTP_MailCnt.Text) Is Nothing Then
            strSMTP_MailCnt.Text = "0"
        End If

        If strSMTP_MailCnt.Text = "0" Then
            strSMTP_Interval.Enabled = False
        Else
            strSMTP_Interval.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Restores the new-entry state: only close and register are offered, update, delete and
    ''' execute are hidden, all inputs are white and emptied, and ports return to 25 and 110. It
    ''' runs on load, after every successful write, and when a grid click is not on a 選択 cell.
    ''' </summary>
    Private Sub frmInitial()

        '---------------------------------------
        'ボタン設定
        '---------------------------------------
        '閉じる
        閉じるToolStripMenuItem.Visible = True
        '操作
        SousaToolStripMenuItem.Visible = True
        '実行
        実行ToolStripMenuItem.Visible = False
        '登録
        登録ToolStripMenuItem.Visible = True
        '修正
        修正ToolStripMenuItem.Visible = False
        '削除
        削除ToolStripMenuItem.Visible = False

        '閉じる
        Button1.Visible = True
        '初期化
        Button2.Visible = False
        '登録
        Button3.Visible = True
        '更新
        Button4.Visible = False
        '削除
        Button5.Visible = False
        '実行
        Button6.Visible = False

        '修正ボタン：「更新」
        修正ToolStripMenuItem.Text = "更新(F7)"
        ' Keeps the button caption the same as the menu item renamed just above.
        Button4.Text = "更新(F7)"

        '---------------------------------------
        'テキストボックスは白地
        '---------------------------------------
        Me.strAccountName.BackColor = Color.White
        Me.strMailAdress.BackColor = Color.White
        Me.strSMTP_Server.BackColor = Color.White
        Me.strSMTP_Port.BackColor = Color.White
        Me.strSMTP_ID.BackColor = Color.White
        Me.strSMTP_PWD.BackColor = Color.White
        Me.cmbAuth.BackColor = Color.White
        Me.cmbSSLTLS.BackColor = Color.White
        Me.blnPOP.BackColor = Color.White
        Me.blnAPOP.BackColor = Color.White
        Me.strPOP_Server.BackColor = Color.White
        Me.strPOP_Port.BackColor = Color.White
        Me.strPOP_ID.BackColor = Color.White
        Me.strPOP_PWD.BackColor = Color.White

        ' When this changes the index, cmbAuth_SelectedIndexChanged runs and sets cmbSSLTLS
        ' enabled or disabled from the text of item 0.
        Me.cmbAuth.SelectedIndex = 0
        Me.cmbSSLTLS.SelectedIndex = 0
        ' Set directly because assigning Checked = False below raises no CheckedChanged event when
        ' blnPOP is already unchecked, so the handler would not disable the group.
        Me.grpRcv.Enabled = False

        ' Emptying strID drops the current selection; UpdateData and DeleteData parse this text,
        ' so a blank id makes them fail with the parse error's message.
        Me.strID.Text = ""
        Me.strAccountName.Text = ""
        Me.strMailAdress.Text = ""
        Me.strSMTP_Server.Text = ""
        Me.strSMTP_Port.Text = "25"
        Me.strSMTP_ID.Text = ""
        Me.strSMTP_PWD.Text = ""
        Me.blnPOP.Checked = False
        Me.blnAPOP.Checked = False
        Me.strSMTP_MailCnt.Text = "0"
        Me.strSMTP_Interval.Text = "0"
        Me.strPOP_Server.Text = ""
        Me.strPOP_Port.Text = "110"
        Me.strPOP_ID.Text = ""
        Me.strPOP_PWD.Text = ""
        ' Matches the rule in strSMTP_MailCnt_LostFocus, since the count was just set to "0".
        Me.strSMTP_Interval.Enabled = False


    End Sub

    ''' <summary>
    ''' Registration flow: RegCheck, confirmation, InsertData, grid reload, success message, then
    ''' reset. Each failure shows its message and stops before the grid is touched. The Finally
    ''' block puts the cursor back on every exit, including the early Exit Sub paths.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        Cursor = Cursors.WaitCursor

        Try

            Dim chkError As stcError
            Dim updError As stcError

            chkError = RegCheck()
            If chkError.isError = True Then
                MessageBox.Show(chkError.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Button2 makes No the default, so pressing Enter cancels. Comparing with vbNo works
            ' because DialogResult.No and vbNo share the value 7.
            If MessageBox.Show("登録しますか", "登録確認", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = vbNo Then
                Exit Sub
            End If

            updError = InsertData()

            If updError.isError = True Then
                MessageBox.Show(updError.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The grid is reloaded before frmInitial clears the inputs, so the new row is already
            ' listed when the success message appears.
            Call ShowGrid()

            MessageBox.Show("正しく登録しました。", "正常終了", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Call frmInitial()


        Catch ex As Exception

        Finally
            Cursor = Cursors.Default
        End Try


    End Sub

    ''' <summary>
    ''' Same order as registration but calls UpdateData, with no wait cursor and no success message.
    ''' Exceptions inside UpdateData already come back as an stcError.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        Dim chkError As stcError
        Dim updError As stcError

        chkError = RegCheck()
        If chkError.isError = True Then
            MessageBox.Show(chkError.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("修正しますか。", "修正確認", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = vbNo Then
            Exit Sub
        End If

        updError = UpdateData()

        If updError.isError = True Then
            MessageBox.Show(updError.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Call ShowGrid()

        Call frmInitial()

    End Sub

    ''' <summary>
    ''' Only the two key fields lose their highlight here. Requiring both to be non-blank is a cheap
    ''' sign that a row was loaded; DeleteData then confirms the id really exists.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        Me.strAccountName.BackColor = Color.White
        Me.strMailAdress.BackColor = Color.White


        Dim delError As stcError

        If strAccountName.Text = "" Or strMailAdress.Text = "" Then
            MessageBox.Show("削除するアカウントを選択してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("削除しますか。", "削除確認", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button2) = vbNo Then
            Exit Sub
        End If

        delError = DeleteData()

        If delError.isError = True Then
            MessageBox.Show(delError.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Call ShowGrid()

        Call frmInitial()

    End Sub

    ''' <summary>
    ''' Checks the inputs in a fixed order and stops at the first failure, focusing the failing
    ''' control and painting it yellow. Along the way it rewrites blank or chkNum-rejected numeric
    ''' fields to defaults in place, so InsertData and UpdateData receive either accepted text or a
    ''' default.
    ''' </summary>
    Private Function RegCheck() As stcError
        ' The function's own name is the result variable, so the With block fills in the value
        ' that every Return RegCheck hands back.
        With RegCheck

            .isError = False
            .Message = ""

            'バックカラーをホワイトに戻す
            Me.strAccountName.BackColor = Color.White
            Me.strMailAdress.BackColor = Color.White
            Me.strSMTP_Server.BackColor = Color.White
            Me.strSMTP_Port.BackColor = Color.White
            Me.strSMTP_ID.BackColor = Color.White
            Me.strSMTP_PWD.BackColor = Color.White
            Me.cmbAuth.BackColor = Color.White
            Me.cmbSSLTLS.BackColor = Color.White
            Me.blnPOP.BackColor = Color.White
            Me.blnAPOP.BackColor = Color.White

            Me.strPOP_Server.BackColor = Color.White
            Me.strPOP_Port.BackColor = Color.White
            Me.strPOP_ID.BackColor = Color.White
            Me.strPOP_PWD.BackColor = Color.White

        End With

        Cursor = Cursors.WaitCursor

        Try

            With RegCheck

                If strAccountName.Text = "" Or strAccountName.Text Is Nothing Then
                    .isError = True
                    .Message = "アカウント名は入力必須です。"
                    Me.strAccountName.Focus()
                    Me.strAccountName.BackColor = Color.Yellow
                    Return RegCheck
                End If

                If strMailAdress.Text = "" Or strMailAdress.Text Is Nothing Then
                    .isError = True
                    .Message = "メールアドレスは入力必須です。"
                    Me.strMailAdress.Focus()
                    Me.strMailAdress.BackColor = Color.Yellow
                    Return RegCheck
                End If

                '送信サーバーのチェック
                If strSMTP_Server.Text = "" Or strSMTP_Server.Text Is Nothing Then
                    .isError = True
                    .Message = "送信サーバーは入力必須です。"
                    Me.strSMTP_Server.Focus()
                    Me.strSMTP_Server.BackColor = Color.Yellow
                    Return RegCheck
                End If

                '送信ポートのチェック
                If chkNum(strSMTP_Port.Text) Is Nothing Then
                    strSMTP_Port.Text = "25"
                End If

                '認証を設定している場合にログインIDのチェック
                If cmbAuth.Text <> "0" And (strSMTP_ID.Text = "" Or strSMTP_Server.Text Is Nothing) Then
                    .isError = True
                    .Message = "認証設定の場合、ログインIDは入力必須です。"
                    Me.strSMTP_ID.Focus()
                    Me.strSMTP_ID.BackColor = Color.Yellow
                    Me.cmbAuth.BackColor = Color.Yellow
                    Return RegCheck
                End If

                '認証を設定している場合にログインパスワードのチェック
                If cmbAuth.Text <> "0" And (strSMTP_PWD.Text = "" Or strSMTP_Server.Text Is Nothing) Then
                    .isError = True
                    .Message = "認証設定の場合、ログインパスワードは入力必須です。"
                    Me.strSMTP_PWD.Focus()
                    Me.strSMTP_PWD.BackColor = Color.Yellow
                    Me.cmbAuth.BackColor = Color.Yellow
                    Return RegCheck
                End If

                '送信上限数のチェック
                If strSMTP_MailCnt.Text Is Nothing Or strSMTP_MailCnt.Text = "" Then
                    strSMTP_MailCnt.Text = "0"
                End If

                '送信インターバルのチェック
                If strSMTP_Interval.Text Is Nothing Or strSMTP_Interval.Text = "" Then
                    strSMTP_Interval.Text = "0"
                End If

                If chkNum(strSMTP_MailCnt.Text) Is Nothing Then
                    strSMTP_MailCnt.Text = "0"
                End If

                ' A send limit of 0 forces the interval to 0. For example, count "0" with interval
                ' "30" is saved with interval 0.
                If strSMTP_MailCnt.Text = "0" Then
                    strSMTP_Interval.Text = "0"
                End If

                ' Checked after the count rule, so a non-numeric interval with a non-zero count
                ' still ends as "0".
                If chkNum(strSMTP_Interval.Text) Is Nothing Then
                    strSMTP_Interval.Text = "0"
                End If

                'POP認証を使用しない場合はここまでのチェックで終了
                If blnPOP.Checked = False Then
                    Return RegCheck
                End If

                '受信サーバーのチェック
                If strPOP_Server.Text = "" Or strPOP_Server.Text Is Nothing Then
                    .isError = True
                    .Message = "POP認証の場合、受信サーバーは入力必須です。"
                    Me.strPOP_Server.Focus()
                    Me.strPOP_Server.BackColor = Color.Yellow
                    Return RegCheck
                End If

                'ログインIDのチェック
                If strPOP_ID.Text = "" Or strPOP_ID.Text Is Nothing Then
                    .isError = True
                    .Message = "POP認証の場合、ログインIDは入力必須です。"
                    Me.strPOP_ID.Focus()
                    Me.strPOP_ID.BackColor = Color.Yellow
                    Me.blnPOP.BackColor = Color.Yellow
                    Return RegCheck
                End If

                'ログインパスワードのチェック
                If strPOP_PWD.Text = "" Or strPOP_PWD.Text Is Nothing Then
                    .isError = True
                    .Message = "POP認証の場合、ログインパスワードは入力必須です。"
                    Me.strPOP_PWD.Focus()
                    Me.strPOP_PWD.BackColor = Color.Yellow
                    Me.blnPOP.BackColor = Color.Yellow
                    Return RegCheck
                End If

                ' An unusable POP port falls back to 110, the same default frmInitial sets.
                If chkNum(strPOP_Port.Text) Is Nothing Then
                    strPOP_Port.Text = "110"
                End If

            End With

        Catch ex As Exception
            ' Any unexpected exception becomes an error result carrying the exception text, which
            ' the caller shows in a message box.
            RegCheck.isError = True
            RegCheck.Message = ex.Message
            Return RegCheck

        Finally
            ' Runs for every Return inside the Try, so the wait cursor is cleared even after an
            ' early validation failure.
            Cursor = Cursors.Default

        End Try

        Return RegCheck

    End Function

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a '...' SQL literal. For example,
    ''' O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Counts rows that already have this MailAdress and refuses the insert if any exist. Otherwise
    ''' it builds one INSERT with text columns quoted through SqlText and numeric columns passed
    ''' through Integer.Parse. No id value is supplied.
    ''' </summary>
    Private Function InsertData() As stcError
        With InsertData

            Dim strSQL As String

            Dim updError As stcError
            Dim chkError As stcError

            Try

                .isError = False
                .Message = ""

                strSQL = ""

                'メールアドレスのチェック
                strSQL = "SELECT COUNT(*) FROM M_アカウント情報 " & vbCrLf &
                        "WHERE MailAdress = '" & SqlText(strMailAdress.Text) & "'"

                chkError = ScalarExec(strSQL)

                ' The count arrives as text in ScalarExec's Message. If that text is not a number,
                ' Integer.Parse throws and the Catch returns the exception message instead.
                If Integer.Parse(chkError.Message) > 0 Then
                    .isError = True
                    .Message = strMailAdress.Text & "は既に登録されています。"
                    Me.strAccountName.BackColor = Color.Yellow
                    Me.strMailAdress.BackColor = Color.Yellow
                    Return InsertData
                End If

                ' blnPOP and blnAPOP are written through CheckState, which VB concatenates as its
                ' numeric value, so Unchecked is stored as '0' and Checked as '1'.
                strSQL = "Insert into M_アカウント情報 " & vbCrLf &
                    "(" & vbCrLf &
                    " MailAdress " & vbCrLf &
                    ",Account_Name " & vbCrLf &
                    ",SMTP_Server " & vbCrLf &
                    ",SMTP_Port " & vbCrLf &
                    ",SMTP_ID " & vbCrLf &
                    ",SMTP_PWD " & vbCrLf &
                    ",SMTP_Auth " & vbCrLf &
                    ",SMTP_SSL_TLS " & vbCrLf &
                    ",SMTP_POPAuth " & vbCrLf &
                    ",SMTP_APOP " & vbCrLf &
                    ",SMTP_MailCnt " & vbCrLf &
                    ",SMTP_Interval " & vbCrLf &
                    ",POP_Server " & vbCrLf &
                    ",POP_Port " & vbCrLf &
                    ",POP_ID " & vbCrLf &
                    ",POP_Pwd " & vbCrLf &
                    ")" & vbCrLf &
                    "Values( " & vbCrLf &
                    "'" & SqlText(strMailAdress.Text) & "'," & vbCrLf &
                    "'" & SqlText(strAccountName.Text) & "'," & vbCrLf &
                    "'" & SqlText(strSMTP_Server.Text) & "'," & vbCrLf &
                    Integer.Parse(strSMTP_Port.Text) & "," & vbCrLf &
                    "'" & SqlText(strSMTP_ID.Text) & "'," & vbCrLf &
                    "'" & SqlText(strSMTP_PWD.Text) & "'," & vbCrLf &
                    "'" & SqlText(cmbAuth.Text) & "'," & vbCrLf &
                    "'" & SqlText(cmbSSLTLS.Text) & "'," & vbCrLf &
                    "'" & blnPOP.CheckState & "'," & vbCrLf &
                    "'" & blnAPOP.CheckState & "'," & vbCrLf &
                    Integer.Parse(strSMTP_MailCnt.Text) & "," & vbCrLf &
                    Integer.Parse(strSMTP_Interval.Text) & "," & vbCrLf &
                    "'" & SqlText(strPOP_Server.Text) & "'," & vbCrLf &
                    Integer.Parse(strPOP_Port.Text) & "," & vbCrLf &
                    "'" & SqlText(strPOP_ID.Text) & "'," & vbCrLf &
                    "'" & SqlText(strPOP_PWD.Text) & "'" & vbCrLf &
                    ")"

                ' A failed QryExec result is returned as it is, so its own message reaches the
                ' caller unchanged.
                updError = QryExec(strSQL)
                If updError.isError = True Then Return updError

            Catch ex As Exception
                .isError = True
                .Message = ex.Message
                Return InsertData

            Finally

            End Try

        End With

        Return InsertData

    End Function

    ''' <summary>
    ''' Deletes by the id held in strID, after first confirming that a row with that id still
    ''' exists. A blank or non-numeric strID throws inside Integer.Parse and comes back as an error
    ''' carrying the parse message.
    ''' </summary>
    Private Function DeleteData() As stcError
        With DeleteData
            Dim strSQL As String
            Dim updError As stcError
            Dim chkError As stcError

            Try
                .isError = False
                .Message = ""

                strSQL = ""

                strSQL = "SELECT COUNT(*) FROM M_アカウント情報 " & vbCrLf &
                        "WHERE id = " & Integer.Parse(strID.Text)

                chkError = ScalarExec(strSQL)

                ' A count of zero means no listed row is selected, or the row is already gone, so
                ' the user is asked to pick one from the list.
                If Integer.Parse(chkError.Message) = 0 Then
                    .isError = True
                    .Message = "削除するアカウントを一覧から選択してください。"
                    Me.strAccountName.BackColor = Color.Yellow
                    Me.strMailAdress.BackColor = Color.Yellow
                    Return DeleteData
                End If

                strSQL = "Delete From M_アカウント情報 " & vbCrLf &
                    "WHERE id = " & Integer.Parse(strID.Text)

                updError = QryExec(strSQL)
                If updError.isError = True Then Return updError

            Catch ex As Exception
                .isError = True
                .Message = ex.Message
                Return DeleteData

            Finally

            End Try

        End With

        Return DeleteData

    End Function

    ''' <summary>
    ''' Works in three steps: the id must exist, no other row may hold the new MailAdress, and then
    ''' every column of that id is overwritten with the current inputs.
    ''' </summary>
    Private Function UpdateData() As stcError
        With UpdateData

            Dim strSQL As String
            Dim updError As stcError
            Dim chkError As stcError

            Try

                .isError = False
                .Message = ""

                strSQL = ""

                strSQL = "SELECT COUNT(*) FROM M_アカウント情報 " & vbCrLf &
                        "WHERE id = " & Integer.Parse(strID.Text)

                chkError = ScalarExec(strSQL)

                If Integer.Parse(chkError.Message) = 0 Then
                    .isError = True
                    .Message = "修正するアカウントを一覧より選択してください。"
                    Me.strAccountName.BackColor = Color.Yellow
                    Me.strMailAdress.BackColor = Color.Yellow
                    Return UpdateData
                End If

                ' As on insert, another account may not already use the address.
                Using cmdChk As New SqlCeCommand("SELECT COUNT(*) FROM M_アカウント情報 WHERE MailAdress = @MailAdress AND id <> @ID", cn)
                    cmdChk.Parameters.AddWithValue("@MailAdress", strMailAdress.Text)
                    cmdChk.Parameters.AddWithValue("@ID", Integer.Parse(strID.Text))
                    If CInt(cmdChk.ExecuteScalar()) > 0 Then
                        .isError = True
                        .Message = strMailAdress.Text & "は既に登録されています。"
                        Me.strAccountName.BackColor = Color.Yellow
                        Me.strMailAdress.BackColor = Color.Yellow
                        Return UpdateData
                    End If
                End Using

                ' CheckState is concatenated here without quotes, giving a bare 0 or 1 for the two
                ' POP flags.
                strSQL = "Update M_アカウント情報 " & vbCrLf &
                        "SET " & vbCrLf &
                        " MailAdress = '" & SqlText(strMailAdress.Text) & "'" & vbCrLf &
                        ",Account_Name = '" & SqlText(strAccountName.Text) & "'" & vbCrLf &
                        ",SMTP_Server = '" & SqlText(strSMTP_Server.Text) & "'" & vbCrLf &
                        ",SMTP_Port = " & Integer.Parse(strSMTP_Port.Text) & vbCrLf &
                        ",SMTP_ID = '" & SqlText(strSMTP_ID.Text) & "'" & vbCrLf &
                        ",SMTP_PWD = '" & SqlText(strSMTP_PWD.Text) & "'" & vbCrLf &
                        ",SMTP_Auth = '" & SqlText(cmbAuth.Text) & "'" & vbCrLf &
                        ",SMTP_SSL_TLS = '" & SqlText(cmbSSLTLS.Text) & "'" & vbCrLf &
                        ",SMTP_POPAuth = " & blnPOP.CheckState & vbCrLf &
                        ",SMTP_APOP = " & blnAPOP.CheckState & vbCrLf &
                        ",SMTP_MailCnt = " & Integer.Parse(strSMTP_MailCnt.Text) & vbCrLf &
                        ",SMTP_Interval = " & Integer.Parse(strSMTP_Interval.Text) & vbCrLf &
                        ",POP_Server = '" & SqlText(strPOP_Server.Text) & "'" & vbCrLf &
                        ",POP_Port = " & Integer.Parse(strPOP_Port.Text) & vbCrLf &
                        ",POP_ID = '" & SqlText(strPOP_ID.Text) & "'" & vbCrLf &
                        ",POP_Pwd = '" & SqlText(strPOP_PWD.Text) & "'" & vbCrLf &
                        "WHERE id = " & Integer.Parse(strID.Text)

                updError = QryExec(strSQL)
                ' Passes QryExec's result back as it is, just as InsertData and DeleteData do.
                If updError.isError = True Then Return updError

            Catch ex As Exception
                .isError = True
                .Message = ex.Message
                Return UpdateData

            Finally

            End Try

        End With

        Return UpdateData

    End Function

    ''' <summary>
    ''' Only a click in the column named "Button" whose row has "選択" in its first cell loads that
    ''' row; any other content click hides update and delete and resets the form. Cells are read by
    ''' column name, so these names must match the columns ShowGrid selects.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        Try
            Dim dgv As DataGridView = DirectCast(sender, DataGridView)
            If dgv.Columns(e.ColumnIndex).Name = "Button" And DataGridView1.Rows(e.RowIndex).Cells(0).Value = "選択" Then

                '修正ボタン：表示
                Button4.Visible = True
                Button5.Visible = True

                '---------------------------------------
                'テキストボックスは白地
                '---------------------------------------
                Me.strAccountName.BackColor = Color.White
                Me.strMailAdress.BackColor = Color.White

                ' strID receives the row's ID here, and UpdateData and DeleteData key on it. A
                ' DBNull cell makes CType throw, and the Catch below reports it.
                Me.strID.Text = CType(Me.DataGridView1.Rows(e.RowIndex).Cells("ID").Value, String)
                Me.strAccountName.Text = CType(Me.DataGridView1.Rows(e.RowIndex).Cells("Account_Name").Value, String)
                Me.strMailAdress.Text = CType(Me.DataGridView1.Rows(e.RowIndex).Cells("MailAdress").Value, String)
                Me.strSMTP_Server.Text = CType(Me.DataGridView1.Rows(e.RowIndex).Cells("SMTP_Server").Value, String)
                Me.strSMTP_Port.Text = CType(Me.DataGridView1.Rows(e.RowIndex).Cells("SMTP_Port").Value, String)
                Me.strSMTP_ID.Text = CType(Me.DataGridView1.Rows(e.RowIndex).Cells("SMTP_ID").Value, String)
                Me.strSMTP_PWD.Text = CType(Me.DataGridView1.Rows(e.RowIndex).Cells("SMTP_PWD").Value, String)
                Me.cmbAuth.Text = CType(Me.DataGridView1.Rows(e.RowIndex).Cells("SMTP_Auth").Value, String)
                Me.cmbSSLTLS.Text = CType(Me.DataGridView1.Rows(e.RowIndex).Cells("SMTP_SSL_TLS").Value, String)
                Me.strSMTP_MailCnt.Text = CType(Me.DataGridView1.Rows(e.RowIndex).Cells("SMTP_MailCnt").Value, String)
                Me.strSMTP_Interval.Text = CType(Me.DataGridView1.Rows(e.RowIndex).Cells("SMTP_Interval").Value, String)
                ' Changing Checked raises blnPOP_CheckedChanged, so the receive group is enabled
                ' or disabled to match the stored flag.
                Me.blnPOP.Checked = CType(Me.DataGridView1.Rows(e.RowIndex).Cells("SMTP_POPAuth").Value, Boolean)
                Me.blnAPOP.Checked = CType(Me.DataGridView1.Rows(e.RowIndex).Cells("SMTP_APOP").Value, Boolean)
                Me.strPOP_Server.Text = CType(Me.DataGridView1.Rows(e.RowIndex).Cells("POP_Server").Value, String)
                Me.strPOP_Port.Text = CType(Me.DataGridView1.Rows(e.RowIndex).Cells("POP_Port").Value, String)
                Me.strPOP_ID.Text = CType(Me.DataGridView1.Rows(e.RowIndex).Cells("POP_ID").Value, String)
                Me.strPOP_PWD.Text = CType(Me.DataGridView1.Rows(e.RowIndex).Cells("POP_Pwd").Value, String)

                ' Repeats the LostFocus rule for the loaded count: a count of "0" keeps the
                ' interval disabled.
                If Me.strSMTP_MailCnt.Text = "0" Then
                    Me.strSMTP_Interval.Enabled = False
                Else
                    Me.strSMTP_Interval.Enabled = True
                End If

            Else
                '修正ボタン：非表示
                Button4.Visible = False
                Button5.Visible = False

                frmInitial()
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Reads every column of M_アカウント情報 into a new DataSet on each call and binds the grid to it by
    ''' table name. The previous binding is simply replaced, and any failure comes back as an
    ''' stcError instead of being thrown.
    ''' </summary>
    Private Function ShowGrid() As stcError

        With ShowGrid

            .isError = False
            .Message = ""

            Try

                Dim cmdGrid As SqlCeCommand
                Dim dsGrid As DataSet
                Dim adpGrid As SqlCeDataAdapter

                Dim strSQL As String

                strSQL = "Select " & vbCrLf &
                        " ID," & vbCrLf &
                        " Account_Name," & vbCrLf &
                        " MailAdress," & vbCrLf &
                        " SMTP_Server," & vbCrLf &
                        " SMTP_Port," & vbCrLf &
                        " SMTP_ID," & vbCrLf &
                        " SMTP_PWD," & vbCrLf &
                        " SMTP_Auth," & vbCrLf &
                        " SMTP_SSL_TLS," & vbCrLf &
                        " SMTP_POPAuth," & vbCrLf &
                        " SMTP_APOP," & vbCrLf &
                        " SMTP_MailCnt," & vbCrLf &
                        " SMTP_Interval," & vbCrLf &
                        " POP_Server," & vbCrLf &
                        " POP_Port," & vbCrLf &
                        " POP_ID," & vbCrLf &
                        " POP_Pwd" & vbCrLf &
                        " From M_アカウント情報"

                cmdGrid = New SqlCeCommand(strSQL, cn)
                adpGrid = New SqlCeDataAdapter(cmdGrid)
                dsGrid = New DataSet
                adpGrid.Fill(dsGrid, "M_アカウント情報")

                'グリッドに値を返す
                DataGridView1.DataSource = dsGrid
                DataGridView1.DataMember = "M_アカウント情報"
                DataGridView1.Refresh()

                ' Only the command is disposed here; the adapter and DataSet stay in use while the
                ' grid is bound to the data.
                cmdGrid.Dispose()

            Catch ex As Exception
                ShowGrid.isError = True
                ShowGrid.Message = ex.Message
                Return ShowGrid
            End Try

        End With

        Return ShowGrid

    End Function

    ''' <summary>
    ''' 閉じる機能
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        '終了確認ダイアログ
        If MessageBox.Show("終了しますか？", "終了確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbYes Then
            ' Because No is the default button, the form closes only when Yes is chosen
            ' explicitly.
            Me.Close()
        End If

    End Sub

    Private Sub Label8_Click(sender As Object, e As EventArgs) Handles Label8.Click

    End Sub

End Class
