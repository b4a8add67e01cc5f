''' <summary>
''' Data the forms share: the loaded save and its player slots, the item box of the slot being
''' edited, the item master data and the version check.
''' </summary>
Public Module commonModule

    ' セーブデータ
    Public __buffer() As Byte
    Public __fileName As String = ""
    ' The start offsets of the three player slots, read from the save's slot table.
    Public __slot(2) As Long
    ' 1-based, as chosen in mainForm's PLAYER box.
    Public __nowSlot As Integer = 1
    Public __nowPlayerName As String = ""

    ' アイテムボックス 1400個（ID と 個数）
    Public _itemIdArr(1399) As Integer
    Public _itemCntArr(1399) As Integer

    ' アイテムマスタ（index = アイテムID）
    Public _itemId() As String = {}
    Public _itemNm() As String = {}
    Public _itemCount As Integer = 0

    ' バージョン
    Public Const _VersionNow As String = "1.0.0"
    Public _VersionNew As String = ""

    ' itemSearch modes 2-8 read these. Nothing opens those modes yet, so they stay empty.
    Public __装備分類 As New Dictionary(Of String, String)
    Public __スキル As New Dictionary(Of String, String)
    Public __装飾品 As New Dictionary(Of String, String)
    Public __出土 As New Dictionary(Of String, String)
    Public __サポート行動 As New Dictionary(Of String, String)
    Public __オトモスキル As New Dictionary(Of String, String)

    ' The slot table holds three little-endian 32-bit offsets from 0x10. A slot's item box is
    ' 3325 bytes, 632 bytes into the slot.
    Private Const SLOT_TABLE As Integer = &H10
    Private Const ITEMBOX_END As Integer = 632 + 3325

    ''' <summary>
    ''' セーブデータをbufferへ読み込む。読めないファイルやセーブデータとして短すぎるファイルは
    ''' メッセージを出して False を返し、buffer は元のまま。
    ''' </summary>
    Public Function gameDataLoad(fileName As String, ByRef buffer() As Byte) As Boolean
        Dim data() As Byte
        Try
            data = IO.File.ReadAllBytes(fileName)
        Catch ex As Exception
            MsgBox("ファイルを読み込めません" & vbCrLf & fileName & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try

        Dim valid As Boolean = data.Length >= SLOT_TABLE + 12
        For i = 0 To 2
            If valid Then valid = slotAddress(data, i) + ITEMBOX_END <= data.Length
        Next
        If Not valid Then
            MsgBox("セーブデータではありません" & vbCrLf & fileName, MsgBoxStyle.Exclamation)
            Return False
        End If

        buffer = data
        Return True
    End Function

    ''' <summary>
    ''' プレイヤースロットの開始位置を__slotへセット
    ''' </summary>
    Public Sub getPlayerSlotAddress()
        For i = 0 To 2
            __slot(i) = slotAddress(__buffer, i)
        Next
    End Sub

    ' Slot i's start offset (0-based) from the save's slot table.
    Private Function slotAddress(data() As Byte, i As Integer) As Long
        Return BitConverter.ToUInt32(data, SLOT_TABLE + i * 4)
    End Function

    ''' <summary>
    ''' プレイヤー名（スロット先頭32バイト、UTF-8、0終端）。未使用スロットは ""。
    ''' </summary>
    Public Function getPlayerName(slot As Integer) As String
        Dim pos As Long = __slot(slot - 1)
        Dim len As Integer = 0
        Do While len < 32 AndAlso __buffer(pos + len) <> 0
            len += 1
        Loop
        Return Text.Encoding.UTF8.GetString(__buffer, pos, len)
    End Function

    ''' <summary>
    ''' アイテムマスタの読み込み。リソース MHXX_item の N 行目がアイテムID N の名前。
    ''' </summary>
    Public Sub loadMasterItemData()
        _itemNm = Split(My.Resources.MHXX_item.Replace(vbCr, "").TrimEnd(vbLf), vbLf)
        _itemCount = _itemNm.Length
        ReDim _itemId(_itemCount - 1)
        For i = 0 To _itemCount - 1
            _itemId(i) = i.ToString
            mainForm.autoCompleteSource.Add(_itemNm(i))
        Next
    End Sub

    ''' <summary>
    ''' 最新バージョンを設定の更新確認先から取得して_VersionNewへセットし、_VersionNowより新しければ True。
    ''' 取得できない、またはバージョンでない応答は False。
    ''' </summary>
    Public Function versionCheck() As Boolean
        Dim newVersion As Version = Nothing
        Try
            Using client As New Net.WebClient With {.Encoding = Text.Encoding.UTF8}
                _VersionNew = client.DownloadString(My.Settings.updateCheckUrl).Trim
            End Using
        Catch ex As Exception
            Return False
        End Try
        Return Version.TryParse(_VersionNew, newVersion) AndAlso newVersion > New Version(_VersionNow)
    End Function

End Module
