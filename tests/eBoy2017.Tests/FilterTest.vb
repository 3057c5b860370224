' Drives the filter dialog frm02Filter from the send screen's list through scripted UI steps, and
' checks what each search leaves in the list, the message boxes shown, the saved filter names and
' the M_Filter rows. Searches builds one step sequence: from the main menu to the send screen, the
' list shown, the dialog opened, then each group of dialog steps followed by a step that records
' the listed surnames and either reopens the dialog or closes the screen. AddCondition, EmptyCell
' and Choose act on the dialog as a user would, and Names reads the saved names from the combo
' box's bound DataTable.
Imports System.Reflection

''' <summary>
''' 検索 as the send screen opens it — conditions narrow the send list, and filters are saved,
''' loaded and deleted under names asked by frm06RegFilter.
''' </summary>
Public Class FilterTest

    ' A condition entered in the grid's new row as a user does: each cell made current, edited through
    ' its editing control (an item chosen or the text typed), the edit ended. Nothing leaves a cell as it is.
    Private Shared Sub AddCondition(ByVal f As frm02Filter, ByVal strAndOr As String, ByVal strItem As String, ByVal strCond As String, ByVal strValue As String)
        Dim g As DataGridView = f.DataGridView1
        ' Read once before any editing, because editing the grid's new row turns it into an
        ' ordinary row and adds another new row below it. NewRowIndex then moves, so reading it
        ' again would spread one condition's cells over two rows.
        Dim intRow As Integer = g.NewRowIndex
        For Each cell In {({"AND_OR", strAndOr}), ({"項目", strItem}), ({"条件", strCond}), ({"値", strValue})}.Where(Function(c) c(1) IsNot Nothing)
            g.CurrentCell = g.Rows(intRow).Cells(cell(0))
            g.BeginEdit(True)
            ' Whichever cell shows a ComboBox gets its value as SelectedItem, so the value must
            ' equal one of its items; any other editing control gets it as typed text.
            If TypeOf g.EditingControl Is ComboBox Then CType(g.EditingControl, ComboBox).SelectedItem = cell(1) Else g.EditingControl.Text = cell(1)
            g.EndEdit()
        Next
    End Sub

    ' A cell emptied as a user does it, with Ctrl+0: it then holds DBNull.
    Private Shared Sub EmptyCell(ByVal f As frm02Filter, ByVal intRow As Integer, ByVal strColumn As String)
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(intRow).Cells(strColumn)
        ' ProcessDataGridViewKey is not public, so it is reached by reflection; calling it runs
        ' the grid's own Ctrl+0 handling on the current cell without a real keystroke.
        GetType(DataGridView).GetMethod("ProcessDataGridViewKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.DataGridView1, {New KeyEventArgs(Keys.D0 Or Keys.Control)})
        f.DataGridView1.EndEdit()
    End Sub

    ' The saved filter chosen from the list, as a click on it does.
    Private Shared Sub Choose(ByVal f As frm02Filter, ByVal strName As String)
        ' Names lists the DataTable rows in order, so a name's position there is its index in the
        ' combo box; setting SelectedIndex raises the same selection change a click does, and that
        ' loads the filter into the grid.
        f.cmbFilterName.SelectedIndex = Names(f).Split(","c).ToList.IndexOf(strName)
    End Sub

    Private Shared Function Names(ByVal f As frm02Filter) As String
        ' Takes the first column of each row of the combo box's DataSource, which must be a
        ' DataTable, and joins them with commas, e.g. "新規作成,取引先" while one filter is saved besides
        ' the reserved entry.
        Return String.Join(",", CType(f.cmbFilterName.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r(0)))
    End Function

    ' Runs the steps on the send screen (list shown) and returns its list after each 検索.
    Private Shared Function Searches(ByVal boxes As List(Of String), ParamArray searchSteps As Func(Of Ui, Form, Boolean)()()) As List(Of String)
        Dim lstListed As New List(Of String)
        ' The fixed opening: btnSend opens the send screen, btnShow fills its list, and Button6
        ' opens the filter dialog that the first group expects.
        Dim lst As New List(Of Func(Of Ui, Form, Boolean)) From {
            Ui.OnForm(Of fmMainMenu)(Sub(f) f.btnSend.PerformClick()),
            Ui.OnForm(Of frm03MainList)(Sub(f)
                                            f.btnShow.PerformClick()
                                            f.Button6.PerformClick()
                                        End Sub)}
        For i As Integer = 0 To searchSteps.Length - 1
            lst.AddRange(searchSteps(i))
            ' Declared inside the loop, so each recording step keeps the value from its own
            ' iteration.
            Dim blnLast As Boolean = (i = searchSteps.Length - 1)
            lst.Add(Ui.OnForm(Of frm03MainList)(Sub(f)
                                                     lstListed.Add(String.Join(",", f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("姓").Value)))
                                                     ' After the last group, Button1 closes the send
                                                     ' screen, which the following 終了確認 answers;
                                                     ' otherwise Button6 reopens the dialog for the next
                                                     ' group.
                                                     If blnLast Then f.Button1.PerformClick() Else f.Button6.PerformClick()
                                                 End Sub))
        Next
        lst.Add(Ui.Answer("終了確認", DialogResult.Yes))
        lst.Add(Ui.OnForm(Of fmMainMenu)(Sub(f) f.btnEnd.PerformClick()))
        lst.Add(Ui.Answer("終了確認", DialogResult.Yes))
        ' Env.Main runs the steps in order and returns the message boxes as "caption: text". They
        ' are appended, so the tests index them in the order they were shown.
        boxes.AddRange(Env.Main(lst.ToArray))
        Return lstListed
    End Function

    <Fact>
    Public Sub AFilterIsSavedLoadedAppliedAndDeleted()
        Env.NewDb(SendScreenTest.Book)
        Env.StartVendor()
        Dim boxes As New List(Of String)
        Dim strLoaded As String = ""
        Dim strNames As String = ""

        Dim lstListed = Searches(boxes,
            {Ui.OnForm(Of frm02Filter)(Sub(f)
                                           AddCondition(f, Nothing, "会社名", "含む", "商")
                                           AddCondition(f, "OR", "部署", "等しい", "総務部")
                                       End Sub),
             Ui.OnForm(Of frm02Filter)(Sub(f) f.Button3.PerformClick()),
             Ui.OnForm(Of frm06RegFilter)(Sub(f)
                                              ' The reserved name is refused with the エラー box that
                                              ' becomes boxes(0), and the dialog stays open for a
                                              ' second Button3.
                                              f.txtRegName.Text = "新規作成"
                                              f.btnOK.PerformClick()
                                          End Sub),
             Ui.Answer("エラー", DialogResult.OK),
             Ui.OnForm(Of frm02Filter)(Sub(f) f.Button3.PerformClick()),
             Ui.OnForm(Of frm06RegFilter)(Sub(f)
                                              f.txtRegName.Text = "取引先"
                                              f.btnOK.PerformClick()
                                          End Sub),
             Ui.OnForm(Of frm02Filter)(Sub(f)
                                           Choose(f, "取引先")
                                           ' Rows with no 項目 value, such as the grid's new row,
                                           ' are left out, so the filter loaded back with two
                                           ' conditions gives "会社名,部署".
                                           strLoaded = String.Join(",", f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("項目").Value).Where(Function(v) v IsNot Nothing))
                                           f.Button2.PerformClick()
                                       End Sub)},
            {Ui.OnForm(Of frm02Filter)(Sub(f)
                                           Choose(f, "取引先")
                                           ' Group 2 reloads 取引先 and clicks the Btn cell of the
                                           ' row whose 項目 is 部署; after 削除確認 that condition is
                                           ' gone.
                                           Ui.ClickCell(f.DataGridView1, "Btn", f.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("項目").Value) = "部署").Index)
                                       End Sub),
             Ui.Answer("削除確認", DialogResult.Yes),
             Ui.OnForm(Of frm02Filter)(Sub(f) f.Button3.PerformClick()),
             Ui.Answer("登録確認", DialogResult.Yes),
             Ui.OnForm(Of frm02Filter)(Sub(f) f.Button2.PerformClick())},
            {Ui.OnForm(Of frm02Filter)(Sub(f)
                                           ' Group 3 records the names before and after Button5,
                                           ' which deletes the chosen filter once 削除確認 is answered
                                           ' Yes; Button6 then leaves the dialog.
                                           strNames = Names(f)
                                           Choose(f, "取引先")
                                           f.Button5.PerformClick()
                                       End Sub),
             Ui.Answer("削除確認", DialogResult.Yes),
             Ui.OnForm(Of frm02Filter)(Sub(f)
                                           strNames &= "|" & Names(f)
                                           f.Button6.PerformClick()
                                       End Sub)})

        Assert.Equal("エラー: 新規作成は予約語ですので登録名には使えません", boxes(0))
        Assert.Equal("会社名,部署", strLoaded)
        Assert.Equal("登録確認: 作成した条件を更新して保存しますか", boxes(2))
        ' The first search keeps the rows whose 会社名 contains 商 (the first row) or whose 部署 is 総務部
        ' (the fourth row). With the 部署 condition deleted, only the first row is left, and leaving
        ' by Button6 keeps that list.
        Assert.Equal({"山田,高橋", "山田", "山田"}, lstListed)
        Assert.Equal("新規作成,取引先|新規作成", strNames)
        ' 新規作成 is still listed after the deletion while M_Filter is empty, so that entry is not a
        ' stored row.
        Assert.Equal("0", Env.Query("select count(*) from M_Filter"))
    End Sub

    <Fact>
    Public Sub AndNotContainsClearAndAReplacedName()
        Env.NewDb(SendScreenTest.Book & "INSERT INTO M_Filter (Filter_Name, Order_No, AND_OR, 項目, 条件, 値) VALUES ('取引先', 1, '', '姓', '等しい', '山田');")
        Env.StartVendor()
        Dim boxes As New List(Of String)

        Dim lstListed = Searches(boxes,
            {Ui.OnForm(Of frm02Filter)(Sub(f)
                                           ' Group 1: a company without 商 AND 役職 equal to 課長
                                           ' leaves only the second row.
                                           AddCondition(f, Nothing, "会社名", "含まない", "商")
                                           AddCondition(f, "AND", "役職", "等しい", "課長")
                                       End Sub),
             Ui.OnForm(Of frm02Filter)(Sub(f) f.Button2.PerformClick())},
            {Ui.OnForm(Of frm02Filter)(Sub(f) f.Button7.PerformClick())},
            {Ui.OnForm(Of frm02Filter)(Sub(f)
                                           ' Button7 in the previous group emptied the conditions
                                           ' and listed all four rows. This group builds a lone 姓
                                           ' condition and saves it over the existing 取引先.
                                           AddCondition(f, Nothing, "姓", "等しい", "鈴木")
                                       End Sub),
             Ui.OnForm(Of frm02Filter)(Sub(f) f.Button3.PerformClick()),
             Ui.OnForm(Of frm06RegFilter)(Sub(f)
                                              f.txtRegName.Text = "取引先"
                                              f.btnOK.PerformClick()
                                          End Sub),
             Ui.Answer("登録確認", DialogResult.Yes),
             Ui.OnForm(Of frm02Filter)(Sub(f)
                                           ' Loading 取引先 again and searching lists only the third
                                           ' row, so the replacing save dropped the seeded
                                           ' condition.
                                           Choose(f, "取引先")
                                           f.Button2.PerformClick()
                                       End Sub)},
            {Ui.OnForm(Of frm02Filter)(Sub(f) f.Button6.PerformClick())})

        Assert.Equal("登録確認: 取引先は既に保存されています。置き換えますか", boxes(0))
        Assert.Equal({"佐藤", "山田,佐藤,鈴木,高橋", "鈴木", "鈴木"}, lstListed)
    End Sub

    <Fact>
    Public Sub ACancelledNameAndEmptiedCellsKeepTheConditions()
        Env.NewDb(SendScreenTest.Book & "INSERT INTO M_Filter (Filter_Name, Order_No, AND_OR, 項目, 条件, 値) VALUES ('取引先', 1, '', '姓', '等しい', '佐藤');")
        Env.StartVendor()
        Dim boxes As New List(Of String)

        Dim lstListed = Searches(boxes,
            {Ui.OnForm(Of frm02Filter)(Sub(f)
                                           AddCondition(f, Nothing, "会社名", "含む", "商")
                                           ' The naming dialog is cancelled next. The grid keeps
                                           ' its condition, and Button2 searches with it, listing
                                           ' only the first row.
                                           f.Button3.PerformClick()
                                       End Sub),
             Ui.OnForm(Of frm06RegFilter)(Sub(f) f.btnCancel.PerformClick()),
             Ui.OnForm(Of frm02Filter)(Sub(f) f.Button2.PerformClick())},
            {Ui.OnForm(Of frm02Filter)(Sub(f)
                                           Choose(f, "取引先")
                                           AddCondition(f, "OR", "会社名", "含む", "商")
                                           EmptyCell(f, 1, "条件")
                                           ' With 項目 set and 条件 empty, Button2 is refused with the
                                           ' required-field エラー and the dialog stays open.
                                           f.Button2.PerformClick()
                                       End Sub),
             Ui.Answer("エラー", DialogResult.OK),
             Ui.OnForm(Of frm02Filter)(Sub(f)
                                           ' With both 項目 and 条件 empty, row 1 no longer blocks the
                                           ' save. Only the loaded 姓 condition is stored, as the
                                           ' M_Filter check shows, and the search lists only the
                                           ' second row.
                                           EmptyCell(f, 1, "項目")
                                           f.Button3.PerformClick()
                                       End Sub),
             Ui.Answer("登録確認", DialogResult.Yes),
             Ui.OnForm(Of frm02Filter)(Sub(f) f.Button2.PerformClick())})

        Assert.Equal({"エラー: 項目、条件は入力必須です。", "登録確認: 作成した条件を更新して保存しますか", "終了確認: 終了しますか？", "終了確認: 終了しますか？"}, boxes)
        Assert.Equal({"山田", "佐藤"}, lstListed)
        Assert.Equal("姓", Env.Query("select group_concat(項目) from M_Filter"))
    End Sub

End Class
