Imports PSPISORenamer

Public Class ListTests

    ''' <summary>
    ''' Returns the first-column text of each row, in list order.
    ''' </summary>
    Private Function Names(form As Main) As IEnumerable(Of String)
        Return form.listViewUMDs.Items.Cast(Of ListViewItem).Select(Function(item) item.Text)
    End Function

    <Fact>
    Public Sub RemoveCtrlADeleteAndClearListTakeRowsAwayAndAnEmptiedListShowsTheAddPrompt()
        Dim folder As String = NewFolder()
        Dim discs As String() = {"a.iso", "b.iso", "c.iso"}.Select(Function(name) MakeIso(Path.Combine(folder, name), "NPUZ00077")).ToArray()
        RunMain(Sub(form)
                    AddDiscs(form, discs)
                    Row(form, "b.iso").Selected = True
                    form.RemoveFilesToolStripMenuItem.PerformClick()
                    Assert.Equal({"a.iso", "c.iso"}, Names(form))
                    ' The second number follows the row count, 2 after one of three rows is
                    ' removed.
                    Assert.Equal("( 0 / 2 )", form.textBoxResults.Text)

                    ' Ctrl+A is sent as a key-up and must select every row, so the Delete that
                    ' follows empties the list.
                    Raise(form.listViewUMDs, "OnKeyUp", New KeyEventArgs(Keys.Control Or Keys.A))
                    Assert.Equal(2, form.listViewUMDs.SelectedItems.Count)
                    Raise(form.listViewUMDs, "OnKeyUp", New KeyEventArgs(Keys.Delete))
                    Assert.Empty(Names(form))
                    ' Once the list is empty the results box swaps the counter for the add prompt.
                    Assert.StartsWith("""Drag'n'Drop"" or Press", form.textBoxResults.Text)

                    AddDiscs(form, discs)
                    ' Clear List must give the same prompt as deleting rows one by one.
                    form.ClearListToolStripMenuItem.PerformClick()
                    Assert.Empty(Names(form))
                    Assert.StartsWith("""Drag'n'Drop"" or Press", form.textBoxResults.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub EscapeStopsTheAddingWorkerBeforeEveryQueuedDiscIsListed()
        Dim disc As String = MakeIso(Path.Combine(NewFolder(), "urbanix.iso"), "NPUZ00077")
        RunMain(Sub(form)
                    ' The same path is queued 500 times so the worker is still busy when Escape
                    ' arrives.
                    Dim queued As String() = Enumerable.Repeat(disc, 500).ToArray()
                    Raise(form.listViewUMDs, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, queued), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                    Raise(form.listViewUMDs, "OnKeyUp", New KeyEventArgs(Keys.Escape))
                    WaitFor(form.backgroundWorkerAddingFiles)
                    ' Only a partial list is required, from 0 up to 499 rows, since how far the
                    ' worker got before stopping varies.
                    Assert.InRange(form.listViewUMDs.Items.Count, 0, queued.Length - 1)
                    ' The rename button must be enabled again after a cancelled add.
                    Assert.True(form.buttonRenameNames.Enabled)
                End Sub)
    End Sub

End Class
