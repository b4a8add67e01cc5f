<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class itemBoxList
    Inherits System.Windows.Forms.Form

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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(itemBoxList))
        Me.Label_playerName = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.col_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_btn = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.col_num = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button_auto = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CB_Rand = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CB_40 = New System.Windows.Forms.CheckBox()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_playerName
        '
        Me.Label_playerName.AutoSize = True
        Me.Label_playerName.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_playerName.Location = New System.Drawing.Point(72, 10)
        Me.Label_playerName.Name = "Label_playerName"
        Me.Label_playerName.Size = New System.Drawing.Size(77, 12)
        Me.Label_playerName.TabIndex = 77
        Me.Label_playerName.Text = "　　　　　　　　"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 12)
        Me.Label1.TabIndex = 78
        Me.Label1.Text = "プレイヤー："
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col_no, Me.col_id, Me.col_name, Me.col_btn, Me.col_num})
        Me.DataGridView1.Location = New System.Drawing.Point(8, 30)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(356, 488)
        Me.DataGridView1.TabIndex = 82
        '
        'col_no
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.col_no.DefaultCellStyle = DataGridViewCellStyle1
        Me.col_no.HeaderText = "No"
        Me.col_no.Name = "col_no"
        Me.col_no.ReadOnly = True
        Me.col_no.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.col_no.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_no.Width = 48
        '
        'col_id
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.col_id.DefaultCellStyle = DataGridViewCellStyle2
        Me.col_id.HeaderText = "ID"
        Me.col_id.Name = "col_id"
        Me.col_id.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.col_id.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_id.Width = 48
        '
        'col_name
        '
        Me.col_name.HeaderText = "名称"
        Me.col_name.Name = "col_name"
        Me.col_name.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.col_name.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_name.Width = 160
        '
        'col_btn
        '
        Me.col_btn.HeaderText = "検"
        Me.col_btn.Name = "col_btn"
        Me.col_btn.ReadOnly = True
        Me.col_btn.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.col_btn.Width = 32
        '
        'col_num
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.col_num.DefaultCellStyle = DataGridViewCellStyle3
        Me.col_num.HeaderText = "　数"
        Me.col_num.Name = "col_num"
        Me.col_num.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.col_num.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_num.Width = 48
        '
        'Button_auto
        '
        Me.Button_auto.Location = New System.Drawing.Point(288, 2)
        Me.Button_auto.Name = "Button_auto"
        Me.Button_auto.Size = New System.Drawing.Size(75, 23)
        Me.Button_auto.TabIndex = 83
        Me.Button_auto.Text = "一括設定"
        Me.Button_auto.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Location = New System.Drawing.Point(144, 522)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 26)
        Me.Button1.TabIndex = 84
        Me.Button1.Text = "閉じる"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CB_Rand
        '
        Me.CB_Rand.AutoSize = True
        Me.CB_Rand.Location = New System.Drawing.Point(248, 4)
        Me.CB_Rand.Name = "CB_Rand"
        Me.CB_Rand.Size = New System.Drawing.Size(38, 21)
        Me.CB_Rand.TabIndex = 85
        Me.CB_Rand.Text = "乱"
        Me.CB_Rand.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(289, 522)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 26)
        Me.Button2.TabIndex = 86
        Me.Button2.Text = "一括入力＞"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(384, 53)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(296, 465)
        Me.TextBox1.TabIndex = 87
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(496, 522)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 26)
        Me.Button3.TabIndex = 88
        Me.Button3.Text = "一括登録"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(387, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(222, 18)
        Me.Label2.TabIndex = 89
        Me.Label2.Text = "※入力フォーマット　アイテム名✕数量"
        '
        'CB_40
        '
        Me.CB_40.AutoSize = True
        Me.CB_40.Location = New System.Drawing.Point(577, 526)
        Me.CB_40.Name = "CB_40"
        Me.CB_40.Size = New System.Drawing.Size(52, 21)
        Me.CB_40.TabIndex = 90
        Me.CB_40.Text = "40個"
        Me.CB_40.UseVisualStyleBackColor = True
        '
        'itemBoxList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button1
        Me.ClientSize = New System.Drawing.Size(685, 549)
        Me.Controls.Add(Me.CB_40)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.CB_Rand)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button_auto)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label_playerName)
        Me.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.Name = "itemBoxList"
        Me.Text = "アイテムボックス"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label_playerName As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Button_auto As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents CB_Rand As CheckBox
    Friend WithEvents col_no As DataGridViewTextBoxColumn
    Friend WithEvents col_id As DataGridViewTextBoxColumn
    Friend WithEvents col_name As DataGridViewTextBoxColumn
    Friend WithEvents col_btn As DataGridViewButtonColumn
    Friend WithEvents col_num As DataGridViewTextBoxColumn
    Friend WithEvents Button2 As Button
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Button3 As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents CB_40 As CheckBox
End Class
