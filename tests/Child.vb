''' <summary>
''' The child process for the jobs that end the process (End): the program's Form1 starts with the
''' first argument as its list file, then the job named by the second argument runs. Exit code 3
''' means the job did not end the process. The collection job must not end it: it exits 0 after the player closes.
''' </summary>
Friend Module Child

    Sub Main(args As String())
        UiOperator.Run(
            Sub(op, form)
                Select Case args(1)
                    Case "start"
                        Console.OutputEncoding = New Text.UTF8Encoding(False)
                        Console.WriteLine(form.Text)
                        For Each item In form.ListBox1.Items
                            Console.WriteLine(item)
                        Next
                        Environment.Exit(0)
                    Case "close-no"
                        form.ListBox1.SelectedIndex = 0
                        form.Button2.PerformClick()
                        op.Answer("No")
                        form.Close()
                    Case "exit"
                        form.終了XToolStripMenuItem.PerformClick()
                    Case "exit-unwritable"
                        ' A change, then the list's folder is gone: Yes, the error, then Cancel; the messages are printed.
                        form.ListBox1.SelectedIndex = 0
                        form.Button2.PerformClick()
                        Directory.Delete(Path.GetDirectoryName(args(0)), True)
                        op.Answer("Yes", "OK", "Cancel")
                        form.終了XToolStripMenuItem.PerformClick()
                        Console.OutputEncoding = New Text.UTF8Encoding(False)
                        op.Messages.ForEach(AddressOf Console.WriteLine)
                    Case "collect"
                        ' A collection while the player is open, then 終了; exit code 0 when the process lives through it.
                        op.Later(Function()
                                     Dim control = UiOperator.OpenForm(Of BelsaRio.Form3)()
                                     If control Is Nothing Then Return False
                                     GC.Collect()
                                     GC.WaitForPendingFinalizers()
                                     control.Button4.PerformClick()
                                     Return True
                                 End Function)
                        form.Button6.PerformClick()
                        Environment.Exit(0)
                End Select
            End Sub)
        Environment.Exit(3)
    End Sub

End Module
