' Saves and restores the on-screen order of a ListView's columns as column indexes joined by "|",
' for example "2|0|1", using the list view's get and set column-order-array messages.
Imports System.Runtime.InteropServices

#Region "Columns Re-Order"
Public Class ColumnsReOrders
    Private Const LVM_FIRST = &H1000
    Private Const LVM_GETCOLUMNORDERARRAY As Integer = LVM_FIRST + 59
    Private Const LVM_SETCOLUMNORDERARRAY As Integer = LVM_FIRST + 58

    Public Shared Sub LoadColumnsOrder(lv As ListView, orders As String)
        Dim i As Integer = 0
        Dim count As Long = lv.Columns.Count
        Dim lParam(count - 1) As Integer
        ' Blank entries are skipped, and Val turns text that is not a number into 0. The string
        ' must hold no more entries than there are columns. If it holds fewer, the remaining slots
        ' stay 0.
        For Each x As String In orders.Split("|"c)
            If x.Trim() <> "" Then
                lParam(i) = Val(x)
                i = i + 1
            End If
        Next
        lv.BeginUpdate()
        SendMessage(lv.Handle, LVM_SETCOLUMNORDERARRAY, count, lParam)
        lv.EndUpdate()
    End Sub

    Public Shared Function SaveColumnsOrder(lv As ListView) As String
        Dim sb As New System.Text.StringBuilder
        Dim count As Long = lv.Columns.Count
        Dim lParam(count - 1) As Integer
        Dim result As Long = SendMessage(lv.Handle, LVM_GETCOLUMNORDERARRAY, count, lParam)
        Dim nb As Integer
        ' Only a return value of 1 counts as success. Any other result makes the method return
        ' Nothing.
        If result = 1 Then
            For Each nb In lParam
                sb.Append(nb).Append("|")
            Next
            ' The trailing "|" is removed. With no columns the string is empty and is returned
            ' unchanged.
            If Not sb.ToString().EndsWith("|") Then
                Return sb.ToString()
            Else
                Return sb.ToString().Substring(0, sb.ToString().Length - 1)
            End If
        Else
            Return Nothing
        End If
    End Function

    <DllImport("user32", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function SendMessage(ByVal hwnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam() As Integer) As Integer
    End Function
End Class
#End Region
