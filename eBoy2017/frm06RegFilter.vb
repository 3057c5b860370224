''' <summary>
''' 検索条件の登録名を入力する画面。The name is read through getRegName after it closes; "" means
''' cancelled.
''' </summary>
Public Class frm06RegFilter
    Private strRegName As String = ""

    Public ReadOnly Property getRegName() As String
        Get
            Return strRegName
        End Get
    End Property

    ' The dialog is shown again through the same default instance, so each showing starts empty.
    Private Sub frm06RegFilter_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            strRegName = ""
            txtRegName.Text = ""
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        strRegName = Trim(txtRegName.Text)
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        strRegName = ""
        Me.Close()
    End Sub
End Class
