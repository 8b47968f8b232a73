''' <summary>
''' Checks the windows the program opens and a few small features. These are the startup state
''' recorded when DragDropForm first became visible, the About and Print messages, the help window,
''' the tray icon's double-click toggle, and text dropped on DragDropForm. Events that would need a
''' real mouse or a real drag are raised through their protected On methods with Raise.
''' </summary>
Public Class WindowTests

    <Fact>
    Sub StartShowsForm1UnnamedAndDragDropForm()
        NewDocument()
        ' StartTitle and StartTip were recorded once, when the program started, so earlier tests
        ' cannot change them. The tooltip keeps a trailing space.
        Assert.Equal("未命名 - Notepad#", StartTitle)
        Assert.Equal("未命名 ", StartTip)
        Run(Sub()
                Assert.Same(Forms.Form1, MainForm)
                Assert.True(Forms.DragDropForm.Visible)
            End Sub)
    End Sub

    <Fact>
    Sub AboutNamesTheVersionAndPrintShowsItsMessage()
        Run(Sub() Forms.Form1.关于AToolStripMenuItem.PerformClick(), Press("OK"))
        ' The About text starts with the name and the assembly's version, followed by CRLF.
        Assert.StartsWith("Notepad#(Notepad Sharp) " & GetType(Form1).Assembly.GetName.Version.ToString & vbCrLf, Messages.Single)
        Run(Sub() Forms.Form1.打印PToolStripMenuItem.PerformClick(), Press("OK"))
        Assert.Equal("打印是什么东西, 能吃吗?", Messages.Single)
    End Sub

    <Fact>
    Sub HelpOpensAndLoads()
        ' The help window is shown modally, so closing it is its answer.
        Run(Sub() Forms.Form1.说明书DToolStripMenuItem.PerformClick(), InDialog("使用说明书", Sub(help) help.Close()))
    End Sub

    <Fact>
    Sub TrayIconDoubleClickHidesAndShowsTheWindow()
        ' A left-button event with a click count of 2.
        Dim twice = New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)
        Run(Sub()
                Raise(Forms.Form1.NotifyIcon1, "OnMouseDoubleClick", twice)
                Assert.False(Forms.Form1.Visible)
                Raise(Forms.Form1.NotifyIcon1, "OnMouseDoubleClick", twice)
                Assert.True(Forms.Form1.Visible)
            End Sub)
    End Sub

    ''' <summary>Drags data onto a control as the framework reports it: DragEnter, then DragDrop if it was taken.</summary>
    Private Shared Function Drop(target As Control, data As DataObject) As DragDropEffects
        ' Copy and Move are allowed and the effect starts as None, so a DragEnter that sets
        ' nothing refuses the drop. DragDrop is raised only when the effect was changed.
        Dim args As New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy Or DragDropEffects.Move, DragDropEffects.None)
        Raise(target, "OnDragEnter", args)
        If args.Effect <> DragDropEffects.None Then Raise(target, "OnDragDrop", args)
        Return args.Effect
    End Function

    <Fact>
    Sub DroppedTextIsAppendedAndNonTextRefused()
        NewDocument()
        Dim balloons = 0
        Run(Sub()
                AddHandler Forms.Form1.NotifyIcon1.BalloonTipShown, Sub() balloons += 1
                ' Label1 accepts text as well. The drop marks the title and the tooltip with the
                ' unsaved star.
                Assert.Equal(DragDropEffects.Copy, Drop(Forms.DragDropForm.Label1, New DataObject(DataFormats.Text, "a ")))
                Assert.Equal("未命名 * - Notepad#", Forms.Form1.Text)
                Assert.Equal("未命名 * ", Forms.DragDropForm.ToolTip1.GetToolTip(Forms.DragDropForm.Label1))
                ' The caret is moved to 0, yet the second drop must still be added at the end.
                Forms.Form1.MyTextBox.Select(0, 0)
                Drop(Forms.DragDropForm, New DataObject(DataFormats.Text, "dropped"))
                Assert.Equal("a dropped", Forms.Form1.MyTextBox.Text)
                ' A file list is not text, so it is refused and the text is unchanged.
                Assert.Equal(DragDropEffects.None, Drop(Forms.DragDropForm, New DataObject(DataFormats.FileDrop, {"/x"})))
                Assert.Equal("a dropped", Forms.Form1.MyTextBox.Text)
            End Sub)
        ' One balloon is shown for each accepted drop and none for the refused one.
        Assert.Equal(2, balloons)
    End Sub

End Class
