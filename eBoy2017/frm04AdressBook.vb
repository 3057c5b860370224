' Edits M_アドレス帳 through one set of fields. strColumns and txtFields match by index, and that
' pairing is used in four places: the SELECT in ShowGrid, the INSERT and UPDATE text built from
' strColumns, parameter binding in ExecData, and the copy from a grid row into the fields. strID
' is the form's mode flag. A 選択 click fills it and shows update and delete, and frmInitial empties
' it and returns to insert mode. Each write asks for confirmation, runs ExecData, then reloads the
' grid and resets the form. Failures come back as stcError and are shown in an エラー box.
Imports System.Data.SqlServerCe

''' <summary>
''' アドレス帳の登録・修正・削除。Opened from the main menu and from the send screen (アドレス帳管理),
''' which reloads its list after this form closes. Empty fields are stored as "", since the send
''' screen reads every column as a string.
''' </summary>
Public Class frm04AdressBook

    ' M_アドレス帳 の列名。txtFields と同じ並び
    Private ReadOnly strColumns() As String = {"姓", "名", "会社名", "部署", "役職", "敬称", "メールアドレス",
                                               "条件1", "条件2", "条件3", "条件4", "条件5", "条件6", "条件7", "条件8", "条件9", "条件10"}

    ''' <summary>
    ''' A new array is built on each call, in the same order as strColumns. A column added in one
    ''' place must be added in the other at the same index, or its value lands under the wrong
    ''' column.
    ''' </summary>
    Private Function txtFields() As TextBox()
        Return New TextBox() {str姓, str名, str会社名, str部署, str役職, str敬称, strメールアドレス,
                              str条件1, str条件2, str条件3, str条件4, str条件5, str条件6, str条件7, str条件8, str条件9, str条件10}
    End Function

    Private Sub frm04AdressBook_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "【アドレス帳】"
        Call frmInitial()
        ' frmInitial does not touch the grid, so the list is loaded here separately.
        Call ShowGrid()
    End Sub

    ''' <summary>
    ''' Puts the form back in insert mode: only the register button is shown and all fields are
    ''' cleared. Update and delete appear only after a row is chosen in the grid.
    ''' </summary>
    Private Sub frmInitial()
        'メニュー
        閉じるToolStripMenuItem.Visible = True
        SousaToolStripMenuItem.Visible = True
        実行ToolStripMenuItem.Visible = False
        登録ToolStripMenuItem.Visible = True
        修正ToolStripMenuItem.Visible = False
        削除ToolStripMenuItem.Visible = False

        'ボタン
        Button1.Visible = True
        ' Button2 (実行) and Button6 have no use on this screen and stay hidden.
        Button2.Visible = False
        Button3.Visible = True
        Button4.Visible = False
        Button5.Visible = False
        Button6.Visible = False

        ' Setting the colour back to white also clears the yellow that RegCheck leaves on a
        ' refused field.
        For Each txt As TextBox In txtFields()
            txt.BackColor = Color.White
            txt.Text = ""
        Next
        ' An empty strID means no row is loaded. Button5_Click refuses to delete in that state.
        Me.strID.Text = ""
    End Sub

    '登録
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim chkError As stcError = RegCheck()
        If chkError.isError = True Then
            MessageBox.Show(chkError.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' MessageBoxDefaultButton.Button2 makes No the default, so pressing Enter cancels.
        If MessageBox.Show("登録しますか", "登録確認", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = vbNo Then
            Exit Sub
        End If

        ' This yields "Insert into M_アドレス帳 (姓,名,…,条件10)" followed by "Values (@姓,@名,…,@条件10)". ID
        ' is left out of the column list.
        Dim updError As stcError = ExecData("Insert into M_アドレス帳 (" & String.Join(",", strColumns) & ")" & vbCrLf &
                                            "Values (@" & String.Join(",@", strColumns) & ")")
        If updError.isError = True Then
            MessageBox.Show(updError.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The grid is reloaded before the success box appears, so the new row is already listed
        ' while the box is shown.
        Call ShowGrid()
        MessageBox.Show("正しく登録しました。", "正常終了", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Call frmInitial()
    End Sub

    '修正
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim chkError As stcError = RegCheck()
        If chkError.isError = True Then
            MessageBox.Show(chkError.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("修正しますか。", "修正確認", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = vbNo Then
            Exit Sub
        End If

        ' Each column adds one line. The first line starts with a space and later lines start with
        ' a comma, giving " 姓 = @姓", ",名 = @名", and so on, before "WHERE ID = @ID".
        Dim strSet As String = ""
        For Each strColumn As String In strColumns
            strSet &= If(strSet = "", " ", ",") & strColumn & " = @" & strColumn & vbCrLf
        Next
        ' The row to change is the one whose ID a grid click put into strID.
        Dim updError As stcError = ExecData("Update M_アドレス帳 SET" & vbCrLf & strSet & "WHERE ID = @ID")
        If updError.isError = True Then
            MessageBox.Show(updError.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Unlike insert, a successful update shows no message box.
        Call ShowGrid()
        Call frmInitial()
    End Sub

    '削除
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' strID is filled only by a grid click, so an empty value means no row was chosen.
        If strID.Text = "" Then
            MessageBox.Show("削除するアドレスを一覧から選択してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("削除しますか。", "削除確認", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button2) = vbNo Then
            Exit Sub
        End If

        ' No column name appears in this statement, so ExecData binds only @ID.
        Dim delError As stcError = ExecData("Delete From M_アドレス帳 WHERE ID = @ID")
        If delError.isError = True Then
            MessageBox.Show(delError.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Call ShowGrid()
        Call frmInitial()
    End Sub

    ''' <summary>
    ''' メールアドレスは入力必須。The field it stops at is focused and coloured yellow.
    ''' </summary>
    Private Function RegCheck() As stcError
        ' The colour is reset first, so a field that was corrected loses the yellow from an
        ' earlier refusal.
        RegCheck.isError = False
        RegCheck.Message = ""
        Me.strメールアドレス.BackColor = Color.White

        ' A value of only spaces counts as empty, but a value that passes is stored as typed,
        ' without trimming.
        If strメールアドレス.Text.Trim = "" Then
            RegCheck.isError = True
            RegCheck.Message = "メールアドレスは入力必須です。"
            Me.strメールアドレス.Focus()
            Me.strメールアドレス.BackColor = Color.Yellow
        End If
    End Function

    ''' <summary>
    ''' Runs one statement with the fields as @列名 and the chosen row as @ID. Only the parameters
    ''' that the statement names are given.
    ''' </summary>
    Private Function ExecData(ByVal strSQL As String) As stcError
        ExecData.isError = False
        ExecData.Message = ""

        Dim cmd As New SqlCeCommand(strSQL, cn)
        Try
            Dim txt() As TextBox = txtFields()
            For i As Integer = 0 To strColumns.Length - 1
                ' A column is bound only if its @name appears in the statement. In INSERT and
                ' UPDATE every column appears; in DELETE none do.
                If strSQL.Contains("@" & strColumns(i)) Then cmd.Parameters.AddWithValue("@" & strColumns(i), txt(i).Text)
            Next
            ' Integer.Parse throws on an empty or non-numeric strID. The Catch below turns that
            ' into the returned error message.
            If strSQL.Contains("@ID") Then cmd.Parameters.AddWithValue("@ID", Integer.Parse(strID.Text))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ExecData.isError = True
            ExecData.Message = ex.Message
        Finally
            ' Finally disposes the command whether ExecuteNonQuery succeeds or throws.
            cmd.Dispose()
        End Try
    End Function

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        Try
            ' Only a click on a row's 選択 button loads that row; any other click clears the form.
            If e.RowIndex >= 0 AndAlso DataGridView1.Columns(e.ColumnIndex).Name = "Button" Then
                ' frmInitial first clears the fields and hides update and delete, and the next
                ' lines show those again. Update mode therefore lasts only while a row is loaded.
                Call frmInitial()
                修正ToolStripMenuItem.Visible = True
                削除ToolStripMenuItem.Visible = True
                Button4.Visible = True
                Button5.Visible = True

                Dim row As DataGridViewRow = DataGridView1.Rows(e.RowIndex)
                ' Any exception while reading the row's cells is shown by the Catch below, and the
                ' form keeps whatever was copied before it.
                Me.strID.Text = CType(row.Cells("ID").Value, String)
                Dim txt() As TextBox = txtFields()
                For i As Integer = 0 To strColumns.Length - 1
                    ' Cells are read by column name, so the grid's column order does not matter.
                    ' The grid's column names must still equal strColumns.
                    txt(i).Text = CType(row.Cells(strColumns(i)).Value, String)
                Next
            Else
                Call frmInitial()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Function ShowGrid() As stcError
        ShowGrid.isError = False
        ShowGrid.Message = ""

        Try
            ' This yields "Select ID, 姓, 名, …, 条件10 From M_アドレス帳". ID is included so a grid click
            ' can fill strID.
            Dim cmdGrid As New SqlCeCommand("Select ID, " & String.Join(", ", strColumns) & " From M_アドレス帳", cn)
            Dim dsGrid As New DataSet
            Dim adpGrid As New SqlCeDataAdapter(cmdGrid)
            ' The DataSet table is named M_アドレス帳, which must match the DataMember set below.
            adpGrid.Fill(dsGrid, "M_アドレス帳")

            'グリッドに値を返す
            DataGridView1.DataSource = dsGrid
            DataGridView1.DataMember = "M_アドレス帳"
            DataGridView1.Refresh()

            cmdGrid.Dispose()
        Catch ex As Exception
            ShowGrid.isError = True
            ShowGrid.Message = ex.Message
        End Try
    End Function

    '閉じる
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' No is the default button here too, so Enter keeps the form open.
        If MessageBox.Show("終了しますか？", "終了確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbYes Then
            Me.Close()
        End If
    End Sub

End Class
