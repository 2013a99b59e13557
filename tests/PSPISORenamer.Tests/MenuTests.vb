Imports PSPISORenamer

Public Class MenuTests

    <Fact>
    Public Sub ColumnItemsShowAndHideTheirColumnAndAllShowsEvery()
        RunMain(Sub(form)
                    form.PublisherToolStripMenuItem.PerformClick()
                    ' The Publisher column starts hidden, so the first click shows it and the
                    ' second sets its width back to 0.
                    Assert.True(form.columnPublisher.Width > 15)
                    form.PublisherToolStripMenuItem.PerformClick()
                    Assert.Equal(0, form.columnPublisher.Width)
                    form.AllToolStripMenuItem.PerformClick()
                    ' All must give every column a width above 15; the column text names any
                    ' column that fails.
                    Assert.All(form.listViewUMDs.Columns.Cast(Of ColumnHeader)(), Sub(column) Assert.True(column.Width > 15, column.Text))
                End Sub)
    End Sub

    <Fact>
    Public Sub ViewLogsShowsWhatTheLogHolds()
        RunMain(Sub(form)
                    ' LogsBuilder is reached through the class name, so it is shared and may
                    ' already hold lines from other tests; the check is therefore Contains, not
                    ' Equal.
                    Main.LogsBuilder.AppendLine("A line of the log")
                    Dim shown As String = Nothing
                    DriveDialog(Of ViewLogs)(form.LogsToolStripMenuItem, Sub(logs)
                                                                             shown = logs.textBoxLogs.Text
                                                                             logs.Close()
                                                                         End Sub)
                    Assert.Contains("A line of the log", shown)
                End Sub)
    End Sub

    <Fact>
    Public Sub AdvanceConfigsLayoutsRerenderTheRowsAndItsProfilesReachTheFormatBox()
        Dim disc As String = MakeIso(Path.Combine(NewFolder(), "urbanix.iso"), "NPUZ00077")
        RunMain(Sub(form)
                    AddDiscs(form, disc)
                    Dim preview As String = Nothing
                    DriveDialog(Of AdvConfigs)(form.ConfigsToolStripMenuItem, Sub(configs)
                                                                                  ' Region layout 6 with case 1 later shows up in the
                                                                                  ' row as USA and URBANIX, the upper-cased name.
                                                                                  configs.comboBoxRegionLayout.SelectedIndex = 6
                                                                                  configs.comboBoxCase.SelectedIndex = 1
                                                                                  configs.comboBoxFormatsProfile.Text = "%NAME% [%REGION%]"
                                                                                  ' The new profile is added to the list, and the
                                                                                  ' assertion at the end expects it to also reach
                                                                                  ' comboBoxOrderFormat on the main form.
                                                                                  configs.buttonAdd.PerformClick()
                                                                                  configs.comboBoxFormatsProfile.SelectedItem = "%NAME%"
                                                                                  ' Typed into the box's edit field (Mono's textbox_ctrl) with another entry selected
                                                                                  CType(GetType(ComboBox).GetField("textbox_ctrl", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(configs.comboBoxFormatsProfile), TextBox).Text = "%CRC32%"
                                                                                  ' Del is pressed while the edit text (%CRC32%) and
                                                                                  ' the selected entry (%NAME%) disagree; the test
                                                                                  ' only requires that %CRC32% never turns up as a
                                                                                  ' profile.
                                                                                  configs.buttonDel.PerformClick()
                                                                                  ' Selecting the added profile again makes the
                                                                                  ' preview render it for the listed disc, giving
                                                                                  ' URBANIX [USA].
                                                                                  configs.comboBoxFormatsProfile.SelectedItem = "%NAME% [%REGION%]"
                                                                                  preview = configs.textBoxFormatsProfilePreview.Text
                                                                                  configs.Close()
                                                                              End Sub)
                    Assert.Equal("URBANIX [USA]", preview)
                    ' Closing the dialog must re-render the rows that were already listed, without
                    ' adding them again.
                    Assert.Equal({"USA", "URBANIX"}, {1, 3}.Select(Function(i) form.listViewUMDs.Items(0).SubItems(i).Text))
                    Dim formats As String() = form.comboBoxOrderFormat.Items.Cast(Of String).ToArray()
                    Assert.Contains("%NAME% [%REGION%]", formats)
                    Assert.DoesNotContain("%CRC32%", formats)
                End Sub)
    End Sub

    <Fact>
    Public Sub AutoResizeFitsTheShownColumnsToTheirContentAndRegionTo60()
        Dim disc As String = MakeIso(Path.Combine(NewFolder(), "urbanix.iso"), "NPUZ00077")
        RunMain(Sub(form)
                    AddDiscs(form, disc)
                    ' Both widths are set too wide first, so the check proves that auto resize
                    ' shrinks them.
                    form.columnInput.Width = 400
                    form.columnRegion.Width = 200
                    form.AutoSizeListToolStripMenuItem.PerformClick()
                    ' The Input column must shrink to fit its content: narrower than 400 but not
                    ' collapsed to 15 or less.
                    Assert.InRange(form.columnInput.Width, 16, 399)
                    Assert.Equal(60, form.columnRegion.Width)
                    ' The hidden Publisher column stays at 0; auto resize does not bring it back.
                    Assert.Equal(0, form.columnPublisher.Width)
                End Sub)
    End Sub

    <Fact>
    Public Sub OnTopKeepsEveryWindowAboveUntilItIsUnchecked()
        RunMain(Sub(form)
                    ' Besides the main form, the default instances of About, AdvConfigs and
                    ' ViewLogs must follow the on-top setting, even though none of them is open.
                    Dim windows As Form() = {form, Global.PSPISORenamer.My.MyProject.Forms.About, Global.PSPISORenamer.My.MyProject.Forms.AdvConfigs, Global.PSPISORenamer.My.MyProject.Forms.ViewLogs}
                    form.AlwaysOnTopToolStripMenuItem.PerformClick()
                    ' The window name is the failure message, so a failing check names the window
                    ' that missed the change.
                    Assert.All(windows, Sub(window) Assert.True(window.TopMost, window.Name))
                    form.AlwaysOnTopToolStripMenuItem.PerformClick()
                    Assert.All(windows, Sub(window) Assert.False(window.TopMost, window.Name))
                End Sub)
    End Sub

    <Fact>
    Public Sub AboutAndWrittenByOpenAboutAndItsCloseButtonClosesIt()
        RunMain(Sub(form)
                    ' Both menu items must open the About dialog, and its Close button must end it
                    ' so the loop can go on.
                    For Each item As ToolStripMenuItem In {form.AboutToolStripMenuItem1, form.WrittenByQuabetorToolStripMenuItem}
                        DriveDialog(Of About)(item, Sub(about) about.buttonClose.PerformClick())
                    Next
                End Sub)
    End Sub

End Class
