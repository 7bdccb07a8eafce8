' Stand-in for the Windows Media Player ActiveX control (AxWMPLib.AxWindowsMediaPlayer and its
' event types). It plays no sound: it keeps the bookkeeping (current media and playlist, play
' state, a clock for the position) and raises the control's events on the UI thread.
Namespace AxWMPLib

    Public Class _WMPOCXEvents_PlayStateChangeEvent
        Public newState As Integer

        Public Sub New(newState As Integer)
            Me.newState = newState
        End Sub
    End Class

    Public Class _WMPOCXEvents_MediaChangeEvent
        Public item As Object

        Public Sub New(item As Object)
            Me.item = item
        End Sub
    End Class

    Public Class _WMPOCXEvents_CurrentItemChangeEvent
        Public pdispMedia As Object

        Public Sub New(pdispMedia As Object)
            Me.pdispMedia = pdispMedia
        End Sub
    End Class

    Public Delegate Sub _WMPOCXEvents_PlayStateChangeEventHandler(sender As Object, e As _WMPOCXEvents_PlayStateChangeEvent)
    Public Delegate Sub _WMPOCXEvents_MediaChangeEventHandler(sender As Object, e As _WMPOCXEvents_MediaChangeEvent)
    Public Delegate Sub _WMPOCXEvents_CurrentItemChangeEventHandler(sender As Object, e As _WMPOCXEvents_CurrentItemChangeEvent)

    Public Class AxWindowsMediaPlayer
        Inherits Control

        Public Event PlayStateChange As _WMPOCXEvents_PlayStateChangeEventHandler
        Public Event MediaChange As _WMPOCXEvents_MediaChangeEventHandler
        Public Event CurrentItemChange As _WMPOCXEvents_CurrentItemChangeEventHandler

        Private ReadOnly _settings As New WMPLib.WMPSettings()
        Private ReadOnly _controls As WMPLib.WMPControls
        Private _cdroms As WMPLib.WMPCdromCollection
        Private _url As String = ""
        Private _playlist As New WMPLib.WMPPlaylist()
        Private _index As Integer = -1
        Private _media As WMPLib.WMPMedia
        Private _state As WMPLib.WMPPlayState = WMPLib.WMPPlayState.wmppsUndefined
        ' The position is basis plus the time the clock has run since play started or seeked.
        Private ReadOnly klok As New Stopwatch()
        Private basis As Double
        ' Checks for the end of the media while playing; a Forms timer, so events come on the UI thread.
        Private WithEvents eindeTimer As New System.Windows.Forms.Timer()

        Public Sub New()
            _controls = New WMPLib.WMPControls(Me)
            BackColor = Color.Black
            ForeColor = Color.White
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
            eindeTimer.Interval = 100
        End Sub

        Public Property uiMode As String = "full"
        Public Property enableContextMenu As Boolean = True
        Public Property stretchToFit As Boolean

        Public ReadOnly Property versionInfo As String
            Get
                ' Gives this assembly's own version number in a fixed text, unlike the real
                ' control, whose versionInfo reports the version of the installed Windows Media
                ' Player.
                Return "AxWMPLib stand-in " & GetType(AxWindowsMediaPlayer).Assembly.GetName().Version.ToString()
            End Get
        End Property

        Public ReadOnly Property settings As WMPLib.WMPSettings
            Get
                Return _settings
            End Get
        End Property

        Public ReadOnly Property Ctlcontrols As WMPLib.WMPControls
            Get
                Return _controls
            End Get
        End Property

        Public ReadOnly Property playState As WMPLib.WMPPlayState
            Get
                Return _state
            End Get
        End Property

        ''' <summary>Nothing until media has been loaded.</summary>
        Public ReadOnly Property currentMedia As WMPLib.WMPMedia
            Get
                Return _media
            End Get
        End Property

        Public ReadOnly Property cdromCollection As WMPLib.WMPCdromCollection
            Get
                If _cdroms Is Nothing Then _cdroms = New WMPLib.WMPCdromCollection()
                Return _cdroms
            End Get
        End Property

        ''' <summary>Setting a URL loads it as a one-item playlist; "" closes the media.</summary>
        Public Property URL As String
            Get
                Return _url
            End Get
            Set(value As String)
                If String.IsNullOrEmpty(value) Then
                    HoudKlokStil(0)
                    _url = ""
                    _playlist = New WMPLib.WMPPlaylist()
                    _index = -1
                    _media = Nothing
                    Invalidate()
                    ZetState(WMPLib.WMPPlayState.wmppsUndefined)
                    Return
                End If
                Dim pl As New WMPLib.WMPPlaylist()
                pl.Add(WMPLib.WMPMedia.VanUrl(value))
                _playlist = pl
                Laad(0, False, _settings.autoStart)
            End Set
        End Property

        ''' <summary>Setting a playlist makes its first item current (and plays it with autoStart).</summary>
        Public Property currentPlaylist As WMPLib.WMPPlaylist
            Get
                Return _playlist
            End Get
            Set(value As WMPLib.WMPPlaylist)
                _playlist = If(value, New WMPLib.WMPPlaylist())
                If _playlist.count > 0 Then
                    Laad(0, True, _settings.autoStart)
                Else
                    HoudKlokStil(0)
                    _index = -1
                    _media = Nothing
                    Invalidate()
                    ZetState(WMPLib.WMPPlayState.wmppsUndefined)
                End If
            End Set
        End Property

        ' ---- work behind Ctlcontrols ----

        Friend Property Positie As Double
            Get
                If _state <> WMPLib.WMPPlayState.wmppsPlaying Then Return basis
                Dim p As Double = basis + klok.Elapsed.TotalSeconds
                If _media IsNot Nothing AndAlso _media.duration > 0 Then p = Math.Min(p, _media.duration)
                Return p
            End Get
            Set(value As Double)
                If _media Is Nothing OrElse Not _media.Leesbaar Then Return
                value = Math.Max(0, value)
                If _media.duration > 0 Then value = Math.Min(value, _media.duration)
                basis = value
                If _state = WMPLib.WMPPlayState.wmppsPlaying Then klok.Restart()
            End Set
        End Property

        Friend Sub Speel()
            If _media Is Nothing OrElse Not _media.Leesbaar Then Return
            If _state = WMPLib.WMPPlayState.wmppsPlaying Then Return
            klok.Restart()
            eindeTimer.Start()
            ZetState(WMPLib.WMPPlayState.wmppsPlaying)
        End Sub

        Friend Sub Pauzeer()
            If _state <> WMPLib.WMPPlayState.wmppsPlaying Then Return
            HoudKlokStil(Positie)
            ZetState(WMPLib.WMPPlayState.wmppsPaused)
        End Sub

        Friend Sub Stoppen()
            If _media Is Nothing OrElse Not _media.Leesbaar Then Return
            HoudKlokStil(0)
            ZetState(WMPLib.WMPPlayState.wmppsStopped)
        End Sub

        ''' <summary>Moves stap items through the current playlist (nothing past either end) and plays.</summary>
        Friend Sub Verspring(stap As Integer)
            Dim i As Integer = _index + stap
            If i >= 0 AndAlso i < _playlist.count Then Laad(i, True, True)
        End Sub

        Friend Sub SpeelItem(m As WMPLib.WMPMedia)
            Dim i As Integer = _playlist.IndexOf(m)
            If i = -1 Then Throw New ArgumentException("The media is not in the current playlist.")
            Laad(i, True, True)
        End Sub

        ' ---- internals ----

        ''' <summary>Makes playlist item i current, raises the change events and plays it if asked.</summary>
        Private Sub Laad(i As Integer, itemEvent As Boolean, spelen As Boolean)
            HoudKlokStil(0)
            _index = i
            _media = _playlist.Item(i)
            _url = _media.sourceURL
            Invalidate()
            If itemEvent Then
                ' Like the real control, the item change is reported after the call that made it returns.
                Dim m As WMPLib.WMPMedia = _media
                BeginInvoke(New Action(Sub() If Not IsDisposed Then RaiseEvent CurrentItemChange(Me, New _WMPOCXEvents_CurrentItemChangeEvent(m))))
            End If
            RaiseEvent MediaChange(Me, New _WMPOCXEvents_MediaChangeEvent(_media))
            If Not _media.Leesbaar Then
                ZetState(WMPLib.WMPPlayState.wmppsUndefined)
            ElseIf spelen Then
                ZetState(WMPLib.WMPPlayState.wmppsTransitioning)
                Speel()
            Else
                ZetState(WMPLib.WMPPlayState.wmppsReady)
            End If
        End Sub

        Private Sub HoudKlokStil(positie As Double)
            eindeTimer.Stop()
            klok.Reset()
            basis = positie
        End Sub

        Private Sub ZetState(nieuw As WMPLib.WMPPlayState)
            If nieuw = _state Then Return
            _state = nieuw
            RaiseEvent PlayStateChange(Me, New _WMPOCXEvents_PlayStateChangeEvent(CInt(nieuw)))
        End Sub

        Private Sub eindeTimer_Tick(sender As Object, e As EventArgs) Handles eindeTimer.Tick
            If _state <> WMPLib.WMPPlayState.wmppsPlaying OrElse _media Is Nothing Then
                eindeTimer.Stop()
                Return
            End If
            Dim duur As Double = _media.duration
            If duur <= 0 OrElse basis + klok.Elapsed.TotalSeconds < duur Then Return
            If _index + 1 < _playlist.count Then
                Laad(_index + 1, True, True)
                Return
            End If
            HoudKlokStil(duur)
            ZetState(WMPLib.WMPPlayState.wmppsMediaEnded)
            ' A handler may already have loaded new media; only then is the stop skipped.
            If _state = WMPLib.WMPPlayState.wmppsMediaEnded Then
                basis = 0
                ZetState(WMPLib.WMPPlayState.wmppsStopped)
            End If
        End Sub

        ''' <summary>The video window: black, with the current media's name in white.</summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            e.Graphics.Clear(Color.Black)
            If _media IsNot Nothing Then
                Using sf As New StringFormat() With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                    e.Graphics.DrawString(_media.getItemInfo("name"), Font, Brushes.White, ClientRectangle, sf)
                End Using
            End If
            MyBase.OnPaint(e)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then eindeTimer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
