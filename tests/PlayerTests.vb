Imports System.Drawing
Imports System.Reflection
Imports BelsaRio

''' <summary>
''' The player (Form2) and its control window (Form3), reached as the program reaches them: Form1's
''' 再生 opens the player, which blocks until it closes, so the steps run from the operator's timer.
''' </summary>
Public Class PlayerTests

    Private Shared Function Picture(folder As String, color As Color) As String
        Dim file = Path.Combine(folder, color.Name & ".png")
        ' Writes a 64×48 PNG filled with one colour, named after that colour, such as Red.png.
        Using bmp As New Bitmap(64, 48)
            Using g = Graphics.FromImage(bmp)
                g.Clear(color)
            End Using
            bmp.Save(file, Imaging.ImageFormat.Png)
        End Using
        Return file
    End Function

    ' A silent 8 kHz, 8-bit mono WAV of that many seconds.
    Private Shared Function Wave(folder As String, name As String, seconds As Integer) As String
        Dim file = Path.Combine(folder, name & ".wav")
        ' At 8000 one-byte mono samples a second, the data size equals the sample count; 30 s
        ' gives 240000.
        Dim samples = 8000 * seconds
        Using w As New BinaryWriter(System.IO.File.Create(file))
            ' The RIFF size counts everything after that field: 4 bytes of "WAVE", the 24-byte fmt
            ' chunk and the 8-byte data header make 36, so 30 s gives 240036.
            w.Write("RIFF".ToCharArray()) : w.Write(36 + samples) : w.Write("WAVEfmt ".ToCharArray())
            ' The fmt chunk is 16 bytes: PCM format 1, one channel, 8000 Hz, 8000 bytes a second,
            ' block align 1 and 8 bits.
            w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(1)) : w.Write(8000) : w.Write(8000) : w.Write(CShort(1)) : w.Write(CShort(8))
            ' For unsigned 8-bit PCM, 128 is the silent midpoint.
            w.Write("data".ToCharArray()) : w.Write(samples) : w.Write(Enumerable.Repeat(CByte(128), samples).ToArray())
        End Using
        Return file
    End Function

    Private Shared Function Control() As Form3
        ' Returns Nothing when no control window is open, which the Assert.Null checks rely on.
        Return UiOperator.OpenForm(Of Form3)()
    End Function

    Private Shared Function Player() As Form2
        Return UiOperator.OpenForm(Of Form2)()
    End Function

    ' A step that waits for the control window to show that entry, then does what follows.
    Private Shared Function Showing(label As String, Optional andThen As Action = Nothing) As Func(Of Boolean)
        Return Function()
                   ' Returns False until the label starts with the wanted position, so the step
                   ' waits; when the label matches, the action runs once.
                   If Control() Is Nothing OrElse Not Control().Label1.Text.StartsWith(label) Then Return False
                   If andThen IsNot Nothing Then andThen()
                   Return True
               End Function
    End Function

    <Fact>
    Public Sub PlayShowsTheFirstEntryStepsWithNextAndPreviousAndExitReturns()
        UiOperator.Run(
            Sub(op, form)
                Dim folder = UiOperator.NewFolder()
                Dim pic = Picture(folder, Color.Red), wav = Wave(folder, "a", 30)
                form.ListBox1.Items.AddRange({pic, wav})
                ' Selecting entry 1 doesn't matter here: without CheckBox1, playing starts at
                ' entry 1 of 2 (compare 849).
                form.ListBox1.SelectedIndex = 1
                op.Later(Showing("1 / 2", Sub()
                                              Assert.EndsWith(pic, Control().Label1.Text)
                                              ' A picture shows in PictureBox1, and the video
                                              ' player is hidden.
                                              Assert.True(Player().PictureBox1.Visible)
                                              Assert.False(Player().wmp.Visible)
                                              Control().Button2.PerformClick()
                                          End Sub))
                op.Later(Showing("2 / 2", Sub()
                                              Assert.Equal(wav, Player().wmp.URL)
                                              Assert.True(Player().wmp.Visible)
                                              ' The 30 s wave reads as 30 to one decimal place.
                                              Assert.Equal(30, Player().wmp.currentMedia.duration, 1)
                                              Control().Button1.PerformClick()
                                          End Sub))
                op.Later(Showing("1 / 2", Sub() Control().Button4.PerformClick()))
                ' Button6 returns only after the player closes, so the queued steps have all run
                ' by the asserts below.
                form.Button6.PerformClick()
                Assert.Null(Player())
                Assert.Null(Control())
                Assert.Empty(op.Messages)
            End Sub)
    End Sub

    <Fact>
    Public Sub TheControlWindowTakesInputWhileThePlayerIsOpen()
        UiOperator.Run(
            Sub(op, form)
                form.ListBox1.Items.Add(Picture(UiOperator.NewFolder(), Color.Red))
                ' Mono's own record of whether the X window takes input (Control.Enabled does not show it).
                Dim isEnabled = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUI").GetMethod("IsEnabled", BindingFlags.NonPublic Or BindingFlags.Static)
                ' This waits until the X window of the control window takes input while the player
                ' is open.
                op.Later(Function() Control() IsNot Nothing AndAlso CBool(isEnabled.Invoke(Nothing, {Control().Handle})))
                op.Later(Showing("1 / 1", Sub() Control().Button4.PerformClick()))
                form.Button6.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub PlayResumesThePausedPlayer()
        UiOperator.Run(
            Sub(op, form)
                form.ListBox1.Items.Add(Wave(UiOperator.NewFolder(), "a", 30))
                Dim paused As Double
                op.Later(Showing("1 / 1", Sub()
                                              Player().wmp.Ctlcontrols.pause()
                                              paused = Player().wmp.Ctlcontrols.currentPosition
                                              ' While paused, the position holds over 300 ms;
                                              ' Button3 then resumes, and 797 waits for it to move
                                              ' on by 0.2 s.
                                              Threading.Thread.Sleep(300)
                                              Assert.Equal(paused, Player().wmp.Ctlcontrols.currentPosition)
                                              Control().Button3.PerformClick()
                                          End Sub))
                op.Later(Function() Player().wmp.Ctlcontrols.currentPosition > paused + 0.2)
                op.Later(Showing("1 / 1", Sub() Control().Button4.PerformClick()))
                form.Button6.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub RecalculationShowsForm4UnderTheControlWindowThenReadsTheMonitors()
        UiOperator.Run(
            Sub(op, form)
                form.ListBox1.Items.Add(Picture(UiOperator.NewFolder(), Color.Red))
                Dim done As Boolean
                ' Clicked outside the timer's tick, so that the timer answers the recovery's message boxes.
                op.Later(Showing("1 / 1", Sub() Control().BeginInvoke(
                    Sub()
                        Try
                            Control().Button5.PerformClick()
                        Catch ex As EntryPointNotFoundException
                            ' The recovery ends with user32's MoveWindow, which needs Windows.
                        End Try
                        done = True
                    End Sub)))
                op.Later(Function()
                             If Not done Then Return False
                             Dim notice = UiOperator.OpenForm(Of Form4)()
                             ' Form4 sits 300 pixels right of the control window's left edge and
                             ' 10 below its bottom.
                             Assert.Equal(New Point(Control().Left + 300, Control().Bottom + 10), notice.Location)
                             ' These values come from the screens the recalculation reads: a
                             ' second screen 800 wide and a main screen of 1280×800.
                             Assert.Equal(800, Player().sub_x)
                             Assert.Equal({"「拡張」をクリックしてください。", "解像度の再計算を行います。"}, op.Messages.Take(2))
                             Assert.StartsWith("メイン：1280×800", op.Messages(2))
                             notice.Button1.PerformClick()
                             Control().Button4.PerformClick()
                             Return True
                         End Function)
                form.Button6.PerformClick()
                Assert.Null(UiOperator.OpenForm(Of Form4)())
            End Sub)
    End Sub

    <Fact>
    Public Sub ACollectionWhileThePlayerIsOpenDoesNotEndTheProgram()
        Dim folder = UiOperator.NewFolder()
        Dim list = Path.Combine(folder, "list.ixvenex")
        File.WriteAllLines(list, {Picture(folder, Color.Red)})
        ' The collection runs in a child process, since it could end the process; exit code 0
        ' means the process lived through it.
        Assert.Equal(0, UiOperator.RunChild(list, "collect").ExitCode)
    End Sub

    <Fact>
    Public Sub PlayStartsAtTheSelectionWithThatOption()
        UiOperator.Run(
            Sub(op, form)
                Dim folder = UiOperator.NewFolder()
                form.ListBox1.Items.AddRange({Picture(folder, Color.Red), Picture(folder, Color.Blue)})
                ' With CheckBox1 checked, playing starts at the selected entry, so the first label
                ' reads "2 / 2".
                form.CheckBox1.Checked = True
                form.ListBox1.SelectedIndex = 1
                op.Later(Showing("2 / 2", Sub() Control().Button4.PerformClick()))
                form.Button6.PerformClick()
                Assert.Null(Player())
            End Sub)
    End Sub

    <Fact>
    Public Sub AutoNextLeavesAFinishedVideoHoldsAPictureAndClosesPastTheLast()
        UiOperator.Run(
            Sub(op, form)
                Dim folder = UiOperator.NewFolder()
                ' The 1 s waves end quickly, so CheckBox5 moves from entry 1 to the picture on its
                ' own.
                form.ListBox1.Items.AddRange({Wave(folder, "a", 1), Picture(folder, Color.Red), Wave(folder, "b", 1)})
                form.CheckBox5.Checked = True
                Dim onPicture As DateTime
                op.Later(Showing("2 / 3", Sub() onPicture = DateTime.Now))
                op.Later(Function()
                             ' The picture must still be showing 2.5 s later, since auto-next only
                             ' leaves videos.
                             If DateTime.Now < onPicture.AddSeconds(2.5) Then Return False
                             Assert.StartsWith("2 / 3", Control().Label1.Text)
                             ' Next goes to the last wave; when that ends, auto-next past the last
                             ' entry closes the player, which 872 waits for.
                             Control().Button2.PerformClick()
                             Return True
                         End Function)
                op.Later(Function() Player() Is Nothing)
                form.Button6.PerformClick()
                Assert.Null(Player())
                Assert.Null(Control())
            End Sub)
    End Sub

    <Fact>
    Public Sub MonitorShowsThePlayersPictureWhileMonitoring()
        UiOperator.Run(
            Sub(op, form)
                form.ListBox1.Items.Add(Picture(UiOperator.NewFolder(), Color.Red))
                Assert.True(form.CheckBox3.Checked)
                op.Later(Function()
                             Dim shot = TryCast(Control()?.PictureBox1.Image, Bitmap)
                             ' This waits until the centre pixel of the monitor image matches the
                             ' red picture.
                             If shot Is Nothing OrElse shot.GetPixel(shot.Width \ 2, shot.Height \ 2).ToArgb() <> Color.Red.ToArgb() Then Return False
                             Assert.True(Control().PictureBox1.Visible)
                             Control().Button4.PerformClick()
                             Return True
                         End Function)
                form.Button6.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub OverscanMarginShrinksThePictureOnTheSecondMonitor()
        UiOperator.Run(
            Sub(op, form)
                form.ListBox1.Items.Add(Picture(UiOperator.NewFolder(), Color.Red))
                form.RadioButton2.Checked = True
                form.NumericUpDown1.Value = 10
                op.Later(Showing("1 / 1", Sub()
                                              ' These bounds match an 800×600 second screen with
                                              ' 10% taken off each dimension, split evenly between
                                              ' the two sides: 80 and 60 pixels, giving 40,30 and
                                              ' 720×540.
                                              Assert.Equal(New Rectangle(40, 30, 720, 540), Player().PictureBox1.Bounds)
                                              Control().Button4.PerformClick()
                                          End Sub))
                form.Button6.PerformClick()
            End Sub)
    End Sub

End Class
