Imports PSPISORenamer

Public Class AddingTests

    ''' <summary>
    ''' A second entry keyed by the UMD id ULJM-05000; by-umd.iso carries both this UMD id and the
    ''' SFO id ULUS10041, and the test expects its row to show Other, so the UMD id wins over the
    ''' SFO id.
    ''' </summary>
    Private Const OtherGame As String = "ULJM-05000" & vbTab & "JP" & vbTab & "UMD" & vbTab & "11111111" & vbTab & "Other" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "Japanese"

    <Fact>
    Public Sub QueuedDiscsAreListedWithTheirDatabaseValues()
        Dim folder As String = NewFolder()
        Dim database As String = MakeDatabase(Path.Combine(folder, "test.db"), KnownGame, OtherGame)
        Dim bySfo As String = MakeIso(Path.Combine(folder, "by-sfo.iso"), "ULUS10041")
        Dim byUmd As String = MakeIso(Path.Combine(folder, "by-umd.iso"), "ULUS10041", umdId:="ULJM-05000")
        ' The five inputs cover an SFO match, a UMD match, no match, a CSO image and a file with a
        ' .cso extension that holds plain text.
        Dim unknown As String = MakeIso(Path.Combine(folder, "unknown.iso"), "ABCD12345")
        Dim cso As String = MakeCso(MakeIso(Path.Combine(folder, "source.bin"), "ULUS10041"), Path.Combine(folder, "packed.cso"))
        Dim broken As String = Path.Combine(folder, "broken.cso")
        File.WriteAllText(broken, "neither ISO nor CISO")
        RunMain(Sub(form)
                    form.PSPDatabaseFile = database
                    AddDiscs(form, bySfo, byUmd, unknown, cso, broken)

                    Dim known As ListViewItem = Row(form, "by-sfo.iso")
                    ' Twenty cells in column order; cell 16, the verified CRC, stays empty while
                    ' verifying is off, and cell 19, the status, stays empty for a matched disc.
                    Assert.Equal({"by-sfo.iso", "2", "ULUS10041", "Lumo: The Game", "Lumo_EUR", "lumo.iso", "2005-03-24", "GRP", "UMD", "Good", "0756003C", "Puzzle » Blocks", "PSP", "Pub", "English, French", "ISO", "", "3", "6.60", ""},
                                 known.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(subItem) subItem.Text))
                    ' The cell text drops the dash from the id, but its Tag keeps the dashed form
                    ' ULUS-10041.
                    Assert.Equal("ULUS-10041", known.SubItems(2).Tag)
                    Assert.Equal(bySfo, known.Tag)
                    Assert.Equal("Other", Row(form, "by-umd.iso").SubItems(3).Text)
                    Assert.Equal("Not found in the database.", Row(form, "unknown.iso").SubItems(19).Text)
                    ' The CSO image is decompressed and gives the same game data as an ISO; only
                    ' cell 15, the format, reads CSO instead of ISO.
                    Assert.Equal({"Lumo: The Game", "CSO", "3", "6.60"}, {3, 15, 17, 18}.Select(Function(i) Row(form, "packed.cso").SubItems(i).Text))
                    ' A broken CSO still gets a row with the not-found status, and the log gets
                    ' "Invalid CISO file." followed by its path.
                    Assert.Equal("Not found in the database.", Row(form, "broken.cso").SubItems(19).Text)
                    Assert.Contains("Invalid CISO file." & Environment.NewLine & broken, Main.LogsBuilder.ToString)
                    ' No row is selected, so the box shows 0 of the 5 listed rows.
                    Assert.Equal("( 0 / 5 )", form.textBoxResults.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub VerifyISOsListsTheFileCrcAndPrefersTheEntryWithThatCrc()
        Dim folder As String = NewFolder()
        Dim disc As String = MakeIso(Path.Combine(folder, "lumo.iso"), "ULUS10041")
        Dim crc As String = New CRC32().GetFileCrc32(disc)
        ' The first entry carries the file's real CRC and a different name, and the second is
        ' KnownGame unchanged, so the name shown tells which entry was picked.
        Dim database As String = MakeDatabase(Path.Combine(folder, "test.db"), KnownGame.Replace("0756003C", crc).Replace("Lumo: The Game", "Lumo (by CRC)"), KnownGame)
        RunMain(Sub(form)
                    form.PSPDatabaseFile = database
                    AddDiscs(form, disc)
                    form.VerifyISOsToolStripMenuItem.PerformClick()
                    AddDiscs(form, disc)
                    ' The same file added twice gives two rows: the one added before verifying
                    ' shows the plain entry, and the one added after shows the entry whose CRC
                    ' matches.
                    Assert.Equal({"Lumo: The Game", "Lumo (by CRC)"}, form.listViewUMDs.Items.Cast(Of ListViewItem).Select(Function(item) item.SubItems(3).Text))
                    ' Only the verified row fills cell 16 with the file's CRC.
                    Assert.Equal(crc, form.listViewUMDs.Items(1).SubItems(16).Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub FoldersAreSearchedWithSubfoldersOnlyWhenChosen()
        Dim folder As String = NewFolder()
        MakeIso(Path.Combine(folder, "top.ISO"), "NPUZ00077")
        File.WriteAllText(Path.Combine(folder, "notes.txt"), "not a disc")
        Directory.CreateDirectory(Path.Combine(folder, "sub"))
        MakeCso(MakeIso(Path.Combine(folder, "sub", "source.bin"), "NPUZ00077"), Path.Combine(folder, "sub", "inner.cso"))
        RunMain(Sub(form)
                    AddDiscs(form, folder)
                    ' Without subfolders only top.ISO is listed: its upper-case extension still
                    ' matches, notes.txt is skipped, and inner.cso in the subfolder is not
                    ' reached.
                    Assert.Equal({"top.ISO"}, form.listViewUMDs.Items.Cast(Of ListViewItem).Select(Function(item) item.Text))
                    form.SearchSubfoldersToolStripMenuItem.PerformClick()
                    form.ClearListToolStripMenuItem.PerformClick()
                    AddDiscs(form, folder)
                    ' Names are sorted before comparing because the search order is not fixed;
                    ' sub/source.bin stays out because of its .bin extension.
                    Assert.Equal({"inner.cso", "top.ISO"}, form.listViewUMDs.Items.Cast(Of ListViewItem).Select(Function(item) item.Text).OrderBy(Function(name) name))
                End Sub)
    End Sub

    <Fact>
    Public Sub DroppedFilesAndFoldersAreListed()
        Dim folder As String = NewFolder()
        MakeIso(Path.Combine(folder, "dropped.iso"), "NPUZ00077")
        Dim lone As String = MakeIso(Path.Combine(NewFolder(), "single.iso"), "NPUZ00077")
        RunMain(Sub(form)
                    Dim data As New DataObject(DataFormats.FileDrop, New String() {folder, lone})
                    ' The drop carries a folder and a lone file together, and both must be
                    ' expanded into rows.
                    Raise(form.listViewUMDs, "OnDragDrop", New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                    ' Files are added on a background worker, so the test waits for it before
                    ' checking the list.
                    WaitFor(form.backgroundWorkerAddingFiles)
                    Assert.Equal({"dropped.iso", "single.iso"}, form.listViewUMDs.Items.Cast(Of ListViewItem).Select(Function(item) item.Text).OrderBy(Function(name) name))
                    Assert.True(form.buttonRenameNames.Enabled)
                End Sub)
    End Sub

End Class
