''' <summary>
''' Shows a borderless, maximized player window that uses a Windows Media Player control for videos
''' and a picture box for still images, with movie_set choosing between them by file extension. Load
''' sizes the form and both controls from Form1's screen sizes and optional percentage margin. It
''' also opens a companion Form3, whose closing closes this form, and starts a fast timer that
''' closes the form once form2_close is set. A second timer watches for the second screen to
''' disappear; it then pauses playback, and re_cal_dpi can rerun the display switcher, remeasure the
''' screens and move the window. The device context taken in Load is held until FormClosing releases
''' it.
''' </summary>
Public Class Form2
    ''' <summary>
    ''' Index into Form1.movie that movie_set loads.
    ''' </summary>
    Public movie_playing As Integer = 0
    ''' <summary>
    ''' Polled by Timer1 every 5 ms, so setting it from another form closes this one on the next
    ''' tick.
    ''' </summary>
    Public form2_close As Boolean = False
    Public wmp_hdc As IntPtr
    ' wmp_hdc を取り出した Graphics。プレイヤーを閉じるまで HDC を返さないので、フォームが持つ
    Private wmp_g As Drawing.Graphics
    Public control_window As New Form3
    Public end_flag As Boolean = False
    ''' <summary>
    ''' These four sizes are written only by re_cal_dpi; Load reads Form1's copies instead.
    ''' </summary>
    Public main_x As Integer
    Public main_y As Integer
    Public sub_x As Integer
    Public sub_y As Integer
    ''' <summary>
    ''' Set by movie_set: True when the current entry went to wmp, False when it was shown as an
    ''' image.
    ''' </summary>
    Public ismovie As Boolean = True
    Public cable_check As Boolean = True
    ''' <summary>
    ''' Adds bit &amp;H200 to the inherited class style with Or, so the other style bits set by the
    ''' base class are kept.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams As System.Windows.Forms.CreateParams
        <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.LinkDemand, Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> _
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            'デフォルトがタイトルバー＆システムメニュー付きのウィンドウ
            'ex_styleの値の代入では他のｽﾀｲﾙ値が初期化されてしまうので
            'x_styleの値の代入は使わずに演算で加える
            cp.ClassStyle = cp.ClassStyle Or &H200

            Return cp
        End Get
    End Property
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If form2_close = True Then
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' ReleaseHdc must come before Dispose, because a Graphics object with an outstanding HDC
    ''' cannot be used or disposed normally.
    ''' </summary>
    Private Sub Form2_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        wmp.Ctlcontrols.stop()
        wmp_g.ReleaseHdc(wmp_hdc)
        wmp_g.Dispose()
    End Sub
    ''' <summary>
    ''' Hooked to the control window in Load, so closing Form3 also closes the player.
    ''' </summary>
    Private Sub ClosedForm3(sender As Object, e As FormClosedEventArgs)
        Me.Close()
    End Sub
    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The cable check runs only if a second monitor was found earlier, polling every 1.8
        ' seconds.
        If Form1.Submoniter_Connected Then 'モニタがつないであれば
            ケーブル抜けチェック.Enabled = True
            ケーブル抜けチェック.Interval = 1800
        Else
            '接続されていない
        End If

        Dim hwnd As IntPtr = Me.Handle
        Dim draw_g As Drawing.Graphics
        draw_g = Drawing.Graphics.FromHwnd(hwnd)
        wmp_g = Me.CreateGraphics()
        ' The HDC stays checked out for the form's whole life and is returned in FormClosing.
        Me.wmp_hdc = wmp_g.GetHdc()
        If Form1.test Then
            MsgBox(hwnd)
            MsgBox(Me.wmp_hdc)
        End If
        StartPosition = FormStartPosition.Manual
        If Form1.test Then
            MsgBox("メイン：" & Form1.main_x & "×" & Form1.main_y & vbNewLine & "サブ　：" & Form1.sub_x & "×" & Form1.sub_y)

        End If
        ' A sub width of 0 means no second monitor, so the form fills the primary screen at the
        ' origin; otherwise it starts at x = main_x, just right of the primary screen.
        If Form1.sub_x = 0 Then
            Me.Location = New Point(0, 0)
            Me.Width = Form1.main_x
            Me.Height = Form1.main_y
        Else

            Me.Location = New Point(Form1.main_x, 0)
            Me.Width = Form1.sub_x
            Me.Height = Form1.sub_y
        End If
        ' With the margin option, NumericUpDown1's text is a percentage trimmed from the size and
        ' split across both sides. For a 1920×1080 sub screen and 10, Location is ((1920−1728)/2,
        ' (1080−972)/2) = (96, 54) and the size is 1728×972, so the picture is centered.
        If Form1.RadioButton2.Checked Then
            With wmp
                .Location = New Point((Form1.sub_x - Form1.sub_x * (1 - Form1.NumericUpDown1.Text * 0.01)) / 2, (Form1.sub_y - Form1.sub_y * (1 - Form1.NumericUpDown1.Text * 0.01)) / 2)
                .Width = Form1.sub_x - Form1.sub_x * (Form1.NumericUpDown1.Text * 0.01)
                .Height = Form1.sub_y - Form1.sub_y * (Form1.NumericUpDown1.Text * 0.01)
            End With
            With PictureBox1
                .Location = New Point((Form1.sub_x - Form1.sub_x * (1 - Form1.NumericUpDown1.Text * 0.01)) / 2, (Form1.sub_y - Form1.sub_y * (1 - Form1.NumericUpDown1.Text * 0.01)) / 2)
                .Width = Form1.sub_x - Form1.sub_x * (Form1.NumericUpDown1.Text * 0.01)
                .Height = Form1.sub_y - Form1.sub_y * (Form1.NumericUpDown1.Text * 0.01)
                .Visible = False
                .SizeMode = PictureBoxSizeMode.Zoom
            End With
        Else
            With wmp
                .Width = Me.Width
                .Height = Me.Height
            End With
            With PictureBox1
                .Width = Me.Width
                .Height = Me.Height
                .Visible = False
                .SizeMode = PictureBoxSizeMode.Zoom
            End With
        End If
        ' A 5 ms interval makes the close request in form2_close take effect almost at once.
        Timer1.Enabled = True
        Timer1.Interval = 5

        AddHandler control_window.FormClosed, AddressOf Me.ClosedForm3
        ' Passing Me makes this form the owner of the control window.
        control_window.Show(Me)
        ' Border removal and maximizing come after the explicit size and location, so the window
        ' fills the screen it was placed on.
        FormBorderStyle = Windows.Forms.FormBorderStyle.None
        WindowState = FormWindowState.Maximized


    End Sub

    Private Sub wmp_KeyPressEvent(sender As Object, e As AxWMPLib._WMPOCXEvents_KeyPressEvent)

    End Sub

    Private Sub wmp_Enter(sender As Object, e As EventArgs)

    End Sub

    Private Sub wmp_Enter_1(sender As Object, e As EventArgs) Handles wmp.Enter

    End Sub
    Private Declare Function BitBlt Lib "gdi32" Alias "BitBlt" (ByVal hDestDC As Long, ByVal x As Long, ByVal y As Long, ByVal nWidth As Long, ByVal nHeight As Long, ByVal hSrcDC As Long, ByVal xSrc As Long, ByVal ySrc As Long, ByVal dwRop As Long) As Long
    Private Declare Function MoveWindow Lib "user32" (ByVal hwnd As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal bRepaint As Integer) As Integer

    ''' <summary>
    ''' Screen.AllScreens(1) throws when only one screen is present, so reaching the Catch is how a
    ''' lost cable is detected.
    ''' </summary>
    Private Sub ケーブル抜けチェック_Tick(sender As Object, e As EventArgs) Handles ケーブル抜けチェック.Tick
        Threading.Thread.Sleep(100) 'ちょっと待つ

        Try
            Dim rect As Rectangle = Screen.AllScreens(1).Bounds
            If rect.Width >= 1 Then
                '正常
            End If
        Catch ex As Exception 'チェックは失敗したけど再生されてないかもしれないのでとにかく失敗したらチェックを止めてメッセージを表示し、はいを選べばreturn　これしか方法が無い

            ケーブル抜けチェック.Enabled = False
            wmp.Ctlcontrols.pause()
            Dim result As MsgBoxResult
            result = MsgBox("ケーブルが抜けました。刺し直したらＯＫを押してください。" & vbNewLine & "※まれに信号が間に合わず、このメッセージが複数表示される場合があります。その場合は一つだけＯＫを押し、他はキャンセルを押して下さい。", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2)
            ' Cancel only re-enables the check and leaves playback paused.
            If result = MsgBoxResult.Ok Then
                ' OK starts the recovery in re_cal_dpi; a return of -1 means the remeasurement
                ' failed.
                If re_cal_dpi() = -1 Then
                    'エラーが発生する
                    MsgBox("ご迷惑をお掛けしています。エラーが発生しました。正しく再生されない場合はソフトを再起動して下さい。")
                End If

            Else
                ケーブル抜けチェック.Enabled = True
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Opens the Windows display switcher and waits for it to exit, then re-reads both screen
    ''' sizes, moves the window and resets the controls. Returns 0 on success and -1 if an exception
    ''' escapes the inner handlers, such as one from reading the primary screen inside the fallback
    ''' branch.
    ''' </summary>
    Public Function re_cal_dpi()
        MsgBox("「拡張」をクリックしてください。", MsgBoxStyle.Information)
        Dim p_redraw As Process
        p_redraw = Process.Start("displayswitch.exe")
        p_redraw.WaitForExit()
        MsgBox("解像度の再計算を行います。", MsgBoxStyle.Information)
        Try
            Try
                main_x = Screen.AllScreens(0).Bounds.Width
                main_y = Screen.AllScreens(0).Bounds.Height
            Catch ex As Exception

                MsgBox("プライマリモニタの解像度が取得出来ませんでした。", MsgBoxStyle.Critical)
            End Try
            Try
                sub_x = Screen.AllScreens(1).Bounds.Width
                sub_y = Screen.AllScreens(1).Bounds.Height
                Form1.Submoniter_Connected = True
            Catch ex As Exception
                MsgBox("サブモニタが接続されていません。メインモニタに送出します。" & vbNewLine & vbNewLine & "サブモニタを接続しているのにこのメッセージが表示される場合は、Win+Pを数回押して、接続方法を「拡張」にしてください。" & vbNewLine & vbNewLine & "※接続方法を変更した場合、ソフトを再起動しないと正常に再生できません。", MsgBoxStyle.Information)
                ' Fallback mirrors Load's no-second-monitor layout: the "sub" size becomes the
                ' primary screen and main is zeroed.
                main_x = 0
                main_y = 0
                sub_x = Screen.AllScreens(0).Bounds.Width
                sub_y = Screen.AllScreens(0).Bounds.Height
                Form1.Submoniter_Connected = False
            End Try

        Catch ex As Exception

            Return -1 'エラー
        End Try
        MsgBox("メイン：" & main_x & "×" & main_y & vbNewLine & "サブ　：" & sub_x & "×" & sub_y & vbNewLine & "再生ボタンを押してください。" & vbNewLine & "※再生ボタンを押してから復旧するまで少し時間がかかることがあります")
        If Form1.Submoniter_Connected Then
            ' The window is placed at x = primary width, which is the second screen in an extended
            ' layout, and the cable check resumes; on a single screen the check stays off.
            MoveWindow(Me.Handle, Screen.AllScreens(0).Bounds.Width, 0, Screen.AllScreens(1).Bounds.Width, Screen.AllScreens(1).Bounds.Height, 1)
            ケーブル抜けチェック.Enabled = True
        Else
            MoveWindow(Me.Handle, 0, 0, Screen.AllScreens(0).Bounds.Width, Screen.AllScreens(0).Bounds.Height, 1)
            ケーブル抜けチェック.Enabled = False
        End If
        ' Me.Width and Me.Height already reflect MoveWindow here, so both controls fill the whole
        ' window and Load's percentage margin is dropped.
        With wmp
            .Location = New Point(0, 0)
            .Width = Me.Width
            .Height = Me.Height
        End With
        With PictureBox1
            .Location = New Point(0, 0)
            .Width = Me.Width
            .Height = Me.Height
        End With
        Return 0
    End Function
    ''' <summary>
    ''' Returns 1 when the entry is shown as an image, 0 when it is handed to wmp, and -1 after
    ''' reporting an exception.
    ''' </summary>
    Public Function movie_set()
        Try
            ' The previous image is disposed first because Image.FromFile keeps its file open
            ' until disposal.
            If PictureBox1.Image IsNot Nothing Then
                PictureBox1.Image.Dispose()
                PictureBox1.Image = Nothing
            End If


            ' Empty branches fall through to the image path; only the Else jumps to the video
            ' path. EndsWith compares case-sensitively here, so a mixed-case extension such as
            ' ".Jpg" is sent to wmp.
            If Form1.movie(movie_playing).EndsWith(".png") Then
            ElseIf Form1.movie(movie_playing).EndsWith(".bmp") Then
            ElseIf Form1.movie(movie_playing).EndsWith(".jpg") Then
            ElseIf Form1.movie(movie_playing).EndsWith(".jpeg") Then
            ElseIf Form1.movie(movie_playing).EndsWith(".gif") Then
            ElseIf Form1.movie(movie_playing).EndsWith("PNG") Then
            ElseIf Form1.movie(movie_playing).EndsWith(".BMP") Then
            ElseIf Form1.movie(movie_playing).EndsWith(".JPG") Then
            ElseIf Form1.movie(movie_playing).EndsWith(".JPEG") Then
            ElseIf Form1.movie(movie_playing).EndsWith(".GIF") Then
            Else
                GoTo movie
            End If
            ismovie = False
            ' Playback is stopped so the hidden player does not keep running behind the picture.
            wmp.Ctlcontrols.stop()
            PictureBox1.Image = Image.FromFile(Form1.movie(movie_playing))
            If wmp.Visible Then
                wmp.Visible = False
            End If
            If PictureBox1.Visible = False Then
                PictureBox1.Visible = True
            End If

            '画像にした場合
            Return 1

movie:
            ismovie = True
            ' Setting URL makes the player load the file.
            wmp.URL = Form1.movie(movie_playing)

            If Not wmp.Visible Then
                wmp.Visible = True
            End If

            If PictureBox1.Visible Then
                PictureBox1.Visible = False
            End If

        Catch ex As Exception
            MessageBox.Show("movie_setに失敗しました")
            MessageBox.Show(ex.Message)
            Return -1
        End Try
        Return 0
    End Function
End Class
