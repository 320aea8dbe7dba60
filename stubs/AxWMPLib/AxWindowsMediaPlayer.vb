' Stand-in for the Windows Media Player ActiveX control (AxWMPLib) and its interop (WMPLib), which
' cannot be had here: there is no COM, and the real control is a renderer. It decodes and shows no
' video. It keeps what a player keeps for the loaded file (state, position, rate) and paints the
' file's name, its state and its position.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace WMPLib

    Public Enum WMPPlayState
        wmppsUndefined = 0
        wmppsStopped = 1
        wmppsPaused = 2
        wmppsPlaying = 3
    End Enum

    Public Class WMPControls
        Private ReadOnly player As AxWMPLib.AxWindowsMediaPlayer

        Friend Sub New(owner As AxWMPLib.AxWindowsMediaPlayer)
            player = owner
        End Sub

        Public Sub play()
            player.SetState(WMPPlayState.wmppsPlaying)
        End Sub

        Public Sub pause()
            player.SetState(WMPPlayState.wmppsPaused)
        End Sub

        ''' <summary>Seconds from the start of the file; a value below 0 is taken as 0.</summary>
        Public Property currentPosition As Double
            Get
                Return player.Position
            End Get
            Set(value As Double)
                player.Rebase(value)
            End Set
        End Property
    End Class

    Public Class WMPSettings
        Private ReadOnly player As AxWMPLib.AxWindowsMediaPlayer
        Private playRate As Double = 1

        Friend Sub New(owner As AxWMPLib.AxWindowsMediaPlayer)
            player = owner
        End Sub

        Public Property autoStart As Boolean = True
        Public Property balance As Integer

        ''' <summary>Playback speed; the time played so far is kept at the old rate.</summary>
        Public Property rate As Double
            Get
                Return playRate
            End Get
            Set(value As Double)
                player.Rebase(player.Position)
                playRate = value
            End Set
        End Property
    End Class

End Namespace

Namespace AxWMPLib

    Public Class AxWindowsMediaPlayer
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly clock As New Diagnostics.Stopwatch
        Private ReadOnly repaint As New Timer With {.Interval = 200}
        Private keptPosition As Double
        Private fileUrl As String = ""
        Private state As WMPLib.WMPPlayState = WMPLib.WMPPlayState.wmppsUndefined

        Public Sub New()
            Ctlcontrols = New WMPLib.WMPControls(Me)
            settings = New WMPLib.WMPSettings(Me)
            BackColor = Color.Black
            ForeColor = Color.White
            DoubleBuffered = True
            ResizeRedraw = True
            AddHandler repaint.Tick, Sub() Invalidate()
        End Sub

        Public Property OcxState As AxHost.State
        Public Property stretchToFit As Boolean
        Public ReadOnly Property Ctlcontrols As WMPLib.WMPControls
        Public ReadOnly Property settings As WMPLib.WMPSettings

        Public ReadOnly Property playState As WMPLib.WMPPlayState
            Get
                Return state
            End Get
        End Property

        ''' <summary>Loads the file at position 0: playing when autoStart is on, else stopped.</summary>
        Public Property URL As String
            Get
                Return fileUrl
            End Get
            Set(value As String)
                fileUrl = value
                Rebase(0)
                SetState(If(settings.autoStart, WMPLib.WMPPlayState.wmppsPlaying, WMPLib.WMPPlayState.wmppsStopped))
            End Set
        End Property

        ''' <summary>The kept position plus the time played since, times the rate.</summary>
        Friend ReadOnly Property Position As Double
            Get
                Return keptPosition + clock.Elapsed.TotalSeconds * settings.rate
            End Get
        End Property

        ''' <summary>Keeps newPosition and counts the time played from now on.</summary>
        Friend Sub Rebase(newPosition As Double)
            Dim running As Boolean = clock.IsRunning
            clock.Reset()
            keptPosition = Math.Max(0, newPosition)
            If running Then clock.Start()
            Invalidate()
        End Sub

        ''' <summary>With no file loaded there is nothing to play or pause.</summary>
        Friend Sub SetState(newState As WMPLib.WMPPlayState)
            If fileUrl = "" Then Exit Sub
            keptPosition = Position
            clock.Reset()
            state = newState
            If state = WMPLib.WMPPlayState.wmppsPlaying Then clock.Start()
            repaint.Enabled = clock.IsRunning
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim text As String = IO.Path.GetFileName(fileUrl) & vbCrLf &
                state.ToString().Substring(5) & " " & Position.ToString("0.000") & " s"
            Using brush As New SolidBrush(ForeColor)
                e.Graphics.DrawString(text, Font, brush, ClientRectangle)
            End Using
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then repaint.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
