''' <summary>
''' Base form of the data screens. Each menu item hands on to its button in Panel1 (閉じる→Button1,
''' 実行→Button2, 登録→Button3, 修正→Button4, 削除→Button5), so a screen handles only the buttons
''' and sets the captions and the visible items in its own frmInitial.
''' </summary>
Public Class frm00BASE

    Private Sub 閉じるToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 閉じるToolStripMenuItem.Click
        Button1.PerformClick()
    End Sub

    Private Sub 実行ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 実行ToolStripMenuItem.Click
        Button2.PerformClick()
    End Sub

    Private Sub 登録ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 登録ToolStripMenuItem.Click
        Button3.PerformClick()
    End Sub

    Private Sub 修正ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修正ToolStripMenuItem.Click
        Button4.PerformClick()
    End Sub

    Private Sub 削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 削除ToolStripMenuItem.Click
        Button5.PerformClick()
    End Sub

    Private Sub 操作マニュアルToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 操作マニュアルToolStripMenuItem.Click
        OpenByDesktop(cManual)
    End Sub
End Class
