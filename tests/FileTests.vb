Imports System.Text

Public Class FileTests

    ''' <summary>
    ''' The question that every unsaved document must raise before any other dialog.
    ''' </summary>
    Private Const Prompt = "这个文件没有保存, 要先保存吗?"

    <Fact>
    Sub NewAsksOnUnsavedWhereCancelKeepsNoDiscardsYesSavesAndACancelledSaveKeeps()
        Dim file = Path.Combine(TempFolder(), "a.txt")
        NewDocument()
        Type("one")
        ' Cancel at the prompt keeps the text and the star, and it is the only box shown.
        Run(Sub() Forms.Form1.新建ToolStripMenuItem.PerformClick(), Press("Cancel"))
        Assert.Equal({Prompt}, Messages)
        Assert.Equal("one", Text())
        Assert.Equal("未命名 * - Notepad#", Title())
        ' Yes leads to the save dialog, because the document has no file yet. Cancelling that
        ' dialog abandons New as well.
        Run(Sub() Forms.Form1.新建ToolStripMenuItem.PerformClick(), Press("Yes"), Press("Cancel"))
        Assert.Equal("one", Text())

        ' Yes followed by a file writes "one" and then clears the document. The new title has no
        ' star.
        Run(Sub() Forms.Form1.新建ToolStripMenuItem.PerformClick(), Press("Yes"), ChooseFile(file))
        Assert.Equal("one", IO.File.ReadAllText(file))
        Assert.Equal("", Text())
        Assert.Equal("未命名 - Notepad#", Title())

        ' The document is clean, so Open goes straight to its file dialog with no prompt.
        Run(Sub() Forms.Form1.打开OToolStripMenuItem.PerformClick(), ChooseFile(file))
        Type("two")
        ' No discards the typed text without writing, so the file still holds "one".
        Run(Sub() Forms.Form1.新建ToolStripMenuItem.PerformClick(), Press("No"))
        Assert.Equal("one", IO.File.ReadAllText(file))
        Assert.Equal("", Text())
        Assert.Equal("未命名 - Notepad#", Title())
    End Sub

    <Fact>
    Sub OpenReadsByGetEncodingOrAsRtfAndShowsThePathSaved()
        Dim folder = TempFolder()
        Dim plain = Path.Combine(folder, "plain.txt")
        Dim wide = Path.Combine(folder, "wide.txt")
        Dim rich = Path.Combine(folder, "rich.rtf")
        ' No byte order mark is written here, so the reader must detect UTF-8 without one,
        ' including the Chinese characters.
        IO.File.WriteAllText(plain, "你好 Dim", New UTF8Encoding(False))
        ' FE FF marks big-endian UTF-16, so 00 41 reads as "A".
        IO.File.WriteAllBytes(wide, {&HFE, &HFF, 0, &H41})
        IO.File.WriteAllText(rich, "{\rtf1\ansi hello \b rich\b0}")
        NewDocument()

        Run(Sub() Forms.Form1.打开OToolStripMenuItem.PerformClick(), ChooseFile(plain))
        Assert.Equal("你好 Dim", Text())
        Assert.Equal(plain & " - Notepad#", Title())
        Run(Sub() Forms.Form1.打开OToolStripMenuItem.PerformClick(), ChooseFile(wide))
        Assert.Equal("A", Text())
        ' The .rtf file must load as rich text, so only its plain text shows. TrimEnd ignores a
        ' trailing line break. The title carries the full path and no star after each open.
        Run(Sub() Forms.Form1.打开OToolStripMenuItem.PerformClick(), ChooseFile(rich))
        Assert.Equal("hello rich", Text().TrimEnd())
        Assert.Equal(rich & " - Notepad#", Title())
    End Sub

    <Fact>
    Sub OpenAsksFirstWhenUnsavedAndCancelKeepsTheDocument()
        Dim file = Path.Combine(TempFolder(), "opened.txt")
        IO.File.WriteAllText(file, "opened")
        NewDocument()
        Run(Sub() Forms.Form1.打开OToolStripMenuItem.PerformClick(), ChooseFile(file))
        NewDocument()
        Type("keep")
        Run(Sub() Forms.Form1.打开OToolStripMenuItem.PerformClick(), Press("Cancel"))
        Assert.Equal({Prompt}, Messages)
        ' Yes then Cancel in the save dialog, and No then Cancel in the open dialog, both leave
        ' "keep" untouched.
        Run(Sub() Forms.Form1.打开OToolStripMenuItem.PerformClick(), Press("Yes"), Press("Cancel"))
        Run(Sub() Forms.Form1.打开OToolStripMenuItem.PerformClick(), Press("No"), Press("Cancel"))
        Assert.Equal("keep", Text())
    End Sub

    <Fact>
    Sub SaveWritesByExtensionAndACancelledDialogWritesNothing()
        Dim folder = TempFolder()
        NewDocument()
        ' Mixed LF and CRLF breaks show how each format writes line breaks.
        Type("a" & vbLf & "b" & vbCrLf & "c")

        Dim txt = Path.Combine(folder, "doc.txt")
        Run(Sub() Forms.Form1.保存SToolStripMenuItem.PerformClick(), ChooseFile(txt))
        ' A .txt file gets a UTF-8 byte order mark followed by the box's text exactly as the box
        ' holds it.
        Assert.Equal(New UTF8Encoding(True).GetPreamble.Concat(Encoding.UTF8.GetBytes(Text())), IO.File.ReadAllBytes(txt))
        Assert.Equal(txt & " - Notepad#", Title())

        Dim bat = Path.Combine(folder, "doc.bat")
        Run(Sub() Forms.Form1.另存为ToolStripMenuItem.PerformClick(), ChooseFile(bat))
        Dim crlf = Encoding.Default.GetBytes("a" & vbCrLf & "b" & vbCrLf & "c")
        ' A .bat file uses Encoding.Default with its own preamble, and every break in it is
        ' written as CRLF.
        Assert.Equal(Encoding.Default.GetPreamble.Concat(crlf), IO.File.ReadAllBytes(bat))
        Assert.Equal(bat & " - Notepad#", Title())
        Type("not saved")
        ' The cancelled Save As writes nothing. NewDocument then discards the text by answering
        ' No.
        Run(Sub() Forms.Form1.另存为ToolStripMenuItem.PerformClick(), Press("Cancel"))
        NewDocument()
        Type("not saved")
        ' A cancelled Save on an unnamed document keeps the star, and the .bat file stays as it
        ' was.
        Run(Sub() Forms.Form1.保存SToolStripMenuItem.PerformClick(), Press("Cancel"))
        Assert.Equal("未命名 * - Notepad#", Title())
        Assert.Equal(Encoding.Default.GetPreamble.Concat(crlf), IO.File.ReadAllBytes(bat))
        Type("a" & vbLf & "b" & vbCrLf & "c")

        Dim rtf = Path.Combine(folder, "doc.rtf")
        Run(Sub() Forms.Form1.另存为ToolStripMenuItem.PerformClick(), ChooseFile(rtf))
        Assert.StartsWith("{\rtf", IO.File.ReadAllText(rtf))
        Run(Sub()
                Dim box As New RichTextBox
                box.LoadFile(rtf)
                ' Reloading the RTF into a fresh box must give the same text. Carriage returns and
                ' trailing line feeds are ignored in the comparison.
                Assert.Equal(Forms.Form1.MyTextBox.Text.Replace(vbCr, ""), box.Text.TrimEnd(vbLf))
            End Sub)
    End Sub

    <Fact>
    Sub SaveRefusesAReadOnlyFileAndKeepsTheStar()
        Dim file = Path.Combine(TempFolder(), "ro.txt")
        NewDocument()
        Type("old")
        Run(Sub() Forms.Form1.保存SToolStripMenuItem.PerformClick(), ChooseFile(file))
        Dim written = IO.File.ReadAllBytes(file)
        ' The With initialiser sets the read-only attribute on the file that was just saved.
        Dim info As New FileInfo(file) With {.IsReadOnly = True}
        Type("new")
        ' The document already has a path, so Save shows no dialog. It shows only the refusal,
        ' leaves the bytes unchanged and keeps the star.
        Run(Sub() Forms.Form1.保存SToolStripMenuItem.PerformClick(), Press("OK"))
        Assert.Equal({"文件只读, 不能保存。"}, Messages)
        Assert.Equal(written, IO.File.ReadAllBytes(file))
        Assert.Equal(file & " * - Notepad#", Title())
    End Sub

    <Fact>
    Sub ExitAndTrayExitAskOnUnsavedAndCancelOrACancelledSaveKeepsTheWindow()
        NewDocument()
        Type("unsaved")
        Dim iconDisposed = False
        Run(Sub() AddHandler Forms.Form1.NotifyIcon1.Disposed, Sub() iconDisposed = True)
        ' The window menu item and the tray menu item must both ask. Cancel leaves the window
        ' shown and the tray icon undisposed.
        Run(Sub() Forms.Form1.退出XToolStripMenuItem.PerformClick(), Press("Cancel"))
        Run(Sub() Forms.Form1.退出ToolStripMenuItem.PerformClick(), Press("Cancel"))
        Assert.Equal({Prompt}, Messages)
        Run(Sub() Assert.True(Forms.Form1.Visible AndAlso Not Forms.Form1.IsDisposed))
        Assert.False(iconDisposed)

        Dim window As Form1 = Nothing
        Run(Sub()
                ' A separate Form1 is closed instead of Forms.Form1, which is My.Application's
                ' main form and must stay open for the later tests.
                window = New Form1
                window.Show()
                window.MyTextBox.Text = "unsaved"
            End Sub)
        ' Yes then Cancel in the save dialog keeps the window open. No closes it without saving.
        Run(Sub() window.退出XToolStripMenuItem.PerformClick(), Press("Yes"), Press("Cancel"))
        Run(Sub() Assert.False(window.IsDisposed))
        Run(Sub() window.退出XToolStripMenuItem.PerformClick(), Press("No"))
    End Sub

    <Fact>
    Sub ClosingWithYesSavesAndWithNoDiscardsAndDisposesTheTrayIcon()
        Dim file = Path.Combine(TempFolder(), "closed.txt")
        ' Each round closes a fresh window. The Yes round saves through the file dialog, and the
        ' No round discards. Both must dispose the window and its tray icon.
        For Each answers In {({Press("Yes"), ChooseFile(file)}), ({Press("No")})}
            Dim window As Form1 = Nothing
            Dim iconDisposed = False
            Run(Sub()
                    window = New Form1
                    window.Show()
                    window.MyTextBox.Text = "bye"
                    AddHandler window.NotifyIcon1.Disposed, Sub() iconDisposed = True
                End Sub)
            Run(Sub() window.退出XToolStripMenuItem.PerformClick(), answers)
            Run(Sub() Assert.True(window.IsDisposed))
            Assert.True(iconDisposed)
        Next
        ' The file holds "bye" from the Yes round, because the No round wrote nothing.
        Assert.Equal("bye", IO.File.ReadAllText(file))
    End Sub

End Class
