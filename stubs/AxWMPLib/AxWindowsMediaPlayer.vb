' Stand-in for Windows Media Player's ActiveX control (AxWMPLib.AxWindowsMediaPlayer). There is no
' COM here and a media renderer is not rebuilt: this control keeps a playing clock for the file set
' in URL, reads its length with TagLibSharp, and paints the file's name and position.
Namespace AxWMPLib

    Public Class AxWindowsMediaPlayer
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private ReadOnly _controls As New PlayerControls(Me)
        Private ReadOnly repaint As New Timer With {.Interval = 500}
        Private _url As String = ""
        Private _media As New PlayerMedia(0)

        Public Sub New()
            BackColor = Color.Black
            ForeColor = Color.White
            DoubleBuffered = True
            AddHandler repaint.Tick, Sub() Invalidate()
        End Sub

        Public Property OcxState As AxHost.State

        ''' <summary>Setting it opens that file and starts playing it from the beginning.</summary>
        Public Property URL As String
            Get
                Return _url
            End Get
            Set(value As String)
                _url = value
                _media = New PlayerMedia(ReadDuration(value))
                _controls.stop()
                _controls.play()
            End Set
        End Property

        Public ReadOnly Property Ctlcontrols As PlayerControls
            Get
                Return _controls
            End Get
        End Property

        Public ReadOnly Property currentMedia As PlayerMedia
            Get
                Return _media
            End Get
        End Property

        ' Length in seconds; 0 where the file can't be read or its format is not known.
        Private Shared Function ReadDuration(path As String) As Double
            Try
                Using file = TagLib.File.Create(path)
                    Return file.Properties.Duration.TotalSeconds
                End Using
            Catch ex As Exception
                Return 0
            End Try
        End Function

        Friend Sub PlayingChanged(playing As Boolean)
            repaint.Enabled = playing
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _url = "" Then Return
            Dim text As String = IO.Path.GetFileName(_url) & vbCrLf &
                TimeSpan.FromSeconds(Math.Floor(_controls.currentPosition)).ToString() & " / " &
                TimeSpan.FromSeconds(Math.Floor(_media.duration)).ToString()
            Using brush As New SolidBrush(ForeColor)
                e.Graphics.DrawString(text, Font, brush, ClientRectangle,
                                      New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center})
            End Using
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then repaint.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Play, pause and stop; the position runs with a clock while playing.</summary>
    Public Class PlayerControls
        Private ReadOnly owner As AxWindowsMediaPlayer
        Private ReadOnly clock As New Diagnostics.Stopwatch()

        Friend Sub New(owner As AxWindowsMediaPlayer)
            Me.owner = owner
        End Sub

        ''' <summary>Seconds from the start of the file; held on pause, back to 0 on stop.</summary>
        Public ReadOnly Property currentPosition As Double
            Get
                Return clock.Elapsed.TotalSeconds
            End Get
        End Property

        Public Sub play()
            clock.Start()
            owner.PlayingChanged(True)
        End Sub

        Public Sub pause()
            clock.Stop()
            owner.PlayingChanged(False)
        End Sub

        Public Sub [stop]()
            clock.Reset()
            owner.PlayingChanged(False)
        End Sub
    End Class

    Public Class PlayerMedia
        Private ReadOnly _duration As Double

        Friend Sub New(duration As Double)
            _duration = duration
        End Sub

        ''' <summary>Length in seconds, 0 where it can't be told.</summary>
        Public ReadOnly Property duration As Double
            Get
                Return _duration
            End Get
        End Property
    End Class

    ''' <summary>The player's key press event data; Form2 names the type only.</summary>
    Public Class _WMPOCXEvents_KeyPressEvent
    End Class
End Namespace
