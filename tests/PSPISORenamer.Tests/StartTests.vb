Imports PSPISORenamer

Public Class StartTests

    <Fact>
    Public Sub MainWindowLoadsTheFormatProfilesAndTheBuiltInDatabaseAnswers()
        ' The ISO carries only a disc ID, so the title checked later must come from the built-in
        ' database.
        Dim disc As String = MakeIso(Path.Combine(NewFolder(), "urbanix.iso"), "NPUZ00077")
        RunMain(Sub(form)
                    ' Twenty-six built-in format profiles load, and %NAME% is selected on a fresh
                    ' start because RunMain deletes the settings file first.
                    Assert.Equal(26, form.comboBoxOrderFormat.Items.Count)
                    Assert.Equal("%NAME%", form.comboBoxOrderFormat.Text)
                    Assert.True(form.buttonRenameNames.Enabled)
                    ' Under the test host, StartupPath is the host's folder: the file is looked for beside the program.
                    Dim readme As String = Path.Combine(Path.GetDirectoryName(New Uri(GetType(Main).Assembly.CodeBase).LocalPath), Path.GetFileName(form.ReadmeFile))
                    ' The readme found beside the program must mention the %SP% tag.
                    Assert.Contains("%SP%>", File.ReadAllText(readme))
                    AddDiscs(form, disc)
                    ' Sub-item 3 is where the test expects the name found in the built-in database
                    ' for NPUZ00077.
                    Assert.Equal("Urbanix", Row(form, "urbanix.iso").SubItems(3).Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub ToolsOptionsAndSettingsSurviveASaveAndANewStart()
        RunMain(Sub(form)
                    ' With the settings file removed, all four options start off, so one click
                    ' each turns them on.
                    For Each item As ToolStripMenuItem In {form.SearchSubfoldersToolStripMenuItem, form.AutoAddCopyToolStripMenuItem, form.PSVitaReadyToolStripMenuItem, form.VerifyISOsToolStripMenuItem}
                        item.PerformClick()
                    Next
                    Assert.True(form.Configurations.SearchSubfolders AndAlso form.Configurations.AllowCopyNums AndAlso form.Configurations.PSVitaReady AndAlso form.Configurations.VerifyISOs)
                    ' The format combo is expected to be disabled once these options are on.
                    Assert.False(form.comboBoxOrderFormat.Enabled)
                    form.comboBoxOrderFormat.SelectedItem = "%ID% %NAME% %REGION%"
                    form.Configurations.RegionLayout = 6
                    form.Configurations.MoveFilesLocation = "%CFD%\Sorted=%REGION%"
                    ' A profile added here goes after the 26 built-in ones, so it lands at index
                    ' 26.
                    form.Configurations.FormatsProfile.Add("%ID% [%FW%]")
                End Sub)
        ' Closing the first window saved the settings, and keepSettings stops RunMain deleting
        ' them, so this start must reload every change.
        RunMain(Sub(form)
                    Assert.True(form.SearchSubfoldersToolStripMenuItem.Checked AndAlso form.AutoAddCopyToolStripMenuItem.Checked AndAlso form.PSVitaReadyToolStripMenuItem.Checked AndAlso form.VerifyISOsToolStripMenuItem.Checked)
                    Assert.True(form.Configurations.VerifyISOs)
                    Assert.Equal(6, form.Configurations.RegionLayout)
                    Assert.Equal("%CFD%\Sorted=%REGION%", form.Configurations.MoveFilesLocation)
                    Assert.Equal("%ID% %NAME% %REGION%", form.comboBoxOrderFormat.Text)
                    Assert.Equal("%ID% [%FW%]", form.comboBoxOrderFormat.Items(26))
                End Sub, keepSettings:=True)
    End Sub

End Class
