''' <summary>
''' 拖放窗口: text dropped here is added to the document in Form1.
''' </summary>
Public Class DragDropForm

    Private Sub DragDropForm_DragEnter(sender As Object, e As DragEventArgs) Handles MyBase.DragEnter, Label1.DragEnter
        ' Only text is taken; anything else shows the no-drop cursor.
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub DragDropForm_DragDrop(sender As Object, e As DragEventArgs) Handles MyBase.DragDrop, Label1.DragDrop
        ' Added at the end like the templates, so the document becomes unsaved and is highlighted.
        Form1.MyTextBox.AppendText(e.Data.GetData(DataFormats.Text))
        Form1.NotifyIcon1.ShowBalloonTip(1000)
    End Sub

End Class
