''' <summary>
''' Main menu window that launches the program's other screens and guards closing. Each launch
''' button hides the menu, shows the target form modally, disposes it, then shows the menu again.
''' Hiding and showing fire VisibleChanged, which refreshes the embedded web page. A lock password
''' kept in the application settings disables or re-enables the three screen buttons.
''' </summary>
Public Class fmMainMenu

    Private Sub fmMainMenu_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The default button is No, so pressing Enter keeps the window open; any answer but Yes
        ' cancels the close.
        If System.Windows.Forms.MessageBox.Show("終了しますか？", "終了確認",
                                        System.Windows.Forms.MessageBoxButtons.YesNo,
                                        System.Windows.Forms.MessageBoxIcon.Question,
                                        System.Windows.Forms.MessageBoxDefaultButton.Button2) _
                                            <> System.Windows.Forms.DialogResult.Yes Then

            e.Cancel = True
        End If

    End Sub

    Private Sub fmMainMenu_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        WebBrowser1.Navigate(strc_WebMainMenu)

        ' The title joins the application-name and version constants, with the txtPaidVersions
        ' text in brackets.
        Me.Text = strC_アプリケーション & " Version " & strC_バージョン & " 【" & txtPaidVersions & "】"

        ' Button7 is only visible when blnPaidVersions is False.
        If (blnPaidVersions = True) Then
            Button7.Visible = False
        Else
            Button7.Visible = True
        End If

    End Sub

    Private Sub btnSend_Click(sender As System.Object, e As System.EventArgs) Handles btnSend.Click
        Me.Visible = False
        ' gstr初回オープン is reset to "0" before every opening of the list form.
        gstr初回オープン = "0"
        frm03MainList.ShowDialog()
        ' Disposing the default form instance means the next click gets a fresh instance of the
        ' form.
        frm03MainList.Dispose()
        Me.Visible = True

    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.Visible = False
        frm04AdressBook.ShowDialog()
        frm04AdressBook.Dispose()
        Me.Visible = True

    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Me.Visible = False
        frmAccountSet.ShowDialog()
        frmAccountSet.Dispose()
        Me.Visible = True

    End Sub

    Private Sub btnEnd_Click(sender As System.Object, e As System.EventArgs) Handles btnEnd.Click
        Me.Close()

    End Sub

    Private Sub btnLock_Click(sender As Object, e As System.EventArgs) Handles btnLock.Click
        Dim strPs As String
        ' An empty stored value means no lock is set, so the click registers a password.
        Dim strPass As String = GetSetting(APLI_MAKE_COM, APLICATION_NAME, APLICATION_LOCK, "")

        If strPass = "" Then

            'ロックパスワード登録
            strPs = InputBox("他の方の使用を禁止する為にロックパスワードの登録ができます。 【必ずメモを取ってください】" & vbCrLf & vbCrLf & _
                             "登録されたロックパスワードの問い合わせは受け付けておりません。", "ロックパスワード登録")
            ' InputBox returns "" on Cancel, so nothing is saved and the buttons stay enabled.
            If strPs = "" Then Exit Sub
            SaveSetting(APLI_MAKE_COM, APLICATION_NAME, APLICATION_LOCK, strPs)

            btnSend.Enabled = False
            Button2.Enabled = False
            Button3.Enabled = False

        Else

            'ロックパスワード解除
            strPs = InputBox("ロックパスワードの解除", "ロックパスワード解除")
            ' A wrong password changes nothing; a match clears the stored value, so the next click
            ' registers again.
            If strPs = strPass Then
                btnSend.Enabled = True
                Button2.Enabled = True
                Button3.Enabled = True
                SaveSetting(APLI_MAKE_COM, APLICATION_NAME, APLICATION_LOCK, "")
            End If

        End If

    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        Me.Visible = False
        frm05Env.ShowDialog()
        frm05Env.Dispose()
        Me.Visible = True

    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        OpenByDesktop(cRestrictInfo)

    End Sub

    Private Sub fmMainMenu_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        WebBrowser1.Refresh()

    End Sub
End Class
