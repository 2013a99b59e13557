Partial Class Main
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.buttonRenameNames = New System.Windows.Forms.Button()
        Me.listViewUMDs = New System.Windows.Forms.ListView()
        Me.columnInput = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.columnRegion = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.columnID = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.columnName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.columnDirName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.columnFilename = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.columnRelDate = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.columnGroup = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.columnSource = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.columnDump = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.columnCRC32 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.columnGenre = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.columnTag = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.columnPublisher = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.columnLang = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.columnFormat = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.columnVerifiedCRC32 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.columnParentalLevel = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.columnFirmware = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.contextMenuColumns = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DirNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReleaseDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SourceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DumpStateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CRC32ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GenreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GameTagToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PublisherToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LanguagesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ISOCRC32ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParentalLevelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FirmwareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me._imageListIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.textBoxResults = New System.Windows.Forms.TextBox()
        Me.toolTipInfos = New System.Windows.Forms.ToolTip(Me.components)
        Me.comboBoxOrderFormat = New System.Windows.Forms.ComboBox()
        Me.menuStripTool = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddFromFoldersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.RemoveFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenFileLocationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClearListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlwaysOnTopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.AutoSizeListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.SearchSubfoldersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.AutoAddCopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.PSVitaReadyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.VerifyISOsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.LogsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConfigsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReadmeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.HomepageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DonateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WrittenByQuabetorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.backgroundWorkerRenaming = New System.ComponentModel.BackgroundWorker()
        Me.backgroundWorkerAddingFiles = New System.ComponentModel.BackgroundWorker()
        Me.checkBoxSimple = New System.Windows.Forms.CheckBox()
        Me.ButtonEmpty = New System.Windows.Forms.Button()
        Me.contextMenuColumns.SuspendLayout
        Me.menuStripTool.SuspendLayout
        Me.SuspendLayout
        '
        'buttonRenameNames
        '
        Me.buttonRenameNames.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.buttonRenameNames.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.buttonRenameNames.ForeColor = System.Drawing.Color.Black
        Me.buttonRenameNames.Image = CType(resources.GetObject("buttonRenameNames.Image"),System.Drawing.Image)
        Me.buttonRenameNames.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonRenameNames.Location = New System.Drawing.Point(486, 276)
        Me.buttonRenameNames.Name = "buttonRenameNames"
        Me.buttonRenameNames.Size = New System.Drawing.Size(87, 23)
        Me.buttonRenameNames.TabIndex = 3
        Me.buttonRenameNames.Text = "Rename  "
        Me.buttonRenameNames.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.buttonRenameNames.UseVisualStyleBackColor = true
        '
        'listViewUMDs
        '
        Me.listViewUMDs.AllowColumnReorder = true
        Me.listViewUMDs.AllowDrop = true
        Me.listViewUMDs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.listViewUMDs.BackColor = System.Drawing.Color.FromArgb(CType(CType(250,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(250,Byte),Integer))
        Me.listViewUMDs.BackgroundImage = CType(resources.GetObject("listViewUMDs.BackgroundImage"),System.Drawing.Image)
        Me.listViewUMDs.BackgroundImageTiled = true
        Me.listViewUMDs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.listViewUMDs.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.columnInput, Me.columnRegion, Me.columnID, Me.columnName, Me.columnDirName, Me.columnFilename, Me.columnRelDate, Me.columnGroup, Me.columnSource, Me.columnDump, Me.columnCRC32, Me.columnGenre, Me.columnTag, Me.columnPublisher, Me.columnLang, Me.columnFormat, Me.columnVerifiedCRC32, Me.columnParentalLevel, Me.columnFirmware})
        Me.listViewUMDs.ContextMenuStrip = Me.contextMenuColumns
        Me.listViewUMDs.Enabled = false
        Me.listViewUMDs.ForeColor = System.Drawing.Color.Black
        Me.listViewUMDs.FullRowSelect = true
        Me.listViewUMDs.HideSelection = false
        Me.listViewUMDs.LabelWrap = false
        Me.listViewUMDs.Location = New System.Drawing.Point(12, 36)
        Me.listViewUMDs.Name = "listViewUMDs"
        Me.listViewUMDs.ShowGroups = false
        Me.listViewUMDs.Size = New System.Drawing.Size(560, 199)
        Me.listViewUMDs.SmallImageList = Me._imageListIcons
        Me.listViewUMDs.TabIndex = 30
        Me.listViewUMDs.TabStop = false
        Me.listViewUMDs.UseCompatibleStateImageBehavior = false
        Me.listViewUMDs.View = System.Windows.Forms.View.Details
        '
        'columnInput
        '
        Me.columnInput.Text = "File"
        Me.columnInput.Width = 135
        '
        'columnRegion
        '
        Me.columnRegion.Text = "Region"
        Me.columnRegion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.columnRegion.Width = 56
        '
        'columnID
        '
        Me.columnID.Text = "ID"
        Me.columnID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.columnID.Width = 100
        '
        'columnName
        '
        Me.columnName.Text = "Name"
        Me.columnName.Width = 202
        '
        'columnDirName
        '
        Me.columnDirName.Text = "Dir Name"
        Me.columnDirName.Width = 0
        '
        'columnFilename
        '
        Me.columnFilename.Text = "File Name"
        Me.columnFilename.Width = 0
        '
        'columnRelDate
        '
        Me.columnRelDate.Text = "Rel Date"
        Me.columnRelDate.Width = 0
        '
        'columnGroup
        '
        Me.columnGroup.Text = "Group"
        Me.columnGroup.Width = 0
        '
        'columnSource
        '
        Me.columnSource.Text = "Source"
        Me.columnSource.Width = 0
        '
        'columnDump
        '
        Me.columnDump.Text = "Dump"
        Me.columnDump.Width = 0
        '
        'columnCRC32
        '
        Me.columnCRC32.Text = "CRC32"
        Me.columnCRC32.Width = 0
        '
        'columnGenre
        '
        Me.columnGenre.Text = "Genre"
        Me.columnGenre.Width = 0
        '
        'columnTag
        '
        Me.columnTag.Text = "Tag"
        Me.columnTag.Width = 0
        '
        'columnPublisher
        '
        Me.columnPublisher.Text = "Publisher"
        Me.columnPublisher.Width = 0
        '
        'columnLang
        '
        Me.columnLang.Text = "Languages"
        Me.columnLang.Width = 0
        '
        'columnFormat
        '
        Me.columnFormat.DisplayIndex = 16
        Me.columnFormat.Text = "Format"
        Me.columnFormat.Width = 0
        '
        'columnVerifiedCRC32
        '
        Me.columnVerifiedCRC32.DisplayIndex = 15
        Me.columnVerifiedCRC32.Text = "Verified CRC32"
        Me.columnVerifiedCRC32.Width = 0
        '
        'columnParentalLevel
        '
        Me.columnParentalLevel.Text = "Parental Level"
        Me.columnParentalLevel.Width = 0
        '
        'columnFirmware
        '
        Me.columnFirmware.Text = "Firmware"
        Me.columnFirmware.Width = 0
        '
        'contextMenuColumns
        '
        Me.contextMenuColumns.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllToolStripMenuItem, Me.RegionToolStripMenuItem, Me.IDToolStripMenuItem, Me.NameToolStripMenuItem, Me.DirNameToolStripMenuItem, Me.FileNameToolStripMenuItem, Me.ReleaseDataToolStripMenuItem, Me.GroupToolStripMenuItem, Me.SourceToolStripMenuItem, Me.DumpStateToolStripMenuItem, Me.CRC32ToolStripMenuItem, Me.GenreToolStripMenuItem, Me.GameTagToolStripMenuItem, Me.PublisherToolStripMenuItem, Me.LanguagesToolStripMenuItem, Me.FormatToolStripMenuItem, Me.ISOCRC32ToolStripMenuItem, Me.ParentalLevelToolStripMenuItem, Me.FirmwareToolStripMenuItem})
        Me.contextMenuColumns.Name = "contextMenuColumns"
        Me.contextMenuColumns.Size = New System.Drawing.Size(153, 422)
        '
        'AllToolStripMenuItem
        '
        Me.AllToolStripMenuItem.CheckOnClick = true
        Me.AllToolStripMenuItem.Image = CType(resources.GetObject("AllToolStripMenuItem.Image"),System.Drawing.Image)
        Me.AllToolStripMenuItem.Name = "AllToolStripMenuItem"
        Me.AllToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AllToolStripMenuItem.Text = "All"
        '
        'RegionToolStripMenuItem
        '
        Me.RegionToolStripMenuItem.Checked = true
        Me.RegionToolStripMenuItem.CheckOnClick = true
        Me.RegionToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.RegionToolStripMenuItem.Name = "RegionToolStripMenuItem"
        Me.RegionToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.RegionToolStripMenuItem.Text = "Region"
        '
        'IDToolStripMenuItem
        '
        Me.IDToolStripMenuItem.Checked = true
        Me.IDToolStripMenuItem.CheckOnClick = true
        Me.IDToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.IDToolStripMenuItem.Name = "IDToolStripMenuItem"
        Me.IDToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.IDToolStripMenuItem.Text = "ID"
        '
        'NameToolStripMenuItem
        '
        Me.NameToolStripMenuItem.Checked = true
        Me.NameToolStripMenuItem.CheckOnClick = true
        Me.NameToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.NameToolStripMenuItem.Name = "NameToolStripMenuItem"
        Me.NameToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.NameToolStripMenuItem.Text = "Name"
        '
        'DirNameToolStripMenuItem
        '
        Me.DirNameToolStripMenuItem.CheckOnClick = true
        Me.DirNameToolStripMenuItem.Name = "DirNameToolStripMenuItem"
        Me.DirNameToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.DirNameToolStripMenuItem.Text = "Dir Name"
        '
        'FileNameToolStripMenuItem
        '
        Me.FileNameToolStripMenuItem.CheckOnClick = true
        Me.FileNameToolStripMenuItem.Name = "FileNameToolStripMenuItem"
        Me.FileNameToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.FileNameToolStripMenuItem.Text = "File Name"
        '
        'ReleaseDataToolStripMenuItem
        '
        Me.ReleaseDataToolStripMenuItem.CheckOnClick = true
        Me.ReleaseDataToolStripMenuItem.Name = "ReleaseDataToolStripMenuItem"
        Me.ReleaseDataToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ReleaseDataToolStripMenuItem.Text = "Release Data"
        '
        'GroupToolStripMenuItem
        '
        Me.GroupToolStripMenuItem.CheckOnClick = true
        Me.GroupToolStripMenuItem.Name = "GroupToolStripMenuItem"
        Me.GroupToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.GroupToolStripMenuItem.Text = "Group"
        '
        'SourceToolStripMenuItem
        '
        Me.SourceToolStripMenuItem.CheckOnClick = true
        Me.SourceToolStripMenuItem.Name = "SourceToolStripMenuItem"
        Me.SourceToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SourceToolStripMenuItem.Text = "Source"
        '
        'DumpStateToolStripMenuItem
        '
        Me.DumpStateToolStripMenuItem.CheckOnClick = true
        Me.DumpStateToolStripMenuItem.Name = "DumpStateToolStripMenuItem"
        Me.DumpStateToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.DumpStateToolStripMenuItem.Text = "Dump"
        '
        'CRC32ToolStripMenuItem
        '
        Me.CRC32ToolStripMenuItem.CheckOnClick = true
        Me.CRC32ToolStripMenuItem.Name = "CRC32ToolStripMenuItem"
        Me.CRC32ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CRC32ToolStripMenuItem.Text = "CRC32"
        '
        'GenreToolStripMenuItem
        '
        Me.GenreToolStripMenuItem.CheckOnClick = true
        Me.GenreToolStripMenuItem.Name = "GenreToolStripMenuItem"
        Me.GenreToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.GenreToolStripMenuItem.Text = "Genre"
        '
        'GameTagToolStripMenuItem
        '
        Me.GameTagToolStripMenuItem.CheckOnClick = true
        Me.GameTagToolStripMenuItem.Name = "GameTagToolStripMenuItem"
        Me.GameTagToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.GameTagToolStripMenuItem.Text = "Tag"
        '
        'PublisherToolStripMenuItem
        '
        Me.PublisherToolStripMenuItem.CheckOnClick = true
        Me.PublisherToolStripMenuItem.Name = "PublisherToolStripMenuItem"
        Me.PublisherToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.PublisherToolStripMenuItem.Text = "Publisher"
        '
        'LanguagesToolStripMenuItem
        '
        Me.LanguagesToolStripMenuItem.CheckOnClick = true
        Me.LanguagesToolStripMenuItem.Name = "LanguagesToolStripMenuItem"
        Me.LanguagesToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.LanguagesToolStripMenuItem.Text = "Languages"
        '
        'FormatToolStripMenuItem
        '
        Me.FormatToolStripMenuItem.CheckOnClick = true
        Me.FormatToolStripMenuItem.Name = "FormatToolStripMenuItem"
        Me.FormatToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.FormatToolStripMenuItem.Text = "Format"
        '
        'ISOCRC32ToolStripMenuItem
        '
        Me.ISOCRC32ToolStripMenuItem.CheckOnClick = true
        Me.ISOCRC32ToolStripMenuItem.Name = "ISOCRC32ToolStripMenuItem"
        Me.ISOCRC32ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ISOCRC32ToolStripMenuItem.Text = "Verified CRC32"
        '
        'ParentalLevelToolStripMenuItem
        '
        Me.ParentalLevelToolStripMenuItem.CheckOnClick = true
        Me.ParentalLevelToolStripMenuItem.Name = "ParentalLevelToolStripMenuItem"
        Me.ParentalLevelToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ParentalLevelToolStripMenuItem.Text = "Parental Level"
        '
        'FirmwareToolStripMenuItem
        '
        Me.FirmwareToolStripMenuItem.CheckOnClick = true
        Me.FirmwareToolStripMenuItem.Name = "FirmwareToolStripMenuItem"
        Me.FirmwareToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.FirmwareToolStripMenuItem.Text = "Firmware"
        '
        '_imageListIcons
        '
        Me._imageListIcons.ImageStream = CType(resources.GetObject("_imageListIcons.ImageStream"),System.Windows.Forms.ImageListStreamer)
        Me._imageListIcons.TransparentColor = System.Drawing.Color.Transparent
        Me._imageListIcons.Images.SetKeyName(0, "dummy.png")
        '
        'textBoxResults
        '
        Me.textBoxResults.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.textBoxResults.BackColor = System.Drawing.Color.WhiteSmoke
        Me.textBoxResults.Enabled = false
        Me.textBoxResults.ForeColor = System.Drawing.Color.Black
        Me.textBoxResults.Location = New System.Drawing.Point(12, 244)
        Me.textBoxResults.Name = "textBoxResults"
        Me.textBoxResults.ReadOnly = true
        Me.textBoxResults.Size = New System.Drawing.Size(560, 20)
        Me.textBoxResults.TabIndex = 11
        Me.textBoxResults.Text = """Drag'n'Drop"" or Press ""File->Add"" to add ISO\CSO files"
        Me.textBoxResults.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.textBoxResults.WordWrap = false
        '
        'toolTipInfos
        '
        Me.toolTipInfos.AutomaticDelay = 250
        '
        'comboBoxOrderFormat
        '
        Me.comboBoxOrderFormat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.comboBoxOrderFormat.BackColor = System.Drawing.Color.FromArgb(CType(CType(250,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(250,Byte),Integer))
        Me.comboBoxOrderFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBoxOrderFormat.ForeColor = System.Drawing.Color.Black
        Me.comboBoxOrderFormat.FormattingEnabled = true
        Me.comboBoxOrderFormat.Location = New System.Drawing.Point(12, 277)
        Me.comboBoxOrderFormat.Name = "comboBoxOrderFormat"
        Me.comboBoxOrderFormat.Size = New System.Drawing.Size(447, 21)
        Me.comboBoxOrderFormat.TabIndex = 4
        '
        'menuStripTool
        '
        Me.menuStripTool.BackColor = System.Drawing.Color.FromArgb(CType(CType(250,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(250,Byte),Integer))
        Me.menuStripTool.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolToolStripMenuItem, Me.HelpToolStripMenuItem, Me.WrittenByQuabetorToolStripMenuItem})
        Me.menuStripTool.Location = New System.Drawing.Point(0, 0)
        Me.menuStripTool.Name = "menuStripTool"
        Me.menuStripTool.Padding = New System.Windows.Forms.Padding(3, 3, 5, 3)
        Me.menuStripTool.Size = New System.Drawing.Size(584, 26)
        Me.menuStripTool.TabIndex = 8
        Me.menuStripTool.Text = "MyMenuStrip"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddFilesToolStripMenuItem, Me.AddFromFoldersToolStripMenuItem, Me.ToolStripSeparator2, Me.RemoveFilesToolStripMenuItem, Me.ToolStripSeparator1, Me.OpenFileLocationToolStripMenuItem, Me.ToolStripSeparator7, Me.ClearListToolStripMenuItem, Me.ToolStripSeparator3, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Image = CType(resources.GetObject("FileToolStripMenuItem.Image"),System.Drawing.Image)
        Me.FileToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'AddFilesToolStripMenuItem
        '
        Me.AddFilesToolStripMenuItem.Image = CType(resources.GetObject("AddFilesToolStripMenuItem.Image"),System.Drawing.Image)
        Me.AddFilesToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AddFilesToolStripMenuItem.Name = "AddFilesToolStripMenuItem"
        Me.AddFilesToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.AddFilesToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.AddFilesToolStripMenuItem.Text = "Add"
        '
        'AddFromFoldersToolStripMenuItem
        '
        Me.AddFromFoldersToolStripMenuItem.Image = CType(resources.GetObject("AddFromFoldersToolStripMenuItem.Image"),System.Drawing.Image)
        Me.AddFromFoldersToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AddFromFoldersToolStripMenuItem.Name = "AddFromFoldersToolStripMenuItem"
        Me.AddFromFoldersToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.AddFromFoldersToolStripMenuItem.Text = "Add from folders"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(161, 6)
        '
        'RemoveFilesToolStripMenuItem
        '
        Me.RemoveFilesToolStripMenuItem.Enabled = false
        Me.RemoveFilesToolStripMenuItem.Image = CType(resources.GetObject("RemoveFilesToolStripMenuItem.Image"),System.Drawing.Image)
        Me.RemoveFilesToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RemoveFilesToolStripMenuItem.Name = "RemoveFilesToolStripMenuItem"
        Me.RemoveFilesToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.RemoveFilesToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.RemoveFilesToolStripMenuItem.Text = "Remove"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(161, 6)
        '
        'OpenFileLocationToolStripMenuItem
        '
        Me.OpenFileLocationToolStripMenuItem.Enabled = false
        Me.OpenFileLocationToolStripMenuItem.Image = CType(resources.GetObject("OpenFileLocationToolStripMenuItem.Image"),System.Drawing.Image)
        Me.OpenFileLocationToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.OpenFileLocationToolStripMenuItem.Name = "OpenFileLocationToolStripMenuItem"
        Me.OpenFileLocationToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.OpenFileLocationToolStripMenuItem.Text = "Open location"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(161, 6)
        '
        'ClearListToolStripMenuItem
        '
        Me.ClearListToolStripMenuItem.Image = CType(resources.GetObject("ClearListToolStripMenuItem.Image"),System.Drawing.Image)
        Me.ClearListToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ClearListToolStripMenuItem.Name = "ClearListToolStripMenuItem"
        Me.ClearListToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.ClearListToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.ClearListToolStripMenuItem.Text = "Clear list"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(161, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = CType(resources.GetObject("ExitToolStripMenuItem.Image"),System.Drawing.Image)
        Me.ExitToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ToolToolStripMenuItem
        '
        Me.ToolToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlwaysOnTopToolStripMenuItem, Me.ToolStripSeparator4, Me.AutoSizeListToolStripMenuItem, Me.ToolStripSeparator8, Me.SearchSubfoldersToolStripMenuItem, Me.ToolStripSeparator9, Me.AutoAddCopyToolStripMenuItem, Me.ToolStripSeparator10, Me.PSVitaReadyToolStripMenuItem, Me.ToolStripSeparator11, Me.VerifyISOsToolStripMenuItem, Me.ToolStripSeparator12, Me.LogsToolStripMenuItem, Me.ToolStripSeparator13, Me.ConfigsToolStripMenuItem})
        Me.ToolToolStripMenuItem.Image = CType(resources.GetObject("ToolToolStripMenuItem.Image"),System.Drawing.Image)
        Me.ToolToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolToolStripMenuItem.Name = "ToolToolStripMenuItem"
        Me.ToolToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ToolToolStripMenuItem.Text = "Tools"
        '
        'AlwaysOnTopToolStripMenuItem
        '
        Me.AlwaysOnTopToolStripMenuItem.CheckOnClick = true
        Me.AlwaysOnTopToolStripMenuItem.Image = CType(resources.GetObject("AlwaysOnTopToolStripMenuItem.Image"),System.Drawing.Image)
        Me.AlwaysOnTopToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AlwaysOnTopToolStripMenuItem.Name = "AlwaysOnTopToolStripMenuItem"
        Me.AlwaysOnTopToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.AlwaysOnTopToolStripMenuItem.Text = "On Top"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(165, 6)
        '
        'AutoSizeListToolStripMenuItem
        '
        Me.AutoSizeListToolStripMenuItem.CheckOnClick = true
        Me.AutoSizeListToolStripMenuItem.Image = CType(resources.GetObject("AutoSizeListToolStripMenuItem.Image"),System.Drawing.Image)
        Me.AutoSizeListToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AutoSizeListToolStripMenuItem.Name = "AutoSizeListToolStripMenuItem"
        Me.AutoSizeListToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.AutoSizeListToolStripMenuItem.Text = "Auto Resize list"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(165, 6)
        '
        'SearchSubfoldersToolStripMenuItem
        '
        Me.SearchSubfoldersToolStripMenuItem.CheckOnClick = true
        Me.SearchSubfoldersToolStripMenuItem.Image = CType(resources.GetObject("SearchSubfoldersToolStripMenuItem.Image"),System.Drawing.Image)
        Me.SearchSubfoldersToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SearchSubfoldersToolStripMenuItem.Name = "SearchSubfoldersToolStripMenuItem"
        Me.SearchSubfoldersToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.SearchSubfoldersToolStripMenuItem.Text = "Search Subfolders"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(165, 6)
        '
        'AutoAddCopyToolStripMenuItem
        '
        Me.AutoAddCopyToolStripMenuItem.CheckOnClick = true
        Me.AutoAddCopyToolStripMenuItem.Image = CType(resources.GetObject("AutoAddCopyToolStripMenuItem.Image"),System.Drawing.Image)
        Me.AutoAddCopyToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AutoAddCopyToolStripMenuItem.Name = "AutoAddCopyToolStripMenuItem"
        Me.AutoAddCopyToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.AutoAddCopyToolStripMenuItem.Text = "Allow ""Copy #"""
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(165, 6)
        '
        'PSVitaReadyToolStripMenuItem
        '
        Me.PSVitaReadyToolStripMenuItem.CheckOnClick = true
        Me.PSVitaReadyToolStripMenuItem.Image = CType(resources.GetObject("PSVitaReadyToolStripMenuItem.Image"),System.Drawing.Image)
        Me.PSVitaReadyToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PSVitaReadyToolStripMenuItem.Name = "PSVitaReadyToolStripMenuItem"
        Me.PSVitaReadyToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.PSVitaReadyToolStripMenuItem.Text = "PSVita (eCFW)"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(165, 6)
        '
        'VerifyISOsToolStripMenuItem
        '
        Me.VerifyISOsToolStripMenuItem.CheckOnClick = true
        Me.VerifyISOsToolStripMenuItem.Image = CType(resources.GetObject("VerifyISOsToolStripMenuItem.Image"),System.Drawing.Image)
        Me.VerifyISOsToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.VerifyISOsToolStripMenuItem.Name = "VerifyISOsToolStripMenuItem"
        Me.VerifyISOsToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.VerifyISOsToolStripMenuItem.Text = "Verify ISOs"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(165, 6)
        '
        'LogsToolStripMenuItem
        '
        Me.LogsToolStripMenuItem.Image = CType(resources.GetObject("LogsToolStripMenuItem.Image"),System.Drawing.Image)
        Me.LogsToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.LogsToolStripMenuItem.Name = "LogsToolStripMenuItem"
        Me.LogsToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.LogsToolStripMenuItem.Text = "View Logs"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(165, 6)
        '
        'ConfigsToolStripMenuItem
        '
        Me.ConfigsToolStripMenuItem.Image = CType(resources.GetObject("ConfigsToolStripMenuItem.Image"),System.Drawing.Image)
        Me.ConfigsToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ConfigsToolStripMenuItem.Name = "ConfigsToolStripMenuItem"
        Me.ConfigsToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.ConfigsToolStripMenuItem.Text = "Advance Configs"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReadmeToolStripMenuItem, Me.ToolStripSeparator5, Me.HomepageToolStripMenuItem, Me.DonateToolStripMenuItem, Me.ToolStripSeparator6, Me.AboutToolStripMenuItem1})
        Me.HelpToolStripMenuItem.Image = CType(resources.GetObject("HelpToolStripMenuItem.Image"),System.Drawing.Image)
        Me.HelpToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'ReadmeToolStripMenuItem
        '
        Me.ReadmeToolStripMenuItem.Image = CType(resources.GetObject("ReadmeToolStripMenuItem.Image"),System.Drawing.Image)
        Me.ReadmeToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ReadmeToolStripMenuItem.Name = "ReadmeToolStripMenuItem"
        Me.ReadmeToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.ReadmeToolStripMenuItem.Text = "Readme"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(130, 6)
        '
        'HomepageToolStripMenuItem
        '
        Me.HomepageToolStripMenuItem.Image = CType(resources.GetObject("HomepageToolStripMenuItem.Image"),System.Drawing.Image)
        Me.HomepageToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HomepageToolStripMenuItem.Name = "HomepageToolStripMenuItem"
        Me.HomepageToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.HomepageToolStripMenuItem.Text = "Homepage"
        '
        'DonateToolStripMenuItem
        '
        Me.DonateToolStripMenuItem.Image = CType(resources.GetObject("DonateToolStripMenuItem.Image"),System.Drawing.Image)
        Me.DonateToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.DonateToolStripMenuItem.Name = "DonateToolStripMenuItem"
        Me.DonateToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.DonateToolStripMenuItem.Text = "Donate"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(130, 6)
        '
        'AboutToolStripMenuItem1
        '
        Me.AboutToolStripMenuItem1.Image = CType(resources.GetObject("AboutToolStripMenuItem1.Image"),System.Drawing.Image)
        Me.AboutToolStripMenuItem1.Name = "AboutToolStripMenuItem1"
        Me.AboutToolStripMenuItem1.Size = New System.Drawing.Size(133, 22)
        Me.AboutToolStripMenuItem1.Text = "About"
        '
        'WrittenByQuabetorToolStripMenuItem
        '
        Me.WrittenByQuabetorToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.WrittenByQuabetorToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(250,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(250,Byte),Integer))
        Me.WrittenByQuabetorToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.WrittenByQuabetorToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.WrittenByQuabetorToolStripMenuItem.Name = "WrittenByQuabetorToolStripMenuItem"
        Me.WrittenByQuabetorToolStripMenuItem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WrittenByQuabetorToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.WrittenByQuabetorToolStripMenuItem.Size = New System.Drawing.Size(94, 20)
        Me.WrittenByQuabetorToolStripMenuItem.Text = "written by quabetor"
        '
        'backgroundWorkerRenaming
        '
        Me.backgroundWorkerRenaming.WorkerReportsProgress = true
        Me.backgroundWorkerRenaming.WorkerSupportsCancellation = true
        '
        'backgroundWorkerAddingFiles
        '
        Me.backgroundWorkerAddingFiles.WorkerReportsProgress = true
        Me.backgroundWorkerAddingFiles.WorkerSupportsCancellation = true
        '
        'checkBoxSimple
        '
        Me.checkBoxSimple.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.checkBoxSimple.AutoSize = true
        Me.checkBoxSimple.Location = New System.Drawing.Point(465, 281)
        Me.checkBoxSimple.Name = "checkBoxSimple"
        Me.checkBoxSimple.Size = New System.Drawing.Size(15, 14)
        Me.checkBoxSimple.TabIndex = 16
        Me.checkBoxSimple.UseVisualStyleBackColor = true
        '
        'ButtonEmpty
        '
        Me.ButtonEmpty.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.ButtonEmpty.Location = New System.Drawing.Point(636, 370)
        Me.ButtonEmpty.Name = "ButtonEmpty"
        Me.ButtonEmpty.Size = New System.Drawing.Size(37, 23)
        Me.ButtonEmpty.TabIndex = 0
        Me.ButtonEmpty.UseVisualStyleBackColor = true
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(250,Byte),Integer))
        Me.ClientSize = New System.Drawing.Size(584, 311)
        Me.Controls.Add(Me.ButtonEmpty)
        Me.Controls.Add(Me.checkBoxSimple)
        Me.Controls.Add(Me.textBoxResults)
        Me.Controls.Add(Me.listViewUMDs)
        Me.Controls.Add(Me.menuStripTool)
        Me.Controls.Add(Me.comboBoxOrderFormat)
        Me.Controls.Add(Me.buttonRenameNames)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.MainMenuStrip = Me.menuStripTool
        Me.MinimumSize = New System.Drawing.Size(600, 350)
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PSP ISO Renamer v1.4"
        Me.contextMenuColumns.ResumeLayout(false)
        Me.menuStripTool.ResumeLayout(false)
        Me.menuStripTool.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

End Class
