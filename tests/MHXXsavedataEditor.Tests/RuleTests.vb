''' <summary>
''' The rules that the jobs rest on.
''' </summary>
Public Class RuleTests
    Inherits FormsTest

    Private ReadOnly names() As String = {"ハンター", "", ""}

    <Theory>
    <InlineData(12213, True)>
    <InlineData(12212, False)>
    <InlineData(-1, False)>
    Public Sub ASaveMustHoldEverySlotsItemBox(length As Integer, accepted As Boolean)
        ' MakeSave writes 12256 bytes. The third slot starts at 8256 and its item box ends 3957
        ' bytes later, at 12213, so 12213 bytes is the shortest save accepted. A length of -1
        ' deletes the file so that reading fails.
        Dim file As String = MakeSave(names)
        If length < 0 Then IO.File.Delete(file) Else IO.File.WriteAllBytes(file, IO.File.ReadAllBytes(file).Take(length).ToArray())
        ' A rejected load must leave this three-byte buffer as it was.
        Dim buffer() As Byte = {1, 2, 3}
        Dim result As Boolean

        ' Only a refused load may show a message, answered with OK.
        Dialogs.Run(Sub() result = gameDataLoad(file, buffer), If(accepted, {}, {Dialogs.Press("OK")}))

        Assert.Equal(accepted, result)
        Assert.Equal(If(accepted, 12213, 3), buffer.Length)
    End Sub

    <Fact>
    Public Sub APlayerNameEndsAtAZeroOrAfter32Bytes()
        __buffer = New Byte(99) {}
        ' Slots sit at 0, 40 and 80 of a 100-byte buffer: a 12-byte name ended by zero, 40 letters
        ' cut at 32, and an all-zero slot.
        __slot = {0, 40, 80}
        Text.Encoding.UTF8.GetBytes("ハンター").CopyTo(__buffer, 0)
        Text.Encoding.UTF8.GetBytes(New String("A"c, 40)).CopyTo(__buffer, 40)

        Assert.Equal({"ハンター", New String("A"c, 32), ""}, {getPlayerName(1), getPlayerName(2), getPlayerName(3)})
    End Sub

    ''' <summary>
    ''' Cases give row, column, typed text, shown ID|name|count and stored ID|count; row 0 starts as
    ''' ID 1 count 10 and row 1 empty. An unknown ID, 0 or text empties the row, and a known ID or
    ''' name fills an empty row with 99. An unknown name is shown but keeps the ID, and counts cap
    ''' at 99.
    ''' </summary>
    <Theory>
    <InlineData(1, 1, "3", "3|秘薬|99", "3|99")>
    <InlineData(0, 1, "9999", "0|空き|0", "0|0")>
    <InlineData(0, 1, "0", "0|空き|0", "0|0")>
    <InlineData(0, 1, "abc", "0|空き|0", "0|0")>
    <InlineData(1, 2, "解毒薬", "4|解毒薬|99", "4|99")>
    <InlineData(0, 2, "未知", "1|未知|10", "1|10")>
    <InlineData(0, 4, "150", "1|回復薬|99", "1|99")>
    Public Sub ATypedIdNameOrCountFillsTheRow(r As Integer, col As Integer, typed As String, shown As String, stored As String)
        LoadSave(MakeSave(names, {0, 0, 1, 10}))

        InEditor(Sub(editor)
                     Edit(editor.DataGridView1, col, r, typed)
                     Assert.Equal(shown, Row(editor.DataGridView1, r))
                 End Sub)

        Assert.Equal(stored, _itemIdArr(r) & "|" & _itemCntArr(r))
    End Sub

    <Fact>
    Public Sub OnlyTheNameColumnOffersTheItemNames()
        LoadSave(MakeSave(names))

        InEditor(Sub(editor)
                     Dim grid = editor.DataGridView1
                     ' Name-column edits suggest from the item names; count-column edits offer
                     ' none.
                     grid.CurrentCell = grid(2, 0)
                     grid.BeginEdit(True)
                     Dim box = CType(grid.EditingControl, TextBox)
                     Assert.Equal(AutoCompleteMode.SuggestAppend, box.AutoCompleteMode)
                     Assert.Contains("回復薬グレート", box.AutoCompleteCustomSource.Cast(Of String)())
                     grid.EndEdit()
                     grid.CurrentCell = grid(4, 0)
                     grid.BeginEdit(True)
                     Assert.Equal(AutoCompleteMode.None, CType(grid.EditingControl, TextBox).AutoCompleteMode)
                     grid.EndEdit()
                 End Sub)
    End Sub

    ''' <summary>
    ''' Counts follow ✕, x or a comma, with full-width digits included. A missing count or 0 becomes
    ''' 99, larger counts cap at 99, and blank lines are skipped.
    ''' </summary>
    <Theory>
    <InlineData("", "")>
    <InlineData("回復薬✕１０", "回復薬:10")>
    <InlineData("砥石" & vbLf & "秘薬,0", "砥石:99 秘薬:99")>
    <InlineData(" " & vbCrLf & "秘薬x3" & vbCrLf & "解毒薬x150", "秘薬:3 解毒薬:99")>
    Public Sub PastedLinesGiveANameAndACount(text As String, expected As String)
        Dim nm() As String = {}
        Dim ct() As Integer = {}

        ' The editor is never shown; analyzeItemData fills both arrays and returns the number of
        ' lines kept.
        Dim num = New itemBoxList().analyzeItemData(text, nm, ct)

        Assert.Equal(expected, String.Join(" ", nm.Zip(ct, Function(n, c) n & ":" & c)))
        Assert.Equal(nm.Length, num)
    End Sub

    <Fact>
    Public Sub APasteThatWouldOverrunTheBoxIsRefused()
        LoadSave(MakeSave(names))

        InEditor(Sub(editor)
                     editor.Button2.PerformClick()
                     editor.TextBox1.Text = "回復薬,20" & vbLf & "秘薬,7"
                     ' Two lines from row 1399 would need a row 1400, so the paste is refused with
                     ' a message and row 1399 stays empty.
                     editor.DataGridView1.CurrentCell = editor.DataGridView1(1, 1399)
                     editor.Button3.PerformClick()
                 End Sub, Dialogs.Press("OK"))

        Assert.Equal(0, _itemIdArr(1399))
    End Sub

    <Fact>
    Public Sub BulkSetRefusesOtherCharactersAndDropsIdsPastTheLastBox()
        LoadSave(MakeSave(names))

        InEditor(Sub(editor)
                     editor.Button_auto.PerformClick()
                     Dim dialog = CType(editor.OwnedForms.Single(), autoSet)
                     dialog.TextBox1.Text = "5:a"
                     dialog.Button1.PerformClick()
                     ' The run expects a single message across both entries. Box 5 stays empty,
                     ' while boxes 1399 and 1400 get IDs 1 and 2, and ID 3 has no box left.
                     dialog.TextBox1.Text = "1399:1~3"
                     dialog.Button1.PerformClick()
                     dialog.Close()
                 End Sub, Dialogs.Press("OK"))

        Assert.Equal({0, 1, 2}, {_itemIdArr(4), _itemIdArr(1398), _itemIdArr(1399)})
    End Sub
End Class

''' <summary>
''' versionCheck reports a newer version only.
''' </summary>
Public Class VersionCheckTest
    <Theory>
    <InlineData("1.0.0")>
    <InlineData("0.9.5")>
    <InlineData("ver 2")>
    <InlineData(Nothing)>
    Public Sub OnlyANewerVersionCounts(answer As String)
        ' Nothing stands for no server: a free port with no listener makes the request fail.
        MHXX_savedataEditor.My.MySettings.Default("updateCheckUrl") =
            If(answer Is Nothing, "http://127.0.0.1:" & VersionServer.FreePort() & "/", New VersionServer(answer).Url)

        ' Same, older, non-version and unreachable answers all give False.
        Assert.False(versionCheck())
    End Sub
End Class
