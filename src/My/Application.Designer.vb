Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Notepad____.Form1
        End Sub

    End Class

End Namespace
