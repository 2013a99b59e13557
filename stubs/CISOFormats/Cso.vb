' Stand-in for the outside CSO (compressed ISO) reader that PSPISORenamer imports as CISOFormats:
' no package serves it. Reads CSO v1 images: a 24-byte header, one 32-bit index entry per block
' plus one, and each block either stored as it is (top bit of its entry set) or raw deflate.
Imports System.IO.Compression

Public Class Cso
    Private ReadOnly _stream As Stream
    Private ReadOnly _blockSize As Integer
    Private ReadOnly _align As Integer
    Private ReadOnly _index As UInteger()

    Public Sub New(stream As Stream)
        _stream = stream
        Dim reader As New BinaryReader(stream)
        stream.Seek(0, SeekOrigin.Begin)
        If New String(reader.ReadChars(4)) <> "CISO" Then Throw New InvalidDataException("Not a CISO file.")
        reader.ReadUInt32()
        Dim totalBytes As Long = reader.ReadInt64()
        _blockSize = reader.ReadInt32()
        reader.ReadByte()
        _align = reader.ReadByte()
        stream.Seek(24, SeekOrigin.Begin)
        Dim blocks As Integer = CInt((totalBytes + _blockSize - 1) \ _blockSize)
        ReDim _index(blocks)
        For i As Integer = 0 To blocks
            _index(i) = reader.ReadUInt32()
        Next
    End Sub

    ''' <summary>
    ''' Returns up to count blocks from block on, each decompressed to the block size; blocks past
    ''' the end of the image are left out.
    ''' </summary>
    Public Function ReadBlocksDecompressed(block As Long, count As Integer) As IEnumerable(Of Byte())
        Dim result As New List(Of Byte())
        For b As Long = block To Math.Min(block + count, _index.Length - 1) - 1
            Dim start As Long = CLng(_index(b) And &H7FFFFFFFUI) << _align
            Dim length As Integer = CInt((CLng(_index(b + 1) And &H7FFFFFFFUI) << _align) - start)
            Dim data(length - 1) As Byte
            _stream.Seek(start, SeekOrigin.Begin)
            _stream.Read(data, 0, length)
            If (_index(b) And &H80000000UI) <> 0 Then
                result.Add(data)
            Else
                Dim output(_blockSize - 1) As Byte
                Using inflater As New DeflateStream(New MemoryStream(data), CompressionMode.Decompress)
                    Dim read As Integer = 0
                    Dim n As Integer
                    Do
                        n = inflater.Read(output, read, _blockSize - read)
                        read += n
                    Loop While n > 0 AndAlso read < _blockSize
                End Using
                result.Add(output)
            End If
        Next
        Return result
    End Function
End Class

Namespace Extensions
    Public Module ICompressedIsoExtensions
        Public Function CombineAsASingleByteArray(blocks As IEnumerable(Of Byte())) As Byte()
            Dim output As New MemoryStream()
            For Each block As Byte() In blocks
                output.Write(block, 0, block.Length)
            Next
            Return output.ToArray()
        End Function
    End Module
End Namespace
