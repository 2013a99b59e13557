' Lets a list view's context menu open only when it is right-clicked on the column header, and
' finds which header was clicked. When the menu starts opening, EnumChildWindows calls
' EnumWindowCallBack synchronously, which stores the header's screen rectangle in _headerRect, so
' the Contains check that follows sees the current header position. The column is then found by
' adding up header widths in their on-screen order from the header's left edge. A click outside
' the header cancels the opening.
Imports System.Runtime.InteropServices

#Region "ContextMenu Columns"
Partial Public Class ColumnsClick


    Private Delegate Function EnumWinCallBack(ByVal hwnd As IntPtr, ByVal lParam As IntPtr) As Boolean

    <DllImport("user32.Dll")>
    Private Shared Function EnumChildWindows(ByVal hWndParent As IntPtr, ByVal callBackFunc As EnumWinCallBack, ByVal lParam As IntPtr) As Integer
    End Function

    Private Structure RECT
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

    <DllImport("user32.dll")>
    Private Shared Function GetWindowRect(ByVal hWnd As IntPtr, ByRef lpRect As RECT) As Boolean
    End Function

    Private m_listview As New ListView
    Private m_contextmenu As New ContextMenuStrip

    Private _headerRect As Rectangle

    Public Sub New(_listview As ListView, _contextmenu As ContextMenuStrip)
        m_listview = _listview
        m_contextmenu = _contextmenu
    End Sub

    ''' <summary>
    ''' Each header goes in the slot of its DisplayIndex, so the array follows the on-screen order
    ''' even after columns have been dragged. This relies on the DisplayIndex values running from 0
    ''' to Count - 1.
    ''' </summary>
    Private Shared Function GetOrderedHeaders(lv As ListView) As ColumnHeader()
        Dim orderedHeaders(lv.Columns.Count - 1) As ColumnHeader

        For Each header As ColumnHeader In lv.Columns
            orderedHeaders(header.DisplayIndex) = header
        Next

        Return orderedHeaders
    End Function

    Private Sub HandleRightClickOnHeader(ByVal header As ColumnHeader)
        m_contextmenu.Show(Control.MousePosition)
    End Sub

    Public Sub ContextMenuColumns_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        EnumChildWindows(m_listview.Handle, AddressOf EnumWindowCallBack, IntPtr.Zero)

        ' Both the rectangle and Control.MousePosition are in screen coordinates, so no conversion
        ' is needed.
        If _headerRect.Contains(Control.MousePosition) Then

            ' Find the column being clicked
            Dim posRelToHeaderStart As Integer = Control.MousePosition.X - _headerRect.Left
            Dim totalWidth = 0
            For Each header As ColumnHeader In GetOrderedHeaders(m_listview)
                totalWidth += header.Width
                ' For example, with widths 100 and 80 and a click 130 pixels from the left edge,
                ' the total is 100 after the first header (not past 130) and 180 after the second,
                ' so the second header is chosen.
                If totalWidth > posRelToHeaderStart Then
                    HandleRightClickOnHeader(header)
                    Exit For
                End If
            Next
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' The list view's first child window is its header: its screen rectangle is kept and the
    ''' enumeration stops.
    ''' </summary>
    Private Function EnumWindowCallBack(ByVal hwnd As IntPtr, ByVal lParam As IntPtr) As Boolean
        Dim rect As RECT
        GetWindowRect(hwnd, rect)
        _headerRect = Rectangle.FromLTRB(rect.Left, rect.Top, rect.Right, rect.Bottom)
        Return False
    End Function

End Class
#End Region
