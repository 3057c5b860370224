<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm03MainList
    Inherits eBoy2017.frm00BASE

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm03MainList))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnNewAdress = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rdoTEST = New System.Windows.Forms.RadioButton()
        Me.rdoNow = New System.Windows.Forms.RadioButton()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdoHold = New System.Windows.Forms.RadioButton()
        Me.rdoSend = New System.Windows.Forms.RadioButton()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.btnShow = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.sts = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chk_Send = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.姓 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.名 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.会社名 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.部署 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.役職 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.敬称 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.メールアドレス = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.条件1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.条件2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.条件3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.条件4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.条件5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.条件6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.条件7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.条件8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.条件9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.条件10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.lblFromAdress = New System.Windows.Forms.Label()
        Me.txtAttachFile = New System.Windows.Forms.TextBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.txtSubject = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbSendmail = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.txtBCC = New System.Windows.Forms.TextBox()
        Me.txtCC = New System.Windows.Forms.TextBox()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.CCメールアドレス = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CC姓 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CC名 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CC会社名 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.OFDialog = New System.Windows.Forms.OpenFileDialog()
        Me.SFDialog = New System.Windows.Forms.SaveFileDialog()
        Me.lblProgress = New System.Windows.Forms.Label()
        Me.BelleroStreamLabel1 = New MyControl.belleroStreamLabel()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button5
        '
        Me.Button5.TabIndex = 200
        '
        'Button4
        '
        Me.Button4.TabIndex = 100
        '
        'Button3
        '
        Me.Button3.TabIndex = 13
        '
        'Button2
        '
        Me.Button2.BackgroundImage = CType(resources.GetObject("Button2.BackgroundImage"), System.Drawing.Image)
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button2.TabIndex = 12
        '
        'Button1
        '
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.TabIndex = 15
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BelleroStreamLabel1)
        Me.Panel1.Location = New System.Drawing.Point(0, 513)
        Me.Panel1.Size = New System.Drawing.Size(680, 36)
        Me.Panel1.TabIndex = 50
        Me.Panel1.Controls.SetChildIndex(Me.Button1, 0)
        Me.Panel1.Controls.SetChildIndex(Me.BelleroStreamLabel1, 0)
        Me.Panel1.Controls.SetChildIndex(Me.Button2, 0)
        Me.Panel1.Controls.SetChildIndex(Me.Button3, 0)
        Me.Panel1.Controls.SetChildIndex(Me.Button4, 0)
        Me.Panel1.Controls.SetChildIndex(Me.Button5, 0)
        Me.Panel1.Controls.SetChildIndex(Me.Button6, 0)
        '
        'Button6
        '
        Me.Button6.BackgroundImage = CType(resources.GetObject("Button6.BackgroundImage"), System.Drawing.Image)
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button6.TabIndex = 14
        '
        'btnNewAdress
        '
        Me.btnNewAdress.BackColor = System.Drawing.Color.Transparent
        Me.btnNewAdress.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNewAdress.ForeColor = System.Drawing.Color.Black
        Me.btnNewAdress.Location = New System.Drawing.Point(529, 39)
        Me.btnNewAdress.Name = "btnNewAdress"
        Me.btnNewAdress.Size = New System.Drawing.Size(135, 30)
        Me.btnNewAdress.TabIndex = 10
        Me.btnNewAdress.Text = "アドレス帳管理"
        Me.btnNewAdress.UseVisualStyleBackColor = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(0, 27)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(678, 471)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.Button17)
        Me.TabPage1.Controls.Add(Me.Button16)
        Me.TabPage1.Controls.Add(Me.Button13)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.Button12)
        Me.TabPage1.Controls.Add(Me.Button10)
        Me.TabPage1.Controls.Add(Me.Button9)
        Me.TabPage1.Controls.Add(Me.btnShow)
        Me.TabPage1.Controls.Add(Me.DataGridView1)
        Me.TabPage1.Controls.Add(Me.btnNewAdress)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(670, 445)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "送信先リスト"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rdoTEST)
        Me.GroupBox2.Controls.Add(Me.rdoNow)
        Me.GroupBox2.Location = New System.Drawing.Point(285, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(97, 55)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        '
        'rdoTEST
        '
        Me.rdoTEST.AutoSize = True
        Me.rdoTEST.Location = New System.Drawing.Point(12, 33)
        Me.rdoTEST.Name = "rdoTEST"
        Me.rdoTEST.Size = New System.Drawing.Size(73, 16)
        Me.rdoTEST.TabIndex = 1
        Me.rdoTEST.TabStop = True
        Me.rdoTEST.Text = "テスト送信"
        Me.rdoTEST.UseVisualStyleBackColor = True
        '
        'rdoNow
        '
        Me.rdoNow.AutoSize = True
        Me.rdoNow.Checked = True
        Me.rdoNow.Location = New System.Drawing.Point(12, 14)
        Me.rdoNow.Name = "rdoNow"
        Me.rdoNow.Size = New System.Drawing.Size(59, 16)
        Me.rdoNow.TabIndex = 0
        Me.rdoNow.TabStop = True
        Me.rdoNow.Text = "本送信"
        Me.rdoNow.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button17.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button17.Location = New System.Drawing.Point(455, 39)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(68, 30)
        Me.Button17.TabIndex = 8
        Me.Button17.Text = "エラー"
        Me.Button17.UseVisualStyleBackColor = True
        Me.Button17.Visible = False
        '
        'Button16
        '
        Me.Button16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button16.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button16.Location = New System.Drawing.Point(388, 39)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(68, 30)
        Me.Button16.TabIndex = 7
        Me.Button16.Text = "送信済み"
        Me.Button16.UseVisualStyleBackColor = True
        Me.Button16.Visible = False
        '
        'Button13
        '
        Me.Button13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button13.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button13.Location = New System.Drawing.Point(529, 10)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(135, 30)
        Me.Button13.TabIndex = 9
        Me.Button13.Text = "ログフォルダーをオープン"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdoHold)
        Me.GroupBox1.Controls.Add(Me.rdoSend)
        Me.GroupBox1.Location = New System.Drawing.Point(185, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(93, 55)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'rdoHold
        '
        Me.rdoHold.AutoSize = True
        Me.rdoHold.Location = New System.Drawing.Point(12, 33)
        Me.rdoHold.Name = "rdoHold"
        Me.rdoHold.Size = New System.Drawing.Size(71, 16)
        Me.rdoHold.TabIndex = 1
        Me.rdoHold.TabStop = True
        Me.rdoHold.Text = "送信保留"
        Me.rdoHold.UseVisualStyleBackColor = True
        '
        'rdoSend
        '
        Me.rdoSend.AutoSize = True
        Me.rdoSend.Checked = True
        Me.rdoSend.Location = New System.Drawing.Point(12, 14)
        Me.rdoSend.Name = "rdoSend"
        Me.rdoSend.Size = New System.Drawing.Size(74, 16)
        Me.rdoSend.TabIndex = 0
        Me.rdoSend.TabStop = True
        Me.rdoSend.Text = "すぐに送信"
        Me.rdoSend.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button12.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button12.Location = New System.Drawing.Point(388, 10)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(135, 30)
        Me.Button12.TabIndex = 6
        Me.Button12.Text = "送信保留をオープン"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button10.Location = New System.Drawing.Point(91, 39)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(79, 23)
        Me.Button10.TabIndex = 2
        Me.Button10.Text = "全て解除"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button9.Location = New System.Drawing.Point(6, 39)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(79, 23)
        Me.Button9.TabIndex = 1
        Me.Button9.Text = "全て選択"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'btnShow
        '
        Me.btnShow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnShow.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnShow.Location = New System.Drawing.Point(7, 3)
        Me.btnShow.Name = "btnShow"
        Me.btnShow.Size = New System.Drawing.Size(163, 33)
        Me.btnShow.TabIndex = 0
        Me.btnShow.Text = "送信先表示"
        Me.btnShow.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sts, Me.chk_Send, Me.ID, Me.姓, Me.名, Me.会社名, Me.部署, Me.役職, Me.敬称, Me.メールアドレス, Me.条件1, Me.条件2, Me.条件3, Me.条件4, Me.条件5, Me.条件6, Me.条件7, Me.条件8, Me.条件9, Me.条件10})
        Me.DataGridView1.Location = New System.Drawing.Point(3, 71)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(661, 380)
        Me.DataGridView1.TabIndex = 11
        Me.DataGridView1.TabStop = False
        '
        'sts
        '
        Me.sts.DataPropertyName = "sts"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.sts.DefaultCellStyle = DataGridViewCellStyle1
        Me.sts.HeaderText = ""
        Me.sts.Name = "sts"
        Me.sts.ReadOnly = True
        Me.sts.Width = 25
        '
        'chk_Send
        '
        Me.chk_Send.DataPropertyName = "chk_Send"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.NullValue = False
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chk_Send.DefaultCellStyle = DataGridViewCellStyle2
        Me.chk_Send.HeaderText = "送信"
        Me.chk_Send.Name = "chk_Send"
        Me.chk_Send.Width = 30
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.Visible = False
        '
        '姓
        '
        Me.姓.DataPropertyName = "姓"
        Me.姓.HeaderText = "姓"
        Me.姓.Name = "姓"
        '
        '名
        '
        Me.名.DataPropertyName = "名"
        Me.名.HeaderText = "名"
        Me.名.Name = "名"
        '
        '会社名
        '
        Me.会社名.DataPropertyName = "会社名"
        Me.会社名.HeaderText = "会社名"
        Me.会社名.Name = "会社名"
        '
        '部署
        '
        Me.部署.DataPropertyName = "部署"
        Me.部署.HeaderText = "部署"
        Me.部署.Name = "部署"
        '
        '役職
        '
        Me.役職.DataPropertyName = "役職"
        Me.役職.HeaderText = "役職"
        Me.役職.Name = "役職"
        '
        '敬称
        '
        Me.敬称.DataPropertyName = "敬称"
        Me.敬称.HeaderText = "敬称"
        Me.敬称.Name = "敬称"
        '
        'メールアドレス
        '
        Me.メールアドレス.DataPropertyName = "メールアドレス"
        Me.メールアドレス.HeaderText = "メールアドレス"
        Me.メールアドレス.Name = "メールアドレス"
        '
        '条件1
        '
        Me.条件1.DataPropertyName = "条件1"
        Me.条件1.HeaderText = "条件1"
        Me.条件1.Name = "条件1"
        '
        '条件2
        '
        Me.条件2.DataPropertyName = "条件2"
        Me.条件2.HeaderText = "条件2"
        Me.条件2.Name = "条件2"
        '
        '条件3
        '
        Me.条件3.DataPropertyName = "条件3"
        Me.条件3.HeaderText = "条件3"
        Me.条件3.Name = "条件3"
        '
        '条件4
        '
        Me.条件4.DataPropertyName = "条件4"
        Me.条件4.HeaderText = "条件4"
        Me.条件4.Name = "条件4"
        '
        '条件5
        '
        Me.条件5.DataPropertyName = "条件5"
        Me.条件5.HeaderText = "条件5"
        Me.条件5.Name = "条件5"
        '
        '条件6
        '
        Me.条件6.DataPropertyName = "条件6"
        Me.条件6.HeaderText = "条件6"
        Me.条件6.Name = "条件6"
        '
        '条件7
        '
        Me.条件7.DataPropertyName = "条件7"
        Me.条件7.HeaderText = "条件7"
        Me.条件7.Name = "条件7"
        '
        '条件8
        '
        Me.条件8.DataPropertyName = "条件8"
        Me.条件8.HeaderText = "条件8"
        Me.条件8.Name = "条件8"
        '
        '条件9
        '
        Me.条件9.DataPropertyName = "条件9"
        Me.条件9.HeaderText = "条件9"
        Me.条件9.Name = "条件9"
        '
        '条件10
        '
        Me.条件10.DataPropertyName = "条件10"
        Me.条件10.HeaderText = "条件10"
        Me.条件10.Name = "条件10"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Button15)
        Me.TabPage2.Controls.Add(Me.Button14)
        Me.TabPage2.Controls.Add(Me.lblFromAdress)
        Me.TabPage2.Controls.Add(Me.txtAttachFile)
        Me.TabPage2.Controls.Add(Me.Button7)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.txtMessage)
        Me.TabPage2.Controls.Add(Me.txtSubject)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.cmbSendmail)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(670, 445)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "送信文・アカウント指定"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button15.Location = New System.Drawing.Point(8, 129)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(69, 23)
        Me.Button15.TabIndex = 9
        Me.Button15.Text = "読込"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button14.Location = New System.Drawing.Point(8, 100)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(69, 23)
        Me.Button14.TabIndex = 8
        Me.Button14.Text = "保存"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'lblFromAdress
        '
        Me.lblFromAdress.AutoSize = True
        Me.lblFromAdress.Location = New System.Drawing.Point(551, 13)
        Me.lblFromAdress.Name = "lblFromAdress"
        Me.lblFromAdress.Size = New System.Drawing.Size(79, 12)
        Me.lblFromAdress.TabIndex = 11
        Me.lblFromAdress.Text = "lblFromAdress"
        Me.lblFromAdress.Visible = False
        '
        'txtAttachFile
        '
        Me.txtAttachFile.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAttachFile.ForeColor = System.Drawing.Color.Black
        Me.txtAttachFile.Location = New System.Drawing.Point(85, 422)
        Me.txtAttachFile.Name = "txtAttachFile"
        Me.txtAttachFile.Size = New System.Drawing.Size(545, 19)
        Me.txtAttachFile.TabIndex = 6
        '
        'Button7
        '
        Me.Button7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button7.Location = New System.Drawing.Point(636, 422)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(28, 19)
        Me.Button7.TabIndex = 7
        Me.Button7.Text = "..."
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 425)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 12)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "添　　　　　付"
        '
        'txtMessage
        '
        Me.txtMessage.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMessage.ForeColor = System.Drawing.Color.Black
        Me.txtMessage.Location = New System.Drawing.Point(85, 61)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtMessage.Size = New System.Drawing.Size(579, 355)
        Me.txtMessage.TabIndex = 5
        '
        'txtSubject
        '
        Me.txtSubject.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSubject.ForeColor = System.Drawing.Color.Black
        Me.txtSubject.Location = New System.Drawing.Point(85, 36)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(545, 19)
        Me.txtSubject.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "本　　　　　文"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "件　　　　　名"
        '
        'cmbSendmail
        '
        Me.cmbSendmail.ForeColor = System.Drawing.Color.Black
        Me.cmbSendmail.FormattingEnabled = True
        Me.cmbSendmail.Location = New System.Drawing.Point(85, 10)
        Me.cmbSendmail.Name = "cmbSendmail"
        Me.cmbSendmail.Size = New System.Drawing.Size(452, 20)
        Me.cmbSendmail.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "送信アカウント"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.Button11)
        Me.TabPage3.Controls.Add(Me.txtBCC)
        Me.TabPage3.Controls.Add(Me.txtCC)
        Me.TabPage3.Controls.Add(Me.DataGridView2)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(670, 445)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "CC/BCC"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.DimGray
        Me.Label10.Location = New System.Drawing.Point(417, 267)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(157, 12)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "直接入力するか左の表より選択"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.DimGray
        Me.Label9.Location = New System.Drawing.Point(417, 113)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(157, 12)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "直接入力するか左の表より選択"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.DimGray
        Me.Label8.Location = New System.Drawing.Point(401, 246)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(125, 12)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "＊１行に１件　改行する。"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.DimGray
        Me.Label7.Location = New System.Drawing.Point(401, 92)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(125, 12)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "＊１行に１件　改行する。"
        '
        'Button11
        '
        Me.Button11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button11.Location = New System.Drawing.Point(335, 113)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(55, 23)
        Me.Button11.TabIndex = 1
        Me.Button11.Text = "→CC"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'txtBCC
        '
        Me.txtBCC.ForeColor = System.Drawing.Color.Black
        Me.txtBCC.Location = New System.Drawing.Point(403, 181)
        Me.txtBCC.Multiline = True
        Me.txtBCC.Name = "txtBCC"
        Me.txtBCC.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtBCC.Size = New System.Drawing.Size(257, 62)
        Me.txtBCC.TabIndex = 3
        '
        'txtCC
        '
        Me.txtCC.ForeColor = System.Drawing.Color.Black
        Me.txtCC.Location = New System.Drawing.Point(403, 27)
        Me.txtCC.Multiline = True
        Me.txtCC.Name = "txtCC"
        Me.txtCC.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtCC.Size = New System.Drawing.Size(261, 62)
        Me.txtCC.TabIndex = 2
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.ColumnHeadersVisible = False
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CCメールアドレス, Me.CC姓, Me.CC名, Me.CC会社名})
        Me.DataGridView2.Cursor = System.Windows.Forms.Cursors.PanEast
        Me.DataGridView2.Location = New System.Drawing.Point(6, 16)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.RowTemplate.Height = 21
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView2.Size = New System.Drawing.Size(323, 435)
        Me.DataGridView2.TabIndex = 0
        '
        'CCメールアドレス
        '
        Me.CCメールアドレス.DataPropertyName = "メールアドレス"
        Me.CCメールアドレス.HeaderText = "メールアドレス"
        Me.CCメールアドレス.Name = "CCメールアドレス"
        Me.CCメールアドレス.ReadOnly = True
        Me.CCメールアドレス.Width = 150
        '
        'CC姓
        '
        Me.CC姓.DataPropertyName = "姓"
        Me.CC姓.HeaderText = "CC姓"
        Me.CC姓.Name = "CC姓"
        Me.CC姓.ReadOnly = True
        Me.CC姓.Width = 80
        '
        'CC名
        '
        Me.CC名.DataPropertyName = "名"
        Me.CC名.HeaderText = "CC名"
        Me.CC名.Name = "CC名"
        Me.CC名.ReadOnly = True
        Me.CC名.Width = 80
        '
        'CC会社名
        '
        Me.CC会社名.DataPropertyName = "会社名"
        Me.CC会社名.HeaderText = "CC会社名"
        Me.CC会社名.Name = "CC会社名"
        Me.CC会社名.ReadOnly = True
        Me.CC会社名.Width = 80
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(369, 154)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "BCC"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(369, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(21, 12)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "CC"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(4, 500)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(669, 12)
        Me.ProgressBar1.TabIndex = 7
        '
        'lblProgress
        '
        Me.lblProgress.AutoSize = True
        Me.lblProgress.BackColor = System.Drawing.Color.Transparent
        Me.lblProgress.Location = New System.Drawing.Point(298, 501)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(44, 12)
        Me.lblProgress.TabIndex = 51
        Me.lblProgress.Text = "Label12"
        Me.lblProgress.Visible = False
        '
        'BelleroStreamLabel1
        '
        Me.BelleroStreamLabel1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BelleroStreamLabel1.Location = New System.Drawing.Point(231, 11)
        Me.BelleroStreamLabel1.Message = "株式会社pelvator"
        Me.BelleroStreamLabel1.Message_Direction = "T"
        Me.BelleroStreamLabel1.Name = "BelleroStreamLabel1"
        Me.BelleroStreamLabel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BelleroStreamLabel1.Size = New System.Drawing.Size(451, 22)
        Me.BelleroStreamLabel1.Stream_Direction = "R"
        Me.BelleroStreamLabel1.Stream_Interval = CType(300, Long)
        Me.BelleroStreamLabel1.TabIndex = 37
        '
        'frm03MainList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(680, 549)
        Me.Controls.Add(Me.lblProgress)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm03MainList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frm03MainList"
        Me.Controls.SetChildIndex(Me.ProgressBar1, 0)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.lblProgress, 0)
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnNewAdress As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbSendmail As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtAttachFile As System.Windows.Forms.TextBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnShow As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents txtBCC As System.Windows.Forms.TextBox
    Friend WithEvents txtCC As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents CCメールアドレス As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CC姓 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CC名 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CC会社名 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblFromAdress As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoHold As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSend As System.Windows.Forms.RadioButton
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents sts As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chk_Send As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 姓 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 名 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 会社名 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 部署 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 役職 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 敬称 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents メールアドレス As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 条件1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 条件2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 条件3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 条件4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 条件5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 条件6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 条件7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 条件8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 条件9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 条件10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents OFDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SFDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents BelleroStreamLabel1 As MyControl.belleroStreamLabel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoTEST As System.Windows.Forms.RadioButton
    Friend WithEvents rdoNow As System.Windows.Forms.RadioButton
End Class
