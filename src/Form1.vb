' Runs the control panel of a media playout tool, where a list box holds the ordered media file
' paths. Menus, startup arguments and drag-and-drop load and save that list as text files with one
' path per line, and the play button checks its settings before opening Form2 as a modal window.
' State is shared through public fields. get_listbox copies the list into the movie array, and
' check_dpi and the size text boxes fill main_x, main_y, sub_x and sub_y. IXVENEX_FilePath and
' Editing track the open list file and unsaved changes: edits call NowEditing to mark the title,
' and opening or saving calls NewData to clear the mark.
Imports System.IO
Imports System.ComponentModel

Public Class Form1
    ''' <summary>
    ''' When True, TESTMODE fills the list with sample paths at startup, and both the Open menu and
    ''' overwrite-save echo the list file path in a message box.
    ''' </summary>
    Public test As Boolean = False ' 開発機のデバッグモードを有効化

    ''' <summary>
    ''' Read only in Form1_Load, where True shows a limited-features notice.
    ''' </summary>
    Public alpha As Boolean = False ' 開発版の表示を有効化

    ''' <summary>
    ''' コントロールパネルで扱うことのできる動画の最大個数
    ''' </summary>
    ''' <seealso cref="Form1.get_listbox"/>
    Public Const MAX_MOVIE As Integer = 1024

    ''' <summary>
    ''' About に表示するバージョン
    ''' </summary>
    Public Const APPLICATION_VERSION As String = "1.11.0"
    ''' <summary>
    ''' Shown alone as the window title when no list file is open; NowEditing and NewData append it
    ''' after the path.
    ''' </summary>
    Public Const APPLICATION_TITLE As String = " - IXVENEX Movie Output"

    ' ================================================================
    ' メンバ変数定義
    ' ================================================================
    Public movie(MAX_MOVIE) As String      ' 動画のパス格納用の配列
    Public movie_number As Integer          ' 動画数カウント用

    ''' <summary>
    ''' Empty means the list has not been saved or opened yet, so the save paths ask for a file name
    ''' through a SaveFileDialog instead of overwriting.
    ''' </summary>
    Public IXVENEX_FilePath As String = ""      ' 現在編集しているMUBSファイルの場所
    ''' <summary>
    ''' Set True by NowEditing and False by NewData. The New, Open, drag-drop, Exit and closing
    ''' paths ask before discarding changes or offer to save only while it is True.
    ''' </summary>
    Public Editing As Boolean = False        ' ファイルを差し替えている場合（編集中）

    '{メインモニタとサブモニタのサイズ定義用}
    Public main_x As Integer            ' メインモニタの横幅
    Public main_y As Integer            ' メインモニタの高さ
    Public sub_x As Integer             ' サブモニタの横幅
    Public sub_y As Integer             ' サブモニタの高さ
    ''' <summary>
    ''' Copied from CheckBox3 each time Button6 starts playback; check_dpi forces it False when no
    ''' second screen is found.
    ''' </summary>
    Public monitering As Boolean = True
    ''' <summary>
    ''' Written only by check_dpi: True when Screen.AllScreens has a second entry, and False after
    ''' the user accepts running without one.
    ''' </summary>
    Public Submoniter_Connected As Boolean = True ' サブモニタが接続されているかどうか

    ''' <summary>
    ''' Set by Button6 before playing: the list's selected index when CheckBox1 is checked and
    ''' something is selected, otherwise 0.
    ''' </summary>
    Public selectedindex As Integer     ' コントロールパネル内で選択されている動画のインデックス

    ''' <summary>
    ''' The startup order is: debug sample list, notices, screen detection through check_dpi (which
    ''' fills the size text boxes), window setup, and last any list file passed on the command line.
    ''' The list is filled directly rather than through NowEditing, so a file opened this way starts
    ''' without the unsaved mark.
    ''' </summary>
    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' TESTMODE returns 0 only when test is True, and only after adding the sample paths.
        If TESTMODE() = 0 Then
            MsgBox("デバッグモードで開始します。", MsgBoxStyle.Information)
        Else
        End If
        If alpha = True Then
            MsgBox("開発中のため、一部機能に制限があります。", MsgBoxStyle.Information)
        End If

        ' check_dpi returns -1 only when an error escapes its inner handlers. A missing second
        ' screen is handled inside it and still returns 0.
        If check_dpi() <> 0 Then
            MsgBox("モニタを識別することができません。", MsgBoxStyle.Information)
        End If

        Me.Text = APPLICATION_TITLE

        ' Both controls accept drops. A drop on the list inserts a media path (ListBox1_DragDrop);
        ' a drop elsewhere on the form opens a list file (Form1_DragDrop).
        ListBox1.AllowDrop = True
        Me.AllowDrop = True

        '最大化系ボタンを無効にする
        Me.MaximizeBox = False
        Me.MinimizeBox = False

        ' 関連付けプログラムによりパラメータ指定された場合の処理
        Try
            ' With no command-line arguments, indexing item 0 throws, and the outer Catch ends the
            ' handler silently so a normal start goes on.
            Dim s As String = My.Application.CommandLineArgs(0)

            If s <> "" Then
                Try
                    ' ファイル指定された場合、指定ファイルを読み込む
                    IXVENEX_FilePath = s.Replace("""", "")
                    ' NewData runs before the read, so the title shows the path and Editing is
                    ' False. Clearing the list and the movie array drops anything TESTMODE added
                    ' earlier in this handler.
                    NewData()
                    ListBox1.Items.Clear()
                    ' ListBox配列に入ってるデータクリア
                    Array.Clear(movie, 0, movie.Length)

                    ' ファイル読み込み
                    Dim sr As StreamReader = New StreamReader(IXVENEX_FilePath, System.Text.Encoding.Default)
                    ' Like the Open menu, drag-drop and all saves, this start path uses
                    ' Encoding.Default.
                    While (sr.Peek() > (-1))
                        ' Each line of the file becomes one list item, blank lines included; Peek
                        ' returns -1 at end of file.
                        ListBox1.Items.Add(sr.ReadLine())
                    End While
                    sr.Close()
                Catch ex As Exception
                    ' An unreadable file leaves the list empty, and the read error is shown.
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                    Exit Try
                End Try
            End If
        Catch ex As Exception
            Exit Try
        End Try

    End Sub

    ' 追加ボタン
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' The limit is checked before the dialog opens, so a full list never shows it. The same
        ' check repeats per file below because a multi-file selection can reach the limit partway;
        ' files past that point are not added.
        If ListBox1.Items.Count = MAX_MOVIE Then
            MsgBox("読み込める動画は" & MAX_MOVIE & "個までです。", MsgBoxStyle.Critical)
            Exit Sub
        End If

        'インスタンスを生成する
        Dim ofd As New OpenFileDialog()

        ' タイトルを設定する
        ofd.Title = "ファイルの参照"
        ' 初期表示するディレクトリ名の設定
        ofd.InitialDirectory = "Desktop"
        ' デフォルトのファイル名の設定
        ofd.FileName = ""
        ' [ファイルの種類]に表示される選択肢を指定
        ofd.Filter = "読み込み可能な全ての形式　*.asf;*.wma;*.wmv;*.wm;*.asx;*.wax;*.wvx;*.wpl;*.dvr-ms;*.wmd;*.avi;*.mpg;*.mpeg;*.m1v;*.mp2;*.mp3;*.mpa;*.mpe;*.mpv2;*.m3u;*.mid;*.midi;*.rmi;*.aif;*.aifc;*.aiff;*.au;*.snd;*.wav;*.cda;*.ivf;*.wmz;*.wms;*.mov;*.qt;*.bmp;*png;*jpeg;*jpg;*gif;*.mp4;*.3gp;*.flv;*.ogg;*.aac;*.m4a;*.flac|*.asf;*.wma;*.wmv;*.wm;*.asx;*.wax;*.wvx;*.wpl;*.dvr-ms;*.wmd;*.avi;*.mpg;*.mpeg;*.m1v;*.mp2;*.mp3;*.mpa;*.mpe;*.mpv2;*.m3u;*.mid;*.midi;*.rmi;*.aif;*.aifc;*.aiff;*.au;*.snd;*.wav;*.cda;*.ivf;*.wmz;*.wms;*.mov;*.qt;*.bmp;*png;*jpeg;*jpg;*gif;*mp4;*.3gp;*.flv;*.ogg;*.aac;*.m4a;*.flac|Windows Media 形式 *.asf;*.wma;*.wmv;*.wm|*.asf;*.wma;*.wmv;*.wm|Windows Media メタファイル *.asx;*.wax;*.wvx;*.wpl|*.asx;*.wax;*.wvx;*.wpl|Microsoft デジタル ビデオ録画 *.dvr-ms|*.dvr-ms|Windows Media Download パッケージ *.wmd|*.wmd|Audio Visual Interleave *.avi|*.avi|MPEG (Moving Pictures Experts Group) *.mpg;*.mpeg;*.m1v;*.mp2;*.mp3;*.mpa;*.mpe;*.mpv2;*.m3u|*.mpg;*.mpeg;*.m1v;*.mp2;*.mp3;*.mpa;*.mpe;*.mpv2;*.m3u|Musical Instrument Digital Interface *.mid;*.midi;*.rmi|*.mid;*.midi;*.rmi|Audio Interchange File Format *.aif;*.aifc;*.aiff|*.aif;*.aifc;*.aiff|Sun Microsystems and NeXT *.au;*.snd|*.au;*.snd|Audio for Windows *.wav|*.wav|CD オーディオ トラック *.cda|*.cda|Indeo Video Technology *.ivf|*.ivf|Windows Media Player スキン *.wmz;*.wms|*.wmz;*.wms|QuickTime コンテンツ *.mov;*.qt|*.mov;*.qt|画像ファイル *.bmp;*png;*jpeg;*jpg;*gif|*.bmp;*png;*jpeg;*jpg;*gif|mp4ファイル *.mp4|*.mp4|3gpファイル *.3gp|*.3gp|flvファイル（要コーデック） *.flv|*.flv|oggファイル（要コーデック） *.ogg|*.ogg|aac,m4a,flacファイル（要コーデックパック） *.aac;*.m4a;*.flac|*.aac;*.m4a;*.flac|全てのファイル *.*|*.*"
        ' [ファイルの種類]ではじめに選択されるものを指定
        ofd.FilterIndex = 1
        ' RestoreDirectory puts the working directory back after the dialog closes. Multiselect
        ' lets several files be added in one go.
        ofd.RestoreDirectory = True
        ofd.Multiselect = True
        ofd.ShowHelp = False
        ofd.ReadOnlyChecked = True

        'ダイアログを表示する
        If ofd.ShowDialog() = DialogResult.OK Then
            'OKボタンがクリックされたとき、
            For Each fname As String In ofd.FileNames
                If ListBox1.Items.Count = MAX_MOVIE Then
                    MsgBox("読み込める動画は" & MAX_MOVIE & "個までです。", MsgBoxStyle.Critical)
                    Exit For
                End If
                ' Example: list [A, B] with B selected, and files X and Y chosen. X goes in at
                ' index 2 and is selected, then Y goes in at 3 after it, giving [A, B, X, Y] in
                ' the dialog's order.
                If ListBox1.SelectedIndex <> -1 Then
                    '選択されている場合

                    Dim i As Integer
                    i = ListBox1.SelectedIndex '選択されている場所を記録＝(選択位置記録、変数)
                    ' 選択されているとき、選択位置の次に追加する
                    ListBox1.Items.Insert(ListBox1.SelectedIndex + 1, fname) '選択されている場所の次に追加
                    ListBox1.SetSelected(i + 1, True) '追加されたファイルを選択状態に
                Else
                    ' 選択されていない場合は末尾に追加する
                    ListBox1.Items.Add(fname)
                    ' With nothing selected, the file is appended and selected. From the second
                    ' file on, the insert branch above is taken after it, which also appends.
                    ListBox1.SetSelected(ListBox1.Items.Count - 1, True)
                End If
            Next

            ' The title is marked once after the loop, and only when the dialog returned OK; a
            ' cancelled dialog leaves the edit state as it was.
            NowEditing()
        End If
        '後処理
        ofd.Dispose()

    End Sub

    ' 削除ボタン
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Dim i As Integer
        ' The index is kept before removal so that the item sliding into the freed slot can be
        ' selected next.
        i = ListBox1.SelectedIndex    '選択場所を記録

        If ListBox1.SelectedIndex = -1 Then
            MsgBox("項目を選択して下さい。", MsgBoxStyle.Exclamation)
        Else
            ListBox1.Items.RemoveAt(ListBox1.SelectedIndex) '選択されていれば削除
            NowEditing()
        End If


        ' With nothing selected (i = -1) or an emptied list, SetSelected gets -1 and throws, and
        ' the Catch ends the handler.
        Try
            ' Example: in [A, B, C], removing C (2) leaves 2 items; 2 < 3, so the new last item B
            ' is selected. Removing B (1) instead leaves 2 items; 2 is not < 2, so C, now at index
            ' 1, is selected.
            If ListBox1.Items.Count < i + 1 Then
                ListBox1.SetSelected(ListBox1.Items.Count - 1, True)
                '残り1個で選択されていて、削除したら、その1個を選択状態に

            Else
                ListBox1.SetSelected(i, True)
            End If

        Catch ex As Exception
            Exit Try
        End Try


    End Sub


    ' 再生ボタン
    Private Sub Button6_Click_1(sender As System.Object, e As System.EventArgs) Handles Button6.Click

        ' 個別オプション設定
        If CheckBox3.Checked = True Then
            ' monitering is copied from CheckBox3 on every play, replacing whatever check_dpi set.
            monitering = True
        Else
            monitering = False
        End If

        ' 再生位置取得
        If CheckBox1.Checked = True Then
            Try
                If ListBox1.SelectedIndex < 0 Then
                    MsgBox("選択位置が存在しません。リストのはじめから再生します。", MsgBoxStyle.Information)
                    selectedindex = 0
                Else
                    selectedindex = ListBox1.SelectedIndex
                End If

            Catch ex As Exception
                MsgBox("リスト参照の例外が発生しました。再生はリストの最初から開始します。", MsgBoxStyle.Critical)
                selectedindex = 0
                Exit Try
            End Try

        Else
            ' Without CheckBox1, playback always starts from the first entry.
            selectedindex = 0
        End If

        ' 解像度のテキストボックスの値がおかしいとき、止める
        Try
            ' The four size boxes are parsed here rather than reused from check_dpi, so values
            ' typed by hand take effect. CInt rounds a decimal string, so only non-numeric or
            ' out-of-range text stops playback.
            main_x = CInt(dpi_main_x.Text)
            main_y = CInt(dpi_main_y.Text)
            sub_x = CInt(dpi_sub_x.Text)
            sub_y = CInt(dpi_sub_y.Text)
        Catch ex As Exception
            MsgBox("無効な値が入力されています。解像度は整数でなくてはなりません。", MsgBoxStyle.Critical)
            Exit Sub
        End Try

        ' WMP起動いろいろを行う関数
        If play_wmp() <> 0 Then
            MsgBox("プレイヤーを起動することが出来ませんでした。", MsgBoxStyle.Critical)
        End If

    End Sub


    ' デバッグモードのとき、サンプルのファイルをリストに追加する
    Public Function TESTMODE()
        ' Fixed sample paths covering several media types are added without NowEditing, so the
        ' list does not count as edited.
        If test = True Then
            ListBox1.Items.Add("D:\Google ドライブ\hanako\Desktop\サンプルムービー\1.mp4")
            ListBox1.Items.Add("D:\Google ドライブ\hanako\Desktop\サンプルムービー\2.wmv")
            ListBox1.Items.Add("D:\Google ドライブ\hanako\Desktop\サンプルムービー\3.wav")
            ListBox1.Items.Add("D:\Google ドライブ\hanako\Desktop\サンプルムービー\4.jpg")
            ListBox1.Items.Add("D:\Google ドライブ\hanako\Desktop\サンプルムービー\5.png")
            ListBox1.Items.Add("D:\Google ドライブ\hanako\Desktop\サンプルムービー\6.mid")
            ListBox1.Items.Add("D:\Google ドライブ\hanako\Desktop\サンプルムービー\7.gif")
            Return 0
        Else
            Return -1
        End If
    End Function


    ' リストボックスから再生するファイル群を作成
    ''' <summary>
    ''' リストボックスから動画の相対パスを取得し、クラスで使えるようにmovie配列に記録する関数
    ''' </summary>
    Public Function get_listbox()

        Dim i As Integer

        ' Array.Clear runs first so that slots beyond the current count are Nothing rather than
        ' left over from a longer earlier list. movie has upper bound MAX_MOVIE, giving 1025
        ' slots. An item past index 1024 throws IndexOutOfRangeException, and the Catch shows the
        ' message and returns -1.
        Try
            ' listbox1の個数に応じてmovie配列の値をコピー＆clear
            Array.Clear(movie, 0, movie.Length)
            For i = 0 To ListBox1.Items.Count - 1
                movie(i) = ListBox1.Items.Item(i)
            Next i

            Return 0
        Catch ex As Exception
            MsgBox("このリストファイルは対応していないか壊れています。" & MAX_MOVIE & "行を超えたリストファイルは扱うことが出来ません。", MsgBoxStyle.Critical)
            Return -1
        End Try

    End Function


    ''' <summary>
    '''  リストボックスから取得したmovie配列のパスを持つファイルが存在するかを検証し、プレイヤーを起動する関数
    ''' </summary>
    ''' <seealso cref="Form1.get_listbox"/>
    Public Function play_wmp()
        Dim ret As MsgBoxResult

        ' An empty list returns 0, not an error code, so Button6 shows only the no-movies message.
        If ListBox1.Items.Count = 0 Then
            MsgBox("再生する動画がありません", MsgBoxStyle.Information)
            Return 0
        End If

        ' listboxの内容をmovie配列にコピーする
        If get_listbox() <> 0 Then
            Return -1
        End If

        ' listbox1のindex順にファイルの存在を確認する
        If FileExist() <> 0 Then
            Return -1
        End If

        ' MUBSファイルを再生するにあたっての確認事項を書き出す
        If CheckBox2.Checked = True Then
            MsgBox("送出事故を防ぐため、以下の点を確認して下さい。" & vbCrLf & "（１）スクリーンセーバーはオフにしてください。" & vbCrLf & "（２）電源コードが接続されているか確認して下さい。また、万が一に備え、充電は充分しておいてください。" & vbCrLf & "（３）プロジェクターへの接続方法が「複製」ではなく「拡張」になっていることを確認して下さい。Windowsキーを押しながらPボタンで変更できます。「拡張」になっていなければ、ソフトを再起動してください。" + vbCrLf + "（４)ウィルス検出ソフト等の常駐ソフトはオフにしてください。また、Windows、JAVA、Adobeの自動更新等も可能であればオフにしてください。" + vbCrLf + "（５）ネットワークに接続しているとLINE、Skype、更新等通知が来る可能性があります。ネットワークは切断してください。" + vbCrLf + "（６）次の機能はすべてオフにしてください。「自動的に画面を暗くする」「自動的に画面を切る」「自動的にスリープ」「自動的にシャットダウン」「画面を閉じたらスリープ、シャットダウン」「電源ボタンを押したらスリープ、シャットダウン」" + vbCrLf + "（７）再生デバイスがHDMIやV-4EXになっていると再生されません。右下のスピーカーのアイコンを右クリックし、「スピーカー」を規定のデバイスにしてください。", MsgBoxStyle.Information)

            While True
                ' No plays the sound check again, Yes goes on to play, and Cancel returns 0 so the
                ' caller shows no failure message.
                ret = MsgBox("システム音のミュート確認です。" + vbCrLf + "今、効果音が鳴った場合、システム音がミュートになっていません。" + vbCrLf + "再生中にシステム音が意図せず鳴ってしまう可能性があります。" + vbCrLf + "このまま再生を続ける場合「はい」を、もう一度システム音を鳴らして確認する場合は「いいえ」を、再生を中断する場合は「キャンセル」を押して下さい。", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Information)
                Select Case ret
                    Case MsgBoxResult.Cancel
                        MsgBox("再生を中断しました。", MsgBoxStyle.Information)
                        Return 0
                    Case MsgBoxResult.Yes
                        Exit While
                    Case MsgBoxResult.No
                        Continue While
                End Select

                ' Reached only for a result outside the three cases above; it ends the loop and
                ' goes on to play.
                Exit While
            End While
        End If

        ' Form2 is shown modally with this form as owner, so play_wmp returns only after it
        ' closes. When reached from Button6, selectedindex, monitering and the four sizes have
        ' just been set. From the Play menu they keep their earlier values.
        Dim form As New Form2

        form.Owner = Me

        form.ShowDialog()

        Return 0

    End Function

    ' listbox1の個数分のファイルの存在を確認する
    Public Function FileExist()
        Dim i As Integer

        ' Works from movie, so get_listbox must have run first. It stops at the first missing
        ' path, returning -2 with a message that gives its 1-based list number; for example, the
        ' third entry shows (3).
        Try
            For i = 0 To ListBox1.Items.Count - 1
                If System.IO.File.Exists(movie(i)) Then
                Else
                    MsgBox("リスト番号（" & i + 1 & "）：" + movie(i) + "を開くことが出来ません。", MsgBoxStyle.Critical)
                    Return -2
                End If
            Next i
        Catch ex As Exception
            ' Any exception during the existence check shows its message and returns -1.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return -1
        End Try

        Try
            For i = 0 To ListBox1.Items.Count - 1
                ' 再生不可ファイルのチェック
                Dim FILE_AVIABLE As Boolean = True

                If FILE_AVIABLE = False Then
                    ' 　再生不能か表示
                    Dim ret As MsgBoxResult = MsgBox("リスト番号（" & i + 1 & "）：" + movie(i) + "は対応していない可能性があります。無視して続行しますか？", MsgBoxStyle.YesNo)
                    Select Case ret
                        Case MsgBoxResult.Yes
                            GoTo NEXT_ONE_IS
                        Case MsgBoxResult.No
                            Return -3
                    End Select
                End If
NEXT_ONE_IS:
            Next i

            ' Reached after every path passed File.Exists above.
            Return 0
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return -1
        End Try


    End Function


    ''' <summary>
    ''' モニタ情報を収集し、解像度をセットする関数
    ''' </summary>
    Public Function check_dpi()
        Dim ret As MsgBoxResult
        Dim myProcess As System.Diagnostics.Process

        ' The loop repeats only after the user runs displayswitch.exe from the Catch below, so the
        ' screens are read again. Every other path leaves it through Exit While or Return.
        While (True)

            Try
                Try
                    ' メインモニタ情報を取得
                    main_x = System.Windows.Forms.Screen.AllScreens(0).Bounds.Width
                    main_y = System.Windows.Forms.Screen.AllScreens(0).Bounds.Height
                    dpi_main_x.Text = main_x
                    dpi_main_y.Text = main_y
                Catch ex As Exception
                    MsgBox("プライマリモニタの解像度が取得出来ませんでした。", MsgBoxStyle.Critical)
                End Try


                ' サブモニタが接続されているか
                Try

                    ' サブモニタが存在する時
                    ' サブモニタ情報を取得
                    sub_x = System.Windows.Forms.Screen.AllScreens(1).Bounds.Width
                    ' With a single screen, reading AllScreens(1) just before this throws
                    ' IndexOutOfRangeException, sending control to the Catch that asks about
                    ' running without a second monitor.
                    sub_y = System.Windows.Forms.Screen.AllScreens(1).Bounds.Height
                    dpi_sub_x.Text = sub_x
                    dpi_sub_y.Text = sub_y
                    ' With a second screen, the sub-monitor options are re-enabled and CheckBox3
                    ' is checked. CheckBox4 is enabled first, and CheckBox3's handler leaves it
                    ' enabled.
                    monitering = True
                    Submoniter_Connected = True
                    CheckBox3.Enabled = True
                    CheckBox4.Enabled = True
                    RadioButton2.Enabled = True
                    CheckBox3.Checked = True

                Catch ex As Exception

                    ' DefaultButton2 makes No the default. No opens the display-mode switcher
                    ' instead of accepting a single screen.
                    ret = MsgBox("サブモニタが接続されていません。" & vbCrLf & "コントロールパネルの裏に重ねて表示してよろしいですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2)

                    Select Case ret
                        Case MsgBoxResult.No
                            MsgBox("「拡張」をクリックしてください。", MsgBoxStyle.Information)
                            ' WaitForExit blocks until the switcher closes; Continue While then
                            ' re-reads the screens. This repeats for as long as the user answers
                            ' No while only one screen is found.
                            myProcess = System.Diagnostics.Process.Start("displayswitch.exe")
                            myProcess.WaitForExit()
                            MsgBox("モニタの接続モードを変更しました。", MsgBoxStyle.Information)
                            Continue While
                    End Select

                    ' サブモニタを使わない場合は設定をオフ
                    monitering = False
                    Submoniter_Connected = False
                    CheckBox3.Checked = False
                    CheckBox3.Enabled = False
                    RadioButton1.Checked = True
                    RadioButton2.Enabled = False
                    ' The sub size boxes become 0, so Button6 later parses sub_x and sub_y as 0.
                    dpi_sub_x.Text = 0
                    dpi_sub_y.Text = 0
                End Try
            Catch ex As Exception
                ' Any exception outside the two inner handlers returns -1; for example,
                ' displayswitch.exe failing to start, which is raised inside the inner Catch.
                Return -1
            End Try

            Exit While
        End While

        Return 0

    End Function

    ' 新規作成
    Private Sub 新規作成NToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 新規作成NToolStripMenuItem.Click

        Dim ret As MsgBoxResult
        Dim p As Process = Nothing

        ' With no unsaved changes, the confirmation is skipped by treating the answer as Yes.
        If Editing = True Then
            ret = MsgBox("保存していないデータは削除されます。よろしいですか？", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2)
        Else
            ret = MsgBoxResult.Yes
        End If

        Select Case ret
            Case MsgBoxResult.Yes
                Try
                    ' Clearing the path and calling NewData resets the title to APPLICATION_TITLE
                    ' alone and sets Editing to False.
                    IXVENEX_FilePath = ""
                    NewData()
                    ListBox1.Items.Clear()
                    Array.Clear(movie, 0, movie.Length)
                Catch ex As Exception
                    ' 初期化できない場合はアプリケーションを起動し直す
                    Try
                        ' If the reset throws, a new instance of the executable is started. This
                        ' one closes only when WaitForInputIdle reports the new one ready for
                        ' input.
                        p = System.Diagnostics.Process.Start(System.Windows.Forms.Application.ExecutablePath)
                        If p.WaitForInputIdle() Then
                            Me.Close()
                            Application.Exit()
                        End If
                    Finally
                        ' The Finally releases only this form's handle on the new process; the new
                        ' instance keeps running.
                        If p IsNot Nothing Then
                            Try
                                p.Close()
                            Finally
                                p.Dispose()
                            End Try
                        End If
                    End Try
                End Try

            Case MsgBoxResult.No
        End Select

    End Sub

    ' 開く
    Private Sub 開くToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 開くToolStripMenuItem.Click
        Dim ret As MsgBoxResult

        If Editing = True Then
            ret = MsgBox("保存していないデータは削除されます。よろしいですか？", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2)
        Else
            ret = MsgBoxResult.Yes
        End If

        Select Case ret
            Case MsgBoxResult.Yes

                ' get_listbox copies the current list into movie before the dialog. A cancelled
                ' dialog leaves that copy in place, while OK clears the array again below.
                Call get_listbox()

                'インスタンスを生成する
                Dim ofd As New OpenFileDialog()

                ' タイトルを設定する
                ofd.Title = "リストを開く"
                ' 初期表示するディレクトリ名の設定
                ofd.InitialDirectory = "Desktop"
                ' デフォルトのファイル名の設定
                ofd.FileName = ""
                ' [ファイルの種類]に表示される選択肢を指定
                ofd.Filter = "送出リストファイル(*.ixvenex;*.txt)|*.ixvenex;*.txt|すべてのファイル(*.*)|*.*"
                ofd.FilterIndex = 1
                ofd.RestoreDirectory = True
                ' Multiselect is on, but only FileName, the first selected file, is opened.
                ofd.Multiselect = True

                ofd.ShowHelp = False
                ofd.ReadOnlyChecked = True

                'ダイアログを表示する
                If ofd.ShowDialog() = DialogResult.OK Then
                    'OKボタンがクリックされたとき、
                    IXVENEX_FilePath = ofd.FileName

                    ' The path is set and NewData runs before the read, so the title shows the new
                    ' file without the unsaved mark. The list and the movie array are both emptied
                    ' so that no old entries survive.
                    NewData()
                    ListBox1.Items.Clear()
                    ' ListBox配列に入ってるデータクリア
                    Array.Clear(movie, 0, movie.Length)

                    If test = True Then
                        MsgBox(IXVENEX_FilePath)
                    End If

                    ' ファイル読み込み
                    Dim sr As StreamReader = New StreamReader(ofd.FileName, System.Text.Encoding.Default)
                    Do While sr.Peek() >= 0
                        ListBox1.Items.Add(sr.ReadLine)

                    Loop

                    sr.Close()
                End If
            Case MsgBoxResult.No
        End Select

    End Sub

    ' ヘルプメニュー
    Private Sub ヘルプHToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ヘルプHToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Calls play_wmp directly, skipping Button6's reading of CheckBox1, CheckBox3 and the size
    ''' boxes.
    ''' </summary>
    Private Sub 再生PToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 再生PToolStripMenuItem.Click
        Call play_wmp()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        MsgBox("IXVENEX Movie Output について：" & vbCrLf & "(C) Hanako Sato, 2013-2014" & vbCrLf & "Version:" & APPLICATION_VERSION)
    End Sub

    '終了処理
    Private Sub 終了XToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 終了XToolStripMenuItem.Click
        ' The Exit menu ends through End, which stops the program at once without raising
        ' Form1_Closing. So this handler asks about saving itself, with the same steps as that
        ' handler.
        Dim ret As MsgBoxResult
        Dim TitleString As String

        ' TitleString names the list in the prompt: its file name, or a default label when there
        ' is no path.
        If IXVENEX_FilePath = "" Then
            TitleString = "送出リスト"
        Else
            TitleString = System.IO.Path.GetFileName(IXVENEX_FilePath)
        End If

        If Editing = True Then
            ' The prompt repeats when the save dialog is cancelled or a write fails (Continue
            ' While). Cancel leaves the loop and the program keeps running.
            While (True)
                ret = MsgBox(TitleString + "への変更を保存しますか？", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Exclamation)
                Select Case ret
                    Case MsgBoxResult.Yes
                        Call get_listbox()

                        If IXVENEX_FilePath = "" Then
                            Call get_listbox()
                            'コンピュータにない場合、ダイアログを表示する
                            'インスタンスを生成
                            Dim sfd As New SaveFileDialog

                            '初期表示するパスおよびファイル名を設定する
                            sfd.FileName = "送出リスト.ixvenex"
                            '[ファイルの種類]の指定
                            sfd.Filter = "MUBSファイル(*.ixvenex)|*.ixvenex|すべてのファイル(*.*)|*.*"
                            '[ファイルの種類]ではじめに選択されるものを指定
                            sfd.FilterIndex = 1
                            sfd.RestoreDirectory = True

                            'ダイアログを表示する
                            If sfd.ShowDialog() = DialogResult.OK Then
                                Try
                                    Dim i As Integer
                                    ' Passing False overwrites rather than appends. Paths come
                                    ' from the movie copy made just before, one per line.
                                    Using sw As New System.IO.StreamWriter(sfd.FileName, False, System.Text.Encoding.Default)
                                        For i = 0 To ListBox1.Items.Count - 1
                                            sw.WriteLine(movie(i))
                                        Next i
                                        sw.Flush()
                                        sw.Close()
                                    End Using
                                    IXVENEX_FilePath = sfd.FileName
                                    Me.Text = APPLICATION_TITLE + "　" + IXVENEX_FilePath
                                Catch ex As Exception
                                    Console.WriteLine("ファイルに書込めません:")
                                    Console.WriteLine(ex.Message)
                                    MsgBox("ファイルに書込めません:" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                                    Continue While
                                End Try
                            Else
                                Continue While
                            End If
                        Else
                            'コンピュータにある場合上書き
                            Try
                                Dim i As Integer
                                Using sw As New System.IO.StreamWriter(IXVENEX_FilePath, False, System.Text.Encoding.Default)
                                    For i = 0 To ListBox1.Items.Count - 1
                                        sw.WriteLine(movie(i))
                                    Next i
                                    sw.Flush()
                                    sw.Close()
                                End Using
                                NewData()
                            Catch ex As Exception
                                Console.WriteLine("ファイルに書込めません:")
                                Console.WriteLine(ex.Message)
                                MsgBox("ファイルに書込めません:" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                                Continue While
                            End Try
                        End If
                        End
                    ' No ends the program without saving.
                    Case MsgBoxResult.No
                        End

                    Case MsgBoxResult.Cancel

                End Select

                Exit While
            End While

        Else
            End
        End If
    End Sub

    ' ヘルプの表示
    Private Sub ヘルプの表示VToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MsgBox("ヘルプファイルはver1.0.0で搭載する予定です。", MsgBoxStyle.Information)
    End Sub

    ' 上書き保存
    Private Sub 上書き保存SToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MsgBox("この機能はver0.13.1で搭載する予定です。", MsgBoxStyle.Information)
    End Sub

    ' 未実装
    Private Sub 元に戻すUToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MsgBox("この機能はver0.14.1で搭載する予定です。", MsgBoxStyle.Information)
    End Sub

    ' 未実装
    Private Sub やり直しRToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MsgBox("この機能はver0.14.1で搭載する予定です。", MsgBoxStyle.Information)
    End Sub

    ' 名前をつけて保存
    Private Sub 名前をつけて保存ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 名前をつけて保存ToolStripMenuItem.Click
        ' get_listbox must run first because the writer reads paths from movie, not from the list.
        Call get_listbox()
        'インスタンスを生成
        Dim sfd As New SaveFileDialog()

        '初期表示するファイル名を設定する
        sfd.FileName = "送出リスト.ixvenex"
        ' [ファイルの種類]に表示される選択肢を指定
        sfd.Filter = "送出リストファイル(*.ixvenex)|*.ixvenex|すべてのファイル(*.*)|*.*"
        ' [ファイルの種類]ではじめに選択されるものを指定
        sfd.FilterIndex = 1
        sfd.RestoreDirectory = True

        'ダイアログを表示する
        If sfd.ShowDialog() = DialogResult.OK Then
            Try
                Dim i As Integer
                Using sw As New System.IO.StreamWriter(sfd.FileName, False, System.Text.Encoding.Default)

                    ' Writes exactly ListBox1.Items.Count lines, so the cleared movie slots past
                    ' the list are not written.
                    For i = 0 To ListBox1.Items.Count - 1

                        sw.WriteLine(movie(i))
                    Next i

                    sw.Flush()
                    sw.Close()
                End Using

                ' Only after a successful write does the path switch to the new file and NewData
                ' clear the unsaved mark; a failed write keeps both unchanged.
                IXVENEX_FilePath = sfd.FileName

                NewData()
            Catch ex As Exception
                Console.WriteLine("ファイルに書込めません:")
                Console.WriteLine(ex.Message)
                MsgBox("ファイルに書込めません:" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            End Try
        End If

    End Sub

    Private Sub GroupBox2_Enter(sender As System.Object, e As System.EventArgs) Handles GroupBox2.Enter

    End Sub

    Private Sub Label1_Click(sender As System.Object, e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub 上へ(sender As System.Object, e As System.EventArgs) Handles Button3.Click

        ' Example: in [A, B, C] with B (1) selected, B's text goes in at 0, giving [B, A, B, C].
        ' The original B, now at 2, is removed, giving [B, A, C], and index 0 is selected. With
        ' the first item or nothing selected, Insert gets a negative index and throws, and the
        ' Catch ends the handler before NowEditing.
        Try
            Dim i As Integer
            i = ListBox1.SelectedIndex '選択されている場所を記録＝(選択位置記録、変数)
            '選択されている場所の前に追加、選択
            ListBox1.Items.Insert(ListBox1.SelectedIndex - 1, ListBox1.Text)

            ListBox1.Items.RemoveAt(i + 1)
            '選択を起こす
            ListBox1.SetSelected(i - 1, True)
            NowEditing()
        Catch ex As Exception
            Exit Try
        End Try
    End Sub

    Private Sub 下へ(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            Dim i As Integer
            Dim ci As Integer


            i = ListBox1.SelectedIndex '選択されている場所を記録

            ci = ListBox1.Items.Count
            ' Example: in [A, B, C] with A (0) selected, A's text goes in at 2, giving [A, B, A,
            ' C]. The selection is still at 0, which is removed, giving [B, A, C], and index 1 is
            ' selected. The guard skips the last item and an empty selection, yet NowEditing still
            ' runs.
            If i < ci - 1 And i <> -1 Then
                ListBox1.Items.Insert(ListBox1.SelectedIndex + 2, ListBox1.Text)

                ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
                ListBox1.SetSelected(i + 1, True)
            End If
            NowEditing()
        Catch ex As Exception
            Exit Try
        End Try
    End Sub

    Private Sub MenuStrip1_ItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    ' 上書き保存する機能　　メニューバーに表示された名称を更新する
    Private Sub 上書き保存(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click

        If test = True Then
            MsgBox(IXVENEX_FilePath)
        End If

        'コンピュータにファイルがあるかどうか調べる
        '存在している時は上書き保存、存在していないときは名前をつけて保存
        Call get_listbox()                 '①リストボックスの内容を配列にコピーする

        ' An empty path means the list was never saved or opened, so this acts like Save As;
        ' otherwise the open file is overwritten in place.
        If IXVENEX_FilePath = "" Then
            Call get_listbox()
            'コンピュータにない場合、ダイアログを表示する
            'インスタンスを生成
            Dim sfd As New SaveFileDialog

            '初期表示するパスおよびファイル名を設定する
            sfd.FileName = "送出リスト.ixvenex"
            '[ファイルの種類]の指定
            sfd.Filter = "送出リストファイル(*.ixvenex)|*.ixvenex|すべてのファイル(*.*)|*.*"
            ' [ファイルの種類]ではじめに選択されるものを指定
            sfd.FilterIndex = 1
            sfd.RestoreDirectory = True

            'ダイアログを表示する
            If sfd.ShowDialog() = DialogResult.OK Then
                Try
                    Dim i As Integer
                    Using sw As New System.IO.StreamWriter(sfd.FileName, False, System.Text.Encoding.Default)
                        For i = 0 To ListBox1.Items.Count - 1
                            sw.WriteLine(movie(i))
                        Next i
                        sw.Flush()
                        sw.Close()
                    End Using
                    ' The new path is stored before NewData so that the title shows it.
                    IXVENEX_FilePath = sfd.FileName
                    NewData()
                Catch ex As Exception
                    Console.WriteLine("ファイルに書込めません:")
                    Console.WriteLine(ex.Message)
                    MsgBox("ファイルに書込めません:" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                End Try
            End If
        Else
            'コンピュータにある場合上書き
            Try
                Dim i As Integer
                Using sw As New System.IO.StreamWriter(IXVENEX_FilePath, False, System.Text.Encoding.Default)
                    For i = 0 To ListBox1.Items.Count - 1
                        sw.WriteLine(movie(i))
                    Next i
                    sw.Flush()
                    sw.Close()
                End Using
                NewData()
            Catch ex As Exception
                Console.WriteLine("ファイルに書込めません:")
                Console.WriteLine(ex.Message)
                MsgBox("ファイルに書込めません:" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            End Try
        End If

    End Sub

    ' タイトルに編集中であることを表示する
    Public Function NowEditing()
        Try

            ' Example: with D:\list.ixvenex open, the title becomes "D:\list.ixvenex* - IXVENEX Movie
            ' Output"; the asterisk marks unsaved changes.
            Me.Text = IXVENEX_FilePath + "*" + APPLICATION_TITLE
            Editing = True   ' 編集中
            Return 0
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
            Return -1
        End Try
    End Function

    ' タイトルを編集中でない表示に戻す
    Public Function NewData()
        Try

            ' With an empty path, the title is just " - IXVENEX Movie Output".
            Me.Text = IXVENEX_FilePath + APPLICATION_TITLE
            Editing = False   ' 編集中でない
            Return 0
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
            Return -1
        End Try
    End Function

    ' 閉じる前の質問
    Private Sub Form1_Closing(sender As System.Object, e As CancelEventArgs) Handles MyBase.Closing

        ' Runs when the form closes by any route other than End. Cancel sets e.Cancel to keep the
        ' window open. No, or a list without unsaved changes, calls End. After a successful save
        ' the loop exits and the close goes ahead.
        Dim ret As MsgBoxResult
        Dim TitleString As String

        If IXVENEX_FilePath = "" Then
            TitleString = "送出リスト"
        Else
            TitleString = System.IO.Path.GetFileName(IXVENEX_FilePath)
        End If
        If Editing = True Then
            While (True)
                ret = MsgBox(TitleString + "への変更を保存しますか？", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Exclamation)
                Select Case ret
                    Case MsgBoxResult.Yes
                        Call get_listbox()

                        If IXVENEX_FilePath = "" Then
                            Call get_listbox()
                            'コンピュータにない場合、ダイアログを表示する
                            'インスタンスを生成
                            Dim sfd As New SaveFileDialog

                            '初期表示するパスおよびファイル名を設定する
                            sfd.FileName = "送出リスト.ixvenex"
                            '[ファイルの種類]の指定
                            sfd.Filter = "MUBSファイル(*.ixvenex)|*.ixvenex|すべてのファイル(*.*)|*.*"
                            '[ファイルの種類]ではじめに選択されるものを指定
                            sfd.FilterIndex = 1
                            sfd.RestoreDirectory = True

                            'ダイアログを表示する
                            If sfd.ShowDialog() = DialogResult.OK Then
                                Try
                                    Dim i As Integer
                                    Using sw As New System.IO.StreamWriter(sfd.FileName, False, System.Text.Encoding.Default)
                                        For i = 0 To ListBox1.Items.Count - 1
                                            sw.WriteLine(movie(i))
                                        Next i
                                        sw.Flush()
                                        sw.Close()
                                    End Using
                                    IXVENEX_FilePath = sfd.FileName
                                    Me.Text = APPLICATION_TITLE + "　" + IXVENEX_FilePath
                                Catch ex As Exception
                                    Console.WriteLine("ファイルに書込めません:")
                                    Console.WriteLine(ex.Message)
                                    MsgBox("ファイルに書込めません:" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                                    Continue While
                                End Try
                            Else
                                ' A cancelled save dialog asks the question again rather than
                                ' closing.
                                Continue While
                            End If
                        Else
                            'コンピュータにある場合上書き
                            Try
                                Dim i As Integer
                                Using sw As New System.IO.StreamWriter(IXVENEX_FilePath, False, System.Text.Encoding.Default)
                                    For i = 0 To ListBox1.Items.Count - 1
                                        sw.WriteLine(movie(i))
                                    Next i
                                    sw.Flush()
                                    sw.Close()
                                End Using
                                NewData()
                            Catch ex As Exception
                                Console.WriteLine("ファイルに書込めません:")
                                Console.WriteLine(ex.Message)
                                MsgBox("ファイルに書込めません:" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                                Continue While
                            End Try
                        End If
                    Case MsgBoxResult.No
                        End
                    Case MsgBoxResult.Cancel
                        e.Cancel = True
                End Select

                Exit While
            End While
        Else
            End
        End If


    End Sub

    ''' <summary>
    ''' Only file drops get the Copy effect. Any other data gets None, so no drop is accepted on the
    ''' form.
    ''' </summary>
    Private Sub Form1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            'ドロップされたデータがファイル(FileDrop形式)ならば

            'コピーとする
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    'リストボックスの上でドラッグされているとき
    Private Sub ListBox1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListBox1.DragEnter
        ' Only file drops set Copy here; other data leaves the effect unchanged.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            'コピーとする
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    'フォームにドロップされたとき、リストファイルを開く
    Private Sub Form1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragDrop

        Dim ret As MsgBoxResult

        If Editing = True Then
            ret = MsgBox("保存していないデータは削除されます。よろしいですか？", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2)
        Else
            ret = MsgBoxResult.Yes
        End If

        Select Case ret
            Case MsgBoxResult.Yes
                ' Only the first dropped path is used. File.Exists is False for a folder, so
                ' dropping one changes nothing.
                Dim filename() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())

                If System.IO.File.Exists(filename(0)) Then

                    IXVENEX_FilePath = filename(0)
                    NewData()
                    ListBox1.Items.Clear()
                    ' ListBox配列に入ってるデータクリア
                    Array.Clear(movie, 0, movie.Length)

                    ' ファイル読み込み
                    Dim sr As StreamReader = New StreamReader(filename(0), System.Text.Encoding.Default)
                    Do While sr.Peek() >= 0

                        ListBox1.Items.Add(sr.ReadLine)

                    Loop

                    sr.Close()
                End If
            Case MsgBoxResult.No
        End Select

    End Sub


    Private Sub ListBox1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListBox1.DragDrop
        ' DragEventArgs X and Y are screen coordinates; GetIndexFromScreenPoint maps them into the
        ' list's client area.
        Dim index As Integer = GetIndexFromScreenPoint(e.X, e.Y)
        'listboxの一番最後にドラッグアンドドロップされた場合
        If index = -1 Then
            ' IndexFromPoint gives -1 when the drop lands below the last item, so the path is
            ' appended. Otherwise it is inserted at the item under the cursor, pushing that item
            ' down. Only the first of several dropped files is added.
            ListBox1.Items.Add(e.Data.GetData(DataFormats.FileDrop)(0))
            ListBox1.SetSelected(ListBox1.Items.Count - 1, True)
        Else
            ' listboxの一番最後以外にある時はその場所に挿入する。
            ListBox1.Items.Insert(index, e.Data.GetData(DataFormats.FileDrop)(0))
            ListBox1.SetSelected(index, True)
        End If

        NowEditing()
    End Sub


    ''' <summary>
    ''' Converts the screen point with PointToClient, then asks IndexFromPoint. A point with no item
    ''' under it gives ListBox.NoMatches (-1).
    ''' </summary>
    Private Function GetIndexFromScreenPoint(ByVal X As Integer, ByVal Y As Integer) As Integer
        Dim clientPoint As System.Drawing.Point
        'スクリーン上の位置をリストボックス内の位置へと変換する
        clientPoint = ListBox1.PointToClient(New System.Drawing.Point(X, Y))
        GetIndexFromScreenPoint = ListBox1.IndexFromPoint(clientPoint.X, clientPoint.Y)
    End Function

    Private Sub GroupBox1_Enter(sender As System.Object, e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    '  再計算ボタン
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        ' Re-reads the screens and refills the four size boxes, replacing any values typed by
        ' hand.
        check_dpi()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        ' Opens the Windows display-mode switcher and waits for it to close, then re-reads the
        ' screens with check_dpi.
        MsgBox("「拡張」をクリックしてください。", MsgBoxStyle.Information)
        Dim myProcess As System.Diagnostics.Process
        myProcess = System.Diagnostics.Process.Start("displayswitch.exe")
        myProcess.WaitForExit()
        MsgBox("解像度の再計算を行います。", MsgBoxStyle.Information)
        Call check_dpi()
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' NumericUpDown1 is enabled only while RadioButton2 is chosen. check_dpi checks RadioButton1
    ''' and disables RadioButton2 when there is no second screen.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton2.CheckedChanged
        NumericUpDown1.Enabled = True
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton1.CheckedChanged
        NumericUpDown1.Enabled = False
    End Sub

    Private Sub CheckBox3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox3.CheckedChanged
        ' CheckBox4 depends on CheckBox3: clearing CheckBox3 disables and unchecks CheckBox4.
        ' check_dpi relies on this when no second screen is found.
        If CheckBox3.Checked = True Then
            CheckBox4.Enabled = True
        Else
            CheckBox4.Enabled = False
            CheckBox4.Checked = False

        End If

    End Sub


    ' WINDOWSのバージョンを表示する
    Private Sub Windowsバージョン情報ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("Windowsの内部バージョンは" & OSver.Major & "." & OSver.Minor & "です。" + vbCrLf + "※製品名とは一致しない場合があります。", MsgBoxStyle.Information)
    End Sub

    Private Sub CheckBox4_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox4.CheckedChanged
        ' Checking shows a performance warning; unchecking shows nothing.
        If CheckBox4.Checked = True Then
            MsgBox("このオプションを利用するとＰＣの性能によっては処理落ちする可能性があります。", MsgBoxStyle.Information)
        Else
        End If

    End Sub

    Private Sub 説明書ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 説明書ToolStripMenuItem.Click
        Try
            ' Process.Start opens the file with its associated program, and the relative name is
            ' resolved against the working directory. Any failure to start, such as a missing
            ' file, shows the download hint instead.
            System.Diagnostics.Process.Start("Readme.txt")
        Catch ex As Exception
            MsgBox("ファイル""Readme.txt""が見つかりませんでした。" + vbCrLf + "http://movieoutput.example/ から再度ダウンロードして下さい。", MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Sub CheckBox5_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox5.CheckedChanged
        If CheckBox5.Checked = True Then
            MsgBox("極端に短い動画（５秒以下くらいだとまれに発生します）では再生時間の計算が間に合わず、次に遷移しないことがあります。その際は手動で遷移させて下さい。", MsgBoxStyle.Information)
        Else
        End If
    End Sub

    Private Sub ToolStripMenuItem3_Click_1(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Try
            ' Same pattern as the manual menu, for the help file on codecs.
            System.Diagnostics.Process.Start("flv,ogg等を再生する方法.txt")
        Catch ex As Exception
            MsgBox("ファイル""flv,ogg等を再生する方法.txt""が見つかりませんでした。" + vbCrLf + "http://movieoutput.example/ から再度ダウンロードして下さい。", MsgBoxStyle.Critical)
        End Try

    End Sub
End Class
