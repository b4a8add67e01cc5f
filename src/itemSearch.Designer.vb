<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class itemSearch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(itemSearch))
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ListBoxItem = New System.Windows.Forms.ListBox()
        Me.Label_title = New System.Windows.Forms.Label()
        Me.TextBoxItemName = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(120, 244)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(52, 25)
        Me.Button3.TabIndex = 11
        Me.Button3.Text = "決定"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button_Cancel
        '
        Me.Button_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Cancel.Location = New System.Drawing.Point(4, 244)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(52, 25)
        Me.Button_Cancel.TabIndex = 10
        Me.Button_Cancel.Text = "中止"
        Me.Button_Cancel.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(128, 24)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(44, 23)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "検索"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ListBoxItem
        '
        Me.ListBoxItem.FormattingEnabled = True
        Me.ListBoxItem.ItemHeight = 17
        Me.ListBoxItem.Location = New System.Drawing.Point(4, 52)
        Me.ListBoxItem.Name = "ListBoxItem"
        Me.ListBoxItem.Size = New System.Drawing.Size(168, 191)
        Me.ListBoxItem.TabIndex = 8
        '
        'Label_title
        '
        Me.Label_title.AutoSize = True
        Me.Label_title.Location = New System.Drawing.Point(4, 4)
        Me.Label_title.Name = "Label_title"
        Me.Label_title.Size = New System.Drawing.Size(63, 17)
        Me.Label_title.TabIndex = 7
        Me.Label_title.Text = "アイテム名"
        '
        'TextBoxItemName
        '
        Me.TextBoxItemName.Location = New System.Drawing.Point(4, 24)
        Me.TextBoxItemName.Name = "TextBoxItemName"
        Me.TextBoxItemName.Size = New System.Drawing.Size(124, 24)
        Me.TextBoxItemName.TabIndex = 6
        '
        'itemSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Cancel
        Me.ClientSize = New System.Drawing.Size(175, 271)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ListBoxItem)
        Me.Controls.Add(Me.Label_title)
        Me.Controls.Add(Me.TextBoxItemName)
        Me.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.Name = "itemSearch"
        Me.Text = "itemSearch"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button3 As Button
    Friend WithEvents Button_Cancel As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents ListBoxItem As ListBox
    Friend WithEvents Label_title As Label
    Friend WithEvents TextBoxItemName As TextBox
End Class
