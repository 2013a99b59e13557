' Shows the text accumulated in Main.LogsBuilder when the form loads, and lets the user discard
' that shared log or close the window.
Option Strict On
Option Explicit On
Option Infer Off
Public Class ViewLogs

    Private Sub Logs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        textBoxLogs.Text = Main.LogsBuilder.ToString
    End Sub

    Private Sub buttonClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonClear.Click
        ' A new builder replaces the shared one, so the discarded text won't reappear the next
        ' time this form loads.
        Main.LogsBuilder = New System.Text.StringBuilder
        textBoxLogs.Clear()
    End Sub

    Private Sub buttonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonClose.Click
        Me.Close()
    End Sub

End Class
