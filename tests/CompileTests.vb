''' <summary>
''' Checks the compile-and-run menu items from start to finish. Each case types source into a new
''' document, clicks the VB or C# item, and answers its save dialog with a path in a fresh temporary
''' folder. It then looks at the files next to that path. The compiled program writes a marker file
''' at the path plus ".out", so that file exists only if the build succeeded and the program
''' actually ran. Message-box text collected by Run shows compiler error codes or the refusal for a
''' wrong extension.
''' </summary>
Public Class CompileTests

    ''' <summary>
    ''' Starts a new document first, so that an unsaved prompt left by an earlier test cannot take
    ''' the first queued answer. The file chooser is always the first answer, and any extra answers
    ''' follow in the order their dialogs appear.
    ''' </summary>
    Private Shared Function Compile(source As String, name As String, menu As Func(Of Form1, ToolStripMenuItem), ParamArray answers() As Ui.Answer) As String
        Dim file = Path.Combine(TempFolder(), name)
        NewDocument()
        ' Every OUT in the source becomes the marker path, so the built program writes next to the
        ' saved file.
        Type(source.Replace("OUT", file & ".out"))
        Run(Sub() menu(Forms.Form1).PerformClick(), {ChooseFile(file)}.Concat(answers).ToArray)
        Return file
    End Function

    <Fact>
    Sub VBIsCompiledAndRun()
        ' Len("ab") only compiles if the Microsoft.VisualBasic runtime is available to the build,
        ' and the program writes "vb 2".
        Dim file = Compile("Imports System" & vbLf & "Imports Microsoft.VisualBasic" & vbLf & "Module Module1" & vbLf & "    Sub Main()" & vbLf & "        IO.File.WriteAllText(""OUT"", ""vb "" & Len(""ab""))" & vbLf & "    End Sub" & vbLf & "End Module",
                           "hello.vb", Function(f) f.VBVToolStripMenuItem)
        Assert.Equal("vb 2", IO.File.ReadAllText(file & ".out"))
    End Sub

    <Fact>
    Sub CSharpIsCompiledAndRunDespiteWarnings()
        ' The unused local produces a compiler warning, and the marker must still be written.
        Dim file = Compile("class Class1 { static void Main() { int unused; System.IO.File.WriteAllText(""OUT"", ""cs""); } }",
                           "hello.cs", Function(f) f.CCSharpToolStripMenuItem)
        Assert.Equal("cs", IO.File.ReadAllText(file & ".out"))
    End Sub

    <Fact>
    Sub CSharpTemplateCompiles()
        Dim file = Path.Combine(TempFolder(), "template.cs")
        NewDocument()
        Run(Sub() Forms.Form1.模板ToolStripMenuItem.PerformClick())
        ' The template text comes from the menu, so only the save dialog is answered. The build
        ' output is expected at the full saved name with ".exe" appended.
        Run(Sub() Forms.Form1.CCSharpToolStripMenuItem.PerformClick(), ChooseFile(file))
        Assert.True(IO.File.Exists(file & ".exe"))
    End Sub

    <Fact>
    Sub CompileErrorsAreShownAndNothingRuns()
        ' The undeclared name "missing" fails the build. The error box must carry BC30451 for VB
        ' and CS0103 for C#, and one OK closes each box.
        Dim vb = Compile("Module Module1" & vbLf & "Sub Main()" & vbLf & "IO.File.WriteAllText(""OUT"", missing)" & vbLf & "End Sub" & vbLf & "End Module",
                         "bad.vb", Function(f) f.VBVToolStripMenuItem, Press("OK"))
        Assert.Contains("BC30451", Messages.Single)
        Dim cs = Compile("class Class1 { static void Main() { System.IO.File.WriteAllText(""OUT"", missing); } }",
                         "bad.cs", Function(f) f.CCSharpToolStripMenuItem, Press("OK"))
        Assert.Contains("CS0103", Messages.Single)
        ' Neither marker file may exist, so a failed build never runs anything.
        Assert.False(IO.File.Exists(vb & ".out") OrElse IO.File.Exists(cs & ".out"))
    End Sub

    <Fact>
    Sub OtherExtensionsAreNotCompiled()
        ' The first click saves as module.txt and is then refused by the VB item.
        Dim file = Compile("Module Module1" & vbLf & "End Module", "module.txt", Function(f) f.VBVToolStripMenuItem, Press("OK"))
        Assert.Equal("不是VB文件。", Messages.Single)
        ' Only the refusal box is expected here, with no second save dialog, because the document
        ' already has its name.
        Run(Sub() Forms.Form1.CCSharpToolStripMenuItem.PerformClick(), Press("OK"))
        Assert.Equal("不是CS文件。", Messages.Single)
        Assert.False(IO.File.Exists(file & ".exe"))
    End Sub

End Class
