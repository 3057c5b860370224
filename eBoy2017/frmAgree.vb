''' <summary>
''' Shows a fixed usage-agreement text and records the user's answer. When Button1 is clicked with
''' RadioButton2 checked, it fills the global database, log and message-queue paths with defaults
''' and saves them to My.Settings. It then creates the matching folders through mkDefFldr, sets the
''' agreement flag and closes the form. Any other choice only clears the flag and closes. A caller
''' reads blnAgree and blnIsErr after the form has closed.
''' </summary>
Public Class frmAgree
    ''' <summary>
    ''' Only the RadioButton2 path sets this to True, so closing the form any other way reads as not
    ''' agreed.
    ''' </summary>
    Dim glbAgree As Boolean = False
    ''' <summary>
    ''' Set only when folder creation fails. glbAgree is still set to True in that case, so a caller
    ''' must check both flags.
    ''' </summary>
    Dim glbIsErr As Boolean = False

    Public ReadOnly Property blnAgree() As Boolean
        Get
            Return glbAgree
        End Get
    End Property
    Public ReadOnly Property blnIsErr() As Boolean
        Get
            Return glbIsErr
        End Get
    End Property

    Private Sub frmAgree_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Me.Text = strC_アプリケーション & "　使用確認"

        TextBox1.Text = _
"　　　                 　　【使用承諾】　　　　

メール@eBoy(以降 当ソフトウェアという）の使用は
当ソフトウェアの使用者(以降 使用者という)の自己責任とし、
当ソフトウェアの使用または使用不能、不具合に関する一切の損害に対し、
開発者及び販売者は一切の責任を負いません。

開発者及び販売者は当ソフトウェアの性能に対し一切の責任を負わず、
当ソフトウェアの機能及び不具合に対する修正の義務を負いません。

公序良俗及び関連法規に違反する行為での当ソフトウェアの使用は
一切禁止と致します。

開発者及び販売者が好ましくないと思われる当ソフトウェアの使用は
開発者及び販売者は使用者に使用中止を要求できることとし、
開発者及び販売者は使用者の承諾なしに当ソフトウェアの使用の中止措置を
取れることとし、使用者は当ソフトウェアの支払い済みのライセンス料を
含め、開発者及び販売者へ一切の請求権はない事とします。

当ソフトウェアは著作権法により守られております。
当ソフトウェアの複製・改造・転売等は一切禁止と致します。

上記、全てに同意の場合のみ「同意する」にチェックし、一つでも同意できない
ものがある場合は「同意しない」にチェックしてください。
「同意しない」にチェックの場合、当ソフトウェアの使用は禁止と致します。

"

    End Sub

    ''' <summary>
    ''' Whichever radio button is checked, the form closes on this click.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If RadioButton2.Checked = True Then
            Dim stcError As stcError
            'DBのパス
            gstrDBPath = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
            ' A trailing separator is added only when needed: "C:\App" becomes
            ' "C:\App\eBoy2017.sdf", while a root such as "C:\" gets no second backslash.
            If Strings.Right(gstrDBPath, 1) = "\" Then
                gstrDBPath &= "eBoy2017.sdf"
            Else
                gstrDBPath &= "\eBoy2017.sdf"
            End If
            'ログとメッセージキューのパス
            gstrLogPath = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            If Strings.Right(gstrLogPath, 1) = "\" Then
                gstrLogPath &= "eBoy\Logs"
            Else
                gstrLogPath &= "\eBoy\Logs"
            End If
            gstrMsgQPath = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            If Strings.Right(gstrMsgQPath, 1) = "\" Then
                gstrMsgQPath &= "eBoy\MsgQuee"
            Else
                gstrMsgQPath &= "\eBoy\MsgQuee"
            End If
            ' Both flags are forced on, so mkDefFldr below also creates the sent and err
            ' subfolders.
            gblnChkMoveSent = True
            gblnChkMoveErr = True
            '設定保存
            My.Settings.setDBPath = gstrDBPath
            My.Settings.setLogPath = gstrLogPath
            My.Settings.setMsgQPath = gstrMsgQPath
            My.Settings.setChkMoveSent = gblnChkMoveSent
            My.Settings.setChkMoveErr = gblnChkMoveErr
            My.Settings.Save()
            'デフォルトフォルダを作成する
            stcError = mkDefFldr()
            If stcError.isError Then
                MessageBox.Show("フォルダー作成中にエラーが発生しました。" _
                    & "メール@eBoyを終了します。" & vbNewLine _
                    & stcError.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                glbIsErr = True
            End If
            glbAgree = True
        Else
            glbAgree = False
        End If
        Me.Close()
    End Sub
    ''' <summary>
    ''' Returns isError False with an empty Message on success. Any exception sets isError and
    ''' copies its message; folders made before the failure are kept.
    ''' </summary>
    Private Function mkDefFldr() As stcError
        Dim stcError As stcError
        Try
            stcError.isError = False
            stcError.Message = ""
            ' An empty path is skipped, and a folder that already exists is left as it is.
            If System.IO.Directory.Exists(gstrLogPath) = False And gstrLogPath <> "" Then
                System.IO.Directory.CreateDirectory(gstrLogPath)    'フォルダ作成
            End If
            If System.IO.Directory.Exists(gstrMsgQPath) = False And gstrMsgQPath <> "" Then
                System.IO.Directory.CreateDirectory(gstrMsgQPath)    'フォルダ作成
            End If
            If gstrMsgQPath <> "" Then
                Dim strMsgQPath As String = gstrMsgQPath
                Dim strSentPath As String
                Dim strErrPath As String
                ' The separator is added so that "…\eBoy\MsgQuee" yields "…\eBoy\MsgQuee\sent" and
                ' "…\eBoy\MsgQuee\err".
                If Strings.Right(strMsgQPath, 1) <> "\" Then
                    strMsgQPath &= "\"
                End If
                strSentPath = strMsgQPath & "sent"
                strErrPath = strMsgQPath & "err"
                ' Each subfolder is created only when its move flag is on.
                If gblnChkMoveSent = True Then
                    If System.IO.Directory.Exists(strSentPath) = False Then
                        System.IO.Directory.CreateDirectory(strSentPath)    'フォルダ作成
                    End If
                End If
                If gblnChkMoveErr = True Then
                    If System.IO.Directory.Exists(strErrPath) = False Then
                        System.IO.Directory.CreateDirectory(strErrPath)    'フォルダ作成
                    End If
                End If

            End If
            Return stcError
        Catch ex As Exception
            stcError.isError = True
            stcError.Message = ex.Message
            Return stcError
        End Try
    End Function
End Class
