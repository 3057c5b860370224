<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccountSet
    Inherits eBoy2017.frm00BASE

    'Form は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAccountSet))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Button = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Account_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MailAdress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SMTP_Server = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SMTP_Port = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SMTP_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SMTP_PWD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SMTP_Auth = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SMTP_SSL_TLS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SMTP_MailCnt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SMTP_Interval = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SMTP_POPAuth = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SMTP_APOP = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.POP_Server = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.POP_Port = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.POP_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.POP_PWD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.strAccountName = New System.Windows.Forms.TextBox()
        Me.strMailAdress = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.strSMTP_Server = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.strSMTP_Port = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.strSMTP_ID = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.strSMTP_PWD = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbAuth = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbSSLTLS = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.blnPOP = New System.Windows.Forms.CheckBox()
        Me.blnAPOP = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.strPOP_PWD = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.strPOP_ID = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.strPOP_Port = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.strPOP_Server = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.grpRcv = New System.Windows.Forms.GroupBox()
        Me.strID = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.strSMTP_MailCnt = New System.Windows.Forms.TextBox()
        Me.strSMTP_Interval = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Panel1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpRcv.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button5
        '
        Me.Button5.TabIndex = 9
        '
        'Button4
        '
        Me.Button4.TabIndex = 8
        '
        'Button3
        '
        Me.Button3.TabIndex = 7
        '
        'Button2
        '
        Me.Button2.TabIndex = 6
        '
        'Button1
        '
        Me.Button1.TabIndex = 10
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(0, 433)
        Me.Panel1.Size = New System.Drawing.Size(661, 36)
        Me.Panel1.TabIndex = 6
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Button, Me.ID, Me.Account_name, Me.MailAdress, Me.SMTP_Server, Me.SMTP_Port, Me.SMTP_ID, Me.SMTP_PWD, Me.SMTP_Auth, Me.SMTP_SSL_TLS, Me.SMTP_MailCnt, Me.SMTP_Interval, Me.SMTP_POPAuth, Me.SMTP_APOP, Me.POP_Server, Me.POP_Port, Me.POP_ID, Me.POP_PWD})
        Me.DataGridView1.Location = New System.Drawing.Point(9, 29)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(639, 130)
        Me.DataGridView1.TabIndex = 0
        Me.DataGridView1.TabStop = False
        '
        'Button
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.NullValue = "追加"
        Me.Button.DefaultCellStyle = DataGridViewCellStyle1
        Me.Button.HeaderText = ""
        Me.Button.Name = "Button"
        Me.Button.ReadOnly = True
        Me.Button.Text = "選択"
        Me.Button.UseColumnTextForButtonValue = True
        Me.Button.Width = 35
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Visible = False
        '
        'Account_name
        '
        Me.Account_name.DataPropertyName = "Account_name"
        Me.Account_name.HeaderText = "アカウント名"
        Me.Account_name.MaxInputLength = 100
        Me.Account_name.Name = "Account_name"
        Me.Account_name.ReadOnly = True
        '
        'MailAdress
        '
        Me.MailAdress.DataPropertyName = "MailAdress"
        Me.MailAdress.HeaderText = "メールアドレス"
        Me.MailAdress.MaxInputLength = 100
        Me.MailAdress.Name = "MailAdress"
        Me.MailAdress.ReadOnly = True
        Me.MailAdress.Width = 200
        '
        'SMTP_Server
        '
        Me.SMTP_Server.DataPropertyName = "SMTP_Server"
        Me.SMTP_Server.HeaderText = "送信サーバー"
        Me.SMTP_Server.MaxInputLength = 100
        Me.SMTP_Server.Name = "SMTP_Server"
        Me.SMTP_Server.ReadOnly = True
        Me.SMTP_Server.Visible = False
        '
        'SMTP_Port
        '
        Me.SMTP_Port.DataPropertyName = "SMTP_Port"
        Me.SMTP_Port.HeaderText = "送信ポート"
        Me.SMTP_Port.MaxInputLength = 100
        Me.SMTP_Port.Name = "SMTP_Port"
        Me.SMTP_Port.ReadOnly = True
        Me.SMTP_Port.Visible = False
        '
        'SMTP_ID
        '
        Me.SMTP_ID.DataPropertyName = "SMTP_ID"
        Me.SMTP_ID.HeaderText = "ログインID"
        Me.SMTP_ID.MaxInputLength = 100
        Me.SMTP_ID.Name = "SMTP_ID"
        Me.SMTP_ID.ReadOnly = True
        Me.SMTP_ID.Visible = False
        '
        'SMTP_PWD
        '
        Me.SMTP_PWD.DataPropertyName = "SMTP_PWD"
        Me.SMTP_PWD.HeaderText = "ログインパスワード"
        Me.SMTP_PWD.MaxInputLength = 100
        Me.SMTP_PWD.Name = "SMTP_PWD"
        Me.SMTP_PWD.ReadOnly = True
        Me.SMTP_PWD.Visible = False
        '
        'SMTP_Auth
        '
        Me.SMTP_Auth.DataPropertyName = "SMTP_Auth"
        Me.SMTP_Auth.HeaderText = "認証"
        Me.SMTP_Auth.MaxInputLength = 100
        Me.SMTP_Auth.Name = "SMTP_Auth"
        Me.SMTP_Auth.ReadOnly = True
        Me.SMTP_Auth.Visible = False
        '
        'SMTP_SSL_TLS
        '
        Me.SMTP_SSL_TLS.DataPropertyName = "SMTP_SSL_TLS"
        Me.SMTP_SSL_TLS.HeaderText = "SSL/TLS"
        Me.SMTP_SSL_TLS.MaxInputLength = 100
        Me.SMTP_SSL_TLS.Name = "SMTP_SSL_TLS"
        Me.SMTP_SSL_TLS.ReadOnly = True
        Me.SMTP_SSL_TLS.Visible = False
        '
        'SMTP_MailCnt
        '
        Me.SMTP_MailCnt.DataPropertyName = "SMTP_MailCnt"
        Me.SMTP_MailCnt.HeaderText = "送信単位"
        Me.SMTP_MailCnt.Name = "SMTP_MailCnt"
        Me.SMTP_MailCnt.ReadOnly = True
        '
        'SMTP_Interval
        '
        Me.SMTP_Interval.DataPropertyName = "SMTP_Interval"
        Me.SMTP_Interval.HeaderText = "送信間隔"
        Me.SMTP_Interval.Name = "SMTP_Interval"
        Me.SMTP_Interval.ReadOnly = True
        '
        'SMTP_POPAuth
        '
        Me.SMTP_POPAuth.DataPropertyName = "SMTP_POPAuth"
        Me.SMTP_POPAuth.HeaderText = "POP認証"
        Me.SMTP_POPAuth.Name = "SMTP_POPAuth"
        Me.SMTP_POPAuth.ReadOnly = True
        Me.SMTP_POPAuth.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SMTP_POPAuth.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.SMTP_POPAuth.Visible = False
        '
        'SMTP_APOP
        '
        Me.SMTP_APOP.DataPropertyName = "SMTP_APOP"
        Me.SMTP_APOP.HeaderText = "APOP"
        Me.SMTP_APOP.Name = "SMTP_APOP"
        Me.SMTP_APOP.ReadOnly = True
        Me.SMTP_APOP.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SMTP_APOP.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.SMTP_APOP.Visible = False
        '
        'POP_Server
        '
        Me.POP_Server.DataPropertyName = "POP_Server"
        Me.POP_Server.HeaderText = "受信サーバー"
        Me.POP_Server.MaxInputLength = 100
        Me.POP_Server.Name = "POP_Server"
        Me.POP_Server.ReadOnly = True
        Me.POP_Server.Visible = False
        '
        'POP_Port
        '
        Me.POP_Port.DataPropertyName = "POP_Port"
        Me.POP_Port.HeaderText = "受信ポート"
        Me.POP_Port.MaxInputLength = 100
        Me.POP_Port.Name = "POP_Port"
        Me.POP_Port.ReadOnly = True
        Me.POP_Port.Visible = False
        '
        'POP_ID
        '
        Me.POP_ID.DataPropertyName = "POP_ID"
        Me.POP_ID.HeaderText = "ログインID"
        Me.POP_ID.MaxInputLength = 100
        Me.POP_ID.Name = "POP_ID"
        Me.POP_ID.ReadOnly = True
        Me.POP_ID.Visible = False
        '
        'POP_PWD
        '
        Me.POP_PWD.DataPropertyName = "POP_PWD"
        Me.POP_PWD.HeaderText = "ログインパスワード"
        Me.POP_PWD.MaxInputLength = 100
        Me.POP_PWD.Name = "POP_PWD"
        Me.POP_PWD.ReadOnly = True
        Me.POP_PWD.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 174)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "アカウント名"
        '
        'strAccountName
        '
        Me.strAccountName.ForeColor = System.Drawing.Color.Black
        Me.strAccountName.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.strAccountName.Location = New System.Drawing.Point(116, 171)
        Me.strAccountName.MaxLength = 100
        Me.strAccountName.Name = "strAccountName"
        Me.strAccountName.Size = New System.Drawing.Size(159, 19)
        Me.strAccountName.TabIndex = 0
        '
        'strMailAdress
        '
        Me.strMailAdress.ForeColor = System.Drawing.Color.Black
        Me.strMailAdress.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.strMailAdress.Location = New System.Drawing.Point(375, 171)
        Me.strMailAdress.MaxLength = 100
        Me.strMailAdress.Name = "strMailAdress"
        Me.strMailAdress.Size = New System.Drawing.Size(276, 19)
        Me.strMailAdress.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(298, 174)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "メールアドレス"
        '
        'strSMTP_Server
        '
        Me.strSMTP_Server.ForeColor = System.Drawing.Color.Black
        Me.strSMTP_Server.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.strSMTP_Server.Location = New System.Drawing.Point(107, 12)
        Me.strSMTP_Server.MaxLength = 100
        Me.strSMTP_Server.Name = "strSMTP_Server"
        Me.strSMTP_Server.Size = New System.Drawing.Size(191, 19)
        Me.strSMTP_Server.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "送信サーバー"
        '
        'strSMTP_Port
        '
        Me.strSMTP_Port.ForeColor = System.Drawing.Color.Black
        Me.strSMTP_Port.Location = New System.Drawing.Point(152, 37)
        Me.strSMTP_Port.MaxLength = 5
        Me.strSMTP_Port.Name = "strSMTP_Port"
        Me.strSMTP_Port.Size = New System.Drawing.Size(40, 19)
        Me.strSMTP_Port.TabIndex = 1
        Me.strSMTP_Port.Text = "25"
        Me.strSMTP_Port.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(105, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 12)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "ポート"
        '
        'strSMTP_ID
        '
        Me.strSMTP_ID.ForeColor = System.Drawing.Color.Black
        Me.strSMTP_ID.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.strSMTP_ID.Location = New System.Drawing.Point(107, 62)
        Me.strSMTP_ID.MaxLength = 100
        Me.strSMTP_ID.Name = "strSMTP_ID"
        Me.strSMTP_ID.Size = New System.Drawing.Size(191, 19)
        Me.strSMTP_ID.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 12)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "ログインID"
        '
        'strSMTP_PWD
        '
        Me.strSMTP_PWD.ForeColor = System.Drawing.Color.Black
        Me.strSMTP_PWD.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.strSMTP_PWD.Location = New System.Drawing.Point(107, 87)
        Me.strSMTP_PWD.MaxLength = 100
        Me.strSMTP_PWD.Name = "strSMTP_PWD"
        Me.strSMTP_PWD.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.strSMTP_PWD.Size = New System.Drawing.Size(191, 19)
        Me.strSMTP_PWD.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 90)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 12)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "ログインパスワード"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(11, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "認証"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(59, 41)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(205, 11)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "0:認証無  1:PLAIN  2:LOGIN  3:CRAM-MD5"
        '
        'cmbAuth
        '
        Me.cmbAuth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAuth.ForeColor = System.Drawing.Color.Black
        Me.cmbAuth.FormattingEnabled = True
        Me.cmbAuth.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.cmbAuth.Location = New System.Drawing.Point(61, 16)
        Me.cmbAuth.Name = "cmbAuth"
        Me.cmbAuth.Size = New System.Drawing.Size(39, 20)
        Me.cmbAuth.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(106, 58)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(121, 11)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "0:なし　　　1:SSL     2:TLS"
        Me.Label9.Visible = False
        '
        'cmbSSLTLS
        '
        Me.cmbSSLTLS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSSLTLS.ForeColor = System.Drawing.Color.Black
        Me.cmbSSLTLS.FormattingEnabled = True
        Me.cmbSSLTLS.Items.AddRange(New Object() {"0", "1", "2"})
        Me.cmbSSLTLS.Location = New System.Drawing.Point(61, 54)
        Me.cmbSSLTLS.Name = "cmbSSLTLS"
        Me.cmbSSLTLS.Size = New System.Drawing.Size(39, 20)
        Me.cmbSSLTLS.TabIndex = 2
        Me.cmbSSLTLS.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(4, 60)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 12)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "SSL/TLS"
        Me.Label10.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 89)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 12)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "POP認証"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(116, 89)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 12)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "APOP"
        '
        'blnPOP
        '
        Me.blnPOP.AutoSize = True
        Me.blnPOP.ForeColor = System.Drawing.Color.Black
        Me.blnPOP.Location = New System.Drawing.Point(63, 87)
        Me.blnPOP.Name = "blnPOP"
        Me.blnPOP.Size = New System.Drawing.Size(15, 14)
        Me.blnPOP.TabIndex = 3
        Me.blnPOP.UseVisualStyleBackColor = True
        '
        'blnAPOP
        '
        Me.blnAPOP.AutoSize = True
        Me.blnAPOP.Enabled = False
        Me.blnAPOP.ForeColor = System.Drawing.Color.Black
        Me.blnAPOP.Location = New System.Drawing.Point(159, 87)
        Me.blnAPOP.Name = "blnAPOP"
        Me.blnAPOP.Size = New System.Drawing.Size(15, 14)
        Me.blnAPOP.TabIndex = 4
        Me.blnAPOP.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(101, 89)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(9, 12)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "("
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(180, 89)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(9, 12)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = ")"
        '
        'strPOP_PWD
        '
        Me.strPOP_PWD.ForeColor = System.Drawing.Color.Black
        Me.strPOP_PWD.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.strPOP_PWD.Location = New System.Drawing.Point(106, 95)
        Me.strPOP_PWD.MaxLength = 100
        Me.strPOP_PWD.Name = "strPOP_PWD"
        Me.strPOP_PWD.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.strPOP_PWD.Size = New System.Drawing.Size(191, 19)
        Me.strPOP_PWD.TabIndex = 4
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 98)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(88, 12)
        Me.Label15.TabIndex = 34
        Me.Label15.Text = "ログインパスワード"
        '
        'strPOP_ID
        '
        Me.strPOP_ID.ForeColor = System.Drawing.Color.Black
        Me.strPOP_ID.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.strPOP_ID.Location = New System.Drawing.Point(107, 70)
        Me.strPOP_ID.MaxLength = 100
        Me.strPOP_ID.Name = "strPOP_ID"
        Me.strPOP_ID.Size = New System.Drawing.Size(191, 19)
        Me.strPOP_ID.TabIndex = 3
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 66)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(52, 12)
        Me.Label16.TabIndex = 32
        Me.Label16.Text = "ログインID"
        '
        'strPOP_Port
        '
        Me.strPOP_Port.ForeColor = System.Drawing.Color.Black
        Me.strPOP_Port.Location = New System.Drawing.Point(145, 45)
        Me.strPOP_Port.MaxLength = 5
        Me.strPOP_Port.Name = "strPOP_Port"
        Me.strPOP_Port.Size = New System.Drawing.Size(40, 19)
        Me.strPOP_Port.TabIndex = 2
        Me.strPOP_Port.Text = "110"
        Me.strPOP_Port.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(106, 48)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(33, 12)
        Me.Label17.TabIndex = 30
        Me.Label17.Text = "ポート"
        '
        'strPOP_Server
        '
        Me.strPOP_Server.ForeColor = System.Drawing.Color.Black
        Me.strPOP_Server.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.strPOP_Server.Location = New System.Drawing.Point(106, 18)
        Me.strPOP_Server.MaxLength = 100
        Me.strPOP_Server.Name = "strPOP_Server"
        Me.strPOP_Server.Size = New System.Drawing.Size(191, 19)
        Me.strPOP_Server.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(5, 21)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(69, 12)
        Me.Label18.TabIndex = 28
        Me.Label18.Text = "受信サーバー"
        '
        'grpRcv
        '
        Me.grpRcv.Controls.Add(Me.strPOP_PWD)
        Me.grpRcv.Controls.Add(Me.Label15)
        Me.grpRcv.Controls.Add(Me.strPOP_ID)
        Me.grpRcv.Controls.Add(Me.Label16)
        Me.grpRcv.Controls.Add(Me.strPOP_Port)
        Me.grpRcv.Controls.Add(Me.Label17)
        Me.grpRcv.Controls.Add(Me.strPOP_Server)
        Me.grpRcv.Controls.Add(Me.Label18)
        Me.grpRcv.Enabled = False
        Me.grpRcv.Location = New System.Drawing.Point(351, 307)
        Me.grpRcv.Name = "grpRcv"
        Me.grpRcv.Size = New System.Drawing.Size(304, 121)
        Me.grpRcv.TabIndex = 5
        Me.grpRcv.TabStop = False
        '
        'strID
        '
        Me.strID.ForeColor = System.Drawing.Color.Black
        Me.strID.Location = New System.Drawing.Point(0, 122)
        Me.strID.MaxLength = 100
        Me.strID.Name = "strID"
        Me.strID.Size = New System.Drawing.Size(22, 19)
        Me.strID.TabIndex = 37
        Me.strID.TabStop = False
        Me.strID.Text = "ID"
        Me.strID.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(8, 31)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(53, 12)
        Me.Label19.TabIndex = 38
        Me.Label19.Text = "送信単位"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(139, 31)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 12)
        Me.Label20.TabIndex = 39
        Me.Label20.Text = "送信間隔"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(113, 30)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(17, 12)
        Me.Label21.TabIndex = 40
        Me.Label21.Text = "件"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(249, 30)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(17, 12)
        Me.Label22.TabIndex = 41
        Me.Label22.Text = "秒"
        '
        'strSMTP_MailCnt
        '
        Me.strSMTP_MailCnt.ForeColor = System.Drawing.Color.Black
        Me.strSMTP_MailCnt.Location = New System.Drawing.Point(67, 27)
        Me.strSMTP_MailCnt.MaxLength = 5
        Me.strSMTP_MailCnt.Name = "strSMTP_MailCnt"
        Me.strSMTP_MailCnt.Size = New System.Drawing.Size(40, 19)
        Me.strSMTP_MailCnt.TabIndex = 1
        Me.strSMTP_MailCnt.Text = "25"
        Me.strSMTP_MailCnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'strSMTP_Interval
        '
        Me.strSMTP_Interval.ForeColor = System.Drawing.Color.Black
        Me.strSMTP_Interval.Location = New System.Drawing.Point(198, 28)
        Me.strSMTP_Interval.MaxLength = 5
        Me.strSMTP_Interval.Name = "strSMTP_Interval"
        Me.strSMTP_Interval.Size = New System.Drawing.Size(40, 19)
        Me.strSMTP_Interval.TabIndex = 2
        Me.strSMTP_Interval.Text = "25"
        Me.strSMTP_Interval.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.strSMTP_PWD)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.strSMTP_Server)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.strSMTP_Port)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.strSMTP_ID)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 196)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(325, 113)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.blnAPOP)
        Me.GroupBox2.Controls.Add(Me.blnPOP)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.cmbSSLTLS)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.cmbAuth)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Location = New System.Drawing.Point(351, 196)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(304, 113)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.strSMTP_Interval)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.strSMTP_MailCnt)
        Me.GroupBox3.Location = New System.Drawing.Point(9, 308)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(325, 119)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        '
        'frmAccountSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(661, 469)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.strID)
        Me.Controls.Add(Me.grpRcv)
        Me.Controls.Add(Me.strMailAdress)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.strAccountName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAccountSet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmAccountSet"
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.DataGridView1, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.strAccountName, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.strMailAdress, 0)
        Me.Controls.SetChildIndex(Me.grpRcv, 0)
        Me.Controls.SetChildIndex(Me.strID, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.GroupBox2, 0)
        Me.Controls.SetChildIndex(Me.GroupBox3, 0)
        Me.Panel1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpRcv.ResumeLayout(False)
        Me.grpRcv.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents strAccountName As System.Windows.Forms.TextBox
    Friend WithEvents strMailAdress As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents strSMTP_Server As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents strSMTP_Port As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents strSMTP_ID As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents strSMTP_PWD As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbAuth As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbSSLTLS As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents blnPOP As System.Windows.Forms.CheckBox
    Friend WithEvents blnAPOP As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents strPOP_PWD As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents strPOP_ID As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents strPOP_Port As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents strPOP_Server As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents grpRcv As System.Windows.Forms.GroupBox
    Friend WithEvents strID As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents strSMTP_MailCnt As System.Windows.Forms.TextBox
    Friend WithEvents strSMTP_Interval As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Account_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MailAdress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SMTP_Server As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SMTP_Port As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SMTP_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SMTP_PWD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SMTP_Auth As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SMTP_SSL_TLS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SMTP_MailCnt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SMTP_Interval As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SMTP_POPAuth As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SMTP_APOP As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents POP_Server As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents POP_Port As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents POP_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents POP_PWD As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
