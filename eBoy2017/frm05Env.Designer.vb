<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm05Env
    Inherits eBoy2017.frm00BASE

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm05Env))
        Me.txtDBPath = New System.Windows.Forms.TextBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtLogPath = New System.Windows.Forms.TextBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.txtMsgQPath = New System.Windows.Forms.TextBox()
        Me.chkMoveSent = New System.Windows.Forms.CheckBox()
        Me.chkMoveErr = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtAttchSubject = New System.Windows.Forms.TextBox()
        Me.txtAttchBody = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button3
        '
        Me.Button3.TabIndex = 16
        '
        'Button1
        '
        Me.Button1.TabIndex = 17
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(0, 359)
        Me.Panel1.TabIndex = 15
        '
        'txtDBPath
        '
        Me.txtDBPath.Location = New System.Drawing.Point(12, 55)
        Me.txtDBPath.Name = "txtDBPath"
        Me.txtDBPath.ReadOnly = True
        Me.txtDBPath.Size = New System.Drawing.Size(448, 19)
        Me.txtDBPath.TabIndex = 2
        '
        'Button7
        '
        Me.Button7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button7.Location = New System.Drawing.Point(466, 53)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(32, 21)
        Me.Button7.TabIndex = 3
        Me.Button7.Text = "..."
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(203, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "データベースの場所　（通常は変更しない）"
        '
        'txtLogPath
        '
        Me.txtLogPath.Location = New System.Drawing.Point(12, 103)
        Me.txtLogPath.Name = "txtLogPath"
        Me.txtLogPath.Size = New System.Drawing.Size(448, 19)
        Me.txtLogPath.TabIndex = 5
        '
        'Button8
        '
        Me.Button8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button8.Location = New System.Drawing.Point(466, 103)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(32, 21)
        Me.Button8.TabIndex = 6
        Me.Button8.Text = "..."
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(350, 12)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "ログファイルの場所　(任意指定　指定しない場合、ログは作成されません）"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 137)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(115, 12)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "送信保留メールの場所"
        '
        'Button9
        '
        Me.Button9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button9.Location = New System.Drawing.Point(466, 152)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(32, 21)
        Me.Button9.TabIndex = 9
        Me.Button9.Text = "..."
        Me.Button9.UseVisualStyleBackColor = True
        '
        'txtMsgQPath
        '
        Me.txtMsgQPath.Location = New System.Drawing.Point(12, 152)
        Me.txtMsgQPath.Name = "txtMsgQPath"
        Me.txtMsgQPath.Size = New System.Drawing.Size(448, 19)
        Me.txtMsgQPath.TabIndex = 8
        '
        'chkMoveSent
        '
        Me.chkMoveSent.AutoSize = True
        Me.chkMoveSent.Location = New System.Drawing.Point(12, 177)
        Me.chkMoveSent.Name = "chkMoveSent"
        Me.chkMoveSent.Size = New System.Drawing.Size(230, 16)
        Me.chkMoveSent.TabIndex = 11
        Me.chkMoveSent.Text = "送信済メールを送信済フォルダーに保存する"
        Me.chkMoveSent.UseVisualStyleBackColor = True
        '
        'chkMoveErr
        '
        Me.chkMoveErr.AutoSize = True
        Me.chkMoveErr.Location = New System.Drawing.Point(12, 220)
        Me.chkMoveErr.Name = "chkMoveErr"
        Me.chkMoveErr.Size = New System.Drawing.Size(234, 16)
        Me.chkMoveErr.TabIndex = 12
        Me.chkMoveErr.Text = "送信エラーメールをエラーフォルダに保存する。"
        Me.chkMoveErr.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(41, 196)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(357, 12)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "※送信保留メールで指定したフォルダにサブフォルダ「sent」が作成されます。"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(41, 239)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(349, 12)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "※送信保留メールで指定したフォルダにサブフォルダ「err」が作成されます。"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "eBoy2017.sdf"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 268)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(157, 12)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "添付漏れとして警告する文字列"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(108, 293)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "件名"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(108, 318)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 12)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "本文"
        '
        'txtAttchSubject
        '
        Me.txtAttchSubject.Location = New System.Drawing.Point(150, 290)
        Me.txtAttchSubject.Name = "txtAttchSubject"
        Me.txtAttchSubject.Size = New System.Drawing.Size(298, 19)
        Me.txtAttchSubject.TabIndex = 13
        '
        'txtAttchBody
        '
        Me.txtAttchBody.Location = New System.Drawing.Point(150, 315)
        Me.txtAttchBody.Name = "txtAttchBody"
        Me.txtAttchBody.Size = New System.Drawing.Size(298, 19)
        Me.txtAttchBody.TabIndex = 14
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(189, 268)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(214, 12)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "※複数指定する場合はカンマ( , )で区切る。"
        '
        'frm05Env
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(510, 395)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtAttchBody)
        Me.Controls.Add(Me.txtAttchSubject)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtMsgQPath)
        Me.Controls.Add(Me.txtLogPath)
        Me.Controls.Add(Me.txtDBPath)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.chkMoveErr)
        Me.Controls.Add(Me.chkMoveSent)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button7)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm05Env"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frm05Env"
        Me.Controls.SetChildIndex(Me.Button7, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Button8, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.Button9, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.chkMoveSent, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.chkMoveErr, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.txtDBPath, 0)
        Me.Controls.SetChildIndex(Me.txtLogPath, 0)
        Me.Controls.SetChildIndex(Me.txtMsgQPath, 0)
        Me.Controls.SetChildIndex(Me.Label6, 0)
        Me.Controls.SetChildIndex(Me.Label7, 0)
        Me.Controls.SetChildIndex(Me.Label8, 0)
        Me.Controls.SetChildIndex(Me.txtAttchSubject, 0)
        Me.Controls.SetChildIndex(Me.txtAttchBody, 0)
        Me.Controls.SetChildIndex(Me.Label9, 0)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDBPath As System.Windows.Forms.TextBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtLogPath As System.Windows.Forms.TextBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents txtMsgQPath As System.Windows.Forms.TextBox
    Friend WithEvents chkMoveSent As System.Windows.Forms.CheckBox
    Friend WithEvents chkMoveErr As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtAttchSubject As System.Windows.Forms.TextBox
    Friend WithEvents txtAttchBody As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
