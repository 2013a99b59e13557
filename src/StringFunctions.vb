' Text and byte helpers: a case-aware substring replacement loop, clean-up of characters that are
' not allowed in file names driven by a small rule string, a Deflate compress and decompress pair,
' byte-to-text conversions, a file reader and an array comparison. trimSPCharacters relies on
' Replace for its case-insensitive rule matching. CompressDB joins File.ReadAllBytes with Compress
' and writes a fixed 16-byte header followed by the deflated data.
Option Explicit On
Imports System.IO
Imports System.IO.Compression
Imports System.Text
Imports System.Text.RegularExpressions

Module StringFunctions
    '目的：置換（大文字小文字を無視）
    Public Function Replace(
        ByVal s As String,
        ByVal oldValue As String,
        ByVal newValue As String,
        ByVal comparisonType As StringComparison
    ) As String
        ' A null input comes back as Nothing instead of raising an error.
        If s Is Nothing Then
            Return Nothing
        End If
        ' An empty oldValue would be found at sPos every time and never move sPos, so the loop
        ' would never end.
        If String.IsNullOrEmpty(oldValue) Then
            Return s
        End If

        Dim sb As New StringBuilder(Math.Min(4096, s.Length))
        Dim sPos As Integer = 0
        While True
            ' Each search starts after the previous match, so inserted text is never searched
            ' again. For example, "aAa" with "a" → "aa" ignoring case gives "aaaaaa", after
            ' matches at 0, 1 and 2.
            Dim found As Integer = s.IndexOf(oldValue, sPos, comparisonType)
            If found < 0 Then
                Exit While
            End If
            sb.Append(s, sPos, found - sPos)
            sb.Append(newValue)
            sPos = found + oldValue.Length
        End While
        ' Appends the text after the last match, or the whole string when nothing matched.
        sb.Append(s, sPos, s.Length - sPos)
        Return sb.ToString
    End Function

    Public Function trimString(str As String) As String
        ' Removes NUL characters first, because Trim does not treat them as whitespace.
        Return str.Replace(Chr(&H0), "").Trim
    End Function

    Public Function Byte2String(value As Byte(), Enc As System.Text.Encoding) As String
        Return (Enc.GetString(value))
    End Function

    Public Function isEmpty(value As Byte()) As Boolean
        ' Trim does not strip NUL characters, so only a zero-length array or bytes that decode to
        ' whitespace count as empty.
        If System.Text.Encoding.GetEncoding(0).GetString(value).Trim = "" Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function trimSPCharacters(str As String, replacewith As String)
        Dim char2trim As String() = {"\", "/", "|", ":", "*", """", "<", ">", "?", vbNullChar}

        ' %NONE% and %SPACE% both turn each listed character into a space at this point.
        If replacewith.ToUpper.Trim = "%NONE%" Or replacewith.ToUpper.Trim = "%SPACE%" Then
            For Each item In char2trim
                str = str.Replace(item, " ")
            Next
        Else
            ' The rule string is a "|"-separated list of "pattern>value" entries.
            If replacewith.Contains("|") Or replacewith.Contains(">") Then 'Replace(str, oldVal, newVal, IgnoreCase) usage
                For Each PatternAndVariableValue In replacewith.Split("|") '-> (%SP%>:)  (%SP%>(vbNullChar)) (%SP%>.) (%SP%>;) (%SP%>*)
                    PatternAndVariableValue = PatternAndVariableValue.Trim
                    ' Entries without ">" or with two characters or fewer are skipped.
                    If PatternAndVariableValue.Contains(">") AndAlso PatternAndVariableValue.Length > 2 Then
                        ' A %SP% pattern applies its value to every listed character, with %NONE%
                        ' and %SPACE% inside it mapped to "" and " ". For example, "%SP%>_" turns
                        ' "a:b" into "a_b".
                        If PatternAndVariableValue.Split(">"c)(0).ToUpper.Trim = "%SP%" Then
                            Dim SP_val As String = PatternAndVariableValue.Split(">"c)(1)
                            SP_val = Replace(SP_val, "%NONE%", "", StringComparison.CurrentCultureIgnoreCase)
                            SP_val = Replace(SP_val, "%SPACE%", " ", StringComparison.CurrentCultureIgnoreCase)
                            For Each ite In char2trim
                                str = str.Replace(ite, SP_val)
                            Next
                        Else
                            ' Any other pattern is literal text, replaced without regard to case.
                            If PatternAndVariableValue.Split(">"c)(1).ToUpper.Trim = "%NONE%" Then

                                str = Replace(str, PatternAndVariableValue.Split(">"c)(0), "", StringComparison.CurrentCultureIgnoreCase) '-> (%NONE%)
                            ElseIf PatternAndVariableValue.Split(">"c)(1).ToUpper.Trim = "%SPACE%" Then

                                str = Replace(str, PatternAndVariableValue.Split(">"c)(0), " ", StringComparison.CurrentCultureIgnoreCase) '-> (%SPACE%)
                            Else

                                str = Replace(str, PatternAndVariableValue.Split(">"c)(0), PatternAndVariableValue.Split(">"c)(1), StringComparison.CurrentCultureIgnoreCase) '-> (1, 2, :, ., …)
                                'Remove invalid chars:
                                For Each item In char2trim
                                    ' If the value itself holds a listed character, every
                                    ' occurrence of that value is removed again.
                                    If PatternAndVariableValue.Split(">"c)(1).Trim.Contains(item) Then
                                        str = Replace(str, PatternAndVariableValue.Split(">"c)(1), "", StringComparison.CurrentCultureIgnoreCase)
                                    End If
                                Next
                            End If
                        End If
                    End If
                Next
            ElseIf replacewith.Trim <> "" Then 'String.Replace(oldVal, newVal)
                ' Plain non-blank text replaces each listed character directly, using
                ' case-sensitive String.Replace.
                For Each item In char2trim
                    str = str.Replace(item, replacewith)
                Next
            End If
        End If
        ' Runs of whitespace collapse to one space, so "a   b" becomes "a b"; leading and trailing
        ' spaces stay.
        Return Regex.Replace(str, "\s+", " ", RegexOptions.IgnoreCase)
    End Function

    Public Function Compress(bytes() As Byte) As Byte()
        Dim output As New MemoryStream()
        Dim deflater As New DeflateStream(output, CompressionMode.Compress, True)
        deflater.Write(bytes, 0, bytes.Length)
        ' Close must come before ToArray so that the final deflate block is written to output.
        deflater.Close()
        Return output.ToArray
    End Function

    Public Function Decompress(bytes() As Byte) As Byte()
        Dim buffer() As Byte
        Dim output As New MemoryStream()
        Dim inflater As New DeflateStream(New MemoryStream(bytes), CompressionMode.Decompress, True)
        buffer = New Byte(4095) {}
        While True
            ' Reads in 4 KB chunks until Read returns 0 at the end of the stream.
            Dim count As Integer = inflater.Read(buffer, 0, buffer.Length)
            If count <= 0 Then
                Exit While
            End If
            output.Write(buffer, 0, count)
        End While
        inflater.Close()
        Return output.ToArray
    End Function

    Function BytesToString(bytes() As Byte) As String
        ' Encoding.Default depends on the platform and system settings, so the result can differ
        ' between machines.
        Return Encoding.Default.GetString(bytes)
    End Function

    Function UnicodeBytesToString(bytes() As Byte) As String
        Return Encoding.Unicode.GetString(bytes)
    End Function

    Function GetBytesFromFile(ByVal fileName As String, ByVal fileLength As Long) As Byte()
        Dim buffer() As Byte
        Using FileReader As New System.IO.FileStream(fileName, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.ReadWrite)
            ' An upper bound of fileLength - 1 gives exactly fileLength bytes, and a length of 0
            ' gives an empty array.
            buffer = New Byte(fileLength - 1) {}
            ' Read may return fewer bytes than asked, and 0 at the end of the file; a file shorter
            ' than fileLength gives only the bytes it holds.
            Dim total As Integer = 0
            ' Starting at -1 lets the loop run its first read.
            Dim count As Integer = -1
            While total < buffer.Length AndAlso count <> 0
                count = FileReader.Read(buffer, total, buffer.Length - total)
                total += count
            End While
            ' Shrinks the buffer to the bytes actually read; a total of 0 gives an upper bound of
            ' -1, which is an empty array.
            ReDim Preserve buffer(total - 1)
        End Using

        Return buffer
    End Function

    Public Function ArraysEqual(ByVal first() As Byte, ByVal second() As Byte) As Boolean
        ' The same reference, including both Nothing, counts as equal.
        If first Is second Then Return True
        If first Is Nothing OrElse second Is Nothing Then Return False
        If first.Length <> second.Length Then Return False
        For i As Integer = 0 To first.Length - 1
            If first(i) <> second(i) Then Return False
        Next
        Return True
    End Function

    Private Function Byte2Str(bytes() As Byte) As String
        Dim result As String = ""
        For i = 0 To bytes.Length - 1
            ' Chr maps bytes above 127 through the current code page, and the string is rebuilt on
            ' each append.
            result &= Chr(bytes(i))
        Next
        Return result
    End Function

    Sub CompressDB()
        Dim sourceFileName As String = "D:\VB.NET Projects\PSPISORenamer\PSPISORenamer\Database\PSPISORenamer.db"
        Dim tempFileName As String = "D:\VB.NET Projects\PSPISORenamer\PSPISORenamer\Database\PSPISORenamer.db.decompressed"
        ' The text is read before FileMode.Create truncates the existing database, so a missing or
        ' locked text file leaves the database as it was.
        Dim originalFileData() As Byte = File.ReadAllBytes(tempFileName)
        Using compressedFileStream As FileStream = New FileStream(sourceFileName, FileMode.Create, FileAccess.ReadWrite, FileShare.Read)
            ' These 16 bytes go in front of the raw deflate data, so a reader must skip them
            ' before passing the rest to Decompress.
            Dim fileHeader() As Byte = New Byte(15) {&H7F, &H44, &H42, &H46, 0, 0, 1, 0, &H45, &H11, 0, 0, 0, 0, 0, 0}
            Dim compressedData() As Byte = Compress(originalFileData)
            compressedFileStream.Write(fileHeader, 0, fileHeader.Length)
            compressedFileStream.Write(compressedData, 0, compressedData.Length)
        End Using
    End Sub

End Module
