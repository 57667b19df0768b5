Imports System.Reflection

''' <summary>The control panel's jobs, through the program's own Form1 default instance.</summary>
Public Class ControlPanelTests
    ''' <summary>
    ''' Form1's caption is the list path followed by this suffix. It is the suffix alone with no
    ''' list (467), and a "*" comes before it while there are unsaved changes (375).
    ''' </summary>
    Private Const TITLE As String = " - IXVENEX Movie Output"

    Private Shared Function Items(form As BelsaRio.Form1) As String()
        ' This snapshot of the list as a string array lets Assert.Equal compare whole lists in
        ' order.
        Return form.ListBox1.Items.Cast(Of String)().ToArray()
    End Function

    Private Shared Function NewList(ParamArray lines As String()) As String
        ' Each list gets a new folder, so tests share no files; the file name is what the save
        ' prompt names (559).
        Dim list = Path.Combine(UiOperator.NewFolder(), "送出リスト.ixvenex")
        ' The list is written in the same encoding the tests read saved lists back with (517), so
        ' the Japanese paths at 349 must survive the program's own read.
        File.WriteAllLines(list, lines, Text.Encoding.Default)
        Return list
    End Function

    ' Opens a new list of one entry with the Open menu, then adds a second entry.
    Private Shared Function OpenAndChange(op As UiOperator, form As BelsaRio.Form1) As String
        Dim list = NewList("C:\a.mp4")
        ' The queued reply answers the Open dialog with this path.
        op.Answer(list)
        form.開くToolStripMenuItem.PerformClick()
        form.ListBox1.Items.Add("C:\b.mp4")
        ' The items were added straight to the ListBox, so the list is marked as changed by hand,
        ' as the program's own edits mark it.
        form.NowEditing()
        Return list
    End Function

    ' Raises the control's DragDrop event as a drop of these files at that screen point.
    Private Shared Sub Drop(target As Control, files As String(), at As Drawing.Point)
        ' DragEventArgs carries screen coordinates, so callers convert a client point with
        ' PointToScreen; the data holds the paths in the FileDrop format.
        Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, files), 0, at.X, at.Y, DragDropEffects.Copy, DragDropEffects.Copy)
        ' OnDragDrop is protected, so it is invoked through reflection; this raises the DragDrop
        ' handlers as a real drop would, without a drag loop.
        GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {e})
    End Sub

    <Fact>
    Public Sub StartReadsTheListFileOfTheFirstArgumentInTheEncodingThatSavesIt()
        Dim list = NewList("C:\動画\1.mp4", "C:\画像\2.png")
        ' The child process starts Form1 with this list as its first argument, prints the caption
        ' and then each item in UTF-8, and exits 0.
        Dim child = UiOperator.RunChild(list, "start")
        Assert.Equal(0, child.ExitCode)
        ' The first printed line is the caption, the list path plus TITLE, and the items follow in
        ' file order.
        Assert.Equal({list & TITLE, "C:\動画\1.mp4", "C:\画像\2.png"}, child.Lines)
    End Sub

    ' Two new empty media files, and the add dialog's reply that picks both.
    Private Shared Function TwoMedia() As (Paths As String(), Reply As String)
        Dim folder = UiOperator.NewFolder()
        Dim paths = {Path.Combine(folder, "b.mp4"), Path.Combine(folder, "b2.png")}
        Array.ForEach(paths, Sub(p) File.WriteAllText(p, ""))
        ' The reply is every path in double quotes, separated by spaces; for example, two paths a
        ' and b give "a" "b". The files are empty because only their paths are added.
        Return (paths, """" & String.Join(""" """, paths) & """")
    End Function

    <Fact>
    Public Sub AddInsertsTheChosenFilesAfterTheSelection()
        UiOperator.Run(
            Sub(op, form)
                form.ListBox1.Items.AddRange({"a.mp4", "c.mp4"})
                form.ListBox1.SelectedIndex = 0
                Dim media = TwoMedia()
                op.Answer(media.Reply)
                ' With entry 0 selected, both files go in at 1 and 2 ahead of "c.mp4", and the
                ' selection moves to the last one inserted.
                form.Button1.PerformClick()
                Assert.Equal({"a.mp4", media.Paths(0), media.Paths(1), "c.mp4"}, Items(form))
                Assert.Equal(2, form.ListBox1.SelectedIndex)
                Assert.True(form.Editing)
                Assert.EndsWith("*" & TITLE, form.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub AddRefusesPastTheLimit()
        UiOperator.Run(
            Sub(op, form)
                ' The list is filled to MAX_MOVIE, which the count check at 386 shows to be 1024.
                form.ListBox1.Items.AddRange(Enumerable.Range(1, BelsaRio.Form1.MAX_MOVIE).Select(Function(i) CObj(i & ".mp4")).ToArray())
                ' No reply is queued, since a full list shows the notice before any file dialog.
                form.Button1.PerformClick()
                Assert.Equal({"読み込める動画は1024個までです。"}, op.Messages)
                Assert.Equal(1024, form.ListBox1.Items.Count)
                ' Room for one of the two chosen files: the first is added, then the same notice.
                form.ListBox1.Items.RemoveAt(0)
                op.Answer(TwoMedia().Reply)
                ' With 1023 entries, the first chosen file lands at index 1023 and the second is
                ' refused with the notice again, which makes two messages.
                form.Button1.PerformClick()
                Assert.Equal(2, op.Messages.Count)
                Assert.EndsWith("b.mp4", form.ListBox1.Items(1023))
            End Sub)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectionAndWarnsWithoutOne()
        UiOperator.Run(
            Sub(op, form)
                form.ListBox1.Items.AddRange({"a", "b", "c"})
                ' With nothing selected, a notice shows and the list is not marked as changed.
                form.Button2.PerformClick()
                Assert.Equal({"項目を選択して下さい。"}, op.Messages)
                Assert.False(form.Editing)
                form.ListBox1.SelectedIndex = 1
                ' Deleting index 1 of three leaves the selection on index 1, which is now "c".
                ' Deleting again at the end steps the selection back to 0.
                form.Button2.PerformClick()
                Assert.Equal({"a", "c"}, Items(form))
                Assert.Equal(1, form.ListBox1.SelectedIndex)
                form.Button2.PerformClick()
                Assert.Equal({"a"}, Items(form))
                Assert.Equal(0, form.ListBox1.SelectedIndex)
                Assert.True(form.Editing)
            End Sub)
    End Sub

    <Fact>
    Public Sub UpAndDownMoveTheSelection()
        UiOperator.Run(
            Sub(op, form)
                form.ListBox1.Items.AddRange({"a", "b", "c"})
                form.ListBox1.SelectedIndex = 2
                ' Button3 moves the selected entry up and Button4 moves it down; the selection
                ' follows the moved entry.
                form.Button3.PerformClick()
                Assert.Equal({"a", "c", "b"}, Items(form))
                Assert.Equal(1, form.ListBox1.SelectedIndex)
                form.ListBox1.SelectedIndex = 0
                form.Button4.PerformClick()
                Assert.Equal({"c", "a", "b"}, Items(form))
                Assert.Equal(1, form.ListBox1.SelectedIndex)
                ' The top entry can't go up, nor the last one down.
                form.ListBox1.SelectedIndex = 0
                ' Index 0 can't go up and the last index can't go down, so the order stays
                ' {"c","a","b"}.
                form.Button3.PerformClick()
                form.ListBox1.SelectedIndex = 2
                form.Button4.PerformClick()
                Assert.Equal({"c", "a", "b"}, Items(form))
            End Sub)
    End Sub

    <Fact>
    Public Sub DropOnTheListInsertsAtThePointOrAppendsBelowTheLast()
        UiOperator.Run(
            Sub(op, form)
                form.ListBox1.Items.AddRange({"a", "c"})
                Dim second = form.ListBox1.GetItemRectangle(1)
                ' The drop point is 2 pixels inside the second item's rectangle. Only the first
                ' dropped path goes into the list, at that item's index, and "x.mp4" is left out.
                Drop(form.ListBox1, {"b.mp4", "x.mp4"}, form.ListBox1.PointToScreen(New Drawing.Point(second.X + 2, second.Y + 2)))
                Assert.Equal({"a", "b.mp4", "c"}, Items(form))
                Assert.Equal(1, form.ListBox1.SelectedIndex)
                ' The point near the bottom of the client area is below every item, so the file is
                ' appended and selected.
                Drop(form.ListBox1, {"d.mp4"}, form.ListBox1.PointToScreen(New Drawing.Point(2, form.ListBox1.ClientSize.Height - 2)))
                Assert.Equal({"a", "b.mp4", "c", "d.mp4"}, Items(form))
                Assert.Equal(3, form.ListBox1.SelectedIndex)
                Assert.True(form.Editing)
            End Sub)
    End Sub

    <Fact>
    Public Sub NewAsksWhileEditingAndClearsOnYes()
        UiOperator.Run(
            Sub(op, form)
                form.ListBox1.Items.AddRange({"a", "b"})
                form.NowEditing()
                ' While editing, New asks first; No keeps the list as it is.
                op.Answer("No")
                form.新規作成NToolStripMenuItem.PerformClick()
                Assert.Equal({"a", "b"}, Items(form))
                op.Answer("Yes")
                form.新規作成NToolStripMenuItem.PerformClick()
                ' Each New asked once, which makes two prompts. Yes empties the list, clears the
                ' path, resets the caption and ends editing.
                Assert.Equal(2, op.Messages.Count)
                Assert.Empty(Items(form))
                Assert.Equal("", form.IXVENEX_FilePath)
                Assert.Equal(TITLE, form.Text)
                Assert.False(form.Editing)
            End Sub)
    End Sub

    <Fact>
    Public Sub OpenReadsTheChosenListFile()
        UiOperator.Run(
            Sub(op, form)
                ' The blank middle line stays as an empty entry, the old item is replaced, and
                ' nothing is shown.
                Dim list = NewList("C:\a.mp4", "", "C:\b.png")
                form.ListBox1.Items.Add("old")
                op.Answer(list)
                form.開くToolStripMenuItem.PerformClick()
                Assert.Equal({"C:\a.mp4", "", "C:\b.png"}, Items(form))
                Assert.Equal(list, form.IXVENEX_FilePath)
                Assert.Equal(list & TITLE, form.Text)
                Assert.Empty(op.Messages)
            End Sub)
    End Sub

    <Fact>
    Public Sub DropOfAListFileOnTheFormOpensItAskingFirstWhileEditing()
        UiOperator.Run(
            Sub(op, form)
                Dim list = NewList("C:\a.mp4", "C:\b.mp4")
                form.ListBox1.Items.Add("unsaved")
                form.NowEditing()
                op.Answer("No")
                ' The list file is dropped on the form rather than the list; with unsaved changes
                ' it asks first, and No keeps "unsaved".
                Drop(form, {list}, form.PointToScreen(New Drawing.Point(600, 350)))
                Assert.Equal({"unsaved"}, Items(form))
                op.Answer("Yes")
                Drop(form, {list}, form.PointToScreen(New Drawing.Point(600, 350)))
                Assert.Equal({"C:\a.mp4", "C:\b.mp4"}, Items(form))
                Assert.Equal(list & TITLE, form.Text)
                Assert.False(form.Editing)
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveOverwritesTheOpenListAndAsksANameForANewOne()
        UiOperator.Run(
            Sub(op, form)
                Dim list = OpenAndChange(op, form)
                ' The list's folder is gone: the error shows and the list stays unsaved.
                Directory.Move(Path.GetDirectoryName(list), Path.GetDirectoryName(list) & "-moved")
                form.ToolStripMenuItem2.PerformClick()
                Assert.StartsWith("ファイルに書込めません:", Assert.Single(op.Messages))
                Assert.True(form.Editing)
                Directory.Move(Path.GetDirectoryName(list) & "-moved", Path.GetDirectoryName(list))
                form.ToolStripMenuItem2.PerformClick()
                Assert.Equal({"C:\a.mp4", "C:\b.mp4"}, File.ReadAllLines(list, Text.Encoding.Default))
                Assert.Equal(list & TITLE, form.Text)
                Assert.False(form.Editing)

                ' Editing is false after the save, so New clears without asking. The new list has
                ' no path, so Save asks for a name.
                form.新規作成NToolStripMenuItem.PerformClick()
                form.ListBox1.Items.Add("C:\c.mp4")
                Dim named = Path.Combine(UiOperator.NewFolder(), "new.ixvenex")
                op.Answer(named)
                form.ToolStripMenuItem2.PerformClick()
                Assert.Equal({"C:\c.mp4"}, File.ReadAllLines(named, Text.Encoding.Default))
                Assert.Equal(named, form.IXVENEX_FilePath)
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveAsWritesTheChosenFileAndTakesItsName()
        UiOperator.Run(
            Sub(op, form)
                form.ListBox1.Items.AddRange({"C:\a.mp4", "C:\b.png"})
                form.NowEditing()
                ' A folder that is gone: the error shows, and the list stays unsaved.
                op.Answer(Path.Combine(UiOperator.NewFolder(), "gone", "as.ixvenex"))
                form.名前をつけて保存ToolStripMenuItem.PerformClick()
                Assert.StartsWith("ファイルに書込めません:", Assert.Single(op.Messages))
                Assert.True(form.Editing)
                Dim named = Path.Combine(UiOperator.NewFolder(), "as.ixvenex")
                op.Answer(named)
                form.名前をつけて保存ToolStripMenuItem.PerformClick()
                Assert.Equal({"C:\a.mp4", "C:\b.png"}, File.ReadAllLines(named, Text.Encoding.Default))
                Assert.Equal(named & TITLE, form.Text)
                Assert.False(form.Editing)
            End Sub)
    End Sub

    <Fact>
    Public Sub ClosingWithChangesAsksCancelStaysAndYesSaves()
        UiOperator.Run(
            Sub(op, form)
                Dim list = OpenAndChange(op, form)
                op.Answer("Cancel")
                ' Cancel on the save prompt keeps the form open, and the prompt names the list
                ' file.
                form.Close()
                Assert.True(form.Visible)
                Assert.Equal({"送出リスト.ixvenexへの変更を保存しますか？"}, op.Messages)
                ' The list's folder is gone: Yes shows the error and asks again, and Cancel stays.
                Directory.Move(Path.GetDirectoryName(list), Path.GetDirectoryName(list) & "-moved")
                ' The replies are Yes to the prompt, OK to the write error and Cancel to the
                ' repeated prompt. This gives four messages: prompt, prompt, error, prompt, with
                ' the error at index 2.
                op.Answer("Yes", "OK", "Cancel")
                form.Close()
                Assert.True(form.Visible)
                Assert.StartsWith("ファイルに書込めません:", op.Messages(2))
                Assert.Equal(4, op.Messages.Count)
                Directory.Move(Path.GetDirectoryName(list) & "-moved", Path.GetDirectoryName(list))
                op.Answer("Yes")
                form.Close()
                Assert.Equal({"C:\a.mp4", "C:\b.mp4"}, File.ReadAllLines(list, Text.Encoding.Default))
            End Sub)
    End Sub

    <Fact>
    Public Sub ClosingWithChangesAndNoEndsWithoutSaving()
        Dim list = NewList("C:\a.mp4", "C:\b.mp4")
        ' Closing ends the process here, so the job runs in a child process. The child deletes
        ' entry 0, answers No and closes, and exit code 0 shows that the close ended the process.
        Dim child = UiOperator.RunChild(list, "close-no")
        Assert.Equal(0, child.ExitCode)
        ' The file keeps both entries because No skipped the save.
        Assert.Equal({"C:\a.mp4", "C:\b.mp4"}, File.ReadAllLines(list, Text.Encoding.Default))
    End Sub

    <Fact>
    Public Sub ExitEndsTheProgramWhenNothingChanged()
        ' Exit code 0, rather than the child's 3, shows that 終了 ended the process.
        Assert.Equal(0, UiOperator.RunChild(NewList("C:\a.mp4"), "exit").ExitCode)
    End Sub

    <Fact>
    Public Sub ExitWithChangesThatCanNotBeSavedShowsTheErrorAndStaysOnCancel()
        Dim child = UiOperator.RunChild(NewList("C:\a.mp4", "C:\b.mp4"), "exit-unwritable")
        ' Exit code 3 shows that Cancel kept the process alive; the child printed its messages,
        ' and the write error is among them.
        Assert.Equal(3, child.ExitCode)
        Assert.Contains("ファイルに書込めません:", child.Lines)
    End Sub

    <Fact>
    Public Sub DisplaySwitchRunsTheSwitcherThenReadsTheMonitorsAgain()
        UiOperator.Run(
            Sub(op, form)
                ' Both fields are set to "0" first, so the values read again after the switcher
                ' are seen to change. The check of AllScreens(1) needs two screens.
                form.dpi_main_x.Text = "0"
                form.dpi_sub_y.Text = "0"
                form.Button7.PerformClick()
                Assert.Equal({"「拡張」をクリックしてください。", "解像度の再計算を行います。"}, op.Messages)
                Assert.Equal(Screen.AllScreens(0).Bounds.Width.ToString(), form.dpi_main_x.Text)
                Assert.Equal(Screen.AllScreens(1).Bounds.Height.ToString(), form.dpi_sub_y.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub PlayRefusesBadResolutionAnEmptyListAndAMissingFile()
        UiOperator.Run(
            Sub(op, form)
                ' The list is still empty here, so the first message is that there is nothing to
                ' play.
                form.Button6.PerformClick()
                form.ListBox1.Items.AddRange({UiOperator.NewFolder(), "/nowhere/b.mp4"})
                ' "80O" ends in the letter O, so the resolution check fails; it runs before any
                ' file is checked.
                form.dpi_sub_x.Text = "80O"
                form.Button6.PerformClick()
                form.dpi_sub_x.Text = "800"
                ' The menu item plays like Button6. The first entry is a folder rather than a
                ' file, so entry 1 is refused and the second path is never reached.
                form.再生PToolStripMenuItem.PerformClick()
                Assert.Equal({"再生する動画がありません",
                              "無効な値が入力されています。解像度は整数でなくてはなりません。",
                              "リスト番号（1）：" & form.ListBox1.Items(0) & "を開くことが出来ません。"}, op.Messages)
                Assert.Null(UiOperator.OpenForm(Of BelsaRio.Form2)())
            End Sub)
    End Sub

    <Fact>
    Public Sub OptionBoxesEnableTheirDependentsAndShowTheirNotices()
        UiOperator.Run(
            Sub(op, form)
                form.CheckBox4.Checked = True
                form.CheckBox5.Checked = True
                ' Unchecking CheckBox3 disables CheckBox4 and unchecks it as well.
                form.CheckBox3.Checked = False
                Assert.False(form.CheckBox4.Enabled)
                Assert.False(form.CheckBox4.Checked)
                form.CheckBox3.Checked = True
                Assert.True(form.CheckBox4.Enabled)
                form.RadioButton2.Checked = True
                Assert.True(form.NumericUpDown1.Enabled)
                form.RadioButton1.Checked = True
                Assert.False(form.NumericUpDown1.Enabled)
                ' Only two notices come from all these changes, in the order the option boxes were
                ' checked.
                Assert.Equal(2, op.Messages.Count)
                Assert.StartsWith("このオプションを利用すると", op.Messages(0))
                Assert.StartsWith("極端に短い動画", op.Messages(1))
            End Sub)
    End Sub

    <Fact>
    Public Sub ChecklistRepeatsTheSoundCheckOnNoAndStopsOnCancel()
        UiOperator.Run(
            Sub(op, form)
                Dim media = Path.Combine(UiOperator.NewFolder(), "a.png")
                File.WriteAllText(media, "")
                form.ListBox1.Items.Add(media)
                form.CheckBox2.Checked = True
                ' The replies are OK to the checklist notice, No to the mute check (which asks
                ' again), Cancel to the second mute check, and OK to the stop notice. The empty
                ' PNG is never opened, because playing stops first.
                op.Answer("OK", "No", "Cancel", "OK")
                form.Button6.PerformClick()
                Assert.Equal(4, op.Messages.Count)
                Assert.StartsWith("送出事故を防ぐため", op.Messages(0))
                Assert.StartsWith("システム音のミュート確認です。", op.Messages(1))
                Assert.StartsWith("システム音のミュート確認です。", op.Messages(2))
                Assert.Equal("再生を中断しました。", op.Messages(3))
                Assert.Null(UiOperator.OpenForm(Of BelsaRio.Form2)())
            End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersion()
        UiOperator.Run(
            Sub(op, form)
                form.AboutToolStripMenuItem.PerformClick()
                Assert.Contains("Version:1.11.0", Assert.Single(op.Messages))
            End Sub)
    End Sub

    <Fact>
    Public Sub Module1MainPrintsTheOsVersionAndReadsALine()
        Dim out As New StringWriter()
        ' The input has two lines; Main reads one line, and 688 checks that "left" was not read.
        Dim input As New StringReader("enter" & vbLf & "left")
        Dim oldOut = Console.Out, oldIn = Console.In
        Try
            Console.SetOut(out)
            Console.SetIn(input)
            BelsaRio.Module1.Main()
        Finally
            Console.SetOut(oldOut)
            Console.SetIn(oldIn)
        End Try
        Dim v = Environment.OSVersion.Version
        Assert.Equal("メジャー バージョン : " & v.Major & ", マイナー バージョン : " & v.Minor, out.ToString().TrimEnd())
        Assert.Equal("left", input.ReadToEnd())
    End Sub

End Class
