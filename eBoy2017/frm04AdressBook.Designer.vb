<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm04AdressBook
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Button = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.strID = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.str姓 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.str名 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.str会社名 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.str部署 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.str役職 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.str敬称 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.strメールアドレス = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.str条件1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.str条件2 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.str条件3 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.str条件4 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.str条件5 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.str条件6 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.str条件7 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.str条件8 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.str条件9 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.str条件10 = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(0, 433)
        Me.Panel1.Size = New System.Drawing.Size(661, 36)
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Button})
        Me.DataGridView1.Location = New System.Drawing.Point(9, 29)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(639, 150)
        Me.DataGridView1.TabIndex = 0
        Me.DataGridView1.TabStop = False
        '
        'Button
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button.DefaultCellStyle = DataGridViewCellStyle1
        Me.Button.HeaderText = ""
        Me.Button.Name = "Button"
        Me.Button.ReadOnly = True
        Me.Button.Text = "選択"
        Me.Button.UseColumnTextForButtonValue = True
        Me.Button.Width = 35
        '
        'strID
        '
        Me.strID.Location = New System.Drawing.Point(600, 185)
        Me.strID.Name = "strID"
        Me.strID.Size = New System.Drawing.Size(48, 19)
        Me.strID.TabIndex = 99
        Me.strID.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 193)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "姓"
        '
        'str姓
        '
        Me.str姓.Location = New System.Drawing.Point(100, 190)
        Me.str姓.Name = "str姓"
        Me.str姓.Size = New System.Drawing.Size(200, 19)
        Me.str姓.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 217)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "名"
        '
        'str名
        '
        Me.str名.Location = New System.Drawing.Point(100, 214)
        Me.str名.Name = "str名"
        Me.str名.Size = New System.Drawing.Size(200, 19)
        Me.str名.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 241)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "会社名"
        '
        'str会社名
        '
        Me.str会社名.Location = New System.Drawing.Point(100, 238)
        Me.str会社名.Name = "str会社名"
        Me.str会社名.Size = New System.Drawing.Size(200, 19)
        Me.str会社名.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 265)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "部署"
        '
        'str部署
        '
        Me.str部署.Location = New System.Drawing.Point(100, 262)
        Me.str部署.Name = "str部署"
        Me.str部署.Size = New System.Drawing.Size(200, 19)
        Me.str部署.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 289)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 12)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "役職"
        '
        'str役職
        '
        Me.str役職.Location = New System.Drawing.Point(100, 286)
        Me.str役職.Name = "str役職"
        Me.str役職.Size = New System.Drawing.Size(200, 19)
        Me.str役職.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 313)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 12)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "敬称"
        '
        'str敬称
        '
        Me.str敬称.Location = New System.Drawing.Point(100, 310)
        Me.str敬称.Name = "str敬称"
        Me.str敬称.Size = New System.Drawing.Size(200, 19)
        Me.str敬称.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 337)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 12)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "メールアドレス"
        '
        'strメールアドレス
        '
        Me.strメールアドレス.Location = New System.Drawing.Point(100, 334)
        Me.strメールアドレス.Name = "strメールアドレス"
        Me.strメールアドレス.Size = New System.Drawing.Size(200, 19)
        Me.strメールアドレス.TabIndex = 14
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(330, 193)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 12)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "条件1"
        '
        'str条件1
        '
        Me.str条件1.Location = New System.Drawing.Point(400, 190)
        Me.str条件1.Name = "str条件1"
        Me.str条件1.Size = New System.Drawing.Size(248, 19)
        Me.str条件1.TabIndex = 16
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(330, 217)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 12)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "条件2"
        '
        'str条件2
        '
        Me.str条件2.Location = New System.Drawing.Point(400, 214)
        Me.str条件2.Name = "str条件2"
        Me.str条件2.Size = New System.Drawing.Size(248, 19)
        Me.str条件2.TabIndex = 18
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(330, 241)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(65, 12)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "条件3"
        '
        'str条件3
        '
        Me.str条件3.Location = New System.Drawing.Point(400, 238)
        Me.str条件3.Name = "str条件3"
        Me.str条件3.Size = New System.Drawing.Size(248, 19)
        Me.str条件3.TabIndex = 20
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(330, 265)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 12)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "条件4"
        '
        'str条件4
        '
        Me.str条件4.Location = New System.Drawing.Point(400, 262)
        Me.str条件4.Name = "str条件4"
        Me.str条件4.Size = New System.Drawing.Size(248, 19)
        Me.str条件4.TabIndex = 22
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(330, 289)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 12)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "条件5"
        '
        'str条件5
        '
        Me.str条件5.Location = New System.Drawing.Point(400, 286)
        Me.str条件5.Name = "str条件5"
        Me.str条件5.Size = New System.Drawing.Size(248, 19)
        Me.str条件5.TabIndex = 24
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(330, 313)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 12)
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "条件6"
        '
        'str条件6
        '
        Me.str条件6.Location = New System.Drawing.Point(400, 310)
        Me.str条件6.Name = "str条件6"
        Me.str条件6.Size = New System.Drawing.Size(248, 19)
        Me.str条件6.TabIndex = 26
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(330, 337)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 12)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "条件7"
        '
        'str条件7
        '
        Me.str条件7.Location = New System.Drawing.Point(400, 334)
        Me.str条件7.Name = "str条件7"
        Me.str条件7.Size = New System.Drawing.Size(248, 19)
        Me.str条件7.TabIndex = 28
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(330, 361)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 12)
        Me.Label15.TabIndex = 29
        Me.Label15.Text = "条件8"
        '
        'str条件8
        '
        Me.str条件8.Location = New System.Drawing.Point(400, 358)
        Me.str条件8.Name = "str条件8"
        Me.str条件8.Size = New System.Drawing.Size(248, 19)
        Me.str条件8.TabIndex = 30
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(330, 385)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(65, 12)
        Me.Label16.TabIndex = 31
        Me.Label16.Text = "条件9"
        '
        'str条件9
        '
        Me.str条件9.Location = New System.Drawing.Point(400, 382)
        Me.str条件9.Name = "str条件9"
        Me.str条件9.Size = New System.Drawing.Size(248, 19)
        Me.str条件9.TabIndex = 32
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(330, 409)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(65, 12)
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "条件10"
        '
        'str条件10
        '
        Me.str条件10.Location = New System.Drawing.Point(400, 406)
        Me.str条件10.Name = "str条件10"
        Me.str条件10.Size = New System.Drawing.Size(248, 19)
        Me.str条件10.TabIndex = 34
        '
        'frm04AdressBook
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(661, 469)
        Me.Controls.Add(Me.str条件10)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.str条件9)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.str条件8)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.str条件7)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.str条件6)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.str条件5)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.str条件4)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.str条件3)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.str条件2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.str条件1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.strメールアドレス)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.str敬称)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.str役職)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.str部署)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.str会社名)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.str名)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.str姓)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.strID)
        Me.Controls.Add(Me.DataGridView1)
        Me.Name = "frm04AdressBook"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frm04AdressBook"
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.DataGridView1, 0)
        Me.Controls.SetChildIndex(Me.strID, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.str姓, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.str名, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.str会社名, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.str部署, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.str役職, 0)
        Me.Controls.SetChildIndex(Me.Label6, 0)
        Me.Controls.SetChildIndex(Me.str敬称, 0)
        Me.Controls.SetChildIndex(Me.Label7, 0)
        Me.Controls.SetChildIndex(Me.strメールアドレス, 0)
        Me.Controls.SetChildIndex(Me.Label8, 0)
        Me.Controls.SetChildIndex(Me.str条件1, 0)
        Me.Controls.SetChildIndex(Me.Label9, 0)
        Me.Controls.SetChildIndex(Me.str条件2, 0)
        Me.Controls.SetChildIndex(Me.Label10, 0)
        Me.Controls.SetChildIndex(Me.str条件3, 0)
        Me.Controls.SetChildIndex(Me.Label11, 0)
        Me.Controls.SetChildIndex(Me.str条件4, 0)
        Me.Controls.SetChildIndex(Me.Label12, 0)
        Me.Controls.SetChildIndex(Me.str条件5, 0)
        Me.Controls.SetChildIndex(Me.Label13, 0)
        Me.Controls.SetChildIndex(Me.str条件6, 0)
        Me.Controls.SetChildIndex(Me.Label14, 0)
        Me.Controls.SetChildIndex(Me.str条件7, 0)
        Me.Controls.SetChildIndex(Me.Label15, 0)
        Me.Controls.SetChildIndex(Me.str条件8, 0)
        Me.Controls.SetChildIndex(Me.Label16, 0)
        Me.Controls.SetChildIndex(Me.str条件9, 0)
        Me.Controls.SetChildIndex(Me.Label17, 0)
        Me.Controls.SetChildIndex(Me.str条件10, 0)
        Me.Panel1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Button As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents strID As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents str姓 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents str名 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents str会社名 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents str部署 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents str役職 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents str敬称 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents strメールアドレス As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents str条件1 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents str条件2 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents str条件3 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents str条件4 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents str条件5 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents str条件6 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents str条件7 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents str条件8 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents str条件9 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents str条件10 As System.Windows.Forms.TextBox
End Class
