''' <summary>
''' Finds and replaces text in Form1's MyTextBox, with TextBox1 holding the search text and TextBox2
''' the replacement. The find-next and find-first handlers select a match, the replace-one handler
''' relies on that selection, and replace-all rewrites the whole text at once.
''' </summary>
Public Class SearchANDReplace

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

        ' InStr is 1-based, so adding 1 starts the search just past the current selection. For
        ' example, a selection at index 4 with length 3 starts the search at position 8 (index 7),
        ' and the search never wraps back to the start.
        Dim position As Integer = InStr(Form1.MyTextBox.SelectionStart + Form1.MyTextBox.SelectionLength + 1, Form1.MyTextBox.Text, TextBox1.Text)

        If position = 0 Then
            MsgBox("没有找到 " & TextBox1.Text & " 。", MsgBoxStyle.Information, "查找\替换")
        Else
            ' Subtracting 1 turns InStr's 1-based position into the 0-based index that Select
            ' expects.
            Form1.MyTextBox.Select(position - 1, TextBox1.Text.Length)
            Form1.Focus()
        End If

    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click

        ' Always searches from the first character, whatever is currently selected.
        Dim position As Integer = InStr(1, Form1.MyTextBox.Text, TextBox1.Text)

        If position = 0 Then
            MsgBox("没有找到 " & TextBox1.Text & " 。", MsgBoxStyle.Information, "查找\替换")
        Else
            Form1.MyTextBox.Select(position - 1, TextBox1.Text.Length)
            Form1.Focus()
        End If


    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click

        If Form1.MyTextBox.SelectionLength = 0 OrElse Form1.MyTextBox.SelectedText <> TextBox1.Text Then
            ' Unless the search text is selected this click only finds; the next one replaces.
            Button1_Click(sender, Nothing)
        Else
            ' Runs only when the selection is the search text, so the replacement never overwrites
            ' unrelated text.
            Form1.MyTextBox.SelectedText = TextBox2.Text
        End If

    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        ' A count of -1 replaces every occurrence, and the Binary comparison makes the match
        ' case-sensitive.
        Form1.MyTextBox.Text = Replace(Form1.MyTextBox.Text, TextBox1.Text, TextBox2.Text, 1, -1, CompareMethod.Binary)
    End Sub
End Class
