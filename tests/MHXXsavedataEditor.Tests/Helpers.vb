<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Base of the tests that drive the program's forms: each test gets a temp folder and the
''' program's own default main window, shown (so its Load runs) with the update address pointed
''' at a closed local port, and closed afterwards.
''' </summary>
Public MustInherit Class FormsTest
    Implements IDisposable

    Protected ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Protected main As mainForm

    Protected Sub New()
        Directory.CreateDirectory(folder)
        Start("http://127.0.0.1:" & VersionServer.FreePort() & "/")
    End Sub

    ''' <summary>Shows the default main window, as the program starts it, with this update address.</summary>
    Protected Sub Start(updateUrl As String)
        MHXX_savedataEditor.My.MySettings.Default("updateCheckUrl") = updateUrl
        main = MHXX_savedataEditor.My.MyProject.Forms.mainForm
        main.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        main.Close()
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>A save with three slots 4000 bytes apart; slot names and (slot, entry, ID, count) items.</summary>
    Protected Function MakeSave(names() As String, ParamArray items()() As Integer) As String
        Dim buf(&H100 + 12000 - 1) As Byte
        For s = 0 To 2
            BitConverter.GetBytes(SlotStart(s)).CopyTo(buf, &H10 + 4 * s)
            Text.Encoding.UTF8.GetBytes(names(s)).CopyTo(buf, SlotStart(s))
        Next
        For Each it In items
            SetItem(buf, it(0), it(1), it(2), it(3))
        Next
        Dim file As String = Path.Combine(folder, "system")
        IO.File.WriteAllBytes(file, buf)
        Return file
    End Function

    Protected Shared Function SlotStart(slot As Integer) As Integer
        Return &H100 + 4000 * slot
    End Function

    ''' <summary>Writes entry k of a slot's item box: 19 bits, ID in the low 12, count in the next 7.</summary>
    Protected Shared Sub SetItem(buf() As Byte, slot As Integer, k As Integer, id As Integer, count As Integer)
        Dim bit As Long = (SlotStart(slot) + 632 + (k \ 8) * 19) * 8L + (k Mod 8) * 19
        Dim value As Integer = id Or (count << 12)
        For b = 0 To 18
            Dim mask As Byte = CByte(1 << ((bit + b) Mod 8))
            buf((bit + b) \ 8) = If(((value >> b) And 1) = 1, buf((bit + b) \ 8) Or mask, buf((bit + b) \ 8) And Not mask)
        Next
    End Sub

    ''' <summary>Loads a save through データ読込 and its file dialog.</summary>
    Protected Sub LoadSave(file As String, ParamArray more() As Action(Of Form))
        Dialogs.Run(Sub() main.Button_read.PerformClick(), New Action(Of Form)() {Dialogs.OpenFile(file)}.Concat(more).ToArray())
    End Sub

    ''' <summary>Opens アイテムボックス編集 and runs the test on the editor, which is closed afterwards.</summary>
    Protected Sub InEditor(test As Action(Of itemBoxList), ParamArray more() As Action(Of Form))
        Dialogs.Run(Sub() main.Button_itemBox.PerformClick(),
                    New Action(Of Form)() {Sub(f As Form)
                         Try
                             test(CType(f, itemBoxList))
                         Finally
                             CType(f, itemBoxList).Button1.PerformClick()
                         End Try
                     End Sub}.Concat(more).ToArray())
    End Sub

    ''' <summary>Types text into a grid cell as a user would, ending the edit.</summary>
    Protected Shared Sub Edit(grid As DataGridView, col As Integer, row As Integer, text As String)
        grid.CurrentCell = grid(col, row)
        grid.BeginEdit(True)
        grid.EditingControl.Text = text
        grid.EndEdit()
    End Sub

    Protected Shared Function Row(grid As DataGridView, r As Integer) As String
        Return String.Join("|", {1, 2, 4}.Select(Function(c) CStr(grid(c, r).Value)))
    End Function
End Class

''' <summary>
''' Answers, in order, the modal dialogs that an action opens, from a timer on the test's thread.
''' A dialog with no answer left, or a failed answer, is closed and fails the test.
''' </summary>
Public Module Dialogs
    Public Sub Run(action As Action, ParamArray answers() As Action(Of Form))
        Dim queue As New Queue(Of Action(Of Form))(answers)
        Dim handled As New HashSet(Of Form)
        Dim failure As Exception = Nothing
        Dim timers As New List(Of Timer)
        ' A timer does not tick while its own Tick runs, so each answer hands the watch on to a new
        ' timer before it runs, for the dialogs that the answer itself opens.
        Dim watch As Action = Nothing
        watch = Sub()
                    Dim timer As New Timer With {.Interval = 50}
                    timers.Add(timer)
                    AddHandler timer.Tick,
                        Sub()
                            Dim dialog = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso Not handled.Contains(f))
                            If dialog Is Nothing Then Return
                            handled.Add(dialog)
                            timer.Stop()
                            watch()
                            Try
                                If queue.Count = 0 Then Throw New Exception("unexpected dialog: " & dialog.Text)
                                queue.Dequeue()(dialog)
                            Catch ex As Exception
                                If failure Is Nothing Then failure = ex
                                dialog.Close()
                            End Try
                        End Sub
                    timer.Start()
                End Sub
        watch()
        Try
            action()
        Finally
            timers.ForEach(Sub(t) t.Dispose())
        End Try
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
        Assert.Empty(queue)
    End Sub

    ''' <summary>Answers a file dialog with a path.</summary>
    Public Function OpenFile(file As String) As Action(Of Form)
        Return Sub(f As Form)
                   Controls(f).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                   Press("Open")(f)
               End Sub
    End Function

    ''' <summary>Presses the dialog's button with this text.</summary>
    Public Function Press(text As String) As Action(Of Form)
        Return Sub(f As Form) Controls(f).OfType(Of Button)().First(Function(b) b.Text = text).PerformClick()
    End Function

    Private Function Controls(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(Controls(x)))
    End Function
End Module
