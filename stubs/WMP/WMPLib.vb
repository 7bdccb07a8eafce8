' Stand-in for the Windows Media Player type library (WMPLib): the play-state enum and the
' media, playlist, settings, controls and CD-drive objects the player control hands out.
' Nothing is played; tags and lengths are read from the files with TagLibSharp.
Namespace WMPLib

    Public Enum WMPPlayState
        wmppsUndefined = 0
        wmppsStopped = 1
        wmppsPaused = 2
        wmppsPlaying = 3
        wmppsScanForward = 4
        wmppsScanReverse = 5
        wmppsBuffering = 6
        wmppsWaiting = 7
        wmppsMediaEnded = 8
        wmppsTransitioning = 9
        wmppsReady = 10
        wmppsReconnecting = 11
    End Enum

    ''' <summary>One media item: a local file (tags read through TagLib) or a stream URL.</summary>
    Public Class WMPMedia
        Private ReadOnly bron As String
        Private ReadOnly naam As String
        Private ReadOnly titel As String = ""
        Private ReadOnly artiest As String = ""
        Private ReadOnly album As String = ""
        Private ReadOnly bitrate As String = ""
        Private ReadOnly duur As Double
        ''' <summary>False for a local file that is missing or that TagLib cannot read.</summary>
        Friend ReadOnly Leesbaar As Boolean

        ''' <summary>Media for what was given as URL: a stream (scheme://, not file://) or a local path.</summary>
        Friend Shared Function VanUrl(url As String) As WMPMedia
            Dim u As Uri = Nothing
            If url.Contains("://") AndAlso Uri.TryCreate(url, UriKind.Absolute, u) AndAlso Not u.IsFile Then
                Return New WMPMedia(u, url)
            End If
            Dim pad As String = url
            If u IsNot Nothing AndAlso u.IsFile Then pad = u.LocalPath
            Return New WMPMedia(pad, url)
        End Function

        ''' <summary>A stream: named after its last path segment, length 0.</summary>
        Private Sub New(u As Uri, url As String)
            bron = url
            naam = Uri.UnescapeDataString(u.Segments(u.Segments.Length - 1)).TrimEnd("/"c)
            If naam = "" Then naam = url
            Leesbaar = True
        End Sub

        ''' <summary>A local file, known to the player as sourceURL <paramref name="url"/>.</summary>
        Friend Sub New(bestand As String, url As String)
            bron = url
            naam = Path.GetFileNameWithoutExtension(bestand)
            Try
                If Not File.Exists(bestand) Then Return
                Using f As TagLib.File = TagLib.File.Create(bestand)
                    titel = If(f.Tag.Title, "")
                    artiest = If(f.Tag.JoinedPerformers, "")
                    album = If(f.Tag.Album, "")
                    bitrate = (f.Properties.AudioBitrate * 1000).ToString()
                    duur = f.Properties.Duration.TotalSeconds
                End Using
                If titel <> "" Then naam = titel
                Leesbaar = True
            Catch
                Leesbaar = False
            End Try
        End Sub

        Public Function getItemInfo(bstrItemName As String) As String
            Select Case If(bstrItemName, "").ToLowerInvariant()
                Case "name" : Return naam
                Case "title" : Return titel
                Case "artist" : Return artiest
                Case "album" : Return album
                Case "bitrate" : Return bitrate
                Case Else : Return ""
            End Select
        End Function

        Public ReadOnly Property duration As Double
            Get
                Return duur
            End Get
        End Property

        Public ReadOnly Property durationString As String
            Get
                Return Tijd(duur)
            End Get
        End Property

        Public ReadOnly Property sourceURL As String
            Get
                Return bron
            End Get
        End Property

        ''' <summary>Seconds as "mm:ss" (minutes grow past two digits when needed).</summary>
        Friend Shared Function Tijd(seconden As Double) As String
            Dim t As Long = CLng(Math.Floor(Math.Max(0, seconden)))
            Return (t \ 60).ToString("00") & ":" & (t Mod 60).ToString("00")
        End Function
    End Class

    Public Class WMPPlaylist
        Private ReadOnly items As New List(Of WMPMedia)

        Public ReadOnly Property count As Integer
            Get
                Return items.Count
            End Get
        End Property

        ''' <summary>Throws for an index outside the list (the forms rely on that for an empty drive).</summary>
        Public ReadOnly Property Item(lIndex As Integer) As WMPMedia
            Get
                Return items(lIndex)
            End Get
        End Property

        Friend Sub Add(m As WMPMedia)
            items.Add(m)
        End Sub

        Friend Function IndexOf(m As WMPMedia) As Integer
            Dim i As Integer = items.IndexOf(m)
            If i = -1 AndAlso m IsNot Nothing Then i = items.FindIndex(Function(x) x.sourceURL = m.sourceURL)
            Return i
        End Function
    End Class

    Public Class WMPSettings
        Private vol As Integer = 50
        Private bal As Integer

        ''' <summary>0..100; larger or smaller values are clamped.</summary>
        Public Property volume As Integer
            Get
                Return vol
            End Get
            Set(value As Integer)
                vol = Math.Min(100, Math.Max(0, value))
            End Set
        End Property

        ''' <summary>-100 (left) .. 100 (right); clamped.</summary>
        Public Property balance As Integer
            Get
                Return bal
            End Get
            Set(value As Integer)
                bal = Math.Min(100, Math.Max(-100, value))
            End Set
        End Property

        Public Property mute As Boolean
        Public Property autoStart As Boolean = True
        Public Property enableErrorDialogs As Boolean
    End Class

    ''' <summary>The player's transport controls; the work is done by the player control.</summary>
    Public Class WMPControls
        Private ReadOnly speler As AxWMPLib.AxWindowsMediaPlayer

        Friend Sub New(speler As AxWMPLib.AxWindowsMediaPlayer)
            Me.speler = speler
        End Sub

        Public Sub play()
            speler.Speel()
        End Sub

        Public Sub pause()
            speler.Pauzeer()
        End Sub

        Public Sub [stop]()
            speler.Stoppen()
        End Sub

        Public Sub [next]()
            speler.Verspring(1)
        End Sub

        Public Sub previous()
            speler.Verspring(-1)
        End Sub

        Public Sub playItem(pIWMPMedia As WMPMedia)
            speler.SpeelItem(pIWMPMedia)
        End Sub

        ''' <summary>Seconds into the current media; setting it seeks.</summary>
        Public Property currentPosition As Double
            Get
                Return speler.Positie
            End Get
            Set(value As Double)
                speler.Positie = value
            End Set
        End Property

        ''' <summary>"mm:ss", or "" when there is no media.</summary>
        Public ReadOnly Property currentPositionString As String
            Get
                If speler.currentMedia Is Nothing Then Return ""
                Return WMPMedia.Tijd(speler.Positie)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The CD drives: one per folder in the TALSATO_CDROM environment variable (folders separated
    ''' by Path.PathSeparator); none without it.
    ''' </summary>
    Public Class WMPCdromCollection
        Private ReadOnly drives As New List(Of WMPCdrom)

        Friend Sub New()
            Dim mappen As String = Environment.GetEnvironmentVariable("TALSATO_CDROM")
            If String.IsNullOrEmpty(mappen) Then Return
            For Each map As String In mappen.Split(Path.PathSeparator)
                If map <> "" Then drives.Add(New WMPCdrom(map, drives.Count))
            Next
        End Sub

        Public ReadOnly Property count As Integer
            Get
                Return drives.Count
            End Get
        End Property

        Public ReadOnly Property Item(lIndex As Integer) As WMPCdrom
            Get
                Return drives(lIndex)
            End Get
        End Property
    End Class

    ''' <summary>A CD drive backed by a folder: its audio files are the disc's tracks.</summary>
    Public Class WMPCdrom
        Private ReadOnly map As String
        Private ReadOnly nummer As Integer
        Private open As Boolean
        Private schijf As WMPPlaylist

        Friend Sub New(map As String, nummer As Integer)
            Me.map = map
            Me.nummer = nummer
            schijf = LeesSchijf()
        End Sub

        Public ReadOnly Property driveSpecifier As String
            Get
                Return map
            End Get
        End Property

        ''' <summary>The disc's tracks; empty while the tray is open.</summary>
        Public ReadOnly Property Playlist As WMPPlaylist
            Get
                If open Then Return New WMPPlaylist()
                Return schijf
            End Get
        End Property

        ''' <summary>Opens the tray (no disc) or closes it again (the folder is read anew).</summary>
        Public Sub eject()
            open = Not open
            If Not open Then schijf = LeesSchijf()
        End Sub

        Private Function LeesSchijf() As WMPPlaylist
            Dim pl As New WMPPlaylist()
            If Not Directory.Exists(map) Then Return pl
            Dim soorten() As String = {".mp3", ".wma", ".wav", ".mid"}
            Dim bestanden As New List(Of String)
            For Each f As String In Directory.GetFiles(map)
                If Array.IndexOf(soorten, Path.GetExtension(f).ToLowerInvariant()) >= 0 Then bestanden.Add(f)
            Next
            bestanden.Sort(Function(a, b) String.Compare(Path.GetFileName(a), Path.GetFileName(b), StringComparison.OrdinalIgnoreCase))
            For i As Integer = 0 To bestanden.Count - 1
                pl.Add(New WMPMedia(bestanden(i), "wmpcd://" & nummer & "/" & (i + 1)))
            Next
            Return pl
        End Function
    End Class
End Namespace
