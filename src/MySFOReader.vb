Imports System.IO
Imports System.Text

''' <summary>
''' Reads a PARAM.SFO (PSF) table: a 20-byte header ("\0PSF", version, key table start, data
''' table start, entry count), then 16-byte entries (key offset, data format, data length, data
''' maximum length, data offset), all little-endian and relative to the start of the table.
''' </summary>
Public Class MySFOReader
    Public Enum SFOItems
        KeyValue
    End Enum

    Private _values As New Dictionary(Of String, String)

    Public Sub ReadSFOfromStream(ByVal stream As Stream, ByVal offset As Long)
        _values.Clear()
        Dim reader As New BinaryReader(stream)
        stream.Seek(offset, SeekOrigin.Begin)
        If reader.ReadUInt32() <> &H46535000UI Then Return
        reader.ReadUInt32()
        Dim keyTable As Long = offset + reader.ReadUInt32()
        Dim dataTable As Long = offset + reader.ReadUInt32()
        Dim entries As Integer = reader.ReadInt32()
        For i As Integer = 0 To entries - 1
            stream.Seek(offset + 20 + i * 16, SeekOrigin.Begin)
            Dim keyOffset As Integer = reader.ReadUInt16()
            Dim dataFormat As Integer = reader.ReadUInt16()
            Dim dataLength As Integer = reader.ReadInt32()
            reader.ReadInt32()
            Dim dataOffset As Long = reader.ReadUInt32()

            stream.Seek(keyTable + keyOffset, SeekOrigin.Begin)
            Dim key As New StringBuilder
            Dim c As Integer = stream.ReadByte()
            While c > 0
                key.Append(ChrW(c))
                c = stream.ReadByte()
            End While

            stream.Seek(dataTable + dataOffset, SeekOrigin.Begin)
            ' Format &H404 is a 32-bit integer; the others are UTF-8 text.
            If dataFormat = &H404 Then
                _values(key.ToString) = reader.ReadInt32().ToString
            Else
                _values(key.ToString) = Encoding.UTF8.GetString(reader.ReadBytes(dataLength)).Replace(Chr(0), "")
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns "" for a key the table does not hold.
    ''' </summary>
    Public Function GetSFOValue(ByVal key As String, ByVal item As SFOItems) As String
        Return If(_values.ContainsKey(key), _values(key), "")
    End Function
End Class
