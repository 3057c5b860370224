''' <summary>
''' Lets the user build, save, load and delete named filter conditions kept in the M_Filter table,
''' and turns the grid rows into a condition string for the calling code. Load fills the name combo
''' box from M_設定 and M_Filter. Picking a name reloads the grid through ShowFilterGrid, and
''' strFilter holds the name being edited, empty while it is unsaved. The extract button checks the
''' grid with chkRegVal, joins the MakeWhere output of each row into strWhereALL and closes, and the
''' caller then reads SQLWhere and isCancel. Save and delete rewrite or remove that name's M_Filter
''' rows, then rebind the combo box, where cmbDefVal marks the default entry that shows an empty
''' grid.
''' </summary>
Public Class frm02Filter

    ''' <summary>抽出条件</summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SQLWhere() As String
        Get
            ' SQLWhere reads and writes the text box directly, so whatever the extract or save
            ' button builds there is what the caller gets back, and a value set before the form is
            ' shown is what the box starts with.
            SQLWhere = strWhereALL.Text
        End Get
        Set(ByVal value As String)
            strWhereALL.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Set only by the cancel button and reset by frmInitial; callers read it through isCancel
    ''' after the form closes to tell a cancel from a result.
    ''' </summary>
    Private frmCansel As Boolean = False
    ''' <summary>
    ''' Text of the default combo entry read from M_設定; ShowFilterGrid compares the selected name
    ''' with it to show an empty grid, and the delete button reselects it.
    ''' </summary>
    Private cmbDefVal As String

    Public Property isCancel() As Boolean
        Get
            isCancel = frmCansel
        End Get
        Set(ByVal value As Boolean)
            frmCansel = value
        End Set
    End Property

    ''' <summary>
    ''' フォームロードイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frm02Filter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "【検索】"

        Dim ret As stcError
        ' The combo box is filled before frmInitial runs; if filling fails, the error is shown and
        ' frmInitial is skipped.
        ret = SetComboBox_FilterName()
        If ret.isError = True Then
            MessageBox.Show(ret.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        frmInitial() '画面の初期設定

        ' Clears any name the combo box's selection handler filled in while the list was being
        ' bound, so the form opens with no saved filter being edited.
        strFilter.Text = ""

    End Sub

    ''' <summary>
    ''' フィルター名のコンボボックスセット
    ''' </summary>
    ''' <remarks></remarks>
    Private Function SetComboBox_FilterName() As stcError
        With SetComboBox_FilterName
            Try
                'コンボボックスの中身設定
                Dim strSQL As String
                Dim cmd As System.Data.SqlServerCe.SqlCeCommand
                Dim da As System.Data.SqlServerCe.SqlCeDataAdapter
                Dim ds As DataSet
                .isError = False
                .Message = ""

                ' The value reaches this code as the Message of ScalarExec's result. It is stored
                ' in cmbDefVal before the list is bound below, because binding can raise
                ' SelectedIndexChanged, and ShowFilterGrid then needs cmbDefVal to recognise the
                ' default entry.
                strSQL = "Select 値 as filter_name FROM M_設定 Where キー = 'cmb' and セクション = '初期値' "
                cmbDefVal = ScalarExec(strSQL).Message  '選択肢

                ' UNION ALL puts the default entry ahead of the stored filter names, and DISTINCT
                ' lists each name once although M_Filter holds one row per condition.
                strSQL = "Select 値 as filter_name FROM M_設定 Where キー = 'cmb' and セクション = '初期値' " & vbCrLf & _
"UNION ALL " & vbCrLf & _
"Select distinct Filter_Name from M_Filter"
                cmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL, cn)
                da = New System.Data.SqlServerCe.SqlCeDataAdapter(cmd)
                ds = New DataSet()
                da.Fill(ds, "M_Filter")
                ' Display and value use the same column, so the selected value equals the shown
                ' name; the save and delete buttons set SelectedValue to a name to reselect it.
                cmbFilterName.DataSource = ds.Tables("M_Filter")
                cmbFilterName.DisplayMember = "Filter_Name"
                cmbFilterName.ValueMember = "Filter_Name"
                cmd.Dispose()
            Catch ex As Exception
                ' The caller shows this message; no exception leaves the function.
                .isError = True
                .Message = ex.Message
            Finally

            End Try
        End With
    End Function

    ''' <summary>
    ''' フォーム初期設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub frmInitial()
        'メニュ制御
        閉じるToolStripMenuItem.Visible = True
        SousaToolStripMenuItem.Visible = True
        実行ToolStripMenuItem.Visible = True
        実行ToolStripMenuItem.Text = "抽出"
        登録ToolStripMenuItem.Visible = True
        修正ToolStripMenuItem.Visible = False
        削除ToolStripMenuItem.Visible = True

        'ボタン制御
        Button1.Visible = True
        Button2.Visible = True
        Button2.Text = "抽出(F5)"
        Button3.Visible = True '登録
        Button4.Visible = False
        Button5.Visible = True '削除
        Button6.Visible = True
        Button6.Text = "キャンセル"

        ' Each load starts with isCancel False, so only a press of the cancel button during this
        ' showing reports a cancel.
        frmCansel = False

    End Sub

    ''' <summary>
    ''' フィルターグリッドに抽出条件を表示
    ''' </summary>
    ''' <param name="strParm">フィルター名をキーに指定</param>
    ''' <remarks></remarks>
    Private Function ShowFilterGrid(ByVal strParm As String) As stcError
        With ShowFilterGrid
            Try
                .isError = False
                .Message = ""
                Dim strSQL As String
                Dim cmd As System.Data.SqlServerCe.SqlCeCommand
                Dim da As System.Data.SqlServerCe.SqlCeDataAdapter
                Dim ds As DataSet
                strSQL = "Select " & vbCrLf & _
