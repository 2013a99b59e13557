Imports System.IO.Compression
Imports System.Threading
Imports DiscUtils.Iso9660
Imports PSPISORenamer

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Makes the discs, databases and CSO files the tests use, and runs the main window as the
''' program starts it: its default instance, on a thread of its own with a Windows Forms
''' synchronization context so that the workers report back to it.
''' </summary>
Friend Module TestDiscs

    Public Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "PSPISORenamerTests", Guid.NewGuid().ToString("N"))).FullName
    End Function

    ''' <summary>A PARAM.SFO: strings as UTF-8 (format &amp;H204), integers as format &amp;H404.</summary>
    Public Function MakeSfo(ParamArray entries As Object()) As Byte()
        Dim keys As New MemoryStream, data As New MemoryStream, index As New MemoryStream
        Dim indexWriter As New BinaryWriter(index)
        For i As Integer = 0 To entries.Length - 1 Step 2
            Dim value As Byte() = If(TypeOf entries(i + 1) Is Integer, BitConverter.GetBytes(CInt(entries(i + 1))), Encoding.UTF8.GetBytes(CStr(entries(i + 1)) & Chr(0)))
            indexWriter.Write(CUShort(keys.Length))
            indexWriter.Write(CUShort(If(TypeOf entries(i + 1) Is Integer, &H404, &H204)))
            indexWriter.Write(value.Length)
            indexWriter.Write(value.Length)
            indexWriter.Write(CInt(data.Length))
            Dim key As Byte() = Encoding.ASCII.GetBytes(CStr(entries(i)) & Chr(0))
            keys.Write(key, 0, key.Length)
            data.Write(value, 0, value.Length)
        Next
        Dim sfo As New MemoryStream, writer As New BinaryWriter(sfo)
        writer.Write(&H46535000)
        writer.Write(&H101)
        writer.Write(CInt(20 + index.Length))
        writer.Write(CInt(20 + index.Length + keys.Length))
        writer.Write(entries.Length \ 2)
        writer.Write(index.ToArray())
        writer.Write(keys.ToArray())
        writer.Write(data.ToArray())
        Return sfo.ToArray()
    End Function

    ''' <summary>An ISO whose PARAM.SFO holds discId, and a UMD_DATA.BIN when umdId is given.</summary>
    Public Function MakeIso(fileName As String, discId As String, Optional umdId As String = Nothing) As String
        Dim builder As New CDBuilder()
        builder.AddFile("PSP_GAME\PARAM.SFO", MakeSfo("DISC_ID", discId, "PARENTAL_LEVEL", 3, "PSP_SYSTEM_VER", "6.60"))
        If umdId IsNot Nothing Then builder.AddFile("UMD_DATA.BIN", Encoding.ASCII.GetBytes(umdId & "|0001|G"))
        builder.Build(fileName)
        Return fileName
    End Function

    ''' <summary>A CSO v1 of an ISO: block 0 stored as it is, the others deflated.</summary>
    Public Function MakeCso(isoFile As String, csoFile As String) As String
        Dim iso As Byte() = File.ReadAllBytes(isoFile)
        Dim blocks As Integer = (iso.Length + 2047) \ 2048
        Using output As New FileStream(csoFile, FileMode.Create), writer As New BinaryWriter(output)
            writer.Write(Encoding.ASCII.GetBytes("CISO"))
            writer.Write(24)
            writer.Write(CLng(iso.Length))
            writer.Write(2048)
            writer.Write(CByte(1))
            writer.Write(CByte(0))
            writer.Write(CShort(0))
            Dim index(blocks) As UInteger
            output.Seek(24 + 4 * (blocks + 1), SeekOrigin.Begin)
            For b As Integer = 0 To blocks - 1
                index(b) = CUInt(output.Position)
                If b = 0 Then
                    index(b) = index(b) Or &H80000000UI
                    output.Write(iso, 0, 2048)
                Else
                    Dim packed As New MemoryStream
                    Using deflater As New DeflateStream(packed, CompressionMode.Compress, True)
                        deflater.Write(iso, b * 2048, Math.Min(2048, iso.Length - b * 2048))
                    End Using
                    output.Write(packed.ToArray(), 0, CInt(packed.Length))
                End If
            Next
            index(blocks) = CUInt(output.Position)
            output.Seek(24, SeekOrigin.Begin)
            For Each entry As UInteger In index
                writer.Write(entry)
            Next
        End Using
        Return csoFile
    End Function

    ''' <summary>A database file as StringFunctions.CompressDB writes it: 16 header bytes, then deflate.</summary>
    Public Function MakeDatabase(fileName As String, ParamArray lines As String()) As String
        Dim packed As Byte() = StringFunctions.Compress(Encoding.UTF8.GetBytes(String.Join(vbCrLf, lines)))
        File.WriteAllBytes(fileName, New Byte(15) {}.Concat(packed).ToArray())
        Return fileName
    End Function

    Public Const KnownGame As String = "ULUS-10041" & vbTab & "EU" & vbTab & "UMD" & vbTab & "0756003C" & vbTab & "Lumo: The Game" & vbTab & "Lumo_EUR" & vbTab & "lumo.iso" & vbTab & "2005-03-24" & vbTab & "GRP" & vbTab & "Good" & vbTab & "Puzzle » Blocks" & vbTab & "psp" & vbTab & "Pub" & vbTab & "English, French"

    ''' <summary>
    ''' Mono's Windows Forms synchronization context posts to the thread that made the first one,
    ''' so every window of the tests lives on one thread that stays for the whole run.
    ''' </summary>
    Private ReadOnly Jobs As New Concurrent.BlockingCollection(Of Action)
    Private ReadOnly UIThread As Thread = StartUIThread()

    Private Function StartUIThread() As Thread
        Dim ui As New Thread(Sub()
                                 SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
                                 For Each job As Action In Jobs.GetConsumingEnumerable()
                                     job()
                                 Next
                             End Sub)
        ui.IsBackground = True
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        Return ui
    End Function

    ''' <summary>
    ''' Starts the main window as the program does (its default instance: Load, then Shown), runs
    ''' the test on the window's thread and closes it, which saves the settings. The settings file
    ''' beside the program is removed first unless a test keeps it.
    ''' </summary>
    Public Sub RunMain(test As Action(Of Main), Optional keepSettings As Boolean = False)
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim
        Jobs.Add(Sub()
                     If Not keepSettings Then File.Delete(Path.Combine(Application.StartupPath, "PSPISORenamer.cfg"))
                     Dim form As Main = Global.PSPISORenamer.My.MyProject.Forms.Main
                     Try
                         form.Show()
                         Application.DoEvents()
                         test(form)
                     Catch ex As Exception
                         failure = ex
                     Finally
                         form.Close()
                         form.Dispose()
                         done.Set()
                     End Try
                 End Sub)
        done.Wait()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Pumps the window's messages until the worker has finished and reported back.</summary>
    Public Sub WaitFor(worker As ComponentModel.BackgroundWorker)
        Dim deadline As Date = Now.AddSeconds(60)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While worker.IsBusy AndAlso Now < deadline
        Application.DoEvents()
    End Sub

    ''' <summary>Queues paths and runs the adding worker, as File > Add and Add from folders do.</summary>
    Public Sub AddDiscs(form As Main, ParamArray paths As String())
        form.ListOfAddedFilesAndFolders.AddRange(paths)
        form.backgroundWorkerAddingFiles.RunWorkerAsync()
        WaitFor(form.backgroundWorkerAddingFiles)
    End Sub

    ''' <summary>Raises a control's event as Windows Forms does, through its protected On method.</summary>
    Public Sub Raise(control As Control, onMethod As String, args As EventArgs)
        GetType(Control).GetMethod(onMethod, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {args})
    End Sub

    ''' <summary>
    ''' Clicks a menu item that opens a modal dialog: a timer drives the dialog once it shows, and
    ''' the driver closes it. A dialog still open a tick later is closed here and fails the test.
    ''' </summary>
    Public Sub DriveDialog(Of T As Form)(item As ToolStripMenuItem, drive As Action(Of T))
        Dim driven As Boolean = False, leftOpen As Boolean = False
        Dim driver As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler driver.Tick, Sub()
                                    For Each dialog As T In Application.OpenForms.OfType(Of T)().Where(Function(shown) shown.Visible).ToArray()
                                        leftOpen = driven
                                        If driven Then dialog.Close() Else drive(dialog)
                                        driven = True
                                    Next
                                End Sub
        driver.Start()
        item.PerformClick()
        driver.Stop()
        Assert.True(driven, "The dialog did not open.")
        Assert.False(leftOpen, "The dialog stayed open.")
    End Sub

    Public Function Row(form As Main, fileName As String) As ListViewItem
        Return form.listViewUMDs.Items.Cast(Of ListViewItem).Single(Function(item) item.Text = fileName)
    End Function

End Module
