''' <summary>
''' Runs a small control window for a player Form2 that owns it. The current entry lives in the
''' player's movie_playing, and each step rewrites Label1 and calls the player's movie_set. A timer
''' copies the player's picture into PictureBox1 while Form1 is monitoring, and steps on near a
''' video's end when CheckBox5 is checked. Past the last entry it stops the timer and sets the
''' player's end_flag and form2_close, and the player's FormClosed event closes this window.
''' </summary>
Public Class Form3
    ''' <summary>
    ''' The player that shows this window with control_window.Show(Me).
    ''' </summary>
    Private ReadOnly Property player As Form2
        Get
            ' Owner is set only by Show(owner), so without a Form2 owner this is Nothing and Load
            ' and every button fail.
            Return CType(Me.Owner, Form2)
        End Get
    End Property

    Private Sub Form3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' メインモニタの中央に置く
        Dim main As Rectangle = Screen.AllScreens(0).Bounds
        ' Integer division centres the window: a 1920×1080 screen at 0,0 and a 400×300 window give
        ' (760, 390).
        Me.Location = New Point(main.X + (main.Width - Me.Width) \ 2, main.Y + (main.Height - Me.Height) \ 2)

        ' モニタリングは1秒ごと、滑らかに行う場合は0.1秒ごと
        PictureBox1.Visible = Form1.monitering
        If Form1.CheckBox4.Checked Then
            ' The interval is also the auto-next margin in Timer1_Tick: 100 ms leaves 0.1 s and
            ' 1000 ms leaves 1 s.
            Timer1.Interval = 100
        Else
            Timer1.Interval = 1000
        End If
        Timer1.Enabled = True

        ' プレイヤーが閉じたらこのウィンドウも閉じる
        AddHandler player.FormClosed, AddressOf ClosedForm2
        ' This is set before movie_change so that the label and the player start on the entry
        ' chosen in Form1.
        player.movie_playing = Form1.selectedindex
        movie_change()

        ' Mono の ShowDialog はこのウィンドウを開いた後で他のウィンドウを無効にするので、その後で有効に戻す
        BeginInvoke(Sub()
                        Enabled = False
                        Enabled = True
                    End Sub)
    End Sub

    Private Sub ClosedForm2(sender As Object, e As FormClosedEventArgs)
        Me.Close()
    End Sub

    ' 再生する項目を表示し、プレイヤーに渡す
    Private Sub movie_change()
        ' The index is shown one-based, so index 0 of two items reads "1 / 2", then a full-width
        ' space and the path.
        Label1.Text = (player.movie_playing + 1) & " / " & Form1.ListBox1.Items.Count & "　" & Form1.movie(player.movie_playing)
        player.movie_set()
    End Sub

    ' 前へ
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If player.movie_playing > 0 Then
            player.movie_playing -= 1
            movie_change()
        End If
    End Sub

    ' 次へ　最後の項目の次はプレイヤーを閉じる（このウィンドウも一緒に閉じる）
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If player.movie_playing < Form1.ListBox1.Items.Count - 1 Then
            player.movie_playing += 1
            movie_change()
        Else
            ' The timer stops first so that a later tick can't call Button2_Click again while the
            ' player closes.
            Timer1.Enabled = False
            player.end_flag = True
            player.form2_close = True
        End If
    End Sub

    ' 再生（一時停止からの再開）
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        player.wmp.Ctlcontrols.play()
    End Sub

    ' 終了　Form2 も閉じる
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    ' 解像度の再計算
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim notice As New Form4
        notice.Show(Me)
        player.re_cal_dpi()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' プレイヤーの画面を写す
        If Form1.monitering Then
            Dim shot As New Bitmap(player.Width, player.Height)
            player.DrawToBitmap(shot, New Rectangle(0, 0, shot.Width, shot.Height))
            ' 子コントロール（画像と動画）は個別に写す（Mono の DrawToBitmap は子を描かない）
            For Each c As Control In player.Controls
                If c.Visible Then
                    c.DrawToBitmap(shot, c.Bounds)
                End If
            Next
            ' The old image is disposed only after the new one is in place, so PictureBox1 never
            ' shows a disposed bitmap and the per-tick bitmaps don't pile up.
            Dim old As Image = PictureBox1.Image
            PictureBox1.Image = shot
            If old IsNot Nothing Then
                old.Dispose()
            End If
        End If

        ' 動画の残りが1回分の間隔より短くなったら次へ
        If Form1.CheckBox5.Checked And player.ismovie Then
            ' With a 1000 ms interval, a 30 s video at 29.4 s has 0.6 s left, which is under 1, so
            ' it steps on; at 28.9 s it waits another tick.
            If player.wmp.currentMedia.duration - player.wmp.Ctlcontrols.currentPosition < Timer1.Interval / 1000 Then
                Button2_Click(Button2, EventArgs.Empty)
            End If
        End If
    End Sub
End Class
