Imports PSPISORenamer

Public Class RenamingTests

    ''' <summary>
    ''' The database goes into its own new folder so that FilesIn on the disc folder sees only the
    ''' discs; names starting with unknown get ABCD12345, an id with no entry.
    ''' </summary>
    Private Function ListDiscs(form As Main, folder As String, ParamArray names As String()) As String
        Dim database As String = MakeDatabase(Path.Combine(NewFolder(), "test.db"), KnownGame)
        form.PSPDatabaseFile = database
        AddDiscs(form, names.Select(Function(name) MakeIso(Path.Combine(folder, name), If(name.StartsWith("unknown"), "ABCD12345", "ULUS10041"))).ToArray())
        Return database
    End Function

    Private Function FilesIn(folder As String) As IEnumerable(Of String)
        ' Ordinal order keeps the expected arrays stable: "Lumo The Game (Copy 1).iso" sorts
        ' before "Lumo The Game.iso" because a space (0x20) is below a dot (0x2E), and an
        ' upper-case L comes before a lower-case b or u.
        Return Directory.GetFiles(folder).Select(Function(file) Path.GetFileName(file)).OrderBy(Function(name) name, StringComparer.Ordinal)
    End Function

    <Fact>
    Public Sub RenameGivesThePreviewedNameAndLeavesUnknownDiscs()
        Dim folder As String = NewFolder()
        RunMain(Sub(form)
                    ListDiscs(form, folder, "lumo.iso", "unknown.iso")
                    ' Layout 6 gives EUR for this EU disc, ID layout 2 gives ULUS_10041, and case
                    ' 1 upper-cases everything.
                    form.Configurations.RegionLayout = 6
                    form.Configurations.GameIDLayout = 2
                    form.Configurations.OutputCase = 1
                    form.comboBoxOrderFormat.SelectedItem = "%NAME% %REGION% %ID%"
                    Row(form, "lumo.iso").Selected = True
                    ' With one row selected the results box shows that row's preview name; the
                    ' colon in "Lumo: The Game" is dropped.
                    Assert.Equal("LUMO THE GAME EUR ULUS_10041.iso", form.textBoxResults.Text)

                    form.buttonRenameNames.PerformClick()
                    WaitFor(form.backgroundWorkerRenaming)
                    Assert.Equal({"LUMO THE GAME EUR ULUS_10041.iso", "unknown.iso"}, FilesIn(folder))
                    Dim renamed As ListViewItem = Row(form, "LUMO THE GAME EUR ULUS_10041.iso")
                    ' After the rename the row's text and Tag both follow the file to its new name
                    ' and full path.
                    Assert.Equal(Path.Combine(folder, "LUMO THE GAME EUR ULUS_10041.iso"), renamed.Tag)
                    Assert.Equal("Renamed to LUMO THE GAME EUR ULUS_10041.iso", renamed.SubItems(19).Text)
                    ' The unknown disc keeps its file name, and its status says why.
                    Assert.Equal("Not renamed: the disc is not in the database.", Row(form, "unknown.iso").SubItems(19).Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub AClashIsLoggedUnlessCopyNumbersAreAllowed()
        Dim folder As String = NewFolder()
        RunMain(Sub(form)
                    ListDiscs(form, folder, "a.iso", "b.iso")
                    form.buttonRenameNames.PerformClick()
                    WaitFor(form.backgroundWorkerRenaming)
                    ' Both discs map to the same name, so a.iso takes "Lumo The Game.iso" and
                    ' b.iso clashes and stays as it is.
                    Assert.Equal({"Lumo The Game.iso", "b.iso"}, FilesIn(folder))
                    Assert.StartsWith("Not renamed: ", Row(form, "b.iso").SubItems(19).Text)
                    Assert.Contains(Path.Combine(folder, "Lumo The Game.iso") & " already exists.", Main.LogsBuilder.ToString)

                    form.AutoAddCopyToolStripMenuItem.PerformClick()
                    form.buttonRenameNames.PerformClick()
                    WaitFor(form.backgroundWorkerRenaming)
                    ' With copy numbers allowed, the second pass gives the clashing disc the
                    ' suffix " (Copy 1)".
                    Assert.Equal({"Lumo The Game (Copy 1).iso", "Lumo The Game.iso"}, FilesIn(folder))
                End Sub)
    End Sub

    <Fact>
    Public Sub PSVitaNamesByIDAndMoveFilesGoIntoTheRegionFolder()
        Dim folder As String = NewFolder()
        RunMain(Sub(form)
                    ListDiscs(form, folder, "lumo.iso")
                    ' PS Vita mode names the file by the bare game id, with no dash and no title.
                    form.PSVitaReadyToolStripMenuItem.PerformClick()
                    form.Configurations.RegionLayout = 4
                    form.Configurations.MoveFiles = True
                    form.buttonRenameNames.PerformClick()
                    WaitFor(form.backgroundWorkerRenaming)
                    ' With MoveFiles on and region layout 4, the file goes into a subfolder named
                    ' EU inside the disc's folder.
                    Assert.True(File.Exists(Path.Combine(folder, "EU", "ULUS10041.iso")))
                    Assert.Equal("ULUS10041.iso", form.listViewUMDs.Items(0).Text)
                    Assert.StartsWith("Renamed to ULUS10041.iso, moved to ", form.listViewUMDs.Items(0).SubItems(19).Text)
                End Sub)
    End Sub

End Class
