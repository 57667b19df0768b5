Imports System.Diagnostics
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Plays the operator. Run starts the program's own Form1 default instance on a UI thread of its
''' own (My.Forms keeps one per thread, so each test gets a new one); a timer on that thread
''' answers the program's message boxes and file dialogs with the queued replies and carries out
''' queued steps while a modal window (the player) is open.
''' </summary>
Friend Class UiOperator
    ''' <summary>The texts of the message boxes that were answered, in order.</summary>
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly replies As New Queue(Of String)
    Private ReadOnly steps As New Queue(Of Func(Of Boolean))
    Private WithEvents timer As New System.Windows.Forms.Timer With {.Interval = 50, .Enabled = True}
    Private failure As Exception
    Private stepSince As DateTime

    Public Shared Sub Run(test As Action(Of UiOperator, BelsaRio.Form1))
        Dim op As UiOperator = Nothing
        Dim thread As New Thread(
            Sub()
                op = New UiOperator()
                Dim form As BelsaRio.Form1 = BelsaRio.My.MyProject.Forms.Form1
                Try
                    form.Show()
                    Application.DoEvents()
                    ' The test host's own first argument reached Form1_Load as a list file: its read error is not the test's.
                    op.Messages.Clear()
                    test(op, form)
                Catch ex As Exception
                    If op.failure Is Nothing Then op.failure = ex
                Finally
                    op.timer.Dispose()
                    form.Dispose()
                End Try
            End Sub)
        thread.IsBackground = True
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        If Not thread.Join(30000) Then Throw New TimeoutException("the test's UI thread did not end")
        If op.failure IsNot Nothing Then Throw New Exception(op.failure.Message, op.failure)
    End Sub

    ''' <summary>Queues replies: a message box's button text, or a file dialog's path.</summary>
    Public Sub Answer(ParamArray texts As String())
        For Each reply In texts
            replies.Enqueue(reply)
        Next
    End Sub

    ''' <summary>Queues a step for the timer; it is tried each tick until it returns True.</summary>
    Public Sub Later(stepDone As Func(Of Boolean))
        If steps.Count = 0 Then stepSince = DateTime.Now
        steps.Enqueue(stepDone)
    End Sub

    ''' <summary>A new empty folder for a test's files.</summary>
    Public Shared Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "belsario-" & Guid.NewGuid().ToString("N"))).FullName
    End Function

    ''' <summary>Runs this assembly (not xunit's shadow copy) as the child process (see Child) and returns its exit code and output lines.</summary>
    Public Shared Function RunChild(ParamArray args As String()) As (ExitCode As Integer, Lines As String())
        Dim info As New ProcessStartInfo("mono", String.Join(" ", {New Uri(GetType(UiOperator).Assembly.CodeBase).LocalPath}.Concat(args).Select(Function(a) """" & a & """"))) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8}
        Using child = Process.Start(info)
            Dim output = child.StandardOutput.ReadToEnd()
            child.WaitForExit()
            Return (child.ExitCode, output.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries))
        End Using
    End Function

    Public Shared Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault()
    End Function

    Private Sub timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
        Try
            For Each form In Application.OpenForms.Cast(Of Form)().ToList()
                Select Case form.GetType().Name
                    Case "MessageBoxForm"
                        Messages.Add(CStr(form.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)))
                        Dim reply As String = If(replies.Count > 0, replies.Dequeue(), "OK")
                        Dim buttons = AllControls(form).OfType(Of Button)()
                        Dim button = If(buttons.FirstOrDefault(Function(b) b.Text = reply), buttons.First())
                        button.PerformClick()
                        Return
                    Case "DialogForm"
                        AllControls(form).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = replies.Dequeue()
                        CType(form.AcceptButton, Button).PerformClick()
                        Return
                End Select
            Next
            If steps.Count = 0 Then Return
            If steps.Peek()() Then
                steps.Dequeue()
                stepSince = DateTime.Now
            ElseIf DateTime.Now > stepSince.AddSeconds(10) Then
                Throw New TimeoutException("a step did not get done")
            End If
        Catch ex As Exception
            ' A failed step ends the test: its windows other than the control panel close.
            failure = ex
            steps.Clear()
            For Each form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
                If Not TypeOf form Is BelsaRio.Form1 Then form.Close()
            Next
        End Try
    End Sub

    Private Shared Function AllControls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function
End Class
