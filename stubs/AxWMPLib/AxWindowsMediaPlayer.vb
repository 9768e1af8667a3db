' Plain stand-in for the Windows Media Player ActiveX control, which cannot be had here.
' It loads and plays no audio: it shows the loaded file's name and a Play/Pause button, and while
' it plays its position moves with the clock. Only the members QuranSplitter2 uses are here.
Public Class AxWindowsMediaPlayer
    Inherits UserControl
    Implements System.ComponentModel.ISupportInitialize

    Private ReadOnly playButton As New Button()
    Private ReadOnly infoLabel As New Label()
    Private WithEvents clockTimer As New Timer()
    Private urlValue As String = ""

    Public Property OcxState As AxHost.State

    Public ReadOnly Property Ctlcontrols As New WMPControls()

    Public Sub New()
        playButton.Text = "Play"
        playButton.Dock = DockStyle.Left
        infoLabel.Dock = DockStyle.Fill
        infoLabel.TextAlign = ContentAlignment.MiddleLeft
        Controls.Add(infoLabel)
        Controls.Add(playButton)
        AddHandler playButton.Click, AddressOf playButton_Click
        clockTimer.Interval = 250
        clockTimer.Start()
    End Sub

    Public Property URL As String
        Get
            Return urlValue
        End Get
        Set(ByVal value As String)
            urlValue = value
            Ctlcontrols.stop()
        End Set
    End Property

    Private Sub playButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        If Ctlcontrols.Playing Then Ctlcontrols.pause() Else Ctlcontrols.play()
    End Sub

    Private Sub clockTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles clockTimer.Tick
        playButton.Text = If(Ctlcontrols.Playing, "Pause", "Play")
        infoLabel.Text = IO.Path.GetFileName(urlValue) & "  " & Ctlcontrols.currentPositionString
    End Sub

    Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
    End Sub
End Class

''' <summary>
''' The player's transport: a position in seconds that runs on with the clock while playing.
''' </summary>
Public Class WMPControls
    Private ReadOnly clock As New Diagnostics.Stopwatch()
    Private startPosition As Double

    Public ReadOnly Property Playing As Boolean
        Get
            Return clock.IsRunning
        End Get
    End Property

    Public Property currentPosition As Double
        Get
            Return startPosition + clock.Elapsed.TotalSeconds
        End Get
        Set(ByVal value As Double)
            startPosition = value
            If clock.IsRunning Then clock.Restart() Else clock.Reset()
        End Set
    End Property

    Public ReadOnly Property currentPositionString As String
        Get
            Dim seconds As Long = CLng(Math.Floor(currentPosition))
            Return Format(seconds \ 60, "00") & ":" & Format(seconds Mod 60, "00")
        End Get
    End Property

    Public Sub play()
        clock.Start()
    End Sub

    Public Sub pause()
        startPosition = currentPosition
        clock.Reset()
    End Sub

    Public Sub [stop]()
        startPosition = 0
        clock.Reset()
    End Sub
End Class
