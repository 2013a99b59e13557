' Main window of the renamer: a list of disc images, a format box and two BackgroundWorkers that
' keep file work off the UI thread. Adding expands the queued files and folders on the worker,
' builds one GetDiscInfos per image and hands it back through ReportProgress. There a row is built
' in which each sub-item's Tag holds the raw value and its Text the displayed layout. Renaming
' works out every new name and folder on the UI thread from those Tags, then the worker moves the
' files and reports each result into the row's status column. Settings are public fields of
' Configurations, read by reflection on Load and written back on closing, and the shared
' LogsBuilder collects errors from this form and from GetDiscInfos.
Imports System
Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "Define Main Variables"

    ''' <summary>
    ''' Shared so GetDiscInfos can append to it from the worker thread. It is created on Load,
    ''' replaced by Clear List, and shown by the Shown handler when settings failed to load.
    ''' </summary>
    Public Shared LogsBuilder As System.Text.StringBuilder

    ''' <summary>
    ''' Every public field of this object is a setting: Load assigns fields by name from the cfg
    ''' file and SaveCFG writes each one back, so a new field is persisted without further code.
    ''' </summary>
    Public Configurations As New Configurations

#End Region

#Region "Controls"

    ''' <summary>
    ''' Switches the controls that start work; the list and the results box stay enabled so that
    ''' Escape still reaches the list while a worker runs.
    ''' </summary>
    Public Sub EnableCtrls(ByVal Enable As Boolean)
        ' While AllowExit is False, closing the form asks for confirmation and cancels running
        ' work.
        AllowExit = Enable
        listViewUMDs.Enabled = True
        textBoxResults.Enabled = True
        buttonRenameNames.Enabled = Enable
        ' Stays off in PSVita mode even when enabling, because names are then the ID alone and no
        ' format is used.
        comboBoxOrderFormat.Enabled = Enable AndAlso Not Configurations.PSVitaReady
        AddFilesToolStripMenuItem.Enabled = Enable
        AddFromFoldersToolStripMenuItem.Enabled = Enable
        ClearListToolStripMenuItem.Enabled = Enable
        ConfigsToolStripMenuItem.Enabled = Enable
    End Sub

    ''' <summary>
    ''' Only requests cancellation; each worker checks CancellationPending before its next file, so
    ''' the file in progress finishes.
    ''' </summary>
    Public Sub CancelOperation()
        If backgroundWorkerAddingFiles.IsBusy Then backgroundWorkerAddingFiles.CancelAsync()
        If backgroundWorkerRenaming.IsBusy Then backgroundWorkerRenaming.CancelAsync()
    End Sub

#End Region

#Region "Layouts"

    ''' <summary>
    ''' A region code (US, EU, JP, AS, KO) in the layout chosen in AdvConfigs, from listOfRegions.
    ''' </summary>
    Public Function getRegionLayout(ByVal Region As String) As String
        ' Indexed by RegionLayout, each value picks a comma-separated field of the matched
        ' listOfRegions entry: layout 0 gives field 2, layout 5 gives field 1, and layouts 2 and 3
        ' both give field 4, with layout 3 upper-cased. A region found in no entry comes back
        ' unchanged.
        Dim Columns As Integer() = {2, 3, 4, 4, 0, 1, 5}
        For Each Entry As String In listOfRegions
            If String.Equals(Entry.Split(","c)(0), Region, StringComparison.OrdinalIgnoreCase) Then
                Dim Layout As String = Entry.Split(","c)(Columns(Configurations.RegionLayout)).Trim
                Return If(Configurations.RegionLayout = 3, Layout.ToUpper, Layout)
            End If
        Next
        Return Region
    End Function

    Public Function getIDLayout(ByVal ID As String) As String
        Dim Separators As String() = {"", "-", "_"}
        ' Only IDs that are nine characters once dashes and underscores are removed are re-laid
        ' out; Nothing and any other length come back as they are.
        If ID Is Nothing OrElse ID.Replace("-", "").Replace("_", "").Length <> 9 Then Return ID
        ' The separator chosen by GameIDLayout goes after the fourth character: ABCD-12345 with
        ' layout 2 becomes ABCD_12345, and with layout 0 ABCD12345.
        Return ID.Replace("-", "").Replace("_", "").Insert(4, Separators(Configurations.GameIDLayout))
    End Function

    ''' <summary>
    ''' "General » Specific" as it is, its general part, or its specific part, as AdvConfigs.Preview
    ''' splits it.
    ''' </summary>
    Public Function getGenreLayout(ByVal Genre As String) As String
        If Genre Is Nothing Then Return Genre
        ' Layout 1 keeps the text before the first » with all spaces removed, so "Action »
        ' Shooter" gives Action. Layout 2 keeps the letters and digits after "» ", giving Shooter,
        ' and returns the full genre when no » followed by whitespace is found. Other layouts
        ' leave the genre as it is.
        Select Case Configurations.Genrelayout
            Case 1
                Return Genre.Split("»"c)(0).Replace(" ", "")
            Case 2
                Dim myGenreRegEx As Match = Regex.Match(Genre, "[»]\s[A-Za-z0-9]*", RegexOptions.None)
                If myGenreRegEx.Success Then Return myGenreRegEx.Value.Replace("»", "").Trim
        End Select
        Return Genre
    End Function

    ''' <summary>
    ''' Comma-separated language names as names, two-letter or three-letter codes from listOfLangs.
    ''' </summary>
    Public Function getLangsLayout(ByVal Langs As String) As String
        If Langs Is Nothing Then Return Langs
        Dim Layouts As New List(Of String)
        ' Each comma-separated name is trimmed and looked up by the first field of listOfLangs;
        ' Langslayout picks the field used, and names with no entry are kept as typed. The results
        ' are re-joined with comma and space, so English,French becomes "English, French" when
        ' both names have entries and layout 0 is chosen.
        For Each Lang As String In Langs.Split(","c)
            Dim Layout As String = Lang.Trim
            For Each Entry As String In listOfLangs
                If String.Equals(Entry.Split(","c)(0), Lang.Trim, StringComparison.OrdinalIgnoreCase) Then Layout = Entry.Split(","c)(Configurations.Langslayout).Trim
            Next
            Layouts.Add(Layout)
        Next
        Return String.Join(", ", Layouts)
    End Function

    Public Function SetOutputCases(ByVal Text As String) As String
        ' OutputCase 1 upper-cases, 2 lower-cases, and every other value returns the text
        ' unchanged.
        Select Case Configurations.OutputCase
            Case 1
                Return Text.ToUpper
            Case 2
                Return Text.ToLower
        End Select
        Return Text
    End Function

    ''' <summary>
    ''' The value of a row's sub-item in its chosen layout.
    ''' </summary>
    Private Function getSubItemLayout(ByVal SubItem As Integer, ByVal Value As String) As String
        ' Sub-item numbers are the row positions built in
        ' backgroundWorkerAddingFiles_ProgressChanged: 1 region, 2 ID, 11 genre, 14 languages.
        ' Every other sub-item has no layout.
        Select Case SubItem
            Case 1
                Return getRegionLayout(Value)
            Case 2
                Return getIDLayout(Value)
            Case 11
                Return getGenreLayout(Value)
            Case 14
                Return getLangsLayout(Value)
        End Select
        Return Value
    End Function

    ''' <summary>
    ''' Replaces the tokens that AdvConfigs.Preview replaces with the row's values (sub-item Tags).
    ''' </summary>
    Private Function FillTokens(ByVal Format As String, ByVal Item As ListViewItem) As String
        Dim Tokens As String() = {"", "%REGION%", "%ID%", "%NAME%", "%DIRNAME%", "%FILENAME%", "%DATE%", "%GROUP%", "%SOURCE%", "%DUMP%", "%CRC32%", "%GENRE%", "%TAG%", "%PUBLISHER%", "%LANG%", "%FORMAT%", "%VCRC32%", "%PL%", "%FW%"}
        ' Token i is replaced with sub-item i's Tag, so the array order has to match the row:
        ' %REGION% is sub-item 1 and %VCRC32% is sub-item 16. Entry 0 is blank because sub-item 0
        ' is the current file name. Replacement ignores case, so %name% works like %NAME%.
        For i As Integer = 1 To Tokens.Length - 1
            Dim Value As String = getSubItemLayout(i, CStr(Item.SubItems(i).Tag))
            ' %FILENAME% (sub-item 5) is used without its extension, since GetNewFileName appends
            ' the image's own extension.
            If i = 5 Then Value = Path.GetFileNameWithoutExtension(Value)
            Format = StringFunctions.Replace(Format, Tokens(i), Value, StringComparison.CurrentCultureIgnoreCase)
        Next
        Return Format
    End Function

    ''' <summary>
    ''' The new name of a listed file: the selected format cleaned as AdvConfigs.Preview cleans its
    ''' sample, or the game's ID alone for PSVita, with the file's extension.
    ''' </summary>
    Private Function GetNewFileName(ByVal Item As ListViewItem) As String
        Dim NewName As String = getIDLayout(CStr(Item.SubItems(2).Tag))
        If Not Configurations.PSVitaReady Then
            ' Percent signs left by unknown tokens are removed and double spaces collapsed before
            ' special characters and the output case are handled; with format "%ID% %NAME%" and an
            ' empty name, Trim leaves the ID alone.
            NewName = FillTokens(Configurations.SelectedFormat, Item).Replace("%", "").Replace("  ", " ").Trim
            NewName = SetOutputCases(trimSPCharacters(NewName, Configurations.SpecialCharacters))
        End If
        ' The extension comes from the row Tag, the file's current path, so a .cso stays .cso.
        Return NewName & Path.GetExtension(CStr(Item.Tag))
    End Function

    Public Function Preview() As String
        ' One selected row shows its future name; otherwise the selected and total counts, such as
        ' ( 2 / 10 ).
        If listViewUMDs.SelectedItems.Count = 1 Then Return GetNewFileName(listViewUMDs.SelectedItems(0))
        Return String.Format("( {0} / {1} )", listViewUMDs.SelectedItems.Count, listViewUMDs.Items.Count)
    End Function

