''' <summary>
''' Exercises Form1's editing features on the program's thread: templates, the search-and-replace
''' form, the settings form and keyword highlighting. Each case begins with NewDocument, so that
''' text and the unsaved mark from an earlier test do not leak in. Every read of a control happens
''' inside Run, because My.Forms hands out one set of forms per thread. The settings cases write
''' My.Settings values directly, and then either go through the settings dialog or call Form1_Load
''' again so that Form1 applies them.
''' </summary>
Public Class EditTests

    Private Shared ReadOnly Property Box As RichTextBox
        Get
            Return Forms.Form1.MyTextBox
        End Get
    End Property

    <Fact>
    Sub TemplatesAreAppendedAtTheEndAndMarkUnsaved()
        NewDocument()
        ' The caret sits at 0, yet each template must land at the end. "x" is followed directly by
        ' "Imports System", which shows the templates are added with no separator.
        Run(Sub()
                Box.Text = "x"
                Box.Select(0, 0)
                Forms.Form1.VBToolStripMenuItem.PerformClick()
                Forms.Form1.模板ToolStripMenuItem.PerformClick()
                Forms.Form1.批处理模版BToolStripMenuItem.PerformClick()
                ' Carriage returns are dropped before splitting, so the expected lines do not
                ' depend on how the box stores line breaks.
                Dim lines = Box.Text.Replace(vbCr, "").Split(vbLf)
                Assert.Equal({"xImports System", "Imports Microsoft.VisualBasic", "", "Module Module1"}, lines.Take(4))
                ' The VB template takes up seven lines, and the C# template starts right after
                ' "End Module". The batch template ends the text with a trailing line break.
                Assert.Equal({"End Module", "using System;"}, lines.Skip(7).Take(2))
                Assert.Equal({"}", "@echo off", ""}, lines.Skip(lines.Length - 3))
                Assert.Equal("未命名 * - Notepad#", Forms.Form1.Text)
            End Sub)
    End Sub

    ''' <summary>
    ''' Opens the search form through the menu each time. replaceWith defaults to empty, so a
    ''' find-only call also clears a replacement left from before.
    ''' </summary>
    Private Shared Sub Search(find As String, button As Func(Of SearchANDReplace, Button), Optional replaceWith As String = "")
        Forms.Form1.查找替换RToolStripMenuItem.PerformClick()
        Forms.SearchANDReplace.TextBox1.Text = find
        Forms.SearchANDReplace.TextBox2.Text = replaceWith
        button(Forms.SearchANDReplace).PerformClick()
    End Sub

    <Fact>
    Sub FindFromTheCursorMovesOnAndFindInTheWholeTextStartsOver()
        NewDocument()
        Run(Sub()
                ' The caret is at 1 in "ab cd ab cd". Button1 searches from the caret and selects
                ' "cd" at 3. The next search starts after that selection and reaches 9. Button2
                ' starts over from the beginning, so it finds "ab" at 0.
                Box.Text = "ab cd ab cd"
                Box.Select(1, 0)
                Search("cd", Function(f) f.Button1)
                Assert.Equal({3, 2}, {Box.SelectionStart, Box.SelectionLength})
                Search("cd", Function(f) f.Button1)
                Assert.Equal(9, Box.SelectionStart)
                Search("ab", Function(f) f.Button2)
                Assert.Equal({0, 2}, {Box.SelectionStart, Box.SelectionLength})
            End Sub)
    End Sub

    <Fact>
    Sub ReplaceNextFindsFirstThenReplacesAndReplaceAllIsCaseSensitive()
        NewDocument()
        Run(Sub()
                ' The caret is at 1 in "ab AB ab". With no match selected, the first Button3 press
                ' only selects the next exact-case match: "AB" at 3 is skipped and the selection
                ' lands at 6. The second press replaces that selection with "X". Button4 then
                ' replaces only the lower-case "ab", giving "Y AB X".
                Box.Text = "ab AB ab"
                Box.Select(1, 0)
                Search("ab", Function(f) f.Button3, "X")
                Assert.Equal("ab AB ab", Box.Text)
                Assert.Equal({6, 2}, {Box.SelectionStart, Box.SelectionLength})
                Search("ab", Function(f) f.Button3, "X")
                Assert.Equal("ab AB X", Box.Text)
                Search("ab", Function(f) f.Button4, "Y")
                Assert.Equal("Y AB X", Box.Text)
            End Sub)
    End Sub

    <Fact>
    Sub FindReportsNoMatchEitherWay()
        NewDocument()
        Run(Sub() Box.Text = "ab")
        ' Both searches must show a box, and each box takes one OK. Messages only keeps the last
        ' Run, so the text checked is the one from Button2.
        Run(Sub() Search("zz", Function(f) f.Button1), Press("OK"))
        Run(Sub() Search("zz", Function(f) f.Button2), Press("OK"))
        Assert.Equal("没有找到 zz 。", Messages.Single)
    End Sub

    ''' <summary>Picks one of the colour dialog's swatches, as a click on it does, and accepts it.</summary>
    Private Shared Function PickColour(swatch As Integer) As Ui.Answer
        ' The swatches sit one level down inside the colour dialog's child controls. They are
        ' found by type name, and the index counts them in the order the dialog lists them. Click
        ' raises OnClick the way a mouse click would.
        Return InDialog("Color", Sub(dialog)
                                     Dim all = dialog.Controls.Cast(Of Control).SelectMany(Function(c) c.Controls.Cast(Of Control))
                                     Click(all.Where(Function(c) c.GetType.Name = "SmallColorControl")(swatch))
                                     FindButton(dialog, "OK").PerformClick()
                                 End Sub)
    End Function

    ''' <summary>Chooses a size in the font dialog's list and accepts it.</summary>
    Private Shared Function PickSize(size As String) As Ui.Answer
        Return InDialog("Font", Sub(dialog)
                                    ' Only the size list contains the given size, which tells it
                                    ' apart from the other lists in the font dialog.
                                    dialog.Controls.OfType(Of ListBox).First(Function(l) l.Items.Contains(size)).SelectedItem = size
                                    FindButton(dialog, "OK").PerformClick()
                                End Sub)
    End Function

    <Fact>
    Sub SettingsAreStoredAndAppliedToForm1()
        NewDocument()
        Dim settings = Global.Notepad____.My.MySettings.Default
        ' Black, white and highlighting off are set first, so each pick and the Light toggle show
        ' up as a change.
        settings("FontColor") = Color.Black
        settings("BgColor") = Color.White
        settings("Light") = False
        Dim chosen As Color() = Nothing
        ' Each click inside the settings dialog opens a nested modal dialog. The queued answers
        ' must match that click order: colour, size, highlight colour, highlight size, background.
        ' Each nested dialog's answer is handled while the settings dialog's own steps are still
        ' running.
        Run(Sub() Forms.Form1.设置ToolStripMenuItem.PerformClick(),
            InDialog("设置", Sub(f)
                               Dim form = Forms.SettingForm
                               Click(form.SelectColor)
                               Click(form.SelectFont)
                               Click(form.SelectColorL)
                               Click(form.SelectFontL)
                               Click(form.BgColor)
                               Click(form.Light)
                               ' The buttons show the chosen colours as their BackColor, and these
                               ' are captured before Button1 stores them.
                               chosen = {form.SelectColor.BackColor, form.SelectColorL.BackColor, form.BgColor.BackColor}
                               Click(form.Button1)
                           End Sub),
            PickColour(16), PickSize("20"), PickColour(40), PickSize("22"), PickColour(48))
        Assert.Equal({settings("FontColor"), settings("LightColor"), settings("BgColor")}, chosen)
        Assert.NotEqual(Color.Black, chosen(0))
        Assert.NotEqual(Color.White, chosen(2))
        Assert.Equal(20.0F, settings("FontStyle").Size)
        Assert.Equal(22.0F, settings("LightStyle").Size)
        Assert.True(settings("Light"))
        ' The box must already show the stored colours and size. Selecting "Dim" shows the
        ' highlight colour and the highlight font size.
        Run(Sub()
                Assert.Equal(chosen(0), Box.ForeColor)
                Assert.Equal(chosen(2), Box.BackColor)
                Assert.Equal(20.0F, Box.Font.Size)
                Box.Text = "Dim x"
                Box.Select(0, 3)
                Assert.Equal(chosen(1), Box.SelectionColor)
                Assert.Equal(22.0F, Box.SelectionFont.Size)
            End Sub)
    End Sub

    <Fact>
    Sub HighlightingStylesListedKeywordsInAnyCaseOnlyWhenOn()
        NewDocument()
        Dim settings = Global.Notepad____.My.MySettings.Default
        settings("FontColor") = Color.Black
        settings("FontStyle") = New Font("Courier New", 12)
        settings("LightColor") = Color.Red
        settings("LightStyle") = New Font("Courier New", 12, FontStyle.Bold)
        ' Reads the colour and boldness of a character range through the selection.
        Dim styleOf = Function(start As Integer, length As Integer)
                          Box.Select(start, length)
                          Return Tuple.Create(Box.SelectionColor, Box.SelectionFont.Bold)
                      End Function
        For Each light In {True, False}
            settings("Light") = light
            Run(Sub()
                    ' Form1_Load is called directly so that it picks up the settings just written.
                    Forms.Form1.Form1_Load(Nothing, Nothing)
                    Box.Text = ""
                    Box.AppendText("DIM total As Integer")
                    Dim keyword = Tuple.Create(If(light, Color.Red, Color.Black), light)
                    ' In "DIM total As Integer", DIM (0, 3), As (10, 2) and Integer (13, 7) are
                    ' keywords whatever their case. They are red and bold only when Light is on.
                    ' "total" (4, 5) stays black and plain either way.
                    Assert.Equal(keyword, styleOf(0, 3))
                    Assert.Equal(Tuple.Create(Color.Black, False), styleOf(4, 5))
                    Assert.Equal(keyword, styleOf(10, 2))
                    Assert.Equal(keyword, styleOf(13, 7))
                End Sub)
        Next
    End Sub

End Class
