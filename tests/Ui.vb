Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once through its own Sub Main, on a thread of its own, runs each test's
''' steps on that thread, and answers the dialogs they open as a user would.
''' </summary>
Friend Module Ui

    ''' <summary>An answer to one dialog: which dialog it fits, and what the user does there.</summary>
    Friend Class Answer
        Friend Fits As Func(Of Form, Boolean)
        Friend Act As Action(Of Form)
    End Class

    Private ReadOnly Pending As New Queue(Of Answer)
    Private ReadOnly Answered As New HashSet(Of Form)
    ''' <summary>A control made on the program's thread before it starts, to run steps there.</summary>
    Private Marshal As Control
    ''' <summary>Whether the program showed its windows, once it has been started.</summary>
    Private Started As Boolean?
    Private WaitedChecks As Integer
    Private Unexpected As String
    ''' <summary>The title and DragDropForm tooltip as the program showed them on starting.</summary>
    Friend StartTitle, StartTip As String
    ''' <summary>The text of each message box answered during the last Run.</summary>
    Friend ReadOnly Messages As New List(Of String)

    ''' <summary>My.Forms as the program sees it: My keeps one per thread, so on the program's thread only.</summary>
    Friend ReadOnly Property Forms As Global.Notepad____.My.MyProject.MyForms
        Get
            Return Global.Notepad____.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>My.Application's main form, which it keeps Protected; on the program's thread only.</summary>
    Friend ReadOnly Property MainForm As Form
        Get
            Dim app = Global.Notepad____.My.MyProject.Application
            Return app.GetType.GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(app)
        End Get
    End Property

    Private Sub Start()
        If Started Is Nothing Then
            Dim program As New Thread(Sub()
                                          Marshal = New Control
                                          Marshal.CreateControl()
                                          Global.Notepad____.My.MyApplication.Main(New String() {})
                                      End Sub)
            program.SetApartmentState(ApartmentState.STA)
            program.IsBackground = True
            program.Start()
            ' Form1_Load ends by showing DragDropForm.
            Started = SpinWait.SpinUntil(Function() Application.OpenForms.OfType(Of DragDropForm).Any(Function(f) f.Visible), 60000)
            If Started Then
                Marshal.Invoke(Sub()
                                   StartTitle = Forms.Form1.Text
                                   StartTip = Forms.DragDropForm.ToolTip1.GetToolTip(Forms.DragDropForm)
                               End Sub)
                ' Looks for dialogs on the program's thread every 150 ms, in whatever loop it is running.
                Dim answering As New Thread(Sub()
                                                Do
                                                    Thread.Sleep(150)
                                                    Marshal.BeginInvoke(New Action(AddressOf AnswerDialog))
                                                Loop
                                            End Sub)
                answering.IsBackground = True
                answering.Start()
            End If
        End If
        Assert.True(Started, "the program did not start")
    End Sub

    ''' <summary>
    ''' Runs the steps on the program's thread; each dialog they open takes the next answer.
    ''' Fails if a dialog finds no answer or an answer is left over.
    ''' </summary>
    Friend Sub Run(steps As Action, ParamArray answers() As Answer)
        Start()
        Pending.Clear()
        Answered.Clear()
        Messages.Clear()
        Unexpected = Nothing
        For Each answer In answers
            Pending.Enqueue(answer)
        Next
        Try
            Marshal.Invoke(steps)
        Catch ex As TargetInvocationException
            ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
        End Try
        Assert.Null(Unexpected)
        Assert.True(Pending.Count = 0, Pending.Count & " dialog(s) expected but not shown")
    End Sub

    Private Sub AnswerDialog()
        Answered.RemoveWhere(Function(f) Not f.Visible)
        Dim dialog = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not Answered.Contains(f))
        If dialog Is Nothing Then Return
        If Pending.Count > 0 AndAlso Pending.Peek.Fits(dialog) Then
            Dim answer = Pending.Dequeue()
            Answered.Add(dialog)
            WaitedChecks = 0
            Dim text = dialog.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
            If text IsNot Nothing Then Messages.Add(text.GetValue(dialog))
            ' Posted, so that a dialog the answer opens runs its loop outside this check.
            dialog.BeginInvoke(Sub() answer.Act(dialog))
        Else
            WaitedChecks += 1
            If WaitedChecks > 40 Then
                Unexpected = "no answer for the dialog """ & dialog.Text & """"
                WaitedChecks = 0
                dialog.Close()
            End If
        End If
    End Sub

    Friend Function FindButton(dialog As Form, text As String) As Button
        Return dialog.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = text)
    End Function

    ''' <summary>Presses the button with this text: Yes, No, Cancel, OK in a message box.</summary>
    Friend Function Press(text As String) As Answer
        Return New Answer With {.Fits = Function(f) FindButton(f, text) IsNot Nothing,
                                .Act = Sub(f) FindButton(f, text).PerformClick()}
    End Function

    ''' <summary>Types a path as the file name of an open or save dialog and accepts it.</summary>
    Friend Function ChooseFile(path As String) As Answer
        Return New Answer With {
            .Fits = Function(f) f.Controls.OfType(Of ComboBox).Any(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown),
            .Act = Sub(f)
                       f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                       CType(f.AcceptButton, Button).PerformClick()
                   End Sub}
    End Function

    ''' <summary>Does what the steps say in the dialog whose caption this is.</summary>
    Friend Function InDialog(caption As String, steps As Action(Of Form)) As Answer
        Return New Answer With {.Fits = Function(f) f.Text = caption, .Act = steps}
    End Function

    ''' <summary>Clicks a control as the mouse would: a button through PerformClick, else its Click event.</summary>
    Friend Sub Click(target As Control)
        If TypeOf target Is IButtonControl Then
            CType(target, IButtonControl).PerformClick()
        Else
            Raise(target, "OnClick", EventArgs.Empty)
        End If
    End Sub

    ''' <summary>Calls the protected method through which the framework raises an event.</summary>
    Friend Sub Raise(target As Object, method As String, args As EventArgs)
        target.GetType.GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {args.GetType}, Nothing).Invoke(target, {args})
    End Sub

    ''' <summary>Types the document's whole text.</summary>
    Friend Sub Type(text As String)
        Run(Sub() Forms.Form1.MyTextBox.Text = text)
    End Sub

    ''' <summary>Form1's title.</summary>
    Friend Function Title() As String
        Dim result As String = Nothing
        Run(Sub() result = Forms.Form1.Text)
        Return result
    End Function

    ''' <summary>The document's text.</summary>
    Friend Function Text() As String
        Dim result As String = Nothing
        Run(Sub() result = Forms.Form1.MyTextBox.Text)
        Return result
    End Function

    ''' <summary>Starts a fresh unnamed document, discarding what the last test left.</summary>
    Friend Sub NewDocument()
        Run(Sub() Forms.Form1.新建ToolStripMenuItem.PerformClick(), If(Title().Contains("* "), {Press("No")}, {}))
    End Sub

    ''' <summary>A new empty folder for the files a test writes.</summary>
    Friend Function TempFolder() As String
        Dim folder = Path.Combine(Path.GetTempPath(), "notepad-tests", Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

End Module