" ID," & vbCrLf & _
" Filter_Name," & vbCrLf & _
" Order_No," & vbCrLf & _
" AND_OR," & vbCrLf & _
" 項目," & vbCrLf & _
" 条件," & vbCrLf & _
" 値" & vbCrLf & _
" From M_Filter" & vbCrLf
                ' The default entry gets a clause that matches nothing, which gives an empty grid
                ' ready for new conditions. Any other name loads its rows in Order_No order, with
                ' single quotes doubled inside the SQL literal.
                If strParm Is Nothing Or strParm <> "" Then
                    If strParm = cmbDefVal Then
                        strSQL = strSQL & " Where 1 = 0 " & vbCrLf
                    Else
                        strSQL = strSQL & " Where Filter_Name = '" & Replace(strParm, "'", "''") & "' Order by Order_No" & vbCrLf
                    End If
                End If
                cmd = New System.Data.SqlServerCe.SqlCeCommand(strSQL, cn)
                da = New System.Data.SqlServerCe.SqlCeDataAdapter(cmd)
                ds = New DataSet()
                da.Fill(ds, "M_Filter")
                ' The rows go into the grid unbound: under Mono a grid bound to the table takes no
                ' hand entry in its new row (entering it adds blank rows instead).
                DataGridView1.Rows.Clear()
                For Each dr As DataRow In ds.Tables("M_Filter").Rows
                    ' The first two cells stay Nothing for the grid's leading non-data columns;
                    ' the remaining values follow the column order of the SELECT.
                    DataGridView1.Rows.Add(Nothing, Nothing, dr("ID"), dr("Filter_Name"), dr("Order_No"), dr("AND_OR"), dr("項目"), dr("条件"), dr("値"))
                Next
                DataGridView1.Refresh()
                cmd.Dispose()

                ' Row 0 takes no AND/OR connector in MakeWhere and is saved with an empty one by
                ' RegFilter; its cell 1 shows a dash.
                DataGridView1.Rows(0).Cells(1).Value = "-" 'ボタンの分
                ' Cells holding Nothing or DBNull display as empty text.
                DataGridView1.DefaultCellStyle.NullValue = ""
                Return ShowFilterGrid

            Catch ex As Exception
                .isError = True
                .Message = ex.Message
                Return ShowFilterGrid
            End Try
        End With
    End Function

    ''' <summary>
    ''' グリッドのボタンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        Dim dgv As DataGridView = CType(sender, DataGridView)

        Dim sql As String = ""

        Try
            ' A header click (row -1) and the new-row placeholder hold nothing to delete.
            If e.RowIndex < 0 OrElse DataGridView1.Rows(e.RowIndex).IsNewRow = True Then
                Exit Sub
            End If

            ' Only the Btn column deletes; clicks on the content of other cells do nothing here.
            If dgv.Columns(e.ColumnIndex).Name = "Btn" Then
                If MessageBox.Show("削除しますか", "削除確認", MessageBoxButtons.YesNo, _
                MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = _
                DialogResult.Yes Then
                    '選択されている行を削除

                    If Not IsDBNull(DataGridView1.Rows(e.RowIndex).Cells("ID").Value) And Not DataGridView1.Rows(e.RowIndex).Cells("ID").Value Is Nothing Then
                        sql = "DELETE FROM M_Filter " & vbCrLf & _
"WHERE ID = " & DataGridView1.Rows(e.RowIndex).Cells("ID").Value
                        '制約エラーの場合もエラーNoは65599～なのでステートメントでは判断できない。
                        '現在DBは1度消えるとあらたに再生成されないので
                        QryExec(sql)
                    End If
                    DataGridView1.Rows.RemoveAt(e.RowIndex)

                End If
            End If

        Catch ex As System.InvalidOperationException
            'ヘッダー部をクリックしたときの例外は無視
        Catch ex2 As Exception
            ' If the DELETE raises an error, the message is shown before RemoveAt is reached, so
            ' the grid row stays.
            MessageBox.Show(ex2.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' 抽出条件文を作成
    ''' </summary>
    ''' <param name="intRowIndex">作成する行index</param>
    ''' <remarks></remarks>
    Private Function MakeWhere(ByVal intRowIndex As Integer) As String
        ' blnLike records whether the operator needs a closing wildcard; EXIST is just the True
        ' value it is set to and compared with.
        Const EXIST As Boolean = True
        Dim blnLike As Boolean = False
        MakeWhere = ""
        Try
            Dim strTemp As String = ""
            ' A row without 項目 makes no condition, the new-row placeholder among them.
            If DataGridView1.Rows(intRowIndex).IsNewRow = True OrElse DataGridView1.Rows(intRowIndex).Cells("項目").Value Is Nothing Then
                Exit Function
            End If
            ' Row 0 never gets a connector. Later rows use their AND_OR text, or AND when that
            ' cell is empty.
            If intRowIndex <> 0 Then
                If IsDBNull(DataGridView1.Rows(intRowIndex).Cells("AND_OR").Value) OrElse DataGridView1.Rows(intRowIndex).Cells("AND_OR").Value Is Nothing Then
                    strTemp = "AND "
                Else
                    strTemp = DataGridView1.Rows(intRowIndex).Cells("AND_OR").Value & " "
                End If
            End If
            If DataGridView1.Rows(intRowIndex).Cells("項目").Value <> "" Then
                strTemp = strTemp & DataGridView1.Rows(intRowIndex).Cells("項目").Value & " "
            End If
            ' Each label maps to one comparison operator and opens the quoted value. For example,
            ' a row with AND_OR OR, 項目 Name, 条件 含む and 値 O'Neil yields "OR Name  Like '*O''Neil*'
            ' ", where the double space comes from the two concatenations.
            Select Case DataGridView1.Rows(intRowIndex).Cells("条件").Value
                Case "等しい"
                    strTemp = strTemp & " = '"
                Case "等しくない"
                    strTemp = strTemp & " <> '"
                Case "以上"
                    strTemp = strTemp & " >= '"
                Case "以下"
                    strTemp = strTemp & " <= '"
                Case "より大きい"
                    strTemp = strTemp & " > '"
                Case "より小さい"
                    strTemp = strTemp & " < '"
                Case "含む"
                    strTemp = strTemp & " Like '*"
                    blnLike = EXIST
                Case "含まない"
                    strTemp = strTemp & " Not Like '*"
                    blnLike = EXIST
            End Select
            ' Quotes in the value are doubled so it stays one literal. Convert.ToString turns both
            ' Nothing and DBNull into an empty string, so an empty value compares with ''.
            Dim strValue As String = Replace(Convert.ToString(DataGridView1.Rows(intRowIndex).Cells("値").Value), "'", "''")
            ' Plain comparisons only close the quote; the two Like forms also add the trailing *
            ' that matches the opening one.
            If Not blnLike Then
                strTemp = strTemp & strValue & "' "
            ElseIf blnLike = EXIST Then
                strTemp = strTemp & strValue & "*' "

            End If

            MakeWhere = strTemp
        Catch ex As Exception
            ' Any failure leaves this row's condition empty instead of stopping the whole build,
            ' since MakeWhere is assigned only on success.
            Debug.Print(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' フィルター名コンボボックスの選択変更時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbFilterName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFilterName.SelectedIndexChanged
        Try
            '中の明細部分の表示
            If cmbFilterName.Text = strCmbReg Then
                '画面に登録してある場合
                strFilter.Text = ""
            Else
                '保存してある読み込む場合
                strFilter.Text = cmbFilterName.Text
            End If

            Dim retError As stcError
            ' Reloading the grid for the new selection replaces any unsaved edits on screen.
            retError = ShowFilterGrid(cmbFilterName.Text)
            If retError.isError = True Then
                MessageBox.Show(retError.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' 閉じるボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' 抽出ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim retError As stcError

        ' Validation runs first, so an incomplete row never reaches the condition text.
        retError = chkRegVal()
        If retError.isError = True Then
            MessageBox.Show(retError.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Try
            strWhereALL.Text = ""
            Dim intRow As Integer = 0
            ' Adds one line per grid row, the new-row placeholder included; rows that MakeWhere
            ' skips add an empty line, so the text can contain blank lines.
            For Each r As DataGridViewRow In DataGridView1.Rows
                strWhereALL.Text = strWhereALL.Text & MakeWhere(intRow) & vbCrLf
                intRow = intRow + 1
            Next
            ' Closing with isCancel still False tells the caller to read SQLWhere.
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' 登録ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Captured before saving, because rebinding the combo box below replaces its items and
        ' selection.
        Dim strDispText As String = cmbFilterName.Text 'コンボボックスの選択状態保存
        Dim retError As stcError
        retError = chkRegVal()
        If retError.isError = True Then
            MessageBox.Show(retError.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' A non-empty strFilter means an existing named filter will be overwritten, so the user
        ' confirms first. For a new filter, RegFilter asks for a name instead.
        If strFilter.Text <> "" Then
            If MessageBox.Show("作成した条件を更新して保存しますか", "登録確認", MessageBoxButtons.YesNo, _
                MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = _
                DialogResult.No Then
                Exit Sub
            End If

        End If

        retError = RegFilter()
        If retError.isError = True Then
            MessageBox.Show(retError.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' A cancelled name or overwrite keeps the conditions on screen unsaved.
        If retError.isCancel = True Then Exit Sub

        ' After a successful save, the condition is rebuilt from the grid as the extract button
        ' does, but the form stays open.
        strWhereALL.Text = ""
        Dim intRow As Integer = 0
        For Each r As DataGridViewRow In DataGridView1.Rows
            strWhereALL.Text = strWhereALL.Text & MakeWhere(intRow) & vbCrLf
            intRow = intRow + 1
        Next

        'ウィンドウ状態を登録前の状態にする
        retError = SetComboBox_FilterName()
        If retError.isError = True Then
            MessageBox.Show(retError.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Reselects the entry that was shown before saving, both by text and by bound value.
        cmbFilterName.SelectedText = strDispText
        cmbFilterName.SelectedValue = strDispText

    End Sub

    ''' <summary>
    ''' 削除ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim retError As stcError

        ' With no current name there is nothing stored to delete. An OK box never returns None, so
        ' this branch only informs the user and exits.
        If strFilter.Text = "" Then
            If MessageBox.Show("条件は登録されていません。", "削除確認", MessageBoxButtons.OK, _
                                MessageBoxIcon.Information) <> DialogResult.None Then
                Exit Sub
            End If
        Else
            If MessageBox.Show("削除しますか", "削除確認", MessageBoxButtons.YesNo, _
                MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = _
                DialogResult.No Then
                Exit Sub
            End If

            ' DelFilter sets isCancel when nothing is stored under the name; this handler does not
            ' check it and resets the window as it does after a delete.
            retError = DelFilter()
            If retError.isError = True Then
                MessageBox.Show(retError.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            'ウィンドウ状態をデフォルト状態にする
            retError = SetComboBox_FilterName()
            If retError.isError = True Then
                MessageBox.Show(retError.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Reselects the default entry, which shows an empty grid, and clears the built
            ' condition so the caller gets none.
            cmbFilterName.SelectedText = cmbDefVal
            cmbFilterName.SelectedValue = cmbDefVal

            strWhereALL.Text = ""

        End If
    End Sub


    ''' <summary>
    ''' キャンセルボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        '呼び元でｷｬﾝｾﾙ判断
        frmCansel = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' フィルター情報をM_Filterに保存
    ''' </summary>
    ''' <remarks></remarks>
    Private Function RegFilter() As stcError
        With RegFilter
            ' The result is isCancel when the user declines to name or overwrite, and isError for
            ' a reserved name or a failure; otherwise the name's M_Filter rows are replaced by the
            ' grid rows.
            .isError = False
            .Message = ""
            .isCancel = False
            Dim sql As String = ""

            Try
                If strFilter.Text = "" Then 'フィルター名すでに未設定の場合（初期状態）
                    'フィルター名を設定する
                    Dim intRet As Integer
                    Dim frmRegFilter As eBoy2017.frm06RegFilter
                    ' The name dialog is the My.Forms default instance; after it closes,
                    ' getRegName gives the entered name, and an empty name is treated as a cancel.
                    frmRegFilter = My.Forms.frm06RegFilter
                    frmRegFilter.ShowDialog()
                    Dim strFilterNM As String = frmRegFilter.getRegName
                    frmRegFilter = Nothing
                    If strFilterNM = "" Then
                        .isCancel = True
                        Exit Function
                    End If
                    ' strCmbReg is refused as a name because the selection handler treats that
                    ' entry as the unsaved state and would clear strFilter.
                    If strFilterNM = strCmbReg Then
                        .isError = True
                        .Message = strCmbReg & "は予約語ですので登録名には使えません"
                        Exit Function
                    End If
                    intRet = 0
                    sql = "SELECT COUNT(Order_No) FROM M_Filter" & vbCrLf & _
                              "WHERE Filter_Name = '" & Replace(strFilterNM, "'", "''") & "'"
                    Dim SR As stcError = ScalarExec(sql)
                    ' ScalarExec returns the count as text in Message; if that text is not
                    ' numeric, Integer.Parse throws and the Catch turns it into an error result.
                    intRet = Integer.Parse(SR.Message)
                    If intRet > 0 Then
                        If MessageBox.Show(strFilterNM & "は既に保存されています。置き換えますか", "登録確認", MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = _
                            DialogResult.No Then
                            .isCancel = True
                            Exit Function

                        End If
                        ' Replacing an existing name removes all of its rows before the fresh
                        ' inserts below.
                        sql = "DELETE FROM M_Filter " & vbCrLf & _
"WHERE Filter_Name = '" & Replace(strFilterNM, "'", "''") & "'"
                        QryExec(sql)
                    End If
                    ' From here on strFilter names the saved filter, so later saves take the Else
                    ' branch and no name dialog appears.
                    strFilter.Text = strFilterNM

                Else '（2回目以降のための保存）
                    'ここのフィルター名をキーに削除する(追加なら問題ないが、更新なら状態まま)
                    sql = "DELETE FROM M_Filter " & vbCrLf & _
"WHERE Filter_Name = '" & Replace(strFilter.Text, "'", "''") & "'"
                    QryExec(sql)
                End If
                ' Order_No counts every grid row, skipped ones included, so numbers can have gaps:
                ' grid rows that are complete, incomplete, complete are stored as 1 and 3.
                ' ShowFilterGrid relies only on their order.
                Dim intOrderNo As Integer = 0
                For Each r As DataGridViewRow In DataGridView1.Rows
                    intOrderNo = intOrderNo + 1
                    ' Incomplete rows, the new-row placeholder among them, are not saved. A cell
                    ' emptied by hand holds DBNull.
                    If IsDBNull(r.Cells("項目").Value) OrElse r.Cells("項目").Value Is Nothing OrElse IsDBNull(r.Cells("条件").Value) OrElse r.Cells("条件").Value Is Nothing Then
                        '登録しない
                    Else
                        sql = "INSERT INTO M_Filter " & vbCrLf & _
"(" & vbCrLf & _
"Filter_Name," & vbCrLf & _
"Order_No," & vbCrLf & _
"AND_OR," & vbCrLf & _
"項目," & vbCrLf & _
"条件," & vbCrLf & _
"値" & vbCrLf & _
")" & vbCrLf & _
"Values (" & vbCrLf & _
"'" & Replace(strFilter.Text, "'", "''") & "'," & vbCrLf & _
intOrderNo & "," & vbCrLf

                        ' The first grid row is stored with an empty connector, matching
                        ' MakeWhere, which ignores the connector of row 0.
                        If intOrderNo = 1 Then
                            'Order1はand_or必ず空 20131101
                            sql = sql & "''," & vbCrLf
                        Else
                            If IsDBNull(r.Cells("And_Or").Value) OrElse r.Cells("And_Or").Value Is Nothing Then 'And_Orのコンボボックスの空行から次行を追加すると不具合（コンボボックスが使えなくなる）のため
                                sql = sql & "'AND'," & vbCrLf
                            Else
                                sql = sql & "'" & Replace(CType(r.Cells("And_Or").Value, String), "'", "''") & "'," & vbCrLf
                            End If
                        End If

                        sql = sql & "'" & Replace(CType(r.Cells("項目").Value, String), "'", "''") & "'," & vbCrLf & _
"'" & Replace(CType(r.Cells("条件").Value, String), "'", "''") & "'," & vbCrLf
                        ' An emptied 値 cell is stored as '' rather than NULL.
                        If IsDBNull(r.Cells("値").Value) Then
                            sql = sql & "'')" & vbCrLf
                        Else
                            sql = sql & "'" & Replace(CType(r.Cells("値").Value, String), "'", "''") & "')" & vbCrLf

                        End If

                        QryExec(sql)

                    End If
                Next

                Return RegFilter
            Catch ex As Exception
                .isError = True
                .Message = ex.Message
                Return RegFilter
            End Try

        End With
    End Function

    ''' <summary>
    ''' フィルター情報をM_Filterから削除
    ''' </summary>
    ''' <remarks></remarks>
    Private Function DelFilter() As stcError
        With DelFilter
            .isError = False
            .Message = ""
            .isCancel = False
            Dim sql As String = ""

            Try
                'まず登録しようとしているフィルター名が保存されているか確認
                Dim intRet As Integer = 0
                ' Counts the name's rows first; when none are stored, the result is isCancel and
                ' no DELETE runs.
                sql = "SELECT COUNT(Order_No) FROM M_Filter" & vbCrLf & _
"WHERE Filter_Name = '" & Replace(strFilter.Text, "'", "''") & "'"
                intRet = Integer.Parse(ScalarExec(sql).Message)
                If intRet = 0 Then 'フィルター名がMainに存在しない場合（新規）
                    .isCancel = True
                    Exit Function
                End If
                sql = "DELETE FROM M_Filter " & vbCrLf & _
"WHERE Filter_Name = '" & Replace(strFilter.Text, "'", "''") & "'"
                QryExec(sql)

            Catch ex As Exception
                .isError = True
                .Message = ex.Message
                Exit Function
            End Try
        End With
    End Function

    ''' <summary>
    ''' データグリッドの値をチェックする
    ''' </summary>
    ''' <remarks></remarks>
    Private Function chkRegVal() As stcError
        With chkRegVal
            .isError = False
            .Message = ""
            Try
                '項目、条件の入力を必須にする
                '最低２件必要。どちらか一つだけは駄目
                Dim intRowMeisai As Integer = 0
                ' In each row, exactly one of 項目 and 条件 filled is an error, both filled counts as
                ' one condition, and neither filled, as in the new-row placeholder, is ignored.
                ' For example, rows (Name, 等しい) and (empty, empty) pass with one condition, while
                ' a row with only 項目 fails.
                For Each r As DataGridViewRow In DataGridView1.Rows
                    Dim intCell As Integer = 0
                    If Not IsDBNull(r.Cells("項目").Value) AndAlso Not r.Cells("項目").Value Is Nothing Then intCell = intCell + 1
                    If Not IsDBNull(r.Cells("条件").Value) AndAlso Not r.Cells("条件").Value Is Nothing Then intCell = intCell + 1
                    If intCell = 1 Then
                        .isError = True
                        .Message = "項目、条件は入力必須です。"
                        Return chkRegVal
                    ElseIf intCell = 2 Then
                        intRowMeisai = intRowMeisai + 1
                    End If

                Next
                ' A grid with no complete row is refused, so extract and save never start without
                ' at least one condition.
                If intRowMeisai = 0 Then
                    .isError = True
                    .Message = "１つ以上の条件を指定してください。"
                    Return chkRegVal
                End If
                Return chkRegVal
            Catch ex As Exception
                .isError = True
                .Message = ex.Message
                Return chkRegVal
            End Try
        End With
    End Function

    ''' <summary>
    ''' Clears the condition and closes without setting the cancel flag, so the caller receives an
    ''' empty SQLWhere with isCancel False.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        strWhereALL.Text = ""
        Me.Close()
    End Sub
End Class