#End Region

#Region "Form Events"

    Private Sub buttonAbout_Click(ByVal sender As Object, ByVal e As EventArgs)
        About.ShowDialog()
    End Sub

    Private Sub listViewUMDs_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles listViewUMDs.SelectedIndexChanged
        ' Ignored while either worker runs, so the results box keeps showing progress.
        If backgroundWorkerAddingFiles.IsBusy = False AndAlso backgroundWorkerRenaming.IsBusy = False Then
            RemoveFilesToolStripMenuItem.Enabled = True
            OpenFileLocationToolStripMenuItem.Enabled = True
            If listViewUMDs.SelectedItems.Count = 1 Then
                OpenFileLocationToolStripMenuItem.Enabled = True
                ' Sub-item 19 holds the rename result; when it has one, it is shown instead of the
                ' preview.
                If listViewUMDs.SelectedItems(0).SubItems(19).Text.Trim <> "" Then
                    textBoxResults.Text = listViewUMDs.SelectedItems(0).SubItems(19).Text
                Else
                    textBoxResults.Text = Preview()
                End If
            ElseIf listViewUMDs.SelectedItems.Count > 1 Then
                OpenFileLocationToolStripMenuItem.Enabled = False
                textBoxResults.Text = String.Format("( {0} / {1} )", listViewUMDs.SelectedItems.Count, listViewUMDs.Items.Count)
            Else
                textBoxResults.Text = String.Format("( {0} / {1} )", listViewUMDs.SelectedItems.Count, listViewUMDs.Items.Count)
                OpenFileLocationToolStripMenuItem.Enabled = False
                RemoveFilesToolStripMenuItem.Enabled = False
            End If
        End If
    End Sub

    Private Sub listViewUMDs_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles listViewUMDs.KeyUp
        If backgroundWorkerAddingFiles.IsBusy = False AndAlso backgroundWorkerRenaming.IsBusy = False Then
            If e.KeyData = Keys.Delete Then
                ' SelectedItems shrinks as rows are removed, so the first selected row is removed
                ' Count times, with Count read once when the loop starts: three selected rows give
                ' three passes, each removing the current first.
                For i As Integer = 0 To listViewUMDs.SelectedItems.Count - 1
                    listViewUMDs.SelectedItems.Item(0).Remove()
                Next
                textBoxResults.Text = String.Format("( {0} / {1} )", listViewUMDs.SelectedItems.Count, listViewUMDs.Items.Count)
                If listViewUMDs.Items.Count = 0 Then textBoxResults.Text = "*Drag'n'Drop* or Press *File->Add* to add ISO\CSO files".Replace("*", Chr(34))
            ElseIf e.KeyData = (Keys.A Or Keys.Control) Then
                For i As Integer = 0 To listViewUMDs.Items.Count - 1
                    listViewUMDs.Items.Item(i).Selected = True
                Next
            End If
        Else
            ' While a worker runs, only Escape does anything, and it cancels the running work.
            If e.KeyData = Keys.Escape Then
                CancelOperation()
            End If
        End If
    End Sub
    Private Sub PSPISORenamer_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Settings are not saved when reading them failed, so an unreadable cfg file is not
        ' overwritten.
        If StartError = False Then SaveCFG()
        If AllowExit = False Then
            Dim ClosingApp As DialogResult = MessageBox.Show("Operation is in progress..." & vbNewLine & _
                                                "Do you want to exit?", _
                                                "Warning!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
            If ClosingApp = Windows.Forms.DialogResult.No Then
                e.Cancel = True
            Else
                Try
                    ' On Yes, _thread is stopped if still alive and both workers are cancelled;
                    ' any error while stopping is ignored so the form still closes.
                    If Not _thread Is Nothing Then
                        If _thread.IsAlive Then _thread.Abort()
                    End If
                    CancelOperation()
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    Private Sub PSPISORenamer_Load(sender As Object, e As EventArgs) Handles Me.Load
        LogsBuilder = New System.Text.StringBuilder
        ' The database, settings and readme are looked for next to the executable.
        PSPDatabaseFile = Path.Combine(Application.StartupPath, "PSPISORenamer.db")
        CFGFilePath = Path.Combine(Application.StartupPath, "PSPISORenamer.cfg")
        ReadmeFile = Path.Combine(Application.StartupPath, "Readme.txt")
        ' Each Name=Value line sets the Configurations field of that name; FormatsProfile lines
        ' make up the list of format profiles.
        Try
            If File.Exists(CFGFilePath) Then
                ' Saved profiles replace the default list rather than adding to it.
                Configurations.FormatsProfile.Clear()
                For Each Line As String In File.ReadAllLines(CFGFilePath)
                    ' The name is the text before the first = and the value everything after it,
                    ' so "FormatsProfile=%ID% = %NAME%" keeps the value "%ID% = %NAME%". Lines
                    ' naming no public field are skipped; a value that does not convert to the
                    ' field's type throws and ends the read.
                    Dim Setting As Reflection.FieldInfo = GetType(Configurations).GetField(Line.Split("="c)(0))
                    Dim Value As String = Line.Substring(Line.IndexOf("="c) + 1)
                    If Setting IsNot Nothing AndAlso Setting.Name = "FormatsProfile" Then
                        Configurations.FormatsProfile.Add(Value)
                    ElseIf Setting IsNot Nothing Then
                        Setting.SetValue(Configurations, Convert.ChangeType(Value, Setting.FieldType))
                    End If
                Next
            End If
        Catch ex As Exception
            ' StartError makes Shown display the log instead of enabling the controls, and stops
            ' closing from saving settings.
            StartError = True
            LogsBuilder.AppendLine("An error occurred while reading the settings file:").AppendLine(ex.Message).AppendLine(CFGFilePath).AppendLine()
        End Try
        AlwaysOnTopToolStripMenuItem.Checked = Configurations.OnTop
        AutoSizeListToolStripMenuItem.Checked = Configurations.ColumnsAutoResize
        SearchSubfoldersToolStripMenuItem.Checked = Configurations.SearchSubfolders
        AutoAddCopyToolStripMenuItem.Checked = Configurations.AllowCopyNums
        PSVitaReadyToolStripMenuItem.Checked = Configurations.PSVitaReady
        VerifyISOsToolStripMenuItem.Checked = Configurations.VerifyISOs
        For Each format As String In Configurations.FormatsProfile
            comboBoxOrderFormat.Items.Add(format)
        Next
        comboBoxOrderFormat.SelectedItem = Configurations.SelectedFormat
        ' A saved format that is no longer among the profiles falls back to the first profile.
        If comboBoxOrderFormat.SelectedIndex < 0 AndAlso comboBoxOrderFormat.Items.Count > 0 Then comboBoxOrderFormat.SelectedIndex = 0
        Dim ColumnsMenu As New ColumnsClick(listViewUMDs, contextMenuColumns)
        AddHandler contextMenuColumns.Opening, AddressOf ColumnsMenu.ContextMenuColumns_Opening
        ' Column order, full row select and double buffering go through Windows calls.
        Try
            ' An empty ColumnsOrder keeps the designer's column order.
            If Configurations.ColumnsOrder <> "" Then ColumnsReOrders.LoadColumnsOrder(listViewUMDs, Configurations.ColumnsOrder)
            SetWindowTheme(listViewUMDs.Handle, "explorer", Nothing)
            SendMessage(listViewUMDs.Handle, LVM_SETEXTENDEDLISTVIEWSTYLE, LVS_EX_DOUBLEBUFFER, LVS_EX_DOUBLEBUFFER)
        Catch ex As Exception
            LogsBuilder.AppendLine("An error occurred while setting up the list:").AppendLine(ex.Message).AppendLine()
        End Try
    End Sub

    Private Sub PSPISORenamer_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If StartError Then
            ' With a load error, EnableCtrls(True) is skipped, leaving the controls as the
            ' designer set them.
            MessageBox.Show(LogsBuilder.ToString, "Error starting PSP ISO Renamer", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            EnableCtrls(True)
        End If
    End Sub

    ''' <summary>
    ''' Writes every Configurations field as a Name=Value line, one line per format profile.
    ''' </summary>
    Public Sub SaveCFG()
        ' Column order is captured first so it is written with the other fields.
        Configurations.ColumnsOrder = ColumnsReOrders.SaveColumnsOrder(listViewUMDs)
        Dim CFG As New StringBuilder
        For Each Setting As Reflection.FieldInfo In GetType(Configurations).GetFields()
            If Setting.Name = "FormatsProfile" Then
                For Each format As String In Configurations.FormatsProfile
                    CFG.AppendLine("FormatsProfile=" & format)
                Next
            Else
                ' Each other field is written with CStr, the text that Load converts back with
                ' Convert.ChangeType; Booleans round-trip as True and False.
                CFG.AppendLine(Setting.Name & "=" & CStr(Setting.GetValue(Configurations)))
            End If
        Next
        File.WriteAllText(CFGFilePath, CFG.ToString)
    End Sub

#End Region

#Region "Column Tool Strip Events"

    'Show or Hide the column
    ' Region
    Private Sub RegionToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles RegionToolStripMenuItem.CheckedChanged
        ' The guard skips changes made before the handle exists. Checked sizes the column to its
        ' header, and unchecked hides it at width 0, which listViewUMDs_ColumnWidthChanged reads
        ' back as unchecked. The handlers below follow the same pattern for their own columns.
        If Me.IsHandleCreated Then
            If RegionToolStripMenuItem.Checked Then
                columnRegion.AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            Else
                columnRegion.Width = 0
                columnRegion.AutoResize(ColumnHeaderAutoResizeStyle.None)
            End If
        End If
    End Sub
    ' UMD ID
    Private Sub IDToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles IDToolStripMenuItem.CheckedChanged
        If Me.IsHandleCreated Then
            If IDToolStripMenuItem.Checked Then
                columnID.AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            Else
                columnID.Width = 0
                columnID.AutoResize(ColumnHeaderAutoResizeStyle.None)
            End If
        End If
    End Sub
    ' Name
    Private Sub NameToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles NameToolStripMenuItem.CheckedChanged
        If Me.IsHandleCreated Then
            If NameToolStripMenuItem.Checked Then
                columnName.AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            Else
                columnName.Width = 0
                columnName.AutoResize(ColumnHeaderAutoResizeStyle.None)
            End If
        End If
    End Sub
    ' Dirname
    Private Sub DirNameToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles DirNameToolStripMenuItem.CheckedChanged
        If Me.IsHandleCreated Then
            If DirNameToolStripMenuItem.Checked Then
                columnDirName.AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            Else
                columnDirName.Width = 0
                columnDirName.AutoResize(ColumnHeaderAutoResizeStyle.None)
            End If
        End If
    End Sub
    ' Filename
    Private Sub FileNameToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles FileNameToolStripMenuItem.CheckedChanged
        If Me.IsHandleCreated Then
            If FileNameToolStripMenuItem.Checked Then
                columnFilename.AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            Else
                columnFilename.Width = 0
                columnFilename.AutoResize(ColumnHeaderAutoResizeStyle.None)
            End If
        End If
    End Sub
    ' Release Data
    Private Sub ReleaseDataToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles ReleaseDataToolStripMenuItem.CheckedChanged
        If Me.IsHandleCreated Then
            If ReleaseDataToolStripMenuItem.Checked Then
                columnRelDate.AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            Else
                columnRelDate.Width = 0
                columnRelDate.AutoResize(ColumnHeaderAutoResizeStyle.None)
            End If
        End If
    End Sub
    ' Group ID
    Private Sub GroupToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles GroupToolStripMenuItem.CheckedChanged
        If Me.IsHandleCreated Then
            If GroupToolStripMenuItem.Checked Then
                columnGroup.AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            Else
                columnGroup.Width = 0
                columnGroup.AutoResize(ColumnHeaderAutoResizeStyle.None)
            End If
        End If
    End Sub
    ' Source
    Private Sub SourceToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles SourceToolStripMenuItem.CheckedChanged
        If Me.IsHandleCreated Then
            If SourceToolStripMenuItem.Checked Then
                columnSource.AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            Else
                columnSource.Width = 0
                columnSource.AutoResize(ColumnHeaderAutoResizeStyle.None)
            End If
        End If
    End Sub
    ' Dump State
    Private Sub DumpStateToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles DumpStateToolStripMenuItem.CheckedChanged
        If Me.IsHandleCreated Then
            If DumpStateToolStripMenuItem.Checked Then
                columnDump.AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            Else
                columnDump.Width = 0
                columnDump.AutoResize(ColumnHeaderAutoResizeStyle.None)
            End If
        End If
    End Sub
    ' CRC32
    Private Sub CRC32ToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles CRC32ToolStripMenuItem.CheckedChanged
        If Me.IsHandleCreated Then
            If CRC32ToolStripMenuItem.Checked Then
                columnCRC32.AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            Else
                columnCRC32.Width = 0
                columnCRC32.AutoResize(ColumnHeaderAutoResizeStyle.None)
            End If
        End If
    End Sub
    ' Genres
    Private Sub GenreToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles GenreToolStripMenuItem.CheckedChanged
        If Me.IsHandleCreated Then
            If GenreToolStripMenuItem.Checked Then
                columnGenre.AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            Else
                columnGenre.Width = 0
                columnGenre.AutoResize(ColumnHeaderAutoResizeStyle.None)
            End If
        End If
    End Sub
    ' Game Tags
    Private Sub GameTagToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles GameTagToolStripMenuItem.CheckedChanged
        If Me.IsHandleCreated Then
            If GameTagToolStripMenuItem.Checked Then
                columnTag.AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            Else
                columnTag.Width = 0
                columnTag.AutoResize(ColumnHeaderAutoResizeStyle.None)
            End If
        End If
    End Sub
    ' Publisher
    Private Sub PublisherToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles PublisherToolStripMenuItem.CheckedChanged
        If Me.IsHandleCreated Then
            If PublisherToolStripMenuItem.Checked Then
                columnPublisher.AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            Else
                columnPublisher.Width = 0
                columnPublisher.AutoResize(ColumnHeaderAutoResizeStyle.None)
            End If
        End If
    End Sub
    ' Langs
    Private Sub LanguagesToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles LanguagesToolStripMenuItem.CheckedChanged
        If Me.IsHandleCreated Then
            If LanguagesToolStripMenuItem.Checked Then
                columnLang.AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            Else
                columnLang.Width = 0
                columnLang.AutoResize(ColumnHeaderAutoResizeStyle.None)
            End If
        End If
    End Sub
    ' Format
    Private Sub FormatToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles FormatToolStripMenuItem.CheckedChanged
        If Me.IsHandleCreated Then
            If FormatToolStripMenuItem.Checked Then
                columnFormat.AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            Else
                columnFormat.Width = 0
                columnFormat.AutoResize(ColumnHeaderAutoResizeStyle.None)
            End If
        End If
    End Sub
    ' Verified CRC32
    Private Sub ISOCRC32ToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles ISOCRC32ToolStripMenuItem.CheckedChanged
        If Me.IsHandleCreated Then
            If ISOCRC32ToolStripMenuItem.Checked Then
                columnVerifiedCRC32.AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            Else
                columnVerifiedCRC32.Width = 0
                columnVerifiedCRC32.AutoResize(ColumnHeaderAutoResizeStyle.None)
            End If
        End If
    End Sub
    ' ParentalLevel
    Private Sub ParentalLevelToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles ParentalLevelToolStripMenuItem.CheckedChanged
        If Me.IsHandleCreated Then
            If ParentalLevelToolStripMenuItem.Checked Then
                columnParentalLevel.AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            Else
                columnParentalLevel.Width = 0
                columnParentalLevel.AutoResize(ColumnHeaderAutoResizeStyle.None)
            End If
        End If
    End Sub
    ' Firmware
    Private Sub FirmwareToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles FirmwareToolStripMenuItem.CheckedChanged
        If Me.IsHandleCreated Then
            If FirmwareToolStripMenuItem.Checked Then
                columnFirmware.AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            Else
                columnFirmware.Width = 0
                columnFirmware.AutoResize(ColumnHeaderAutoResizeStyle.None)
            End If
        End If
    End Sub

    ' All
    Private Sub AllToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles AllToolStripMenuItem.CheckedChanged
        ' BeginUpdate holds redrawing until every column has changed.
        listViewUMDs.BeginUpdate()
        If AllToolStripMenuItem.Checked Then
            For i As Integer = 0 To contextMenuColumns.Items.Count - 1
                ' Checking All sets each other item unchecked, which runs its CheckedChanged
                ' handler, then clicks it and disables it so single columns cannot be changed
                ' while All is checked; unchecking All re-enables and clicks each item.
                If contextMenuColumns.Items(i).Name <> "AllToolStripMenuItem" Then
                    CType(contextMenuColumns.Items(i), ToolStripMenuItem).Checked = False
                    CType(contextMenuColumns.Items(i), ToolStripMenuItem).PerformClick()
                    CType(contextMenuColumns.Items(i), ToolStripMenuItem).Enabled = False
                End If
            Next
        Else
            For i As Integer = 0 To contextMenuColumns.Items.Count - 1
                If contextMenuColumns.Items(i).Name <> "AllToolStripMenuItem" Then
                    CType(contextMenuColumns.Items(i), ToolStripMenuItem).Enabled = True
                    CType(contextMenuColumns.Items(i), ToolStripMenuItem).PerformClick()
                End If
            Next
        End If
        listViewUMDs.EndUpdate()
    End Sub

#End Region

#Region "Background Workers"

    ''' <summary>
    ''' The built-in database, embedded in the program. GetDiscInfos zeroes the array it is given,
    ''' so every call returns a new one.
    ''' </summary>
    Private Function BuiltInDatabaseBytes() As Byte()
        ' The resource name has to match the embedded file's manifest name; otherwise the stream
        ' is Nothing, the call throws on the worker thread, and the error reaches
        ' RunWorkerCompleted as e.Error.
        Using Resource As Stream = GetType(Main).Assembly.GetManifestResourceStream("PSPISORenamer.db")
            Dim Bytes(CInt(Resource.Length) - 1) As Byte
            Resource.Read(Bytes, 0, Bytes.Length)
            Return Bytes
        End Using
    End Function

    Private Sub backgroundWorkerAddingFiles_DoWork(sender As Object, e As DoWorkEventArgs) Handles backgroundWorkerAddingFiles.DoWork
        ListOfFoundFiles.Clear()
        ' ToArray takes a snapshot, so paths added by a drop while this runs do not disturb the
        ' enumeration.
        For Each Added As String In ListOfAddedFilesAndFolders.ToArray
            If Directory.Exists(Added) Then
                ListOfFoundFiles.AddRange(_SearchInsideFolders.GetFiles(Added, Configurations.SearchSubfolders))
            ElseIf Added.ToLower.EndsWith(".iso") Or Added.ToLower.EndsWith(".cso") Then
                ListOfFoundFiles.Add(Added)
            End If
        Next
        For i As Integer = 0 To ListOfFoundFiles.Count - 1
            If backgroundWorkerAddingFiles.CancellationPending Then
                e.Cancel = True
                Exit For
            End If
            Dim ISOFile As String = CStr(ListOfFoundFiles(i))
            ' A new GetDiscInfos, and with it a fresh database load, is made per image; the
            ' database file beside the program takes precedence over the built-in bytes.
            Dim DiscInfos As New GetDiscInfos(PSPDatabaseFile, If(BuiltInDatabase, BuiltInDatabaseBytes(), Nothing))
            ' The CRC32 is computed only with Verify ISOs on; otherwise the empty string makes
            ' loadDisc match by ID alone.
            DiscInfos.loadDisc(ISOFile, If(Configurations.VerifyISOs, GetCrc32.GetFileCrc32(ISOFile), ""))
            ' Percentage of files done, so the third of four files reports 75; the GetDiscInfos
            ' travels to the UI thread as UserState.
            backgroundWorkerAddingFiles.ReportProgress(CInt((i + 1) * 100 / ListOfFoundFiles.Count), DiscInfos)
        Next
    End Sub

    ''' <summary>
    ''' One row per disc: each sub-item's Tag holds the value as read and its Text that value in
    ''' its layout and the output case, as ConfigsToolStripMenuItem_Click rebuilds them.
    ''' </summary>
    Private Sub backgroundWorkerAddingFiles_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles backgroundWorkerAddingFiles.ProgressChanged
        Dim DiscInfos As GetDiscInfos = CType(e.UserState, GetDiscInfos)
        ' Values(i) becomes sub-item i, so this order must stay aligned with the Tokens in
        ' FillTokens and the indices in getSubItemLayout; the last value marks discs whose ID came
        ' back Nothing.
        Dim Values As String() = {Path.GetFileName(DiscInfos.InputFile), DiscInfos.Region, DiscInfos.ID, DiscInfos.Name, DiscInfos.DirName, DiscInfos.FileName, DiscInfos.ReleaseDate, DiscInfos.Group, DiscInfos.Source, DiscInfos.DumpState, DiscInfos.Crc32, DiscInfos.Genre, DiscInfos.GameTag, DiscInfos.Publisher, DiscInfos.Lang, DiscInfos.Format, DiscInfos.Vcrc32, DiscInfos.ParentalLevel, DiscInfos.FirmwareVersion, If(DiscInfos.ID Is Nothing, "Not found in the database.", "")}
        Dim Item As New ListViewItem(Values(0))
        Item.Tag = DiscInfos.InputFile
        Item.SubItems(0).Tag = Values(0)
        For i As Integer = 1 To Values.Length - 1
            Dim Value As String = If(Values(i), "")
            ' Sub-items 1 to 14 get their layout and output case, while 15 to 19 are shown raw.
            ' The raw value, with Nothing turned into an empty string, is kept in the Tag for
            ' later re-layout and renaming.
            Item.SubItems.Add(If(i <= 14, SetOutputCases(getSubItemLayout(i, Value)), Value)).Tag = Value
        Next
        listViewUMDs.Items.Add(Item)
        textBoxResults.Text = String.Format("Adding files... {0}%", e.ProgressPercentage)
    End Sub

    ''' <summary>
    ''' Shared by both workers: an exception that escaped DoWork is logged, the add queue is
    ''' emptied, the controls come back, and the columns are auto-sized when that option is on.
    ''' </summary>
    Private Sub backgroundWorkers_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles backgroundWorkerAddingFiles.RunWorkerCompleted, backgroundWorkerRenaming.RunWorkerCompleted
        If e.Error IsNot Nothing Then LogsBuilder.AppendLine("An error occurred while processing files:").AppendLine(e.Error.Message).AppendLine()
        ListOfAddedFilesAndFolders.Clear()
        EnableCtrls(True)
        If Configurations.ColumnsAutoResize Then AutoSizeListToolStripMenuItem_CheckedChanged(sender, e)
        textBoxResults.Text = String.Format("( {0} / {1} )", listViewUMDs.SelectedItems.Count, listViewUMDs.Items.Count)
    End Sub

    Private Sub listViewUMDs_DragEnter(sender As Object, e As DragEventArgs) Handles listViewUMDs.DragEnter
        ' Only file-system drops are accepted; anything else keeps the default no-drop effect.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy
    End Sub

    ''' <summary>
    ''' Dropped files and folders join the same queue as File > Add; the worker keeps the discs.
    ''' </summary>
    Private Sub listViewUMDs_DragDrop(sender As Object, e As DragEventArgs) Handles listViewUMDs.DragDrop
        ListOfAddedFilesAndFolders.AddRange(CType(e.Data.GetData(DataFormats.FileDrop), String()))
        If ListOfAddedFilesAndFolders.Count > 0 AndAlso backgroundWorkerAddingFiles.IsBusy = False Then
            EnableCtrls(False)
            backgroundWorkerAddingFiles.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Names and folders are worked out here, on the list's thread; the worker moves the files.
    ''' Rows whose disc the database doesn't know get no new name.
    ''' </summary>
    Private Sub buttonRenameNames_Click(sender As Object, e As EventArgs) Handles buttonRenameNames.Click
        If listViewUMDs.Items.Count > 0 AndAlso backgroundWorkerAddingFiles.IsBusy = False AndAlso backgroundWorkerRenaming.IsBusy = False Then
            Dim Jobs As New ArrayList
            For Each Item As ListViewItem In listViewUMDs.Items
                Dim Folder As String = Path.GetDirectoryName(CStr(Item.Tag))
                ' With MoveFiles on, the target folder is MoveFilesLocation with the row's tokens
                ' filled and %CFD% replaced by the file's current folder, so %CFD%\%REGION% for a
                ' disc in C:\Games whose region shows as US gives C:\Games\US.
                If Configurations.MoveFiles Then Folder = StringFunctions.Replace(FillTokens(Configurations.MoveFilesLocation, Item), "%CFD%", Folder, StringComparison.CurrentCultureIgnoreCase)
                ' Each job is {row, current path, new name or Nothing, target folder}. An empty ID
                ' Tag, meaning the disc was not found, gives Nothing, and the worker then reports
                ' it without touching the file.
                Jobs.Add(New Object() {Item, CStr(Item.Tag), If(CStr(Item.SubItems(2).Tag) = "", Nothing, GetNewFileName(Item)), Folder})
            Next
            EnableCtrls(False)
            backgroundWorkerRenaming.RunWorkerAsync(Jobs)
        End If
    End Sub

    Private Sub backgroundWorkerRenaming_DoWork(sender As Object, e As DoWorkEventArgs) Handles backgroundWorkerRenaming.DoWork
        Dim Jobs As ArrayList = CType(e.Argument, ArrayList)
        For i As Integer = 0 To Jobs.Count - 1
            If backgroundWorkerRenaming.CancellationPending Then
                e.Cancel = True
                Exit For
            End If
            Dim Job As Object() = CType(Jobs(i), Object())
            Dim OldPath As String = CStr(Job(1))
            Dim NewName As String = CStr(Job(2))
            Dim Folder As String = CStr(Job(3))
            Dim NewPath As String = OldPath
            Dim Result As String
            Try
                If NewName Is Nothing Then
                    Result = "Not renamed: the disc is not in the database."
                Else
                    ' CreateDirectory does nothing when the folder already exists.
                    Directory.CreateDirectory(Folder)
                    NewPath = Path.Combine(Folder, NewName)
                    Dim CopyNum As Integer = 0
                    ' With copy numbers allowed, a taken name gets (Copy n) before the extension,
                    ' counting up until it is free: Game.iso becomes Game (Copy 1).iso, then Game
                    ' (Copy 2).iso. A target equal to the current path is left alone.
                    While Configurations.AllowCopyNums AndAlso NewPath <> OldPath AndAlso File.Exists(NewPath)
                        CopyNum += 1
                        NewPath = Path.Combine(Folder, String.Format("{0} (Copy {1}){2}", Path.GetFileNameWithoutExtension(NewName), CopyNum, Path.GetExtension(NewName)))
                    End While
                    ' Without copy numbers an existing target is not overwritten; the file stays
                    ' where it is and the row reports why.
                    If NewPath <> OldPath AndAlso File.Exists(NewPath) Then
                        Result = "Not renamed: " & NewPath & " already exists."
                        LogsBuilder.AppendLine("An error occurred while renaming file:").AppendLine(Result).AppendLine(OldPath).AppendLine()
                        NewPath = OldPath
                    Else
                        ' When the new path equals the old one nothing moves, but the row still
                        ' reports it as renamed.
                        If NewPath <> OldPath Then File.Move(OldPath, NewPath)
                        Result = "Renamed to " & Path.GetFileName(NewPath) & If(Configurations.MoveFiles, ", moved to " & Folder, "")
                    End If
                End If
            Catch ex As Exception
                ' Errors are caught per file, so one failure does not stop the remaining jobs.
                LogsBuilder.AppendLine("An error occurred while renaming file:").AppendLine(ex.Message).AppendLine(OldPath).AppendLine()
                Result = "Not renamed: " & ex.Message
                NewPath = OldPath
            End Try
            ' Reports the row, its final path and the message; the row itself is updated on the UI
            ' thread.
            backgroundWorkerRenaming.ReportProgress(CInt((i + 1) * 100 / Jobs.Count), New Object() {Job(0), NewPath, Result})
        Next
    End Sub

    Private Sub backgroundWorkerRenaming_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles backgroundWorkerRenaming.ProgressChanged
        Dim Renamed As Object() = CType(e.UserState, Object())
        Dim Item As ListViewItem = CType(Renamed(0), ListViewItem)
        ' The row Tag takes the new path, so a later rename or Open File Location uses where the
        ' file now is.
        Item.Tag = Renamed(1)
        Item.SubItems(0).Text = Path.GetFileName(CStr(Renamed(1)))
        ' Sub-item 19 keeps the result, which selecting the row then shows.
        Item.SubItems(19).Text = CStr(Renamed(2))
        textBoxResults.Text = String.Format("Renaming... {0}%", e.ProgressPercentage)
    End Sub

#End Region

#Region "Order\Format Change"

    Private Sub comboBoxOrderFormat_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles comboBoxOrderFormat.SelectedIndexChanged, comboBoxOrderFormat.TextUpdate
        ' Handles typing as well as picking, so a typed format is previewed and becomes the
        ' selected format that gets saved.
        Configurations.SelectedFormat = comboBoxOrderFormat.Text
        textBoxResults.Text = Preview()
    End Sub

#End Region

#Region "ListView Right Click Events"
    ' Add files
    Private Sub AddFilesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddFilesToolStripMenuItem.Click
        Dim OpenDialogWindow As New OpenFileDialog
        With OpenDialogWindow
            .Title = "Add ISO\CSO files"
            .Filter = "Supported files (*.iso;*.cso)|*.iso;*.cso"
            .CheckFileExists = True
            .Multiselect = True
            .RestoreDirectory = True
            .SupportMultiDottedExtensions = True
            textBoxResults.Text = String.Format("Adding files...")
            Dim FileName As String
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                EnableCtrls(False)
                For Each FileName In .FileNames
                    ' Only existing .iso and .cso files are queued; the worker reads them later.
                    If File.Exists(FileName) Then
                        If (FileName.ToLower.EndsWith(".iso")) Or (FileName.ToLower.EndsWith(".cso")) Then
                            ListOfAddedFilesAndFolders.Add(FileName)
                        End If
                    End If
                Next
                If ListOfAddedFilesAndFolders.Count > 0 Then
                    If backgroundWorkerAddingFiles.IsBusy = False Then
                        backgroundWorkerAddingFiles.RunWorkerAsync()
                    End If
                End If
                textBoxResults.Text = String.Format("( {0} / {1} )", listViewUMDs.SelectedItems.Count, listViewUMDs.Items.Count)
            Else
                textBoxResults.Text = String.Format("( {0} / {1} )", listViewUMDs.SelectedItems.Count, listViewUMDs.Items.Count)
            End If
        End With
    End Sub
    ' Remove Files 
    Private Sub RemoveFilesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoveFilesToolStripMenuItem.Click
        For i As Integer = 0 To listViewUMDs.SelectedItems.Count - 1
            ' Removes the first selected row once per originally selected row, since the
            ' collection shrinks each time.
            listViewUMDs.SelectedItems.Item(0).Remove()
        Next
        textBoxResults.Text = String.Format("( {0} / {1} )", listViewUMDs.SelectedItems.Count, listViewUMDs.Items.Count)
        If listViewUMDs.Items.Count = 0 Then textBoxResults.Text = "*Drag'n'Drop* or Press on *File->Add* to add ISO\CSO files".Replace("*", Chr(34))
    End Sub
    ' Open File Location
    Private Sub OpenFileLocationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenFileLocationToolStripMenuItem.Click
        If listViewUMDs.SelectedItems.Count = 1 Then
            ' The quoted folder path is handed to the shell, which opens that folder.
            Process.Start(Chr(34) & Path.GetDirectoryName(CType(listViewUMDs.SelectedItems.Item(0).Tag, String)) & Chr(34))
        End If
    End Sub
    ' Clear List
    Private Sub ClearListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearListToolStripMenuItem.Click
        If listViewUMDs.Items.Count > 0 Then
            listViewUMDs.Items.Clear()
            textBoxResults.Clear()
            RemoveFilesToolStripMenuItem.Enabled = False
            ' Clearing the list also starts a new log.
            LogsBuilder = New System.Text.StringBuilder
            textBoxResults.Text = "*Drag'n'Drop* or Press on *File->Add* to add ISO\CSO files".Replace("*", Chr(34))
        End If
    End Sub

#End Region

#Region "ToolStrip Events"

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub HomepageToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HomepageToolStripMenuItem.Click
        Try
            Process.Start("https://renamer-homepage.example/")
        Catch ex As Exception
            MsgBox(ex.Message, CType(262144, MsgBoxStyle), "Error Openning URL")
        End Try
    End Sub
    Private Sub DonateToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DonateToolStripMenuItem.Click
        Dim checkout As New StringBuilder
        checkout.AppendLine("If you want to donate, contact me or visit my homepage:")
        checkout.AppendLine("https://renamer-homepage.example")
        MessageBox.Show(checkout.ToString, "Donate", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub AboutToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AboutToolStripMenuItem1.Click
        About.ShowDialog()
    End Sub

    ''' <summary>
    ''' After the settings dialog closes, the profile list is rebuilt while keeping the text that
    ''' was in the box, and every row's displayed text is rebuilt from its Tags under the new
    ''' layouts and output case.
    ''' </summary>
    Private Sub ConfigsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ConfigsToolStripMenuItem.Click
        AdvConfigs.ShowDialog()
        Dim SelectedItem As String = comboBoxOrderFormat.Text
        comboBoxOrderFormat.Items.Clear()
        For Each format As String In Configurations.FormatsProfile
            comboBoxOrderFormat.Items.Add(format)
        Next
        comboBoxOrderFormat.Text = SelectedItem
        EnableCtrls(False)

        Dim RegionL As String
        Dim ID As String
        Dim Game_Genre As String
        Dim Languages As String

        listViewUMDs.BeginUpdate()
        For i As Integer = 0 To listViewUMDs.Items.Count - 1
            ' Get original info from tags
            RegionL = CStr(listViewUMDs.Items.Item(i).SubItems(1).Tag)
            ID = CStr(listViewUMDs.Items.Item(i).SubItems(2).Tag)
            Game_Genre = CStr(listViewUMDs.Items.Item(i).SubItems(11).Tag)
            Languages = CStr(listViewUMDs.Items.Item(i).SubItems(14).Tag)
            ' Set region, ID, Genre, and Language back to default layout before the new output cases.
            listViewUMDs.Items.Item(i).SubItems(1).Text = getRegionLayout(RegionL)
            listViewUMDs.Items.Item(i).SubItems(2).Text = getIDLayout(ID)
            listViewUMDs.Items.Item(i).SubItems(11).Text = getGenreLayout(Game_Genre)
            listViewUMDs.Items.Item(i).SubItems(14).Text = SetOutputCases(getLangsLayout(Languages))
            ' OutputCase 0 means no case change, so sub-items 1 to 13 are reset to their raw Tags
            ' and the layouts reapplied; upper or lower case is applied over the current text
            ' instead.
            If Configurations.OutputCase = 0 Then
                For sub_item As Integer = 1 To 13
                    listViewUMDs.Items.Item(i).SubItems(sub_item).Text = SetOutputCases(CStr(listViewUMDs.Items.Item(i).SubItems(sub_item).Tag))
                Next
                ' Set region, ID, Genre, and Language back to default layout after the new output cases.
                listViewUMDs.Items.Item(i).SubItems(1).Text = getRegionLayout(RegionL)
                listViewUMDs.Items.Item(i).SubItems(2).Text = getIDLayout(ID)
                listViewUMDs.Items.Item(i).SubItems(11).Text = getGenreLayout(Game_Genre)
                listViewUMDs.Items.Item(i).SubItems(14).Text = SetOutputCases(getLangsLayout(Languages))
            Else
                For sub_item As Integer = 1 To 13
                    listViewUMDs.Items.Item(i).SubItems(sub_item).Text = SetOutputCases(listViewUMDs.Items.Item(i).SubItems(sub_item).Text)
                Next
            End If
        Next
        listViewUMDs.EndUpdate()
        textBoxResults.Text = Preview()
        EnableCtrls(True)
    End Sub

    Private Sub LogsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LogsToolStripMenuItem.Click
        ViewLogs.ShowDialog()
    End Sub

    Private Sub WrittenByQuabetorToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WrittenByQuabetorToolStripMenuItem.Click
        About.ShowDialog()
    End Sub

    Private Sub AlwaysOnTopToolStripMenuItem_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles AlwaysOnTopToolStripMenuItem.CheckedChanged
        Configurations.OnTop = AlwaysOnTopToolStripMenuItem.Checked
        ' The dialogs follow the main window so they are not hidden behind it.
        If AlwaysOnTopToolStripMenuItem.Checked Then
            Me.TopMost = True
            About.TopMost = True
            AdvConfigs.TopMost = True
            ViewLogs.TopMost = True
        Else
            Me.TopMost = False
            About.TopMost = False
            AdvConfigs.TopMost = False
            ViewLogs.TopMost = False
        End If
    End Sub

    Private Sub ReadmeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ReadmeToolStripMenuItem.Click
        Try
            Process.Start(Chr(34) & ReadmeFile & Chr(34))
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Opening Readme.txt file!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Also called from RunWorkerCompleted with that handler's arguments; it reads only the menu
    ''' check, not its parameters.
    ''' </summary>
    Private Sub AutoSizeListToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles AutoSizeListToolStripMenuItem.CheckedChanged
        Configurations.ColumnsAutoResize = AutoSizeListToolStripMenuItem.Checked
        If Configurations.ColumnsAutoResize Then
            If listViewUMDs.Items.Count > 0 Then
                For i As Integer = 0 To listViewUMDs.Columns.Count - 1
                    ' Column 1 is set to 60 rather than sized to its content; hidden columns at
                    ' width 0 stay hidden.
                    If i = 1 Then
                        ' to get always 60 width
                        If listViewUMDs.Columns.Item(i).Width > 0 Then listViewUMDs.Columns.Item(i).Width = 60
                    Else
                        If listViewUMDs.Columns.Item(i).Width > 0 Then
                            listViewUMDs.Columns.Item(i).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
                        End If
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub AddFromFoldersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddFromFoldersToolStripMenuItem.Click
        Dim Folderbrowser As New FolderBrowserDialog
        With Folderbrowser
            .Description = "Add ISO\CSO from folders and subfolders:"
            .ShowNewFolderButton = False
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The folder joins the add queue; DoWork lists its images, including subfolders
                ' when Search Subfolders is on.
                ListOfAddedFilesAndFolders.Add(.SelectedPath)
                If ListOfAddedFilesAndFolders.Count > 0 Then
                    If backgroundWorkerAddingFiles.IsBusy = False Then
                        backgroundWorkerAddingFiles.RunWorkerAsync()
                    End If
                End If
            Else
                textBoxResults.Text = String.Format("( {0} / {1} )", listViewUMDs.SelectedItems.Count, listViewUMDs.Items.Count)
            End If
        End With
    End Sub

    Private Sub SearchSubfoldersToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles SearchSubfoldersToolStripMenuItem.CheckedChanged
        Configurations.SearchSubfolders = SearchSubfoldersToolStripMenuItem.Checked
    End Sub

    Private Sub PSVitaReadyToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles PSVitaReadyToolStripMenuItem.CheckedChanged
        Configurations.PSVitaReady = PSVitaReadyToolStripMenuItem.Checked
        If Configurations.PSVitaReady Then
            ' In PSVita mode names are the ID alone, so the format box is disabled.
            comboBoxOrderFormat.Enabled = False
        Else
            comboBoxOrderFormat.Enabled = True
        End If
    End Sub

    Private Sub listViewUMDs_ColumnWidthChanged(sender As Object, e As ColumnWidthChangedEventArgs) Handles listViewUMDs.ColumnWidthChanged
        ' Mono raises this while InitializeComponent sets widths, before the menu holds its items.
        If Not Me.IsHandleCreated Then Return
        listViewUMDs.BeginUpdate()
        ' Menu item i stands for column i: a column wider than 15 pixels is checked and a narrower
        ' one unchecked. Setting Checked runs that item's CheckedChanged handler.
        For i As Integer = 1 To listViewUMDs.Columns.Count - 1
            If listViewUMDs.Columns.Item(i).Width > 15 Then
                If CType(contextMenuColumns.Items(i), ToolStripMenuItem).Checked = False Then
                    CType(contextMenuColumns.Items(i), ToolStripMenuItem).Checked = True
                End If
            Else
                If CType(contextMenuColumns.Items(i), ToolStripMenuItem).Checked = True Then
                    CType(contextMenuColumns.Items(i), ToolStripMenuItem).Checked = False
                Else
                    CType(contextMenuColumns.Items(i), ToolStripMenuItem).Checked = False
                End If
            End If
        Next
        ' Column 12 is given a fixed width of 80 whenever it is visible.
        If listViewUMDs.Columns.Item(12).Width > 15 Then
            columnTag.Width = 80
        End If
        listViewUMDs.EndUpdate()
    End Sub

    Private Sub AutoAddCopyToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles AutoAddCopyToolStripMenuItem.CheckedChanged
        ' With this off, a rename whose target already exists is skipped rather than numbered.
        Configurations.AllowCopyNums = AutoAddCopyToolStripMenuItem.Checked
    End Sub

    Private Sub VerifyISOsToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles VerifyISOsToolStripMenuItem.CheckedChanged
        ' Read by the add worker, which computes each file's CRC32 only while this is on.
        Configurations.VerifyISOs = VerifyISOsToolStripMenuItem.Checked
    End Sub

#End Region

End Class
