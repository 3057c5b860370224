<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm02Filter
    Inherits eBoy2017.frm00BASE

    'フォームがコンポーネントの一覧をクリーンアップするのに dispose をオーバーライドします。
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm02Filter))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Btn = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.btnUP = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Filter_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OrderNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AND_OR = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.項目 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.条件 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.値 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmbFilterName = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.strFilter = New System.Windows.Forms.TextBox()
        Me.strWhereALL = New System.Windows.Forms.TextBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button7)
        Me.Panel1.Location = New System.Drawing.Point(0, 253)
        Me.Panel1.Size = New System.Drawing.Size(537, 36)
        Me.Panel1.Controls.SetChildIndex(Me.Button7, 0)
        Me.Panel1.Controls.SetChildIndex(Me.Button1, 0)
        Me.Panel1.Controls.SetChildIndex(Me.Button2, 0)
        Me.Panel1.Controls.SetChildIndex(Me.Button3, 0)
        Me.Panel1.Controls.SetChildIndex(Me.Button4, 0)
        Me.Panel1.Controls.SetChildIndex(Me.Button5, 0)
        Me.Panel1.Controls.SetChildIndex(Me.Button6, 0)
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToOrderColumns = True
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Btn, Me.btnUP, Me.ID, Me.Filter_Name, Me.OrderNo, Me.AND_OR, Me.項目, Me.条件, Me.値})
        Me.DataGridView1.Location = New System.Drawing.Point(12, 69)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(516, 178)
        Me.DataGridView1.TabIndex = 2
        '
        'Btn
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle7.NullValue = "削除"
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.White
        Me.Btn.DefaultCellStyle = DataGridViewCellStyle7
        Me.Btn.HeaderText = ""
        Me.Btn.Name = "Btn"
        Me.Btn.Text = "削除"
        Me.Btn.UseColumnTextForButtonValue = True
        Me.Btn.Width = 50
        '
        'btnUP
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle8.NullValue = "上へ"
        Me.btnUP.DefaultCellStyle = DataGridViewCellStyle8
        Me.btnUP.HeaderText = ""
        Me.btnUP.Name = "btnUP"
        Me.btnUP.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.btnUP.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.btnUP.Text = "上へ"
        Me.btnUP.Visible = False
        Me.btnUP.Width = 50
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.Visible = False
        '
        'Filter_Name
        '
        Me.Filter_Name.DataPropertyName = "Filter_Name"
        Me.Filter_Name.HeaderText = "フィルター名"
        Me.Filter_Name.Name = "Filter_Name"
        Me.Filter_Name.Visible = False
        '
        'OrderNo
        '
        Me.OrderNo.DataPropertyName = "Order_No"
        Me.OrderNo.HeaderText = "OrderNo"
        Me.OrderNo.Name = "OrderNo"
        Me.OrderNo.Visible = False
        '
        'AND_OR
        '
        Me.AND_OR.DataPropertyName = "And_Or"
        DataGridViewCellStyle9.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.AND_OR.DefaultCellStyle = DataGridViewCellStyle9
        Me.AND_OR.HeaderText = "AND/OR"
        Me.AND_OR.Items.AddRange(New Object() {"", "AND", "OR"})
        Me.AND_OR.Name = "AND_OR"
        Me.AND_OR.Width = 60
        '
        '項目
        '
        Me.項目.DataPropertyName = "項目"
        DataGridViewCellStyle10.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.項目.DefaultCellStyle = DataGridViewCellStyle10
        Me.項目.HeaderText = "項目"
        Me.項目.Items.AddRange(New Object() {"姓", "名", "会社名", "部署", "役職", "敬称", "メールアドレス", "条件1", "条件2", "条件3", "条件4", "条件5", "条件6", "条件7", "条件8", "条件9", "条件10"})
        Me.項目.Name = "項目"
        Me.項目.Width = 120
        '
        '条件
        '
        Me.条件.DataPropertyName = "条件"
        DataGridViewCellStyle11.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.条件.DefaultCellStyle = DataGridViewCellStyle11
        Me.条件.HeaderText = "条件"
        Me.条件.Items.AddRange(New Object() {"等しい", "等しくない", "以上", "以下", "より大きい", "より小さい", "含む", "含まない"})
        Me.条件.Name = "条件"
        '
        '値
        '
        Me.値.DataPropertyName = "値"
        DataGridViewCellStyle12.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.値.DefaultCellStyle = DataGridViewCellStyle12
        Me.値.HeaderText = "値"
        Me.値.Name = "値"
        Me.値.Width = 200
        '
        'cmbFilterName
        '
        Me.cmbFilterName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmbFilterName.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbFilterName.ForeColor = System.Drawing.Color.Black
        Me.cmbFilterName.FormattingEnabled = True
        Me.cmbFilterName.Location = New System.Drawing.Point(12, 43)
        Me.cmbFilterName.Name = "cmbFilterName"
        Me.cmbFilterName.Size = New System.Drawing.Size(229, 21)
        Me.cmbFilterName.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cmbFilterName, "抽出条件を保存している場合はここで指定します。新規作成または保存不要の条件は「新規作成」を指定" & _
                "します。")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "フィルター名"
        '
        'strFilter
        '
        Me.strFilter.Location = New System.Drawing.Point(257, 25)
        Me.strFilter.Name = "strFilter"
        Me.strFilter.Size = New System.Drawing.Size(100, 19)
        Me.strFilter.TabIndex = 5
        Me.strFilter.Text = "キー：フィルター名"
        Me.strFilter.Visible = False
        '
        'strWhereALL
        '
        Me.strWhereALL.Location = New System.Drawing.Point(320, 25)
        Me.strWhereALL.Multiline = True
        Me.strWhereALL.Name = "strWhereALL"
        Me.strWhereALL.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.strWhereALL.Size = New System.Drawing.Size(210, 44)
        Me.strWhereALL.TabIndex = 6
        Me.strWhereALL.TabStop = False
        Me.strWhereALL.Visible = False
        '
        'Button7
        '
        Me.Button7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button7.Location = New System.Drawing.Point(450, 0)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(80, 36)
        Me.Button7.TabIndex = 6
        Me.Button7.Text = "抽出解除"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'frm02Filter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(537, 289)
        Me.Controls.Add(Me.cmbFilterName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.strFilter)
        Me.Controls.Add(Me.strWhereALL)
        Me.Controls.Add(Me.DataGridView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm02Filter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frm02AdressNote"
        Me.TopMost = True
        Me.Controls.SetChildIndex(Me.DataGridView1, 0)
        Me.Controls.SetChildIndex(Me.strWhereALL, 0)
        Me.Controls.SetChildIndex(Me.strFilter, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.cmbFilterName, 0)
        Me.Panel1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents cmbFilterName As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents strFilter As System.Windows.Forms.TextBox
    Friend WithEvents strWhereALL As System.Windows.Forms.TextBox
    Friend WithEvents Btn As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents btnUP As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Filter_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrderNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AND_OR As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents 項目 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents 条件 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents 値 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button7 As System.Windows.Forms.Button

End Class
