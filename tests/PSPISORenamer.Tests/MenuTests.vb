Imports PSPISORenamer

Public Class MenuTests

    <Fact>
    Public Sub ColumnItemsShowAndHideTheirColumnAndAllShowsEvery()
        RunMain(Sub(form)
                    form.PublisherToolStripMenuItem.PerformClick()
                    Assert.True(form.columnPublisher.Width > 15)
                    form.PublisherToolStripMenuItem.PerformClick()
                    Assert.Equal(0, form.columnPublisher.Width)
                    form.AllToolStripMenuItem.PerformClick()
                    Assert.All(form.listViewUMDs.Columns.Cast(Of ColumnHeader)(), Sub(column) Assert.True(column.Width > 15, column.Text))
                End Sub)
    End Sub

    <Fact>
    Public Sub ViewLogsShowsWhatTheLogHolds()
        RunMain(Sub(form)
                    Main.LogsBuilder.AppendLine("A line of the log")
                    Dim shown As String = Nothing
                    Dim closer As New Timer With {.Interval = 100}
                    AddHandler closer.Tick, Sub()
                                                For Each logs As ViewLogs In Application.OpenForms.OfType(Of ViewLogs)().ToArray()
                                                    shown = logs.textBoxLogs.Text
                                                    logs.Close()
                                                Next
                                            End Sub
                    closer.Start()
                    form.LogsToolStripMenuItem.PerformClick()
                    closer.Stop()
                    Assert.Contains("A line of the log", shown)
                End Sub)
    End Sub

End Class
