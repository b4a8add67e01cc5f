''' <summary>
''' One test a job, through the forms as the program joins them.
''' </summary>
Public Class JobTests
    Inherits FormsTest

    ''' <summary>
    ''' The empty second name leaves that slot's first byte zero, so it lists as an empty name.
    ''' </summary>
    Private ReadOnly names() As String = {"ハンター", "", "Bob"}

    <Fact>
    Public Sub LoadingASaveListsThePlayerNames()
        ' Loading twice checks that a second load replaces the list: the assertion wants three
        ' entries, not six.
        LoadSave(MakeSave(names))
        LoadSave(MakeSave(names))

        Assert.Equal(names, main.CoB_player.Items.Cast(Of String)())
        Assert.Equal(0, main.CoB_player.SelectedIndex)
        Assert.True(main.Button_itemBox.Enabled And main.Button_write.Enabled)
        Assert.Equal(1, __nowSlot)
    End Sub

    <Fact>
    Public Sub AFileThatIsNotASaveIsRefused()
        ' Ten bytes are short of the slot table, so the load is refused with a message that
        ' Press("OK") answers.
        Dim file As String = Path.Combine(folder, "system")
        IO.File.WriteAllText(file, "not a save")

        LoadSave(file, Dialogs.Press("OK"))

        Assert.False(main.Button_itemBox.Enabled Or main.Button_write.Enabled Or main.CoB_player.Enabled)
    End Sub

    <Fact>
    Public Sub TheEditorShowsTheSlotsItemsAndWritesEditsBack()
        ' Arrays are (slot, entry, ID, count). Entry 7 holds the largest 12-bit ID and 7-bit
        ' count, and entry 1399 is the box's last. The first slot's entry 0 differs from the
        ' third's, so reading the wrong slot would show.
        Dim file As String = MakeSave(names, {0, 0, 1, 10}, {0, 3, 500, 3}, {2, 0, 3, 7}, {2, 7, 4095, 127}, {2, 1399, 1, 1})
        LoadSave(file)
        main.CoB_player.SelectedIndex = 2

        InEditor(Sub(editor)
                     Dim grid = editor.DataGridView1
                     Assert.Equal(1400, grid.Rows.Count)
                     Assert.Equal("Bob", editor.Label_playerName.Text)
                     Assert.Equal("3|秘薬|7", Row(grid, 0))
                     Edit(grid, 4, 0, "12")
                 End Sub)

        ' Only entry 0 of the third slot may change, so any other bit the editor disturbed when
        ' writing the box back would break this byte comparison.
        Dim expected = IO.File.ReadAllBytes(file)
        SetItem(expected, 2, 0, 3, 12)
        Assert.Equal(expected, __buffer)
    End Sub

    <Fact>
    Public Sub SavingRewritesTheFileAndKeepsADatedBackup()
        Dim file As String = MakeSave(names, {0, 0, 1, 10})
        Dim original = IO.File.ReadAllBytes(file)
        LoadSave(file)
        InEditor(Sub(editor) Edit(editor.DataGridView1, 4, 0, "12"))

        ' The write opens two message boxes in turn, each answered with OK.
        Dialogs.Run(Sub() main.Button_write.PerformClick(), Dialogs.Press("OK"), Dialogs.Press("OK"))

        Assert.Equal(__buffer, IO.File.ReadAllBytes(file))
        ' One backup sits beside the save with a date and time in its name, holding the bytes from
        ' before the write.
        Dim bak = Assert.Single(Directory.GetFiles(folder, "system.*.bak"))
        Assert.Matches("system\.\d{4}-\d\d-\d\d_\d\d-\d\d-\d\d\.bak$", bak)
        Assert.Equal(original, IO.File.ReadAllBytes(bak))
    End Sub

    <Fact>
    Public Sub SearchFillsTheRowWithTheChosenItem()
        LoadSave(MakeSave(names))

        InEditor(Sub(editor)
                     Dim grid = editor.DataGridView1
                     grid.CurrentCell = grid(3, 5)
                     ' OnCellContentClick is protected, so reflection raises the click. It returns
                     ' only after the modal itemSearch, answered below, has closed.
                     GetType(DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                         Invoke(grid, {New DataGridViewCellEventArgs(3, 5)})
                     Assert.Equal("2|回復薬グレート|99", Row(grid, 5))
                 End Sub,
                 Sub(f)
                     Dim search = CType(f, itemSearch)
                     ' Two items match, and index 1 is 回復薬グレート, ID 2, set with count 99.
                     search.TextBoxItemName.Text = "回復薬"
                     search.Button1.PerformClick()
                     Assert.Equal(2, search.ListBoxItem.Items.Count)
                     search.ListBoxItem.SelectedIndex = 1
                     search.Button3.PerformClick()
                 End Sub)

        Assert.Equal({2, 99}, {_itemIdArr(5), _itemCntArr(5)})
    End Sub

    <Theory>
    <InlineData(vbLf)>
    <InlineData(vbCrLf)>
    Public Sub ThePastePanelFillsOneRowALine(newLine As String)
        LoadSave(MakeSave(names))

        InEditor(Sub(editor)
                     Dim grid = editor.DataGridView1
                     editor.Button2.PerformClick()
                     ' The trailing line break must not fill a third row, as row 6 shows.
                     editor.TextBox1.Text = "回復薬,20" & newLine & "秘薬,7" & newLine
                     grid.CurrentCell = grid(1, 4)
                     editor.Button3.PerformClick()
                     Assert.Equal({"1|回復薬|20", "3|秘薬|7", "0|空き|0"}, {Row(grid, 4), Row(grid, 5), Row(grid, 6)})
                 End Sub)

        Assert.Equal({1, 20, 3, 7}, {_itemIdArr(4), _itemCntArr(4), _itemIdArr(5), _itemCntArr(5)})
    End Sub

    <Fact>
    Public Sub TheBulkSetDialogSetsRangesAndCounts()
        LoadSave(MakeSave(names, {0, 0, 1, 10}))

        InEditor(Sub(editor)
                     Dim grid = editor.DataGridView1
                     editor.Button_auto.PerformClick()
                     ' The bulk-set form is owned and not modal, so it is reached through
                     ' OwnedForms rather than Dialogs, and closed by hand.
                     Dim dialog = CType(Assert.Single(editor.OwnedForms), autoSet)
                     ' Box 10 is row 9; IDs 5 to 7 and then 12 fill rows 9 to 12 with count 99.
                     dialog.TextBox1.Text = "10:5~7,12"
                     dialog.Button1.PerformClick()
                     Assert.Equal({"5|漢方薬|99", "6|元気ドリンコ|99", "7|強走薬|99", "12|ペイントボール|99"},
                                  Enumerable.Range(9, 4).Select(Function(r) Row(grid, r)))
                     dialog.TextBox2.Text = "30"
                     dialog.Button2.PerformClick()
                     Assert.Equal({"1|回復薬|30", "0|空き|0", "5|漢方薬|30"}, {Row(grid, 0), Row(grid, 1), Row(grid, 9)})
                     ' Empty items between commas are skipped, so rows 19 and 20 get IDs 1 and 2
                     ' and row 21 stays empty.
                     dialog.TextBox1.Text = "20:1,,2,"
                     dialog.Button1.PerformClick()
                     Assert.Equal({"1|回復薬|99", "2|回復薬グレート|99", "0|空き|0"}, Enumerable.Range(19, 3).Select(Function(r) Row(grid, r)))
                     dialog.Close()
                 End Sub)

        Assert.Equal({1, 30, 0, 0, 7, 30}, {_itemIdArr(0), _itemCntArr(0), _itemIdArr(1), _itemCntArr(1), _itemIdArr(11), _itemCntArr(11)})
    End Sub
End Class

''' <summary>
''' The version check at start, against a local server that answers with a newer version.
''' </summary>
Public Class VersionJobTest
    Inherits FormsTest

    <Fact>
    Public Sub ANewerVersionIsAnnouncedAtStart()
        ' Closing the default window lets Start show a new one, whose Load checks against the
        ' local server inside Dialogs.Run.
        main.Close()
        Dim shown As String = ""

        Dialogs.Run(Sub() Start(New VersionServer("1.2.0").Url),
                    Sub(f)
                        Dim message = CType(f, newVersionMessage)
                        shown = message.Label2.Text & "/" & message.Label3.Text
                        message.Button1.PerformClick()
                    End Sub)

        Assert.Equal("現在 : Version 1.0.0/最新 : Version 1.2.0", shown)
        Assert.EndsWith(" Ver 1.0.0", main.Text)
    End Sub
End Class
