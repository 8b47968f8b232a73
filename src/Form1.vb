' A text-editor form that keeps its text in a RichTextBox named MyTextBox. It saves that text with
' a format and encoding picked by file extension, and it reopens files using an encoding guessed
' from their first bytes. It can also compile VB or C# source to an executable through CodeDom and
' run it, or run a batch file. Two fields are shared by every handler: m_FileName (empty means
' unnamed) and m_Saved; New, Open and closing all ask to save when m_Saved is False, and CheckSave
' shows both fields in the title and in the DragDropForm tooltips. Each text change clears m_Saved
' and reruns Light, which recolours every token against the keyword list built in Form1_Load. The
' compile and run actions set SaveFileDialog1.Filter before calling the save handler, and that
' handler resets the filter to "" after writing a file, so a later plain save offers
' m_DefaultFilter again.
Imports System.IO
Imports System.Text
Public Class Form1
    ''' <summary>
    ''' 保存的文件过滤原
    ''' </summary>
    ''' <remarks></remarks>
    Private m_DefaultFilter = "文本文件|*.txt|批处理文件|*.bat|C++文件|*.cpp|C#文件|*.cs|VB文件|*.VB|Rtf文件|*.Rtf|网页文件|*.htm|动态服务器页面|*.asp|PHP文件|*.php|所有文件|*.*"

    ''' <summary>
    ''' 当前文件的路径
    ''' </summary>
    ''' <remarks></remarks>
    Private m_FileName As String
    ''' <summary>
    ''' 默认颜色
    ''' </summary>
    ''' <remarks></remarks>
    Private m_DefaultColor As Color = My.Settings("FontColor")
    ''' <summary>
    ''' 高亮颜色
    ''' </summary>
    ''' <remarks></remarks>
    Private m_LightColor As Color = My.Settings("LightColor")
    ''' <summary>
    ''' 是否已保存
    ''' </summary>
    ''' <remarks></remarks>
    Private m_Saved As Boolean = True
    ''' <summary>
    ''' 编译器种类
    ''' </summary>
    ''' <remarks></remarks>
    Private m_Compile As String

    ''' <summary>
    ''' 默认字体
    ''' </summary>
    ''' <remarks></remarks>
    Private m_DefaultFont As Font = My.Settings("FontStyle")
    ''' <summary>
    ''' 高亮字体
    ''' </summary>
    ''' <remarks></remarks>
    Private m_LightFont As Font = My.Settings("LightStyle")

    Dim List As New List(Of String)
    ''' <summary>
    ''' Lower-cased keyword array, filled in Form1_Load and searched by Light with Array.IndexOf; it
    ''' stays Nothing until Load has run.
    ''' </summary>
    Private m_List()

    ''' <summary>
    ''' 退出按钮
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 退出XToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 退出XToolStripMenuItem.Click
        ' Close raises FormClosing, where unsaved text can still cancel the exit.
        Me.Close()
    End Sub
    ''' <summary>
    ''' 托盘菜单的退出
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 退出ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 退出ToolStripMenuItem.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' 打印
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 打印PToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 打印PToolStripMenuItem.Click
        MsgBox("打印是什么东西, 能吃吗?", MsgBoxStyle.OkOnly, "")
    End Sub
    ''' <summary>
    ''' 编译器(VB)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub VBVToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VBVToolStripMenuItem.Click
        ' The filter is set before saving so that the save dialog offers only .vb; that dialog
        ' appears only while the document has no name yet.
        SaveFileDialog1.Filter = "VB文件|*.vb"
        保存SToolStripMenuItem_Click(sender, Nothing)
        ' The save dialog may have been cancelled, which leaves the document unnamed and nothing
        ' to compile.
        If m_FileName = "" Then Exit Sub
        Dim mFileInfo As New IO.FileInfo(m_FileName)
        If mFileInfo.Exists = False Then Exit Sub

        ' A document that already has a name skips the dialog, so its existing extension has to be
        ' checked here.
        If mFileInfo.Extension.ToLower <> ".vb" Then
            MsgBox("不是VB文件。", MsgBoxStyle.Critical, "错误")
            Exit Sub
        End If
        ToolStripStatusLabel1.Text = "正在编译..."
        ' The output path is the full source name plus ".exe", so Hello.vb builds Hello.vb.exe
        ' next to it. An empty result means success; any other text is the error list.
        Dim errs As String = CompileExecutable(m_FileName, m_FileName & ".exe", "VB")
        ToolStripStatusLabel1.Text = "就绪"
        If errs <> "" Then
            MsgBox(errs, MsgBoxStyle.Critical, "编译错误")
            Exit Sub
        End If
        ToolStripStatusLabel1.Text = "正在运行..."
        ' cmd /c runs the program and then pause, so the console stays open until a key is
        ' pressed. With Wait set to True, Shell blocks this form until that window closes, and any
        ' launch exception is ignored.
        Try : Shell("cmd.exe /c """ & m_FileName & ".exe"" & @pause", AppWinStyle.NormalFocus, True) : Catch ex As Exception : End Try
        ToolStripStatusLabel1.Text = "就绪"
    End Sub
    ''' <summary>
    ''' 设置
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 设置ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 设置ToolStripMenuItem.Click
        SettingForm.ShowDialog()
    End Sub
    ''' <summary>
    ''' 托盘栏
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub NotifyIcon1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        ' Double-clicking the tray icon toggles the main window between hidden and shown.
        Visible = Not Visible
    End Sub
    ''' <summary>
    ''' 编译器(CS)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CCSharpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CCSharpToolStripMenuItem.Click
        ' Same flow as the VB handler, but restricted to .cs files and the C# provider.
        SaveFileDialog1.Filter = "CS文件|*.cs"
        保存SToolStripMenuItem_Click(sender, Nothing)
        If m_FileName = "" Then Exit Sub
        Dim mFileInfo As New IO.FileInfo(m_FileName)
        If mFileInfo.Exists = False Then Exit Sub

        If mFileInfo.Extension.ToLower <> ".cs" Then
            MsgBox("不是CS文件。", MsgBoxStyle.Critical, "错误")
            Exit Sub
        End If
        ToolStripStatusLabel1.Text = "正在编译..."
        Dim errs As String = CompileExecutable(m_FileName, m_FileName & ".exe", "CS")
        ToolStripStatusLabel1.Text = "就绪"
        If errs <> "" Then
            MsgBox(errs, MsgBoxStyle.Critical, "编译错误")
            Exit Sub
        End If
        ToolStripStatusLabel1.Text = "正在运行..."
        Try : Shell("cmd.exe /c """ & m_FileName & ".exe"" & @pause", AppWinStyle.NormalFocus, True) : Catch ex As Exception : End Try
        ToolStripStatusLabel1.Text = "就绪"
    End Sub
    ''' <summary>
    ''' 窗体调用
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 查找替换RToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 查找替换RToolStripMenuItem.Click
        SearchANDReplace.Show()
    End Sub
    ''' <summary>
    ''' 说明书
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 说明书DToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 说明书DToolStripMenuItem.Click
        Help.ShowDialog()
    End Sub
    ''' <summary>
    ''' 模板(VB)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub VBToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VBToolStripMenuItem.Click
        Dim str As New Text.StringBuilder
        str.AppendLine("Imports System")
        str.AppendLine("Imports Microsoft.VisualBasic")
        str.AppendLine()
        str.AppendLine("Module Module1")
        str.AppendLine("    Sub Main()")
        str.AppendLine("        ")
        str.AppendLine("    End Sub")
        str.AppendLine("End Module")
        ' AppendText adds at the end of the text and raises TextChanged, so inserting a template
        ' marks the document unsaved and re-highlights it.
        MyTextBox.AppendText(str.ToString)
    End Sub
    ''' <summary>
    ''' 模板(C#)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 模板ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 模板ToolStripMenuItem.Click
        Dim str As New Text.StringBuilder
        str.AppendLine("using System;")
        str.AppendLine("using System.Runtime;")
        str.AppendLine()
        str.AppendLine("class Class1")
        str.AppendLine("{")
        str.AppendLine("    public static void Main()")
        str.AppendLine("    {")
        str.AppendLine("        ")
        str.AppendLine("    }")
        str.AppendLine("}")
        MyTextBox.AppendText(str.ToString)
    End Sub
    ''' <summary>
    ''' 模板(Bat)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 批处理模版BToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 批处理模版BToolStripMenuItem.Click
        Dim str As New Text.StringBuilder
        str.AppendLine("@echo off")
        MyTextBox.AppendText(str.ToString)
    End Sub
    ''' <summary>
    ''' 关于本程序调用
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 关于AToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 关于AToolStripMenuItem.Click
        ' The version comes from the running assembly's metadata, not from a fixed string.
        Dim version As System.Version = Reflection.Assembly.GetExecutingAssembly.GetName.Version
        MsgBox("Notepad#(Notepad Sharp) " & version.ToString & vbCrLf & _
               "Written by mivebex." & vbCrLf & _
               "http://blog.mivebex.example",
               MsgBoxStyle.Information, "关于本软件")
    End Sub
    ''' <summary>
    ''' 退出时检查是否保存过
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only unsaved text triggers the Yes/No/Cancel prompt.
        If m_Saved = False Then
            ' No falls through and the form closes without saving.
            Dim r As MsgBoxResult = MsgBox("这个文件没有保存, 要先保存吗?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
            ' Yes saves through the normal save handler, which can open a file dialog if the
            ' document is unnamed.
            Select Case r
                Case MsgBoxResult.Yes
                    保存SToolStripMenuItem_Click(sender, Nothing)
                    ' A cancelled or refused save keeps the window open.
                    If m_Saved = False Then e.Cancel = True
                Case MsgBoxResult.Cancel
                    e.Cancel = True
            End Select
        End If

        ' Settings are persisted on every closing attempt, including attempts that are then
        ' cancelled.
        My.Settings.Save()

    End Sub
    ''' <summary>
    ''' 关闭后释放托盘图标
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Form1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Disposing the tray icon removes it from the notification area as soon as the form has
        ' closed.
        NotifyIcon1.Dispose()
    End Sub
    ''' <summary>
    ''' 初始化时高亮
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Form1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The whole list is lower-cased before splitting, and Light lower-cases each token before
        ' its lookup, so matching ignores case; "If", "IF" and "if" all highlight. Repeated
        ' entries do no harm.
        m_List = Split("Font,Integer,Int32,Int64,Int16,Boolean,Imports,Module,Lib,Declare,And,ByRef,ByVal,Call,Case,Class,Const,Dim,Do,Each,Else,ElseIf,Empty,End,Eqv,Erase,Error,Exit,Explicit,False,For,Get,If,Imp,In,Is,Let,Loop,Mod,Next,Not,Nothing,Null,As,New,On,Option,Or,Private,Property,Public,Randomize,ReDim,Resume,Select,Set,Step,Sub,Then,To,True,Until,Wend,While,Xor,Anchor,Array,Asc,Atn,CBool,CByte,CCur,CDate,CDbl,Chr,CInt,CLng,Cos,CreateObject,CSng,CStr,Date,DateAdd,DateDiff,DatePart,DateSerial,DateValue,Day,Dictionary,Document,Element,Err,Exp,FileSystemObject,Filter,Fix,Int,Form,FormatCurrency,FormatDateTime,FormatNumber,FormatPercent,GetObject,Hex,Hour,InputBox,InStr,InstrRev,IsArray,IsDate,IsEmpty,IsNull,IsNumeric,IsObject,Join,LBound,LCase,Left,Len,Link,LoadPicture,Location,Log,LTrim,RTrim,Trim,Mid,Minute,Month,MonthName,MsgBox,Navigator,Now,Oct,Replace,Right,Rnd,Round,Second,Sgn,Sin,Space,Split,Sqr,StrComp,StrReverse,Tan,Time,TextStream,TimeSerial,TimeValue,TypeName,UBound,UCase,VarType,Weekday,WeekDayName,Year,Typeof,Type,Enum,Input,Output,Open,Close,Line,Seek,FileAttr,GetAttr,SetAttr,FileLen,EOF,LOF,Reset,Spc,Dir,Kill,Lock,Unlock,Name,Format,Tab,FileDateTime,Put,Input,Print,FileCopy,Write,FreeFile,Loc,CallByName,Choose,CVErr,DDB,DoEvents,Environ,abstract,as,base,bool,break,byte,case,catch,char,checked,class,const,continue,decimal,default,delegate,do,double,else,enum,event,explicit,extern,false,finally,fixed,float,for,foreach,get,goto,if,implicit,in,int,interface,internal,is,lock,long,namespace,new,null,object,operator,out,override,params,private,protected,public,readonly,ref,return,sbyte,sealed,short,sizeof,stackalloc,static,set,string,struct,switch,this,throw,true,try,typeof,uint,ulong,unchecked,unsafe,ushort,using,value,virtual,void,volatile,while,echo,off,title,color,start,shutdown,taskkill,ntsd,tasklist,dir,cd,for,set,%0,%1,%2,%3,%4,%5,%6,%7,%8,%9,pause".ToLower, ",")

        ' Selecting all the text makes the SelectionColor and SelectionFont settings below apply
        ' to existing content as well as the defaults.
        MyTextBox.Select(0, MyTextBox.Text.Length)
        MyTextBox.SelectionColor = My.Settings("FontColor")
        MyTextBox.ForeColor = My.Settings("FontColor")
        ' The four fields used by MySelect are re-read from settings here, replacing the values
        ' they received when the form was constructed.
        m_DefaultFont = My.Settings("FontStyle")
        m_DefaultColor = My.Settings("FontColor")
        m_LightFont = My.Settings("LightStyle")
        m_LightColor = My.Settings("LightColor")

        MyTextBox.SelectionFont = My.Settings("FontStyle")
        MyTextBox.Font = My.Settings("FontStyle")
        MyTextBox.BackColor = My.Settings("BgColor")


        ' With no file name and m_Saved True, CheckSave shows the untitled title before any edit.
        CheckSave()

        DragDropForm.Show()
    End Sub
    ''' <summary>
    ''' 实现拖入打开文件
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MyTextBox_DragDrop(sender As Object, e As DragEventArgs) Handles MyTextBox.DragDrop
        MsgBox("")
    End Sub
    ''' <summary>
    ''' 文本更改时更新保存变量
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MyTextBox_TextChanged(sender As Object, e As EventArgs) Handles MyTextBox.TextChanged
        ' Every change marks the document unsaved, including changes made in code; New and Open
        ' set m_Saved back to True after they replace the text.
        m_Saved = False
        CheckSave()
        ' The whole text is re-highlighted on each change, so its cost grows with document length.
        Light(MyTextBox)
    End Sub
    ''' <summary>
    ''' 获取单词
    ''' </summary>
    ''' <remarks></remarks>
    Function GetLastWord(ByVal str As String) As String
        ' Returns the characters after the last space once line breaks count as spaces. For "Dim
        ' x" & vbCrLf & "Sub" it returns "Sub"; text ending in a space returns "".
        Dim ret As String = ""
        str = Replace(str, vbCrLf, " ")
        str = Replace(str, vbCr, " ")
        str = Replace(str, vbLf, " ")
        ' Walks backward from the last character, prepending each character until it reaches a
        ' space, so the word keeps its original order.
        For i As Integer = str.Length To 1 Step -1
            If Mid(str, i, 1) = " " Then Exit For
            ret = Mid(str, i, 1) & ret
        Next
        Return ret
    End Function
    ''' <summary>
    ''' 高亮词语
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub MySelect(ByVal start As Integer, ByVal rich As RichTextBox, ByVal i As Integer, ByVal s As String, ByVal code As Boolean)
        ' Finds s at or after the 1-based position start and applies highlight or default styling
        ' to it. It then puts the caret back at i with an empty selection and default styling, so
        ' the next typed character is not highlighted.
        Dim a As Integer
        ' Empty tokens, which come from repeated separators, are ignored.
        If s.Length < 1 Then Exit Sub
        ' InStr is 1-based and Select is 0-based. For "Dim x" with start 1 and s "x", InStr
        ' returns 5, so a is 4.
        a = InStr(start, rich.Text, s) - 1
        rich.Select(a, s.Length)
        If code Then
            rich.SelectionColor = m_LightColor
            rich.SelectionFont = m_LightFont
        Else
            rich.SelectionColor = m_DefaultColor
            rich.SelectionFont = m_DefaultFont
        End If
        ' i is the caret position the caller captured, so highlighting never moves the user's
        ' cursor.
        rich.Select(i, 0)
        rich.SelectionColor = m_DefaultColor
        rich.SelectionFont = m_DefaultFont
    End Sub
    ''' <summary>
    ''' 代码高亮
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Light(ByVal rich As RichTextBox)
        ' The Light setting turns all highlighting off; the text keeps whatever styling it already
        ' has.
        If Not My.Settings("Light") Then Exit Sub
        Dim NowCode As String = rich.Text
        ' Line breaks, dots, parentheses and @ become spaces, so "Console.WriteLine(x)" splits
        ' into Console, WriteLine, x and an empty token.
        NowCode = Replace(NowCode, vbCrLf, " ")
        NowCode = Replace(NowCode, vbCr, " ")
        NowCode = Replace(NowCode, vbLf, " ")
        NowCode = Replace(NowCode, ".", " ")
        NowCode = Replace(NowCode, "(", " ")
        NowCode = Replace(NowCode, ")", " ")
        NowCode = Replace(NowCode, "@", " ")
        Dim sp() As String = Split(NowCode, " ")
        ' findindex moves forward through the real text, so a word that appears twice maps to its
        ' first and then its second occurrence.
        Dim findindex As Integer = 1
        For i = 0 To sp.GetUpperBound(0)
            ' The search runs on rich.Text, not on NowCode, so the positions found are positions
            ' in the control itself.
            findindex = InStr(findindex, rich.Text, sp(i))
            ' Listed words get the highlight style; every other token is reset to the default
            ' style, which clears old highlighting on words that were edited.
            If Array.IndexOf(m_List, sp(i).ToLower) > -1 Then
                MySelect(findindex, rich, rich.SelectionStart, sp(i), True)
            Else
                MySelect(findindex, rich, rich.SelectionStart, sp(i), False)
            End If
            ' The next search starts just past this token. For "If x": If is found at 1, findindex
            ' becomes 3, and InStr(3, "If x", "x") gives 4.
            findindex += sp(i).Length
        Next
    End Sub
    ''' <summary>
    ''' 保存
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 保存SToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 保存SToolStripMenuItem.Click
        SaveFileDialog1.Title = "保存"
        ' The default filter is used only when a caller such as a compile action has not already
        ' set one.
        If SaveFileDialog1.Filter = "" Then SaveFileDialog1.Filter = m_DefaultFilter
        ' The dialog appears only for an unnamed document; once a name exists, Save overwrites
        ' that file without asking.
        If m_FileName = "" Then
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then m_FileName = SaveFileDialog1.FileName
        End If
        ' No name chosen, or the dialog cancelled, means nothing is written.
        If m_FileName = "" Then Exit Sub

        ToolStripStatusLabel1.Text = "正在保存..."

        Dim mFileInfo As New IO.FileInfo(m_FileName)
        ' An existing read-only file stops the save and leaves m_Saved False.
        If mFileInfo.Exists And (mFileInfo.IsReadOnly = True) Then
            MsgBox("文件只读, 不能保存。", MsgBoxStyle.Critical, "错误")
            Exit Sub
        End If
        ' The format depends on the extension. .rtf keeps styling through RichTextBox.SaveFile,
        ' .bat is written in the system default code page with CRLF line endings, and everything
        ' else is written as UTF-8 through StreamWriter, which GetEncoding recognizes on reopen.
        Select Case mFileInfo.Extension.ToLower
            Case ".rtf"
                MyTextBox.SaveFile(m_FileName)
            Case ".bat"
                Dim str As String = MyTextBox.Text
                ' Removing CR and then turning each LF into CRLF normalizes mixed endings: "a" &
                ' vbCrLf & "b" & vbLf becomes "a" & vbCrLf & "b" & vbCrLf.
                str = Replace(str, vbCr, "")
                str = Replace(str, vbLf, vbCrLf)
                Dim streamwriter As New StreamWriter(m_FileName, False, Encoding.Default)
                streamwriter.Write(str)
                streamwriter.Flush()
                streamwriter.Close()
            Case Else
                Dim streamwriter As New StreamWriter(m_FileName, False, Encoding.UTF8)
                streamwriter.Write(MyTextBox.Text)
                streamwriter.Flush()
                streamwriter.Close()
        End Select
        ' Only a completed write reaches this point, which is what lets the callers' m_Saved
        ' checks detect a cancelled or refused save.
        m_Saved = True
        CheckSave()

        ToolStripStatusLabel1.Text = "就绪"
        ' Clearing the filter lets the next save fall back to m_DefaultFilter instead of a compile
        ' action's single-type filter.
        SaveFileDialog1.Filter = ""
    End Sub
    ''' <summary>
    ''' 更新窗体文字
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckSave()
        ' Shows the file name, or the untitled label, followed by a "* " marker while unsaved, in
        ' both the window title and the two DragDropForm tooltips.
        If m_FileName <> "" Then
            Me.Text = m_FileName & " " & IIf(m_Saved, "", "* ") & "- Notepad#"
            DragDropForm.ToolTip1.SetToolTip(DragDropForm, m_FileName & " " & IIf(m_Saved, "", "* "))
            DragDropForm.ToolTip1.SetToolTip(DragDropForm.Label1, m_FileName & " " & IIf(m_Saved, "", "* "))
        Else
            Me.Text = "未命名 " & IIf(m_Saved, "", "* ") & "- Notepad#"
            DragDropForm.ToolTip1.SetToolTip(DragDropForm, "未命名 " & IIf(m_Saved, "", "* "))
            DragDropForm.ToolTip1.SetToolTip(DragDropForm.Label1, "未命名 " & IIf(m_Saved, "", "* "))
        End If
    End Sub
    ''' <summary>
    ''' 另存为
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 另存为ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 另存为ToolStripMenuItem.Click
        ' Save As writes files exactly like Save, but the chosen name becomes the new current
        ' document name.
        SaveFileDialog1.Title = "另存为"
        If SaveFileDialog1.Filter = "" Then SaveFileDialog1.Filter = m_DefaultFilter
        ' Always asks for a name, even if one is already set; Cancel writes nothing.
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

        If SaveFileDialog1.FileName = "" Then Exit Sub
        m_FileName = SaveFileDialog1.FileName
        ToolStripStatusLabel1.Text = "正在保存..."

        Dim mFileInfo As New IO.FileInfo(m_FileName)
        If mFileInfo.Exists And (mFileInfo.IsReadOnly = True) Then
            MsgBox("文件只读, 不能保存。", MsgBoxStyle.Critical, "错误")
            Exit Sub
        End If
        ' The per-extension formats match the Save handler.
        Select Case mFileInfo.Extension.ToLower
            Case ".rtf"
                MyTextBox.SaveFile(m_FileName)
            Case ".bat"
                Dim str As String = MyTextBox.Text
                str = Replace(str, vbCr, "")
                str = Replace(str, vbLf, vbCrLf)
                Dim streamwriter As New StreamWriter(m_FileName, False, Encoding.Default)
                streamwriter.Write(str)
                streamwriter.Flush()
                streamwriter.Close()
            Case Else
                Dim streamwriter As New StreamWriter(m_FileName, False, Encoding.UTF8)
                streamwriter.Write(MyTextBox.Text)
                streamwriter.Flush()
                streamwriter.Close()
        End Select
        m_Saved = True
        CheckSave()

        ToolStripStatusLabel1.Text = "就绪"
        SaveFileDialog1.Filter = ""
    End Sub
    ''' <summary>
    ''' 新建—_—
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 新建ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 新建ToolStripMenuItem.Click
        ' Same Yes/No/Cancel rule as closing: Cancel, or a save that does not complete, leaves the
        ' current text untouched.
        If m_Saved = False Then
            Dim r As MsgBoxResult = MsgBox("这个文件没有保存, 要先保存吗?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
            Select Case r
                Case MsgBoxResult.Yes
                    保存SToolStripMenuItem_Click(sender, Nothing)
                    If m_Saved = False Then Exit Sub
                Case MsgBoxResult.Cancel
                    Exit Sub
            End Select
        End If
        ' Clearing Text raises TextChanged, which sets m_Saved False, so the reset to True has to
        ' come after it.
        m_FileName = ""
        MyTextBox.Text = ""
        m_Saved = True
        CheckSave()
    End Sub
    ''' <summary>
    ''' 打开—_—
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 打开OToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 打开OToolStripMenuItem.Click
        OpenFileDialog1.Title = "打开"
        If OpenFileDialog1.Filter = "" Then OpenFileDialog1.Filter = m_DefaultFilter
        ' The unsaved-text prompt comes before the open dialog, so the user can save or back out
        ' before choosing a file.
        If m_Saved = False Then
            Dim r As MsgBoxResult = MsgBox("这个文件没有保存, 要先保存吗?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
            Select Case r
                Case MsgBoxResult.Yes
                    保存SToolStripMenuItem_Click(sender, Nothing)
                    If m_Saved = False Then Exit Sub
                Case MsgBoxResult.Cancel
                    Exit Sub
            End Select
        End If
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

        If OpenFileDialog1.FileName = "" Then Exit Sub
        m_FileName = OpenFileDialog1.FileName


        ' The old text is cleared first, so a .rtf load does not keep earlier content.
        MyTextBox.Text = ""

        ToolStripStatusLabel1.Text = "正在读取文件..."


        Dim mFileInfo As New IO.FileInfo(m_FileName)

        ' .rtf goes through LoadFile, which keeps its styling. Other files are read as plain text
        ' in the encoding GetEncoding detects.
        Select Case mFileInfo.Extension.ToLower
            Case ".rtf"
                MyTextBox.LoadFile(m_FileName)
            Case Else
                MyTextBox.Text = File.ReadAllText(m_FileName, GetEncoding(m_FileName))
        End Select

        ' Loading raises TextChanged, which marks the text unsaved, so the freshly loaded file is
        ' marked saved again here.
        m_Saved = True

        CheckSave()
        ToolStripStatusLabel1.Text = "就绪"
        OpenFileDialog1.Filter = ""

        Light(MyTextBox)

    End Sub
    ''' <summary>
    ''' 运行批处理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 运行BatToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 运行BatToolStripMenuItem.Click
        ' The filter limits a first save to .bat, and the file must be saved before it can run.
        SaveFileDialog1.Filter = "批处理文件|*.bat"
        保存SToolStripMenuItem_Click(sender, Nothing)
        If m_FileName = "" Then Exit Sub
        Dim mFileInfo As New IO.FileInfo(m_FileName)
        If mFileInfo.Exists = False Then Exit Sub

        If mFileInfo.Extension.ToLower <> ".bat" Then
            MsgBox("不是bat文件。", MsgBoxStyle.Critical, "错误")
            Exit Sub
        End If
        ToolStripStatusLabel1.Text = "正在运行Bat..."
        ' The batch file runs directly through Shell, which waits for it to finish; launch
        ' exceptions are ignored.
        Try : Shell(m_FileName, AppWinStyle.NormalFocus, True) : Catch ex As Exception : End Try
        ToolStripStatusLabel1.Text = "就绪"
    End Sub
    ''' <summary>
    ''' 编译器(管理)
    ''' </summary>
    ''' <remarks></remarks>
    Function CompileExecutable(ByVal sourceName As String, ByVal outputName As String, ByVal lang As String) As String
        ' Returns "" on success, or the compiler messages as text. lang is matched without case to
        ' "CS" or "VB"; any other value returns "Provider is nothing." without compiling.
        Dim objCodeProvider As System.CodeDom.Compiler.CodeDomProvider = Nothing
        If lang.ToUpper = "CS" Then objCodeProvider = System.CodeDom.Compiler.CodeDomProvider.CreateProvider("CSharp")
        If lang.ToUpper = "VB" Then objCodeProvider = System.CodeDom.Compiler.CodeDomProvider.CreateProvider("VisualBasic")
        If (objCodeProvider Is Nothing) Then Return "Provider is nothing."

        Dim objParams As New System.CodeDom.Compiler.CompilerParameters
        ' The executable is written to disk at outputName rather than kept in memory, so callers
        ' can start it afterwards.
        objParams.GenerateExecutable = True
        objParams.OutputAssembly = outputName
        objParams.GenerateInMemory = False
        objParams.TreatWarningsAsErrors = False

        Dim objResults As System.CodeDom.Compiler.CompilerResults
        objResults = objCodeProvider.CompileAssemblyFromFile(objParams, sourceName)

        Dim objBuilder As New System.Text.StringBuilder

        ' Errors also holds warnings; they are listed only when there is an error, so a
        ' warning-only build counts as a success and callers run the program.
        If objResults.Errors.HasErrors Then
            Dim compileError As System.CodeDom.Compiler.CompilerError
            For Each compileError In objResults.Errors
                ' The text of each entry includes the file, position, error number and message,
                ' and a blank line separates the entries.
                objBuilder.AppendLine(compileError.ToString())
                objBuilder.AppendLine()
            Next
            Return objBuilder.ToString()
        End If
        Return "" ' Returns "" to denote success
    End Function
    ''' <summary>
    ''' 检测文件编码
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Function GetEncoding(ByVal Path As String) As Encoding
        ' Only the first two bytes are examined: 254,255 selects big-endian UTF-16 and 239,187
        ' selects UTF-8. Files shorter than two bytes, or without either mark, fall back to
        ' Encoding.Default.
        Dim fs As New FileStream(Path, FileMode.Open, FileAccess.Read)
        Dim r As Encoding = Encoding.Default
        If fs IsNot Nothing AndAlso fs.Length >= 2 Then
            Dim byte1 As Byte = 0
            Dim byte2 As Byte = 0
            Dim byte3 As Byte = 0
            Dim byte4 As Byte = 0
            ' Seeking to the beginning returns 0, so the later restore moves the stream back to
            ' the start.
            Dim origin As Long = fs.Seek(0, SeekOrigin.Begin)
            fs.Seek(0, SeekOrigin.Begin)
            byte1 = CByte(fs.ReadByte())
            byte2 = CByte(fs.ReadByte())
            If fs.Length >= 3 Then
                byte3 = CByte(fs.ReadByte())
            End If
            If fs.Length >= 4 Then
                byte4 = CByte(fs.ReadByte())
            End If
            If byte1 = 254 And byte2 = 255 Then
                r = Encoding.BigEndianUnicode
            End If
            If byte1 = 239 And byte2 = 187 Then
                r = Encoding.UTF8
            End If
            fs.Seek(origin, SeekOrigin.Begin)
        End If
        ' The stream is closed before returning, so the file is free for the ReadAllText call that
        ' follows in the Open handler.
        If fs IsNot Nothing Then fs.Close()
        Return r
    End Function
End Class
