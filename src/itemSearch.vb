''' <summary>
''' A picker dialog that lets the user search one of several name lists and choose an entry. The
''' caller sets _targetMode before showing it and reads _selectOK, _selectedItemId and
''' _selectedItemNm after it closes. Load sets the title. Modes 2, 3, 6, 7 and 8 list every entry at
''' once. Modes 1 and 4 stay empty until a search runs. keywordSearch builds a two-column DataTable
''' bound to ListBoxItem. Button3, Enter in the list or a double-click copies the chosen row into
''' the result fields and closes the form.
''' </summary>
Public Class itemSearch

    '他フォーム呼出元からから設定される変数
    Public _targetMode As Integer
    ''' <summary>
    ''' Mode of the previous load of this instance; Load compares it with _targetMode to decide
    ''' whether the old list and search text are kept.
    ''' </summary>
    Public _targetModeNow As Integer
    Public _targetCtgId As String
    ''' <summary>
    ''' Value column (the key or id) of the chosen row; like _selectedItemNm, it is only meaningful
    ''' when _selectOK is True.
    ''' </summary>
    Public _selectedItemId As String
    Public _selectedItemNm As String
    ''' <summary>
    ''' False on every load and on cancel; set True only when a row is confirmed.
    ''' </summary>
    Public _selectOK As Boolean = False

    ''' <summary>
    ''' Rebuilds the list for the current mode from an empty table; a mode with no case, such as 5,
    ''' leaves the list empty; the return value is always True.
    ''' </summary>
    Private Function keywordSearch(s As String)

        ' DataSource must be cleared first, because Items cannot be modified while the list is
        ' bound.
        ListBoxItem.DataSource = Nothing
        ListBoxItem.Items.Clear()

        Dim wkItemNm As String

        Dim dt As DataTable = New DataTable()

        'テーブルスキーマ構築
        dt.Columns.Add("Display", GetType(System.String))
        ' Column order matters: the selection handlers read Display as index 0 and Value as index
        ' 1 of the selected DataRowView.
        dt.Columns.Add("Value", GetType(System.String))

        Select Case _targetMode
            Case 1
                'アイテム名
                Dim i As Integer
                ' _itemNm and _itemId are parallel, so index i ties each name to its id.
                For i = 0 To _itemCount - 1
                    wkItemNm = _itemNm(i)

                    ' Matches anywhere in the name: "ab" matches "xaby"; an empty keyword gives
                    ' IndexOf 0, so every entry is listed.
                    If wkItemNm.IndexOf(s) > -1 Then
                        dt.Rows.Add(wkItemNm, _itemId(i))
                    End If
                Next

            Case 2
                '装備分類名
                For Each key In __装備分類.Keys
                    wkItemNm = __装備分類(key)
                    If wkItemNm.IndexOf(s) > -1 Then
                        dt.Rows.Add(wkItemNm, key)
                    End If
                Next

            Case 3
                'スキル名
                For Each key In __スキル.Keys
                    wkItemNm = __スキル(key)
                    If wkItemNm.IndexOf(s) > -1 Then
                        dt.Rows.Add(wkItemNm, key)
                    End If
                Next

            Case 4
                '装飾品
                For Each key In __装飾品.Keys
                    wkItemNm = __装飾品(key)
                    If wkItemNm.IndexOf(s) > -1 Then
                        dt.Rows.Add(wkItemNm, key)
                    End If
                Next

            Case 6
                '出土フラグ
                For Each key In __出土.Keys
                    wkItemNm = __出土(key)
                    If wkItemNm.IndexOf(s) > -1 Then
                        dt.Rows.Add(wkItemNm, key)
                    End If
                Next


            Case 7
                'サポート行動
                For Each key In __サポート行動.Keys
                    wkItemNm = __サポート行動(key)
                    If wkItemNm.IndexOf(s) > -1 Then
                        dt.Rows.Add(wkItemNm, key)
                    End If
                Next


            Case 8
                'オトモスキル
                For Each key In __オトモスキル.Keys
                    wkItemNm = __オトモスキル(key)
                    If wkItemNm.IndexOf(s) > -1 Then
                        dt.Rows.Add(wkItemNm, key)
                    End If
                Next

        End Select

        'DBバインド
        With Me.ListBoxItem
            .ValueMember = "Value"
            .DisplayMember = "Display"
            .DataSource = dt
        End With

        Return (True)

    End Function

    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click
        _selectOK = False
        Me.Close()
    End Sub

    '検索ボタン押下
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        keywordSearch(TextBoxItemName.Text)
        ' Focus moves to the list so that Enter there confirms through ListBoxItem_KeyPress.
        ListBoxItem.Focus()

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' With nothing selected the form simply stays open.
        If ListBoxItem.SelectedIndex > -1 Then
            _selectedItemId = ListBoxItem.SelectedItem(1)
            _selectedItemNm = ListBoxItem.SelectedItem(0)
            _selectOK = True
            Close()
        End If
    End Sub

    Private Sub itemSearch_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Cleared so a selection from an earlier showing is not reported again.
        _selectOK = False

        '前回と異なるtarget modeに切り替わっていた場合、一旦リストボックスをクリアする
        If _targetModeNow <> _targetMode Then
            ListBoxItem.DataSource = Nothing
            ListBoxItem.Items.Clear()
            TextBoxItemName.Text = ""
        End If

        _targetModeNow = _targetMode

        Select Case _targetMode
            Case 1
                'アイテム名
                Label_title.Text = "アイテム名"

            Case 2
                '装備分類名
                Label_title.Text = "装備分類"
                ' An empty keyword matches every entry, so the whole list shows immediately.
                keywordSearch("")
                Me.ActiveControl = ListBoxItem

            Case 3
                'スキル名
                Label_title.Text = "スキル名"
                keywordSearch("")
                Me.ActiveControl = ListBoxItem

            Case 4
                '装飾品
                Label_title.Text = "装飾品名"

            Case 6
                '出土フラグ
                Label_title.Text = "出土フラグ"
                keywordSearch("")
                Me.ActiveControl = ListBoxItem

            Case 7
                'サポート行動
                Label_title.Text = "サポート行動"
                keywordSearch("")
                Me.ActiveControl = ListBoxItem

            Case 8
                'オトモスキル
                Label_title.Text = "オトモスキル"
                keywordSearch("")
                Me.ActiveControl = ListBoxItem

            Case Else

        End Select
    End Sub

    Private Sub TextBoxItemName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxItemName.KeyPress
        ' ChrW(13) is Enter, which runs the search.
        If (e.KeyChar = ChrW(13)) Then
            Me.Button1.PerformClick()
        End If
    End Sub

    Private Sub ListBoxItem_DoubleClick(sender As Object, e As EventArgs) Handles ListBoxItem.DoubleClick
        'クリックされたリストボックスを取得する
        Dim lb As ListBox = DirectCast(sender, ListBox)
        '選択されたインデックスを取得する
        Dim idx As Integer = lb.SelectedIndex

        ' A double-click on empty space with no selection does nothing.
        If idx > -1 Then
            _selectedItemId = lb.SelectedItem(1)
            _selectedItemNm = lb.SelectedItem(0)
            _selectOK = True
            Close()
        End If

    End Sub

    Private Sub ListBoxItem_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ListBoxItem.KeyPress
        If (e.KeyChar = ChrW(13)) Then
            Me.Button3.PerformClick()
        End If
    End Sub
End Class
