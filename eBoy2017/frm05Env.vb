''' <summary>
''' Manages the environment-settings form: on load it copies the global settings into the text boxes
''' and check boxes, the browse buttons fill the path fields, and Register (Button3) validates them
''' with chkRegVal, saves them, copies them back to the globals, reconnects to the database and
''' writes the attachment texts through UpdAttach. Button7 picks a database file, reconnects at once
''' and reloads the attachment texts from the new database. Any open connection is closed before
''' each reconnect. The outcome of Register then enables or disables the main-menu buttons.
''' </summary>
Public Class frm05Env
    Private Sub frm05Env_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "【環境設定】"
        frmInitial()
        setDefaultVal()
    End Sub
    ''' <summary>
    ''' Only Button1 (close) and Button3 (register) are shown, and the menu offers register but not
    ''' run, edit or delete.
    ''' </summary>
    Private Sub frmInitial()
        'メニューの制御
        閉じるToolStripMenuItem.Visible = True
        SousaToolStripMenuItem.Visible = True
        実行ToolStripMenuItem.Visible = False
        登録ToolStripMenuItem.Visible = True
        修正ToolStripMenuItem.Visible = False
        削除ToolStripMenuItem.Visible = False

        'ボタンの制御
        Button1.Visible = True
        Button2.Visible = False
        Button3.Visible = True
        Button4.Visible = False
        Button5.Visible = False
        Button6.Visible = False

    End Sub
    Private Sub setDefaultVal()
        Try
            ' The fields show the global values, so a database chosen earlier with Button7 appears
            ' here even though it was never registered.
            txtDBPath.Text = gstrDBPath
            txtLogPath.Text = gstrLogPath
            txtMsgQPath.Text = gstrMsgQPath
            chkMoveSent.Checked = gblnChkMoveSent
            chkMoveErr.Checked = gblnChkMoveErr

            txtAttchSubject.Text = gstrAttachSubject
            txtAttchBody.Text = gstrAttachBody

        Catch ex As Exception
            ' An exception stops filling at that point, so later fields keep their designer
            ' defaults.
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Try
            ' The warning appears before the dialog opens, whether or not the user then picks a
            ' file.
            MessageBox.Show("【注意】データベースの指定を誤ると動作しなくなる恐れがあります。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
            With OpenFileDialog1
                .Title = "データベースの場所を指定"
                .Filter = "SQLServerCompact|*.sdf|すべてのファイル|*.*"

                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    txtDBPath.Text = .FileName
                    ' The global path changes as soon as a file is chosen, not only when Register
                    ' is pressed.
                    gstrDBPath = txtDBPath.Text

                    ' The current connection is closed before reconnecting, so the new path is
                    ' used.
                    If cn.State = ConnectionState.Open Then CloseDB()

                    Dim StructErr As stcError = ConectDB()

                    ' If the connection fails, the attachment fields keep their previous text.
                    If StructErr.isError = False Then
                        gstrAttachSubject = fncAttach("Subject")
                        gstrAttachBody = fncAttach("Body")

                        txtAttchSubject.Text = gstrAttachSubject
                        txtAttchBody.Text = gstrAttachBody

                    End If

                End If
            End With


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Try
            With FolderBrowserDialog1
                .Description = "ログファイのフォルダーを指定"
                ' Cancelling leaves the field unchanged, and the global log path changes only on
                ' Register.
                If .ShowDialog = DialogResult.OK Then txtLogPath.Text = .SelectedPath
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Try
            With FolderBrowserDialog1
                .Description = "送信保留メールのフォルダーを指定"
                If .ShowDialog = DialogResult.OK Then txtMsgQPath.Text = .SelectedPath
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'データ内容のチェック
        Dim errChkDef As stcError = chkRegVal()

        ' chkRegVal has already shown its message and focused the bad field, so nothing is saved.
        If errChkDef.isError = True Then
            Exit Sub
        Else
            '設定への書き込み
            My.Settings.setDBPath = txtDBPath.Text
            My.Settings.setLogPath = txtLogPath.Text
            My.Settings.setMsgQPath = txtMsgQPath.Text
            My.Settings.setChkMoveSent = chkMoveSent.Checked
            My.Settings.setChkMoveErr = chkMoveErr.Checked

            ' The settings are saved before the connection is tried, so they are kept even if the
            ' new database cannot be opened.
            My.Settings.Save()

            'データベースの場所を更新
            gstrDBPath = txtDBPath.Text
            gstrLogPath = txtLogPath.Text
            gstrMsgQPath = txtMsgQPath.Text
            gblnChkMoveSent = chkMoveSent.Checked
            gblnChkMoveErr = chkMoveErr.Checked

            Dim sct添付本文 As stcError
            Dim sct接続 As stcError
            Dim sct添付件名 As stcError


            ' The open connection is closed first so ConectDB starts fresh with the new path.
            If cn.State = ConnectionState.Open Then CloseDB()

            'データベースへの接続
            sct接続 = ConectDB()

            If sct接続.isError = False Then
                '添付指定の更新
                sct添付件名 = UpdAttach("Subject")
                ' Each attachment update is independent, and a global text is replaced only when
                ' its own update succeeded.
                If sct添付件名.isError = False Then gstrAttachSubject = txtAttchSubject.Text

                sct添付本文 = UpdAttach("Body")
                If sct添付本文.isError = False Then gstrAttachBody = txtAttchBody.Text

                ' The database path is written to the registry only after a successful connection.
                SaveSetting(APLI_MAKE_COM, APLICATION_NAME, APLI_DB_PATH, gstrDBPath)
            End If


            '初期値設定
            Dim structErrDef As stcError = setCombo初期値()

            ' Or evaluates every flag, and a failure in any counts as a connection error.
            If sct接続.isError Or structErrDef.isError Or sct添付件名.isError Or sct添付本文.isError Then
                MessageBox.Show("データベースへの接続でエラーになりました。" & vbCrLf & _
                                 "メインメニューの環境設定からデータベースの場所を正しく指定して下さい。", _
                                 "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' On failure only sending, Button2 and Button3 are disabled, while end, lock and
                ' Button6 stay usable so the user can return to these settings.
                fmMainMenu.btnSend.Enabled = False
                fmMainMenu.Button2.Enabled = False
                fmMainMenu.Button3.Enabled = False
                fmMainMenu.btnEnd.Enabled = True
                fmMainMenu.btnLock.Enabled = True
                fmMainMenu.Button6.Enabled = True
            Else
                fmMainMenu.btnSend.Enabled = True
                fmMainMenu.Button2.Enabled = True
                fmMainMenu.Button3.Enabled = True
                fmMainMenu.btnEnd.Enabled = True
                fmMainMenu.btnLock.Enabled = True
                fmMainMenu.Button6.Enabled = True
                MessageBox.Show("正しく登録しました。", "正常終了", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns isError and Message, and shows its own message box and focuses the field at fault;
    ''' it stops at the first problem.
    ''' </summary>
    Private Function chkRegVal() As stcError
        'データの入力チェック
        chkRegVal.isError = False
        chkRegVal.Message = ""

        Try
            'データベースの場所の確認
            If System.IO.File.Exists(txtDBPath.Text) = False Then
                MessageBox.Show("指定のデータベースは存在しません。", "DB指定エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                chkRegVal.isError = True
                chkRegVal.Message = "指定のDBの場所は存在しません"
                txtDBPath.Focus()
                Exit Function
            End If

            ' An empty log path is accepted, while a missing folder prompts for creation with No
            ' as the default button.
            If (IO.Directory.Exists(txtLogPath.Text) = False) And (txtLogPath.Text <> "") Then
                If MessageBox.Show("指定のLOGの場所は存在しません。作成しますか？", "フォルダー作成確認", _
                                    MessageBoxButtons.YesNo, MessageBoxIcon.Information, _
                                    MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No _
                                    Then

                    chkRegVal.isError = True
                    chkRegVal.Message = "指定のLOGの場所は存在しません。"
                    txtLogPath.Focus()
                    Exit Function
                Else
                    IO.Directory.CreateDirectory(txtLogPath.Text)
                End If
            End If

            '送信保留メールの場所の確認（無ければ作るか聞く）
            If (IO.Directory.Exists(txtMsgQPath.Text) = False) And (txtMsgQPath.Text <> "") Then
                If MessageBox.Show("指定の送信保留メールの場所は存在しません。作成しますか？", "フォルダー作成確認", _
                                    MessageBoxButtons.YesNo, MessageBoxIcon.Information, _
                                    MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No _
                                    Then

                    chkRegVal.isError = True
                    chkRegVal.Message = "指定の送信保留メールの場所は存在しません。"
                    txtMsgQPath.Focus()
                    Exit Function
                Else
                    IO.Directory.CreateDirectory(txtMsgQPath.Text)
                End If
            End If

            'サブフォルダーの作成
            If txtMsgQPath.Text <> "" Then
                Dim basePath As String = txtMsgQPath.Text
                Dim SentPath As String
                Dim ErrPath As String

                ' A backslash is appended only when missing, so C:\q and C:\q\ give the same
                ' subfolder paths.
                If Strings.Right(basePath, 1) <> "\" Then
                    basePath = basePath & "\"
                End If

                SentPath = basePath & "sent"
                ErrPath = basePath & "err"


                If chkMoveSent.Checked = True Then
                    If IO.Directory.Exists(SentPath) = False Then
                        IO.Directory.CreateDirectory(SentPath)
                    End If
                End If

                If chkMoveErr.Checked = True Then
                    If IO.Directory.Exists(ErrPath) = False Then
                        IO.Directory.CreateDirectory(ErrPath)
                    End If
                End If

            End If


            Exit Function

        Catch ex As Exception
            ' Exceptions such as a failed CreateDirectory become an error result after the message
            ' is shown.
            chkRegVal.isError = True
            chkRegVal.Message = ex.Message
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function

        End Try

    End Function
    ''' <summary>
    ''' A section of "Subject" writes the subject box, and any other section writes the body box, to
    ''' the M_設定 row with key Attach and that section.
    ''' </summary>
    Private Function UpdAttach(ByVal strSection As String) As stcError
        UpdAttach.isError = False
        UpdAttach.Message = ""

        Try
            Dim strSQL As String = "Update M_設定 " & vbCrLf
            If strSection = "Subject" Then
                ' Single quotes are doubled so the text stays one SQL literal, for example O'Neil
                ' becomes O''Neil.
                strSQL = strSQL & "SET 値 = '" & Replace(txtAttchSubject.Text, "'", "''") & "'" & vbCrLf
            Else
                strSQL = strSQL & "SET 値 = '" & Replace(txtAttchBody.Text, "'", "''") & "'" & vbCrLf
            End If
            strSQL = strSQL & "Where キー = 'Attach' and セクション = '" & Replace(strSection, "'", "''") & "' "

            ' The result of QryExec is returned unchanged, so its error flag decides whether
            ' Button3 updates the global attachment text.
            UpdAttach = QryExec(strSQL)


            Exit Function

        Catch ex As Exception
            UpdAttach.isError = True
            UpdAttach.Message = ex.Message
            Exit Function

        Finally


        End Try

    End Function


End Class
