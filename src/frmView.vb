''' <summary>
''' Print preview: Viewer1 shows the report's document. 印刷 prints it and closes with Yes; any other close gives No.
''' </summary>
Public Class frmView

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Viewer1.Document.Print()
        Me.DialogResult = DialogResult.Yes
    End Sub

    Private Sub frmView_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Me.DialogResult <> DialogResult.Yes Then Me.DialogResult = DialogResult.No
    End Sub

End Class
