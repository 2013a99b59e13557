' Identifies a PSP disc image and fills a set of string properties with its catalogue data. A
' database of tab-separated rows is loaded once per instance, either from a file or from a byte
' array, and kept in _db_content. loadDisc is the entry point: it records the path and reads the
' disc ID from the ISO or CSO image through DiscUtils' CDReader and MySFOReader. It then reads
' parental level and firmware with LoadExtraInfos, looks the ID (and, when given, a CRC32) up in
' the rows and copies the matching row into the properties through SetProperties. When no row
' matches, ID ends as Nothing, which callers read as an unknown disc; errors are appended to the
' shared Main.LogsBuilder rather than thrown.
Imports DiscUtils.Iso9660
Imports System.IO
Imports System.Text
Imports CISOFormats.Extensions
Imports CISOFormats

#Region "Database Infos"
Friend Class GetDiscInfos

    ''' <summary>
    ''' Trimmed, non-blank database lines, each a tab-separated row whose columns SetProperties maps
    ''' by index. It is filled only by the constructor that takes a database, so an instance made
    ''' with the empty constructor matches no disc.
    ''' </summary>
    Private _db_content As ArrayList = New ArrayList()

    Public Sub New()

    End Sub

    ''' <summary>
    ''' The file path wins: db_bytes is used only when db_file does not exist. Loading happens once
    ''' here, so every lookup loadDisc makes on this instance reads the same rows.
    ''' </summary>
    Public Sub New(db_file As String, Optional ByVal db_bytes As Byte() = Nothing)
        loadDatabaseContent(db_file, db_bytes)
    End Sub
    ''' <summary>
    ''' Both branches read one layout: a 16-byte header that is skipped, then a compressed body that
    ''' StringFunctions.Decompress expands to UTF-8 text with one row per line. Any exception is
    ''' caught and logged, leaving _db_content with whatever rows were added before it; a Nothing
    ''' db_bytes fails when the MemoryStream is created and is logged the same way.
    ''' </summary>
    Private Sub loadDatabaseContent(db_file As String, Optional ByVal db_bytes As Byte() = Nothing)
        If File.Exists(db_file) Then
            Try
                Dim aContent As New StringBuilder
                Using fs As New FileStream(db_file, FileMode.Open, FileAccess.Read, FileShare.Read)
                    ' The upper bound is Length - 17, so the array holds Length - 16 bytes,
                    ' everything after the header: a 1,040-byte file gives 1,024 bytes read from
                    ' offset 16.
                    Dim byteDatabase(CInt(fs.Length - 16 - 1)) As Byte
                    fs.Seek(16, SeekOrigin.Begin)
                    fs.Read(byteDatabase, 0, byteDatabase.Length)

                    Dim data As Byte() = StringFunctions.Decompress(byteDatabase)
                    aContent.AppendLine(Encoding.UTF8.GetString(data))

                    ' Lines are split on carriage return only; Trim then removes the line feed
                    ' left at the start of each following piece, so CRLF and CR endings both give
                    ' clean rows, and blank pieces such as the one AppendLine adds at the end are
                    ' skipped.
                    For Each line As String In aContent.ToString().Split(CChar(vbCr))
                        If Not line.Trim() = "" Then
                            _db_content.Add(line.Trim())
                        End If
                    Next

                    ' The decoded buffers are zeroed once the rows have been copied out as
                    ' strings.
                    Array.Clear(byteDatabase, 0, byteDatabase.Length)
                    Array.Clear(data, 0, data.Length)
                End Using
            Catch ex As System.Exception
                Main.LogsBuilder.AppendLine("An error occurred while reading Database file:").AppendLine(ex.Message).AppendLine()
            End Try
        Else
            ' Used when db_file does not exist; db_bytes goes through the same header skip,
            ' decompression and line split as the file.
            Try
                Dim aContent As New StringBuilder
                Using ms As New MemoryStream(db_bytes)
                    Dim byteDatabase(CInt(ms.Length - 16 - 1)) As Byte
                    ms.Seek(16, SeekOrigin.Begin)
                    ms.Read(byteDatabase, 0, byteDatabase.Length)

                    Dim data As Byte() = StringFunctions.Decompress(byteDatabase)
                    aContent.AppendLine(Encoding.UTF8.GetString(data))

                    For Each line As String In aContent.ToString().Split(CChar(vbCr))
                        If Not line.Trim() = "" Then
                            _db_content.Add(line.Trim())
                        End If
                    Next

                    Array.Clear(byteDatabase, 0, byteDatabase.Length)
                    Array.Clear(data, 0, data.Length)
                    ' The caller's array is zeroed as well, so each instance needs its own copy of
                    ' the bytes.
                    Array.Clear(db_bytes, 0, db_bytes.Length)
                End Using
            Catch ex As System.Exception
                Main.LogsBuilder.AppendLine("An error occurred while reading Built-in Database:").AppendLine(ex.Message).AppendLine()
            End Try
        End If

    End Sub


    ''' <summary>
    ''' Set by loadDisc before anything else, because LoadExtraInfos picks its branch from this path
    ''' and UMD_DATA_PARAM_CSO logs it.
    ''' </summary>
    Private m_inputfile As String
    Public Property InputFile() As String
        Get
            Return m_inputfile
        End Get
        Set(ByVal value As String)
            m_inputfile = value
        End Set
    End Property

    ''' <summary>
    ''' Holds the ID read from the disc until a database row overwrites it with that row's column 0;
    ''' loadDisc sets it to Nothing when no row matches.
    ''' </summary>
    Private m_id As String
    Public Property ID() As String
        Get
            Return m_id
        End Get
        Set(ByVal value As String)
            m_id = value
        End Set
    End Property

    Private m_name As String
    Public Property Name() As String
        Get
            Return m_name
        End Get
        Set(ByVal value As String)
            m_name = value
        End Set
    End Property

    Private m_region As String
    Public Property Region() As String
        Get
            Return m_region
        End Get
        Set(ByVal value As String)
            m_region = value
        End Set
    End Property

    ''' <summary>
    ''' Database CRC32 from column 3 of the matched row. Vcrc32 holds the checksum the caller
    ''' computed from the file, which loadDisc compares against this column when it is not empty.
    ''' </summary>
    Private m_crc32 As String
    Public Property Crc32() As String
        Get
            Return m_crc32
        End Get
        Set(ByVal value As String)
            m_crc32 = value
        End Set
    End Property

    Private m_dirname As String
    Public Property DirName() As String
        Get
            Return m_dirname
        End Get
        Set(ByVal value As String)
            m_dirname = value
        End Set
    End Property

    Private m_filename As String
    Public Property FileName() As String
        Get
            Return m_filename
        End Get
        Set(ByVal value As String)
            m_filename = value
        End Set
    End Property

    Private m_releasedate As String
    Public Property ReleaseDate() As String
        Get
            Return m_releasedate
        End Get
        Set(ByVal value As String)
            m_releasedate = value
        End Set
    End Property

    Private m_group As String
    Public Property Group() As String
        Get
            Return m_group
        End Get
        Set(ByVal value As String)
            m_group = value
        End Set
    End Property

    Private m_source As String
    Public Property Source() As String
        Get
            Return m_source
        End Get
        Set(ByVal value As String)
            m_source = value
        End Set
    End Property

    Private m_dumpstate As String
    Public Property DumpState() As String
        Get
            Return m_dumpstate
        End Get
        Set(ByVal value As String)
            m_dumpstate = value
        End Set
    End Property

    Private m_genre As String
    Public Property Genre() As String
        Get
            Return m_genre
        End Get
        Set(ByVal value As String)
            m_genre = value
        End Set
    End Property

    Private m_gametag As String
    Public Property GameTag() As String
        Get
            Return m_gametag
        End Get
        Set(ByVal value As String)
            m_gametag = value
        End Set
    End Property

    Private m_publisher As String
    Public Property Publisher() As String
        Get
            Return m_publisher
        End Get
        Set(ByVal value As String)
            m_publisher = value
        End Set
    End Property

    Private m_lang As String
    Public Property Lang() As String
        Get
            Return m_lang
        End Get
        Set(ByVal value As String)
            m_lang = value
        End Set
    End Property

    ''' <summary>
    ''' "ISO" for a path ending in .iso and "CSO" for any other path, set by loadDisc.
    ''' </summary>
    Private m_format As String
    Public Property Format() As String
        Get
            Return m_format
        End Get
        Set(ByVal value As String)
            m_format = value
        End Set
    End Property

    Private m_vcrc32 As String
    Public Property Vcrc32() As String
        Get
            Return m_vcrc32
        End Get
        Set(ByVal value As String)
            m_vcrc32 = value
        End Set
    End Property

    ''' <summary>
    ''' ParentalLevel and FirmwareVersion come from the disc's own PARAM.SFO through LoadExtraInfos,
    ''' not from the database, and are emptied when that read fails.
    ''' </summary>
    Private m_parentallevel As String
    Public Property ParentalLevel() As String
        Get
            Return m_parentallevel
        End Get
        Set(ByVal value As String)
            m_parentallevel = value
        End Set
    End Property

    Private m_firmwareversion As String
    Public Property FirmwareVersion() As String
        Get
            Return m_firmwareversion
        End Get
        Set(ByVal value As String)
            m_firmwareversion = value
        End Set
    End Property

    ''' <summary>
    ''' Chooses the branch by the lower-cased extension of InputFile; a path ending in neither .iso
    ''' nor .cso leaves both values untouched. Any exception shows a message box and empties both
    ''' values.
    ''' </summary>
    Public Sub LoadExtraInfos()
        Try
            If InputFile.ToLower().EndsWith(".iso") Then
                Using isoStream As FileStream = New FileStream(InputFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                    Dim cd As CDReader = New CDReader(isoStream, True)
                    Dim paramFile As String = "PSP_GAME\PARAM.SFO"

                    ' A disc without PSP_GAME\PARAM.SFO keeps whatever ParentalLevel and
                    ' FirmwareVersion already held.
                    If cd.Exists(paramFile) Then
                        Using paramStream As Stream = cd.OpenFile(paramFile, FileMode.Open)
                            ' New Byte(n - 1) gives an n-byte buffer, so the whole PARAM.SFO is
                            ' copied into memory and parsed from there.
                            Dim buffer = New Byte(paramStream.Length - 1) {}
                            paramStream.Read(buffer, 0, buffer.Length)

                            Using StreamParam As MemoryStream = New MemoryStream(buffer)
                                Dim sfoReader As MySFOReader = New MySFOReader()

                                sfoReader.ReadSFOfromStream(StreamParam, 0)
                                ParentalLevel = sfoReader.GetSFOValue("PARENTAL_LEVEL", MySFOReader.SFOItems.KeyValue).Trim()
                                FirmwareVersion = sfoReader.GetSFOValue("PSP_SYSTEM_VER", MySFOReader.SFOItems.KeyValue).Trim()
                            End Using
                        End Using
                    End If
                End Using
            ElseIf InputFile.ToLower().EndsWith(".cso") Then
                Using csoStream As Stream = System.IO.File.Open(InputFile, FileMode.Open, FileAccess.Read, FileShare.Read)
                    Dim csoReader = New Cso(csoStream)
                    ' Decompresses 100 blocks starting at block 16, where ISO 9660 volume
                    ' descriptors begin, so only blocks 16 to 115 of the image exist in memory and
                    ' any directory data CDReader needs must lie within them.
                    Dim bytes = ICompressedIsoExtensions.CombineAsASingleByteArray(csoReader.ReadBlocksDecompressed(16, 100))

                    Using isoMemStream As MemoryStream = New MemoryStream()
                        Using bw As BinaryWriter = New BinaryWriter(isoMemStream)
                            ' 0x8000 zero bytes are 16 blocks of 2048 bytes, so decompressed block
                            ' 16 lands at byte 0x8000 and every offset in the memory image matches
                            ' the real disc.
                            bw.Write(New Byte(&H8000 - 1) {})
                            bw.Write(bytes)
                            Dim cd As CDReader = New CDReader(isoMemStream, True)
                            ' The code treats the extent start as a byte offset and divides by
                            ' 2048 to get a block number: a start of 106,496 gives block 52, and
                            ' only that one block is decompressed for the SFO parser.
                            Dim valueSector As Long = cd.PathToExtents("PSP_GAME\PARAM.SFO")(0).Start / 2048

                            Using stream2 As MemoryStream = New MemoryStream()
                                Using bw2 As BinaryWriter = New BinaryWriter(stream2)
                                    bytes = ICompressedIsoExtensions.CombineAsASingleByteArray(csoReader.ReadBlocksDecompressed(valueSector, 1))
                                    bw2.Write(bytes)
                                    Dim sfoReader As MySFOReader = New MySFOReader()
                                    sfoReader.ReadSFOfromStream(stream2, 0)
                                    Dim DiscID As String = sfoReader.GetSFOValue("DISC_ID", MySFOReader.SFOItems.KeyValue).Trim()

                                    ' The values are kept only when DISC_ID has at least nine
                                    ' characters, so an SFO without a usable ID leaves both
                                    ' properties unchanged.
                                    If (Not DiscID.Trim() = "") AndAlso (DiscID.Trim().Length >= 9) Then
                                        ParentalLevel = sfoReader.GetSFOValue("PARENTAL_LEVEL", MySFOReader.SFOItems.KeyValue).Trim()
                                        FirmwareVersion = sfoReader.GetSFOValue("PSP_SYSTEM_VER", MySFOReader.SFOItems.KeyValue).Trim()
                                    End If
                                End Using
                            End Using
                        End Using
                    End Using
                End Using
            End If
        Catch ex As System.Exception
            ' Clearing both after a failure means the row shows empty cells rather than one value
            ' read before the error.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            ParentalLevel = ""
            FirmwareVersion = ""
        End Try
    End Sub

    ''' <summary>
    ''' Reads the disc ID from an uncompressed ISO: the first ten bytes of UMD_DATA.BIN decoded as
    ''' ASCII when that file exists, otherwise DISC_ID from PSP_GAME\PARAM.SFO. It returns Nothing
    ''' after logging when the image has neither file or cannot be read, and loadDisc treats Nothing
    ''' as an unknown disc.
    ''' </summary>
    Private Function UMD_DATA_PARAM(isofile As String) As String
        Try
            Using isoStream As FileStream = New FileStream(isofile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                Dim cd As CDReader = New CDReader(isoStream, True)

                If cd.Exists("UMD_DATA.BIN") Then
                    Using binStream As Stream = cd.OpenFile("UMD_DATA.BIN", FileMode.Open)
                        ' New Byte(9) is ten bytes; if the file is shorter, the unread bytes stay
                        ' zero in the decoded string.
                        Dim bin_data As Byte() = New Byte(9) {}
                        binStream.Read(bin_data, 0, bin_data.Length)
                        Return Encoding.ASCII.GetString(bin_data)
                    End Using
                ElseIf cd.Exists("PSP_GAME\PARAM.SFO") Then

                    Using paramStream As Stream = cd.OpenFile("PSP_GAME\PARAM.SFO", FileMode.Open)
                        Dim buffer As Byte() = New Byte(paramStream.Length - 1) {}
                        paramStream.Read(buffer, 0, buffer.Length)

                        Using StreamParam As MemoryStream = New MemoryStream(buffer)
                            Dim sfoReader As MySFOReader = New MySFOReader()
                            sfoReader.ReadSFOfromStream(StreamParam, 0)
                            Dim DiscID As String = sfoReader.GetSFOValue("DISC_ID", MySFOReader.SFOItems.KeyValue).Trim()
                            Return DiscID
                        End Using
                    End Using

                Else
                    Main.LogsBuilder.AppendLine("An error occurred while processing iso\cso file:").AppendLine("Not a proper ISO file, missing UMD_DATA.BIN and PARAM.SFO").AppendLine(isofile).AppendLine()
                End If
            End Using

        Catch ex As System.Exception
            Main.LogsBuilder.AppendLine("An error occurred while processing iso\cso file:").AppendLine(ex.Message).AppendLine(isofile).AppendLine()
        End Try

        Return Nothing
    End Function

    ''' <summary>
    ''' CSO counterpart of UMD_DATA_PARAM, working on an open stream positioned at the start of the
    ''' file. It builds the same zero-padded memory image as LoadExtraInfos, reads UMD_DATA.BIN from
    ''' that partial image, and otherwise fetches PARAM.SFO by decompressing its one block. Errors
    ''' are logged with the InputFile property, so loadDisc has to set it first.
    ''' </summary>
    Private Function UMD_DATA_PARAM_CSO(inputStream As Stream) As String
        Try
            Dim csoReader = New Cso(inputStream)
            Dim bytes = ICompressedIsoExtensions.CombineAsASingleByteArray(csoReader.ReadBlocksDecompressed(16, 100))

            Using isoMemStream As MemoryStream = New MemoryStream()

                Using bw As BinaryWriter = New BinaryWriter(isoMemStream)

                    bw.Write(New Byte(&H8000 - 1) {})
                    bw.Write(bytes)

                    Dim cd As DiscUtils.Iso9660.CDReader = New DiscUtils.Iso9660.CDReader(isoMemStream, True)
                    Dim valueSector As Long = 0

                    ' The lookup has its own Try so a disc without PARAM.SFO can still be read
                    ' through UMD_DATA.BIN; valueSector then stays 0.
                    Try
                        valueSector = CLng(cd.PathToExtents("PSP_GAME\PARAM.SFO")(0).Start / 2048)
                    Catch ex As System.Exception

                    End Try

                    If cd.Exists("UMD_DATA.BIN") Then
                        Using binStream As Stream = cd.OpenFile("UMD_DATA.BIN", FileMode.Open)
                            Dim bin_data As Byte() = New Byte(9) {}
                            binStream.Read(bin_data, 0, bin_data.Length)
                            Return Encoding.ASCII.GetString(bin_data)
                        End Using
                    Else

                        Using stream2 As MemoryStream = New MemoryStream()
                            Using bw2 As BinaryWriter = New BinaryWriter(stream2)
                                bytes = ICompressedIsoExtensions.CombineAsASingleByteArray(csoReader.ReadBlocksDecompressed(valueSector, 1))
                                bw2.Write(bytes)
                                Dim sfoReader As MySFOReader = New MySFOReader()
                                sfoReader.ReadSFOfromStream(stream2, 0)
                                Dim DiscID As String = sfoReader.GetSFOValue("DISC_ID", MySFOReader.SFOItems.KeyValue).Trim()

                                ' A DISC_ID shorter than nine characters is logged as not a proper
                                ' CISO file, and the function falls through to return Nothing.
                                If (Not DiscID.Trim() = "") AndAlso (DiscID.Trim().Length >= 9) Then
                                    Return DiscID
                                Else
                                    Main.LogsBuilder.AppendLine("An error occurred while processing iso\cso file:").AppendLine("Not a proper CISO file, missing UMD_DATA.BIN and PARAM.SFO").AppendLine(InputFile).AppendLine()
                                End If
                            End Using
                        End Using
                    End If
                End Using
            End Using

        Catch ex As System.Exception
            Main.LogsBuilder.AppendLine("An error occurred while processing iso\cso file:").AppendLine(ex.Message).AppendLine(InputFile).AppendLine()
        End Try

        Return Nothing
    End Function

    ''' <summary>
    ''' Entry point per disc. Order matters: InputFile is set first because the helpers read it, and
    ''' the ID is read before the database lookup. _crc32str doubles as a switch, where an empty
    ''' string means look up by ID alone. The Catch logs any error with the given path, leaving the
    ''' properties as far as they got.
    ''' </summary>
    Public Sub loadDisc(_inputfile As String, _crc32str As String)
        Try
            InputFile = _inputfile
            ' Any extension other than .iso is labelled CSO here, though only .iso and .cso paths
            ' are read below.
            Format = If(_inputfile.ToLower().EndsWith(".iso"), "ISO", "CSO")
            Vcrc32 = _crc32str

            If InputFile.ToLower().EndsWith(".iso") Then
                ID = UMD_DATA_PARAM(InputFile)
                LoadExtraInfos()

                ' A nine-character ID without a dash gets one after its fourth character before it
                ' is compared with database cells: ABCD12345 becomes ABCD-12345.
                If (Not ID Is Nothing) AndAlso (ID.Trim().Length = 9) AndAlso (Not ID.Contains("-")) Then
                    ID = ID.Substring(0, 4) & "-" & ID.Substring(4)
                End If
            ElseIf InputFile.ToLower().EndsWith(".cso") Then

                Using csoStream As Stream = System.IO.File.Open(InputFile, FileMode.Open, FileAccess.Read, FileShare.Read)
                    Dim cisobytes As Byte() = New Byte(3) {}
                    csoStream.Read(cisobytes, 0, cisobytes.Length)

                    ' Compares the first four bytes with a fixed signature; any other header is
                    ' logged as an invalid CISO file and the method returns before the lookup.
                    If cisobytes(0) = &H43 AndAlso cisobytes(1) = &H49 AndAlso cisobytes(2) = &H53 AndAlso cisobytes(3) = &H4F Then
                        ' Rewinds because the signature check moved the stream four bytes forward,
                        ' and the Cso reader is handed this same stream.
                        csoStream.Seek(0, SeekOrigin.Begin)
                        ID = UMD_DATA_PARAM_CSO(csoStream)

                        If (Not ID Is Nothing) AndAlso (ID.Trim().Length = 9) AndAlso (Not ID.Contains("-")) Then
                            ID = ID.Substring(0, 4) & "-" & ID.Substring(4)
                        End If

                        ' LoadExtraInfos opens the file again by its path, separately from
                        ' csoStream.
                        LoadExtraInfos()
                    Else
                        Main.LogsBuilder.AppendLine("An error occurred while processing iso\cso file:").AppendLine("Invalid CISO file.").AppendLine(InputFile).AppendLine()
                        Return
                    End If
                End Using
            End If

            Dim itemFind = False
            Dim match As Boolean = False

            ' With a CRC32 given, a row counts only when one of its cells equals the ID and its
            ' column 3 equals the CRC32, both compared without regard to case; match then records
            ' that the checksum agreed.
            If _crc32str.Trim() <> "" Then
                For Each entry As String In _db_content
                    For Each cell As String In entry.Split(Convert.ToChar(vbTab))

                        ' The ID is compared against every tab-separated cell of the row, not just
                        ' column 0; empty cells are skipped, so a blank ID cannot match them.
                        If (Not cell.Trim() = "") AndAlso (ID.Trim().ToUpper() = cell.ToUpper()) Then

                            If entry.Split(Convert.ToChar(vbTab))(3).ToUpper() = _crc32str.ToUpper() Then
                                Dim ErrorString As String = SetProperties(entry)

                                If ErrorString <> "" Then
                                    Main.LogsBuilder.AppendLine("An error occurred while processing iso\cso file:").AppendLine(ErrorString).AppendLine(_inputfile).AppendLine()
                                End If

                                itemFind = True
                                match = True
                                Exit For
                            End If
                        End If
                    Next
                Next
            Else

                ' Without a CRC32 the same scan runs on the ID alone; a Nothing ID skips it.
                If Not ID Is Nothing Then

                    For Each entry As String In _db_content

                        For Each cell As String In entry.Split(Convert.ToChar(vbTab))

                            If (Not cell.Trim() = "") AndAlso (ID.Trim().ToUpper() = cell.ToUpper()) Then
                                Dim ErrorString As String = SetProperties(entry)

                                If ErrorString <> "" Then
                                    Main.LogsBuilder.AppendLine("An error occurred while processing iso\cso file:").AppendLine(ErrorString).AppendLine(_inputfile).AppendLine()
                                End If

                                itemFind = True
                                Exit For
                            End If
                        Next
                    Next
                End If
            End If

            ' When a CRC32 was given but no row agreed with it, the disc still takes the row of
            ' its ID, with match left False. With no CRC32 this repeats the ID-only scan above.
            If match = False AndAlso (Not ID Is Nothing) Then

                For Each entry As String In _db_content

                    For Each cell As String In entry.Split(Convert.ToChar(vbTab))

                        If (Not cell.Trim() = "") AndAlso (ID.Trim().ToUpper() = cell.ToUpper()) Then
                            Dim ErrorString As String = SetProperties(entry)

                            If ErrorString <> "" Then
                                Main.LogsBuilder.AppendLine("An error occurred while processing iso\cso file:").AppendLine(ErrorString).AppendLine(_inputfile).AppendLine()
                            End If

                            itemFind = True
                            Exit For
                        End If
                    Next
                Next
            End If

            ' With no row found, ID is cleared so callers see Nothing, which Main shows as not
            ' found and uses to skip renaming. The other properties keep what the disc gave them.
            If itemFind = False Then
                ID = Nothing
            End If
        Catch ex As System.Exception
            Main.LogsBuilder.AppendLine("An error occurred while processing iso\cso file:").AppendLine(ex.Message).AppendLine(_inputfile).AppendLine()
        End Try

    End Sub

    ''' <summary>
    ''' Copies one row into the properties by column: 0 ID, 1 Region, 2 Source, 3 Crc32, 4 Name, 5
    ''' DirName, 6 FileName, 7 ReleaseDate, 8 Group, 9 DumpState, 10 Genre, 11 tag, 12 Publisher, 13
    ''' Lang. A row with fewer than 14 columns throws partway; the message is returned and the
    ''' columns already copied stay set. Success returns Nothing, which the callers' &lt;&gt; ""
    ''' test reads as no error, since VB compares Nothing equal to an empty string.
    ''' </summary>
    Private Function SetProperties(entry As String) As String
        Try
            ID = entry.Split(Convert.ToChar(vbTab))(0)
            Region = entry.Split(Convert.ToChar(vbTab))(1)
            Source = entry.Split(Convert.ToChar(vbTab))(2)
            Crc32 = entry.Split(Convert.ToChar(vbTab))(3)
            Name = entry.Split(Convert.ToChar(vbTab))(4)
            DirName = entry.Split(Convert.ToChar(vbTab))(5)
            FileName = entry.Split(Convert.ToChar(vbTab))(6)
            ReleaseDate = entry.Split(Convert.ToChar(vbTab))(7)
            Group = entry.Split(Convert.ToChar(vbTab))(8)
            DumpState = entry.Split(Convert.ToChar(vbTab))(9)
            Genre = entry.Split(Convert.ToChar(vbTab))(10)

            ' Column 11 is matched case-insensitively against these names and stored in their
            ' spelling, so minis becomes Minis; any other value, including an empty one, falls
            ' back to PSP.
            Dim EmuList As String() = {"PCEngine",
                                       "Minis",
                                       "NeoGeo",
                                       "PlayView",
                                       "PSP"}
            Dim GameTagValue = "PSP"

            For Each tagName As String In EmuList

                If entry.Split(Convert.ToChar(vbTab))(11).ToLower() = tagName.ToLower() Then
                    GameTagValue = tagName
                    Exit For
                End If
            Next

            GameTag = GameTagValue
            Publisher = entry.Split(Convert.ToChar(vbTab))(12)
            Lang = entry.Split(Convert.ToChar(vbTab))(13)
        Catch ex As System.Exception
            Return ex.Message
        End Try

        Return Nothing
    End Function

    ''' <summary>
    ''' Copies the ten bytes that end one byte before the end of src into an eleven-byte buffer
    ''' whose last byte stays zero; for a 64-byte src those are bytes 53 to 62. The bytes are
    ''' decoded with the system default encoding, then NULs and surrounding whitespace are removed.
    ''' </summary>
    Private Function allocateID(src As Byte()) As String
        Dim tmpid As Byte() = New Byte(10) {}
        Array.Copy(src, src.Length - tmpid.Length, tmpid, 0, tmpid.Length - 1)
        Return trimString(Byte2String(tmpid, Encoding.Default))
    End Function

    ''' <summary>
    ''' Removes every NUL character, not only trailing ones, before trimming whitespace.
    ''' </summary>
    Private Function trimString(str As String) As String
        Return str.Replace(vbNullChar, "").Trim()
    End Function

    Private Function Byte2String(value As Byte(), Enc As System.Text.Encoding) As String
        Return Enc.GetString(value)
    End Function

End Class

#End Region
