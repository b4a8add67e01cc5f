' Edits the 1400-entry item box stored in the __buffer byte array for slot __nowSlot. On load,
' buffer2list unpacks the slot's packed bits into _itemIdArr and _itemCntArr, and outputData fills
' DataGridView1 from them with one row per entry; on close, list2buffer packs the arrays back into
' the same bytes. In between, grid events keep the arrays in step with edits: CellEndEdit resolves
' an ID, name or count typed into a row, and the search dialog, the Delete key and bulk input
' (parsed by analyzeItemData) set rows directly. Row i of the grid and entry i of both arrays are
' treated as the same item throughout.
Imports System.Windows.Forms
Imports System.Environment

Public Class itemBoxList
    ''' <summary>
    ''' One Random is kept for the form's life, so repeated getMaxCnt calls draw from a single
    ''' sequence instead of seeding a new generator each time.
    ''' </summary>
    Dim _rnd As New Random

    ' ------------------------------------------------------------------------------
    ' 終了時にbufferへ反映
    ' ------------------------------------------------------------------------------
    Private Sub itemBoxList_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        '----------------------------------------------------------------------------------
        ' bufferに編集内容を反映
        '----------------------------------------------------------------------------------
        list2buffer(__nowSlot)
    End Sub

    ' ------------------------------------------------------------------------------
    ' ロード時
    ' ------------------------------------------------------------------------------
    Private Sub itemBoxList_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Starts collapsed at width 390 with the bulk-input box and its button disabled, the state
        ' Button2_Click toggles back to. Below, buffer2list must run before outputData, because
        ' outputData only displays what is already in the arrays.
        Me.Width = 390
        TextBox1.Enabled = False
        Button3.Enabled = False
        Button2.Text = "一括入力≫"

        '----------------------------------------------------------------------------------
        ' プレーヤーの名前を変数から取得して表示
        '----------------------------------------------------------------------------------
        Label_playerName.Text = __nowPlayerName

        '----------------------------------------------------------------------------------
        ' DataGridView初期値セット
        '----------------------------------------------------------------------------------
        DataGridView1.RowHeadersVisible = False
        DataGridView1.ColumnHeadersDefaultCellStyle.Font = New Font("メイリオ", 7, FontStyle.Regular)

        '----------------------------------------------------------------------------------
        ' アイテムボックスデータを変数へセット
        '----------------------------------------------------------------------------------
        buffer2list(__nowSlot)

        '----------------------------------------------------------------------------------
        ' DataGridにデータ表示
        '----------------------------------------------------------------------------------
        outputData()
    End Sub

    ' ------------------------------------------------------------------------------
    ' DataGridView1のセルをクリック
    ' ------------------------------------------------------------------------------
    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        '----------------------------------------------------------------------------------
        ' sender = DataGridView1 : セルがクリックされた時
        '          DataGridViewCellEventArgs : 行、列のインデックスを受ける
        '----------------------------------------------------------------------------------
        Dim dg As DataGridView = CType(sender, DataGridView)
        Dim cnt As Integer
        '----------------------------------------------------------------------------------
        ' クリックされたセルの列名がcol_btnかどうか
        '----------------------------------------------------------------------------------
        If dg.CurrentCell.OwningColumn.Name = "col_btn" Then
            '----------------------------------------------------------------------------------
            ' アイテム検索画面（所持モード）
            '----------------------------------------------------------------------------------
            itemSearch._targetMode = 1
            ' Cleared before the modal dialog opens, so an empty value afterward means no item was
            ' chosen and the row is left untouched.
            itemSearch._selectedItemId = ""
            itemSearch.ShowDialog()
            '----------------------------------------------------------------------------------
            ' 選択結果をセット
            '----------------------------------------------------------------------------------
            If itemSearch._selectedItemId <> "" Then
                ' Assigning cell values does not raise CellEndEdit. The forced edit cycle on the
                ' count cell below raises it, and that is where the ID and count reach _itemIdArr
                ' and _itemCntArr.
                dg(1, e.RowIndex).Value = itemSearch._selectedItemId
                dg(2, e.RowIndex).Value = itemSearch._selectedItemNm
                ' A numeric count already in the row is kept, so picking a new item does not reset
                ' it; a blank or text count falls back to getMaxCnt.
                If (IsNumeric(dg(4, e.RowIndex).Value)) Then
                    cnt = Val(dg(4, e.RowIndex).Value)
                Else
                    cnt = getMaxCnt()
                End If
                dg(4, e.RowIndex).Value = cnt
                ' Making the count cell current and running BeginEdit and EndEdit raises
                ' CellEndEdit for a column other than 1 on a row whose name is now set. The name
                ' branch there then looks up the new name and writes the ID and count.
                dg.CurrentCell = dg(4, e.RowIndex)
                dg.BeginEdit(True)
                dg.EditingControl.Text = cnt.ToString
                dg.EndEdit()
                dg.NotifyCurrentCellDirty(True)
            End If
        End If
    End Sub

    ' ------------------------------------------------------------------------------
    ' DataGridView1で編集終了時
    ' ------------------------------------------------------------------------------
    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        Dim wname, wid As String
        Dim index, cnt As Integer

        ' The count is read first for every branch and clamped to 0..99; for example 150 is stored
        ' as 99 and -3 as 0. A blank or non-numeric cell takes getMaxCnt instead.
        If (IsNumeric(DataGridView1(4, e.RowIndex).Value)) Then
            cnt = Val(StrConv(DataGridView1(4, e.RowIndex).Value, VbStrConv.Narrow))
            If cnt > 99 Then cnt = 99
            If cnt < 0 Then cnt = 0
        Else
            cnt = getMaxCnt()
        End If

        ' IDを直接いれた？
        If e.ColumnIndex = 1 Then
            ' Full-width digits are narrowed before Val, and text that is not a number gives 0. Any
            ' ID outside 0 to _itemId.Length - 1 becomes 0, the empty slot.
            wid = Val(StrConv(DataGridView1(1, e.RowIndex).Value, VbStrConv.Narrow))

            ' IDの範囲外？
            If (wid < 0 Or wid > (_itemId.Length - 1)) Then
                wid = 0
            End If

            ' 入れ物に反映
            DataGridView1(1, e.RowIndex).Value = wid
            ' The ID cell already shows the normalized value here, but if the ID is not found in
            ' _itemId, neither array changes.
            index = Array.IndexOf(_itemId, wid)
            ' A real item (index above 0) entered on a row whose count is 0 gets getMaxCnt, while
            ' the empty item at index 0 is always given count 0.
            If (index >= 0) Then
                ' 空に変更された？
                If wid = "0" Then cnt = 0
                ' 0から入力された？ かつ 数量がゼロの場合
                If index > 0 And DataGridView1(4, e.RowIndex).Value = 0 Then
                    cnt = getMaxCnt()
                End If
                wname = _itemNm(index)
                DataGridView1(2, e.RowIndex).Value = wname
                DataGridView1(4, e.RowIndex).Value = cnt
                _itemIdArr(e.RowIndex) = wid
                _itemCntArr(e.RowIndex) = cnt
            End If
            Exit Sub
        ElseIf (DataGridView1(2, e.RowIndex).Value <> "") Then
            ' アイテム名を直接いれた？
            index = Array.IndexOf(_itemNm, DataGridView1(2, e.RowIndex).Value)
            ' Edits to the count column also land in this branch, since any edit outside column 1
            ' on a named row comes here; typing 50 as the count of a known item stores 50. If the
            ' name is not in _itemNm, as with the placeholder shown for unknown IDs, neither array
            ' changes.
            If (index >= 0) Then
                ' 0から入力された？ かつ 数量がゼロの場合
                If (index > 0) And (Val(StrConv(DataGridView1(4, e.RowIndex).Value, VbStrConv.Narrow)) = 0) Then
                    cnt = getMaxCnt()
                ElseIf index = 0 Then
                    cnt = 0
                End If
                ' The ID is taken from _itemId at the name's position, so the stored ID and the
                ' name stay matched.
                wid = _itemId(index)
                DataGridView1(1, e.RowIndex).Value = wid
                DataGridView1(4, e.RowIndex).Value = cnt
                _itemIdArr(e.RowIndex) = wid
                _itemCntArr(e.RowIndex) = cnt
            End If
            Exit Sub
        Else
            ' Rows with an empty name only update the count, and _itemIdArr keeps its old value.
            DataGridView1(4, e.RowIndex).Value = cnt
            _itemCntArr(e.RowIndex) = cnt
        End If
    End Sub

    ' ------------------------------------------------------------------------------
    ' DataGridの入力エリアでエディティング開始時
    ' -> ドロップダウンの定義 or 解除を行う
    ' ------------------------------------------------------------------------------
    Private Sub DataGridView1_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing
        Dim dg As DataGridView = CType(sender, DataGridView)

        '----------------------------------------------------------------------------------
        ' 入力エリアはテキストか？
        '----------------------------------------------------------------------------------
        If TypeOf (e.Control) Is TextBox Then
            ' The grid reuses one TextBox editing control across cells, so autocomplete turned on
            ' for the name column would stay on unless it is switched off for the other columns
            ' here.
            Dim autoCValue As TextBox = CType(e.Control, TextBox)
            '----------------------------------------------------------------------------------
            ' 対象の列はアイテム名か？
            '----------------------------------------------------------------------------------
            If dg.CurrentCell.OwningColumn.Name = "col_name" Then
                '----------------------------------------------------------------------------------
                ' アイテム名にドロップダウンを設定
                '----------------------------------------------------------------------------------
                autoCValue.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                autoCValue.AutoCompleteSource = AutoCompleteSource.CustomSource
                ' Suggestions for item names come from mainForm.autoCompleteSource.
                autoCValue.AutoCompleteCustomSource = mainForm.autoCompleteSource
            Else
                '----------------------------------------------------------------------------------
                ' アイテム名以外はドロップダウンを解除
                '----------------------------------------------------------------------------------
                autoCValue.AutoCompleteMode = AutoCompleteMode.None
            End If
        End If
    End Sub
    ' ------------------------------------------------------------------------------
    ' DataGridの入力中
    ' ------------------------------------------------------------------------------
    Private Sub DataGridView1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DataGridView1.KeyPress
        Dim dg As DataGridView = CType(sender, DataGridView)

        Try
            ' Forces an edit cycle on every key press so the cell's value is committed and
            ' CellEndEdit runs; any exception raised by these calls is discarded.
            dg.BeginEdit(False)
            dg.EndEdit()
            dg.NotifyCurrentCellDirty(True)
            '----------------------------------------------------------------------------------
            ' 上記処理を行わないと次のセルへ続けて編集した時、前の値がセットされない（？？？）
            '----------------------------------------------------------------------------------
        Catch ex As Exception
        End Try

    End Sub
    '----------------------------------------------------------------------------------
    ' 閉じる
    '----------------------------------------------------------------------------------
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ' ------------------------------------------------------------------------------
    ' DataGridView1で任意のキーを押下時
    ' ------------------------------------------------------------------------------
    Private Sub DataGridView1_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles DataGridView1.PreviewKeyDown
        Dim dg As DataGridView

        ' Delete resets the current row to ID 0, the name at _itemNm(0) and count 0, in both the
        ' grid and the arrays. It then moves one row down so that repeated presses clear
        ' consecutive rows; on row 1399, the last, it stays put.
        If e.KeyCode = Keys.Delete Then
            ' delキーが押下された時（クリア処理）
            dg = CType(sender, DataGridView)
            DataGridView1(1, dg.CurrentCell.RowIndex).Value = 0
            DataGridView1(2, dg.CurrentCell.RowIndex).Value = _itemNm(0)
            DataGridView1(4, dg.CurrentCell.RowIndex).Value = 0
            _itemIdArr(dg.CurrentCell.RowIndex) = 0
            _itemCntArr(dg.CurrentCell.RowIndex) = 0
            If (dg.CurrentCell.RowIndex < 1399) Then
                dg.CurrentCell = dg(dg.CurrentCell.ColumnIndex, dg.CurrentCell.RowIndex + 1)
            End If
        ElseIf e.Control And e.KeyCode = Keys.C Then
            ' コピー
            Dim dg2 As DataGridView = CType(sender, DataGridView)
            For Each Cell As DataGridViewCell In dg2.SelectedCells

            Next
            MsgBox("コピー(研究中)")
        End If
    End Sub

    ' ------------------------------------------------------------------------------
    ' アイテムボックス　自動入力
    ' ------------------------------------------------------------------------------
    Private Sub Button_auto_Click(sender As Object, e As EventArgs) Handles Button_auto.Click
        ' Opens autoSet modelessly, owned by this form and placed 24 pixels right of and below its
        ' corner; as an owned form it stays above this form and closes with it.
        Dim nf As New autoSet
        nf.StartPosition = FormStartPosition.Manual
        nf.Left = Me.Left + 24
        nf.Top = Me.Top + 24
        nf.Owner = Me
        nf.Show()
    End Sub

    ' ------------------------------------------------------------------------------
    ' varに保存されたitemデータをDataGridView1に表示
    ' ------------------------------------------------------------------------------
    Private Function outputData()
        Dim wid As String
        Dim num, index As Integer
        Dim dg As DataGridView
        dg = DataGridView1
        ' Rows are cleared and rebuilt from the arrays, so cell values not yet copied into the
        ' arrays are dropped. Column 0 holds the 1-based position and column 3 is left blank.
        dg.Rows.Clear()
        '----------------------------------------------------------------------------------
        ' _itemIdArr() _itemCntArr() モンハンのアイテムボックスに保存できるサイズ1400個
        '----------------------------------------------------------------------------------
        For i = 0 To 1399
            wid = _itemIdArr(i)     ' ID
            num = _itemCntArr(i)    ' 個数
            ' An ID missing from _itemId keeps its value and count in the row and is shown with a
            ' placeholder name, so list2buffer writes it back unchanged.
            index = Array.IndexOf(_itemId, wid)
            ' varに保存されていないIDの場合
            If index < 0 Then
                dg.Rows.Add({i + 1, wid, "未定義 m(_ _)m", "", num})
            Else
                dg.Rows.Add({i + 1, wid, _itemNm(index), "", num})
            End If
        Next
        Return True
    End Function

    ' ------------------------------------------------------------------------------
    ' ◆buffer内のアイテムリストを解析 -> varにセット
    ' ------------------------------------------------------------------------------
    Private Sub buffer2list(slot As Integer)
        Dim bpos As Long
        Dim pos As Long
        Dim i, j As Integer
        Dim bitdata, work, itemid, itemcnt As String
        Dim num As UInt32

        '----------------------------------------------------------------------------------
        ' 引数のデータ位置を編集
        '----------------------------------------------------------------------------------
        bpos = __slot(slot - 1)
        ' slot is 1-based, so slot 1 reads __slot(0); the item data begins 632 bytes after that
        ' slot's base.
        bpos += 632
        pos = 0

        '1400個
        For i = 0 To 174
            ' Each of the 175 groups is 19 bytes, or 152 bits, holding 8 entries, which gives 175
            ' × 8 = 1400 entries in 3325 bytes.
            bitdata = ""
            '0～18 8x19=152
            For j = 0 To 18
                num = __buffer(bpos)
                ' Each byte becomes 8 binary digits and is prepended, so the first byte read ends
                ' up as the rightmost, lowest 8 bits of the 152-character string.
                work = "00000000" & Convert.ToString(num, 2)
                bitdata = work.Substring(work.Length - 8, 8) & bitdata
                bpos += 1
            Next

            '------------------------------------------------------------------
            ' 152bitに8個分（1個19bit）
            ' アイテムID（12bit 0～4095）
            ' アイテム数量（7bit  0～127）
            '------------------------------------------------------------------
            '
            For j = 0 To 7
                ' Entry j occupies bits 19j to 19j+18 counting from the right, with the ID in the
                ' low 12 bits and the count in the 7 bits above it. For j = 0 the ID is characters
                ' 140–151 and the count 133–139; for j = 7 they are 7–18 and 0–6.
                itemid = bitdata.Substring(152 - 19 * j - 12, 12)
                itemcnt = bitdata.Substring(152 - 19 * j - 19, 7)
                _itemIdArr(pos) = Convert.ToInt32(itemid, 2)
                _itemCntArr(pos) = Convert.ToInt32(itemcnt, 2)
                pos += 1
            Next
        Next
    End Sub

    ' ------------------------------------------------------------------------------
    ' ◆varに保存されているアイテムボックスのデータをbufferへ書き戻す
    ' ------------------------------------------------------------------------------
    Private Sub list2buffer(slot As Integer)
        Dim bpos As Long
        Dim pos As Long
        Dim i, j As Integer
        Dim bitdata, work As String

        '----------------------------------------------------------------------------------
        ' 引数のデータ位置を編集
        '----------------------------------------------------------------------------------
        bpos = __slot(slot - 1)
        ' Uses the same base and 632-byte offset as buffer2list, so the bytes read on load are
        ' exactly the ones overwritten here.
        bpos += 632
        pos = 0

        Dim wpos As Long = 0
        For i = 0 To 174
            bitdata = ""
            ' 8bit x 19 = 152bit  12bit x 8 = 96bit  7bit x 8 = 56bit
            For j = 0 To 7
                ' Mirrors the unpacking: each entry's 12-bit ID, then its 7-bit count, is
                ' prepended, leaving entry 0 in the lowest 19 bits. Taking only the last 12 or 7
                ' characters keeps the low bits, so an ID above 4095 or a count above 127 loses
                ' its high bits.
                work = "00000000000" & Convert.ToString(_itemIdArr(pos), 2)
                bitdata = work.Substring(work.Length - 12, 12) + bitdata

                work = "0000000" & Convert.ToString(_itemCntArr(pos), 2)
                bitdata = work.Substring(work.Length - 7, 7) + bitdata
                pos += 1
            Next

            For j = 0 To 18
                ' wpos counts bytes written across all groups, and the guard allows at most 3325
                ' bytes, which is the 175 groups of 19.
                If wpos <= 3324 Then
                    ' Bytes are cut from the right end 8 characters at a time, so byte j of the
                    ' group gets bits 8j to 8j+7, the order in which buffer2list reads them.
                    work = bitdata.Substring(bitdata.Length - j * 8 - 8, 8)
                    __buffer(bpos) = Convert.ToInt32(work, 2)
                    bpos += 1
                    wpos += 1
                End If
            Next

        Next
    End Sub

    ' ------------------------------------------------------------------------------
    ' アイテム数量　randフラグを考慮した最大数を返す関数
    ' ------------------------------------------------------------------------------
    Public Function getMaxCnt() As Integer
        Dim cnt As Integer

        If (CB_Rand.Checked) Then
            ' The upper bound of Random.Next is exclusive, so the random count falls between 85
            ' and 98; with CB_Rand off it is always 99.
            cnt = _rnd.Next(85, 99)
        Else
            cnt = 99
        End If
        Return cnt
    End Function

    ' ------------------------------------------------------------------------------
    ' 一括入力
    ' ------------------------------------------------------------------------------
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim wname() As String = New String(0) {}
        Dim wcnt() As Integer = New Integer(0) {}
        Dim num As Integer
        Dim index, i, rowPos As Integer

        ' 入力データを解析
        num = analyzeItemData(TextBox1.Text, wname, wcnt)

        '選択行を取得
        For Each Cell As DataGridViewCell In DataGridView1.SelectedCells
            ' The loop runs through all of SelectedCells, so rowPos ends as the row of the last
            ' cell the collection yields; with no selection it stays 0.
            rowPos = Cell.RowIndex

        Next

        ' エラー判定
        If rowPos + num > 1400 Then
            ' Reached when the parsed lines would run past row 1399; starting at row 1395, 5 lines
            ' fit in rows 1395–1399 but 6 do not, and in that case nothing is written.
            MsgBox("アイテムボックスが一杯です")
            Exit Sub
        End If

        For i = 0 To num - 1
            ' A line whose name is not in _itemNm is skipped but still uses up its row, which
            ' keeps its old contents.
            index = Array.IndexOf(_itemNm, wname(i))
            If index >= 0 Then
                ' The name's position in _itemNm is written as the ID, both to the grid and to
                ' _itemIdArr.
                DataGridView1(1, rowPos + i).Value = index
                DataGridView1(2, rowPos + i).Value = wname(i)
                _itemIdArr(rowPos + i) = index
                ' With CB_40 checked, every entry gets count 40 in place of the parsed count.
                If CB_40.Checked Then
                    DataGridView1(4, rowPos + i).Value = 40
                    _itemCntArr(rowPos + i) = 40
                Else
                    DataGridView1(4, rowPos + i).Value = wcnt(i)
                    _itemCntArr(rowPos + i) = wcnt(i)
                End If
            End If
        Next

    End Sub
    ' ------------------------------------------------------------------------------
    ' 一括入力　ボタンクリック
    ' ------------------------------------------------------------------------------
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' The width doubles as the toggle state: any width other than 704 expands the form and
        ' enables bulk input, and 704 collapses it back to 390.
        If Me.Width <> 704 Then
            Me.Width = 704
            TextBox1.Enabled = True
            Button3.Enabled = True
            Button2.Text = "一括入力≪"
        Else
            Me.Width = 390
            TextBox1.Enabled = False
            Button3.Enabled = False
            Button2.Text = "一括入力≫"
        End If
    End Sub

    ' ------------------------------------------------------------------------------
    ' アイテムデータを解析
    ' ------------------------------------------------------------------------------
    Public Function analyzeItemData(itemData As String, ByRef itemNm() As String, ByRef itemCt() As Integer) As Integer
        Dim lines() As String
        Dim units() As String
        Dim num As Integer = 0
        Dim sep As String = ""

        ' Empty input returns 0 and leaves the caller's arrays as they were passed.
        If itemData = "" Then
            ' 解析対象なし
            Return 0
        End If

        ' 区切り文字が何かを確認（無ければ☓）
        If itemData.IndexOf("✕") > 0 Then
            ' One separator is used for the whole text: the first of ✕, ×, ✖, comma and x found
            ' after the first character, or ☓ when none is. For "Potion×3" it is ×; a text with no
            ' other separator but an x inside a name splits on that x.
            sep = "✕"
        ElseIf itemData.IndexOf("×") > 0 Then
            sep = "×"
        ElseIf itemData.IndexOf("✖") > 0 Then
            sep = "✖"
        ElseIf itemData.IndexOf(",") > 0 Then
            sep = ","
        ElseIf itemData.IndexOf("x") > 0 Then
            sep = "x"
        Else
            sep = "☓"
        End If
        '------------------------------------------------------------------------------
        ' Split関数を使用し、行、単位ごとに解析
        '------------------------------------------------------------------------------
        lines = Split(Replace(itemData, vbCrLf, vbLf), vbLf)
        ' A multiline TextBox gives CRLF on Windows and LF alone under Mono, so CRLF is turned
        ' into LF and lines are split on LF.
        num = 0
        ' Blank and whitespace-only lines are skipped and not counted.
        For i = 0 To lines.Length - 1
            ' スペース行は無視
            If lines(i).Trim.Length = 0 Then
                Continue For
            End If

            units = Split(lines(i), sep)
            If units.Length() < 1 Then
                Continue For
            End If
            num = num + 1
            ' The ByRef arrays are resized as each line is added, so the caller's one-element
            ' arrays grow to exactly the number of parsed lines.
            ReDim Preserve itemNm(num - 1)
            ReDim Preserve itemCt(num - 1)
            itemNm(num - 1) = units(0).Trim
            Dim cnt As Integer = 0
            ' A line with no separator gets count 99. Otherwise the second field is narrowed and
            ' read with Val, and results of 99 or more, or 0 or less, become 99: "Potion×5" gives
            ' 5, while "Potion×0" and "Potion×150" give 99.
            If (units.Length = 1) Then
                cnt = 99
            Else
                cnt = Val(StrConv(units(1).Trim, VbStrConv.Narrow))
                If (cnt >= 99 Or cnt <= 0) Then
                    cnt = 99
                End If
            End If
            itemCt(num - 1) = cnt
        Next
        ' Returns the number of non-blank lines parsed, which Button3_Click uses as the number of
        ' rows to fill.
        Return num
    End Function
End Class
