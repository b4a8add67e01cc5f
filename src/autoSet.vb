''' <summary>
''' Fills item slots from a typed spec such as "5:10-12,20" and copies the result into the owner
''' form's grid. Button1 checks and parses the spec, then hands each range to setItemId, which
''' writes the shared _itemIdArr and _itemCntArr arrays and grid columns 1, 2 and 4. Button2
''' overwrites the count of every slot with a nonzero ID. The Owner must be an itemBoxList.
''' </summary>
Public Class autoSet
    Private Sub Button_cancel_Click(sender As Object, e As EventArgs) Handles Button_cancel.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim parseText As String = ""
        Dim numStr As String = ""
        Dim syncBoxNo As Integer = 0
        Dim itemNoFr As Integer = 0
        Dim itemNoTo As Integer = 0

        parseText = TextBox1.Text
        ' The added trailing comma makes the last entry flush through the comma branch below.
        parseText = Replace(parseText, " ", "") & ","

        '構文チェック
        For i As Integer = 0 To parseText.Length - 1
            Select Case parseText.Substring(i, 1)
                Case ",", "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", ":", "-", "~"

                Case Else
                    MsgBox("入力文字エラー「" & parseText.Substring(i, 1) & "」")
                    Return
            End Select
        Next

        '構文解析
        For i As Integer = 0 To parseText.Length - 1
            If parseText.Substring(i, 1) = ":" Then
                ' A colon sets the box number for the entries that follow it, so "5:10-12,20" puts
                ' items 10, 11 and 12 in boxes 5 to 7 and item 20 in box 8.
                syncBoxNo = Val(numStr)
                numStr = ""
            ElseIf parseText.Substring(i, 1) = "~" Or parseText.Substring(i, 1) = "-" Then
                itemNoFr = Val(numStr)
                numStr = ""
            ElseIf parseText.Substring(i, 1) = "," Then
                If itemNoFr <> 0 Then
                    itemNoTo = Val(numStr)
                    numStr = ""
                End If
                ' A range counts only if both ends are nonzero.
                If itemNoFr <> 0 And itemNoTo <> 0 Then
                    setItemId(syncBoxNo, itemNoFr, itemNoTo)
                    numStr = ""
                    ' The next box follows the range: box 5 with 10-12 gives box 8.
                    syncBoxNo = syncBoxNo + (itemNoTo - itemNoFr) + 1
                    itemNoFr = 0
                    itemNoTo = 0
                ElseIf numStr <> "" Then
                    ' An empty entry (",," or a trailing comma) sets nothing and takes no box.
                    setItemId(syncBoxNo, Val(numStr), Val(numStr))
                    numStr = ""
                    syncBoxNo = syncBoxNo + 1
                End If
            Else
                numStr = numStr & parseText.Substring(i, 1)
            End If
        Next
    End Sub


    Public Sub setItemId(boxNo As Integer, itemNoFr As Integer, itemNoTo As Integer)
        Dim ofst As Integer = 0
        Dim p As Integer
        Dim itemBoxLst As itemBoxList = CType(Me.Owner, itemBoxList)
        Dim dgv As DataGridView = itemBoxLst.DataGridView1
        Dim itemNm As String = ""
        For i As Integer = itemNoFr To itemNoTo
            ' Box numbers start at 1 and rows at 0, so box 5 maps to row 4. Writing stops at the
            ' first row outside 0 to 1399.
            p = boxNo + ofst - 1
            If p < 0 Or p >= 1400 OrElse i < 0 Then
                Exit For
            End If
            _itemIdArr(p) = i       'コレクションにセット
            _itemCntArr(p) = itemBoxLst.getMaxCnt()
            ' An item ID past the end of _itemNm gets a placeholder name.
            If _itemNm.Length <= i Then
                itemNm = "未定義 m(_ _)m"
            Else
                itemNm = _itemNm(i)
            End If
            dgv(1, p).Value = i         'グリッドにIDをセット
            dgv(2, p).Value = itemNm    'グリッドに名前をセット
            dgv(4, p).Value = _itemCntArr(p)
            ofst = ofst + 1
        Next
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim itemBoxLst As itemBoxList = CType(Me.Owner, itemBoxList)
        Dim dgv As DataGridView = itemBoxLst.DataGridView1
        Dim setNum As String = TextBox2.Text
        ' Only digits pass, so Integer.Parse never sees signs or spaces.
        If System.Text.RegularExpressions.Regex.IsMatch(setNum, "^[0-9]+$") Then
            Dim setCnt As Integer = Integer.Parse(setNum)
            If (setCnt > 0) And (setCnt < 100) Then
                For i As Integer = 0 To 1400 - 1
                    ' Only slots that hold an item ID get the new count.
                    If _itemIdArr(i) <> 0 Then
                        _itemCntArr(i) = setCnt
                        dgv(4, i).Value = setCnt
                    End If
                Next
            End If
        End If
    End Sub
End Class
