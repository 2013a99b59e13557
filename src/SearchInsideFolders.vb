Imports System.IO

''' <summary>
''' Finds the .iso and .cso files in a folder, with or without its subfolders.
''' </summary>
Public Class SearchInsideFolders
    Public Function GetFiles(ByVal folder As String, ByVal subfolders As Boolean) As ArrayList
        Dim found As New ArrayList
        Dim scope As SearchOption = If(subfolders, SearchOption.AllDirectories, SearchOption.TopDirectoryOnly)
        For Each fileName As String In Directory.GetFiles(folder, "*", scope)
            If fileName.ToLower.EndsWith(".iso") Or fileName.ToLower.EndsWith(".cso") Then found.Add(fileName)
        Next
        Return found
    End Function
End Class
