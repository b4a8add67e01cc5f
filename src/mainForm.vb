''' <summary>
''' Main window of a save-data editor. On load it appends the version to the title and, when
''' versionCheck returns True, shows an update dialog before loadMasterItemData runs. The read
''' button picks a file and loads it with gameDataLoad into the shared __buffer. It then fills the
''' player combo and enables the editing buttons, which stay disabled if loading fails. __fileName,
''' __buffer, __nowSlot and __nowPlayerName are shared with the other editors. The write button
''' copies the file to a timestamped backup and then overwrites it with __buffer.
''' </summary>
Public Class mainForm

    Public autoCompleteSource As New AutoCompleteStringCollection

    ''' <summary>
    ''' メインフォームがロードされたときの処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Text = Me.Text & " Ver " & _VersionNow

        'バージョン確認
        If versionCheck() Then
            Dim frm As New newVersionMessage
            frm.Label2.Text = "現在 : Version " & _VersionNow
            frm.Label3.Text = "最新 : Version " & _VersionNew
            ' ShowDialog blocks, so the master data loads only after this dialog closes; a form
            ' shown as a dialog is not disposed on close, hence the explicit Dispose.
            frm.ShowDialog()
            frm.Dispose()
        End If

        'マスタデータの読み込み
        loadMasterItemData()

    End Sub


    ''' <summary>
    ''' セーブデータ読込ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button_read_Click(sender As Object, e As EventArgs) Handles Button_read.Click

        'セーブデータの選択（ダイアログから）
        Dim ofd As New OpenFileDialog With {
            .Title = "読み込むファイルを選択してください",
            .FileName = "system",
            .Filter = "セーブデータファイル(system)|*.*",
            .FilterIndex = 2,
            .RestoreDirectory = True,
            .Multiselect = False,
            .ShowHelp = False,
            .ShowReadOnly = True,
            .ReadOnlyChecked = True  '「読み取り専用ファイルとして開く」チェックデフォルトオン
        }

        ' On cancel the previous file, buffer and control states are left as they were.
        If ofd.ShowDialog() = DialogResult.OK Then
            __fileName = ofd.FileName
            ofd.Dispose()
        Else
            ofd.Dispose()
            Exit Sub
        End If

        'セーブデータの読込と各種初期化
        If gameDataLoad(__fileName, __buffer) Then

            'プレイヤースロットデータ読込
            Call getPlayerSlotAddress()

            '各種ボタン一括有効化
            L_player.Enabled = True
            CoB_player.Enabled = True
            Button_player.Enabled = True
            Button_itemBox.Enabled = True
            Button_write.Enabled = True

            ' The combo and current name are reset so a second load starts from scratch.
            CoB_player.Items.Clear()
            __nowPlayerName = ""

            '名前取得
            For wkCount = 1 To 3
                ' All three slots are added even when a name is empty, so combo index + 1 always
                ' equals the slot number. For names "", "A", "B", index 1 is selected and
                ' __nowSlot becomes 2. If every name is empty, nothing is selected and __nowSlot
                ' keeps its previous value.
                CoB_player.Items.Add(getPlayerName(wkCount))
                If __nowPlayerName = "" And getPlayerName(wkCount) <> "" Then
                    __nowPlayerName = getPlayerName(wkCount)
                    CoB_player.SelectedIndex = wkCount - 1
                    __nowSlot = wkCount
                End If
            Next wkCount

        Else

            '各種ボタン一括無効化
            L_player.Enabled = False
            CoB_player.Enabled = False
            Button_player.Enabled = False
            Button_itemBox.Enabled = False
            Button_write.Enabled = False
            Exit Sub

        End If

    End Sub

    ''' <summary>
    ''' アイテムボックス編集ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button_itemBox_Click(sender As Object, e As EventArgs) Handles Button_itemBox.Click

        Dim frm As New itemBoxList

        frm.StartPosition = FormStartPosition.Manual
        ' Opens the editor 24 pixels right of and below the main window.
        frm.Left = Me.Left + 24
        frm.Top = Me.Top + 24

        frm.ShowDialog()
        frm.Dispose()

    End Sub

    Private Sub Button_write_Click(sender As Object, e As EventArgs) Handles Button_write.Click
        '上書き前の安全処理（確認メッセージ、自動でバックアップを作成）

        Dim res As DialogResult

        res = MessageBox.Show("上書き保存してよろしいですか？",
                          "確認",
                          MessageBoxButtons.OKCancel,
                          MessageBoxIcon.Exclamation,
                          MessageBoxDefaultButton.Button2
                          )

        If res = System.Windows.Forms.DialogResult.OK Then
            'PCの現在の時間を取得した後、
            '日時を付けたbakファイルを別に作成する
            Dim dtNow As DateTime = DateTime.Now
            ' "system" becomes "system.yyyy-MM-dd_HH-mm-ss.bak". The copy runs before the
            ' overwrite, so if it throws, the original file is still intact.
            Dim bakFilename As String = __fileName & "." & dtNow.ToString("yyyy-MM-dd_HH-mm-ss") & ".bak"
            System.IO.File.Copy(__fileName, bakFilename)

            ' FileMode.Create truncates the existing file, and then the whole buffer is written
            ' back.
            Dim fs As New IO.FileStream(__fileName, IO.FileMode.Create, IO.FileAccess.Write)
            fs.Write(__buffer, 0, __buffer.Length)
            fs.Close()

            MsgBox("成功！")

        Else
            Exit Sub
        End If

    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Application.Exit()
    End Sub

    ''' <summary>
    ''' プレイヤー選択
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CoB_player_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CoB_player.SelectedIndexChanged
        ' Relies on the combo holding slots 1 to 3 in order.
        __nowSlot = CoB_player.SelectedIndex + 1
        __nowPlayerName = getPlayerName(__nowSlot)
    End Sub

    ''' <summary>
    ''' プレイヤーデータ編集
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button_player_Click(sender As Object, e As EventArgs) Handles Button_player.Click

        Dim itemList = My.Resources.MHXX_item

    End Sub

End Class
