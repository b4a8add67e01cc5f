<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mainForm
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
        Me.L_player = New System.Windows.Forms.Label()
        Me.CoB_player = New System.Windows.Forms.ComboBox()
        Me.Button_read = New System.Windows.Forms.Button()
        Me.Button_player = New System.Windows.Forms.Button()
        Me.Button_itemBox = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button_write = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'L_player
        '
        Me.L_player.AutoSize = True
        Me.L_player.Enabled = False
        Me.L_player.Location = New System.Drawing.Point(11, 44)
        Me.L_player.Name = "L_player"
        Me.L_player.Size = New System.Drawing.Size(57, 15)
        Me.L_player.TabIndex = 7
        Me.L_player.Text = "PLAYER:"
        '
        'CoB_player
        '
        Me.CoB_player.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CoB_player.Enabled = False
        Me.CoB_player.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CoB_player.FormattingEnabled = True
        Me.CoB_player.Location = New System.Drawing.Point(69, 40)
        Me.CoB_player.Name = "CoB_player"
        Me.CoB_player.Size = New System.Drawing.Size(92, 23)
        Me.CoB_player.TabIndex = 6
        '
        'Button_read
        '
        Me.Button_read.Location = New System.Drawing.Point(12, 12)
        Me.Button_read.Name = "Button_read"
        Me.Button_read.Size = New System.Drawing.Size(152, 26)
        Me.Button_read.TabIndex = 5
        Me.Button_read.Text = "データ読込"
        Me.Button_read.UseVisualStyleBackColor = True
        '
        'Button_player
        '
        Me.Button_player.Enabled = False
        Me.Button_player.Location = New System.Drawing.Point(12, 69)
        Me.Button_player.Name = "Button_player"
        Me.Button_player.Size = New System.Drawing.Size(152, 26)
        Me.Button_player.TabIndex = 8
        Me.Button_player.Text = "プレイヤー編集"
        Me.Button_player.UseVisualStyleBackColor = True
        '
        'Button_itemBox
        '
        Me.Button_itemBox.Enabled = False
        Me.Button_itemBox.Location = New System.Drawing.Point(12, 125)
        Me.Button_itemBox.Name = "Button_itemBox"
        Me.Button_itemBox.Size = New System.Drawing.Size(152, 26)
        Me.Button_itemBox.TabIndex = 9
        Me.Button_itemBox.Text = "アイテムボックス編集"
        Me.Button_itemBox.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 293)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(152, 26)
        Me.Button1.TabIndex = 101
        Me.Button1.Text = "終了"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button_write
        '
        Me.Button_write.Enabled = False
        Me.Button_write.Location = New System.Drawing.Point(12, 265)
        Me.Button_write.Name = "Button_write"
        Me.Button_write.Size = New System.Drawing.Size(152, 26)
        Me.Button_write.TabIndex = 100
        Me.Button_write.Text = "データ保存"
        Me.Button_write.UseVisualStyleBackColor = True
        '
        'mainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(355, 328)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button_write)
        Me.Controls.Add(Me.Button_player)
        Me.Controls.Add(Me.Button_itemBox)
        Me.Controls.Add(Me.L_player)
        Me.Controls.Add(Me.CoB_player)
        Me.Controls.Add(Me.Button_read)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "mainForm"
        Me.Text = "MHXX_savedataEditor"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents L_player As Label
    Friend WithEvents CoB_player As ComboBox
    Friend WithEvents Button_read As Button
    Friend WithEvents Button_player As Button
    Friend WithEvents Button_itemBox As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Button_write As Button
End Class
