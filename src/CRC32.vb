Imports System.IO

''' <summary>
''' CRC-32 (polynomial EDB88320) of a whole file, as the database's CRC32 column holds it.
''' </summary>
Public Class CRC32
    Private ReadOnly _table(255) As UInteger

    Public Sub New()
        For n As UInteger = 0 To 255
            Dim c As UInteger = n
            For k As Integer = 0 To 7
                c = If((c And 1UI) = 1UI, &HEDB88320UI Xor (c >> 1), c >> 1)
            Next
            _table(CInt(n)) = c
        Next
    End Sub

    ''' <summary>
    ''' Returns 8 upper-case hex digits, e.g. "0756003C".
    ''' </summary>
    Public Function GetFileCrc32(ByVal fileName As String) As String
        Dim crc As UInteger = &HFFFFFFFFUI
        Dim buffer(65535) As Byte
        Using fs As New FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            Dim count As Integer = fs.Read(buffer, 0, buffer.Length)
            While count > 0
                For i As Integer = 0 To count - 1
                    crc = _table(CInt((crc Xor buffer(i)) And &HFFUI)) Xor (crc >> 8)
                Next
                count = fs.Read(buffer, 0, buffer.Length)
            End While
        End Using
        Return (crc Xor &HFFFFFFFFUI).ToString("X8")
    End Function
End Class
