' Playback side of the player form: it hosts a hidden media player control, opens the file or
' address typed in TxtOpen, steps forward and back through folder files, playlist entries or CD
' tracks, and keeps the toolbar, seek bar and time label in line with the player on each timer
' tick. The shared flags disc and Playlist choose which source the next and previous buttons act
' on, and OpenBestand puts all of them back to folder mode. SpecInfo and Info read details of the
' current media and fall back to empty or placeholder text when a read fails. Dialogs set
' subvenster to True while they are open and clear it afterwards.
Imports System.IO
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports BeldeRex
Partial Public Class FrmPLayer
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Volume window opened from the volume toolbar button; WithEvents lets this form handle its
    ''' events.
    ''' </summary>
    Private WithEvents frVC As FrmVC
    Private d As OpenFileDialog

    ''' <summary>
    ''' Adds the player to the form but hides it and turns off its context menu, error dialogs and
    ''' built-in UI, so the toolbar is the only way to control playback.
    ''' </summary>
    Private Sub MaakMPLay()
        Try
            Controls.Add(wmp)
            wmp.Visible = False
            wmp.enableContextMenu = False
            ' Every setting shares one Try, so an exception here skips all the settings after it.
            wmp.settings.volume = Integer.MaxValue
            wmp.settings.autoStart = True
            wmp.settings.enableErrorDialogs = False
            wmp.uiMode = "none"
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OpenBestand()
        Try
            ' A rooted path is a local file, for example "C:\muziek\a.mp3" or "/muziek/a.mp3".
            ' Anything else goes straight to the player without an extension check.
            If IO.Path.IsPathRooted(TxtOpen.Text) Then
                ' Only the last three characters are checked, lowercased, so "Song.MP3" passes as
                ' "mp3" while "clip.mpeg" gives "peg" and is refused.
                Dim aa As String = LCase(Microsoft.VisualBasic.Right(TxtOpen.Text, 3))
                If aa = "mp3" Or aa = "wma" Or aa = "wav" Or aa = "mid" Then
                    wmp.URL = TxtOpen.Text
                ElseIf aa = "mpg" Or aa = "avi" Or aa = "wmv" Then
                    wmp.URL = TxtOpen.Text
                Else
                    MessageBox.Show("Je probeert een niet ondersteund bestand te openen!", "MicroSE Player.RENVOBEX", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else '*** Als het een bestand is op het Internet!
                wmp.URL = TxtOpen.Text
            End If
            ' These resets run even when the extension was refused, so a refused file still leaves
            ' CD and playlist mode and resets the title.
            disc = False
            Playlist = False
            volgende = False
            Me.Text = "MicroSE Player.RENVOBEX"
            ChkCDSpeler.Checked = False
        Catch
            MessageBox.Show("Het openen van het bestand is mislukt", "MicroSE Player.RENVOBEX", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Public Sub SluitNicon()
        nicon.Visible = False
    End Sub

    ''' <summary>
    ''' Shows the file browser, starting in folder bboxpd. On OK it copies the chosen file into
    ''' TxtOpen and returns "Ok"; on any other result it returns Nothing. Both paths dispose the
    ''' dialog and clear subvenster.
    ''' </summary>
    Public Function Openvenster() As String
        subvenster = True
        Dim frBlader As New FrmBlader

        frBlader.map = bboxpd
        If frBlader.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            TxtOpen.Text = frBlader.bestand
            frBlader.Dispose()
            subvenster = False
            Return "Ok"
        Else
            frBlader.Dispose()
            subvenster = False
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Select Case uses the lowercased type, but the bitrate and default branches pass type to
    ''' getItemInfo as the caller spelled it.
    ''' </summary>
    Public Function SpecInfo(ByVal type As String) As String
        Dim getal As Double
        Select Case LCase(type)
            Case "bitrate"
                Try
                    ' The attribute holds bits per second, so "128000" becomes 128 and the result
                    ' is "128 Kbps". CDbl follows the current culture.
                    getal = CDbl(wmp.currentMedia.getItemInfo(type))
                    getal /= 1000
                    Return getal & " Kbps"
                Catch
                    Return ""
                End Try
            Case "lengte"
                Try
                    Return wmp.currentMedia.durationString
                Catch
                    Return ""
                End Try
            Case "positie"
                Try
                    Return wmp.Ctlcontrols.currentPositionString
                Catch
                    Return ""
                End Try
            Case "resterend"
                Try
                    Return "-" & TijdOver(wmp)
                Catch
                End Try
            ' Any other name is passed straight to the player as an attribute name; if the read
            ' fails, the tl text "obkd" is returned.
            Case Else
                Try
                    Return wmp.currentMedia.getItemInfo(type)
                Catch
                    Return tl.Waarde("obkd")
                End Try
        End Select
    End Function

    ''' <summary>
    ''' With ATA alone it returns name and artist on two lines with the current position, for
    ''' example "Song" + newline + "Band (01:23)". With ATA and ATO it shows the remaining time
    ''' instead. ATO without ATA is ignored. Otherwise it returns "name - artist", adds the bitrate
    ''' except in CD mode, and puts the album on a new line when there is one. Empty name or artist
    ''' becomes the tl text "obkd". Any failure returns Nothing.
    ''' </summary>
    Public Function Info(Optional ByVal ATA As Boolean = False, Optional ByVal ATO As Boolean = False) As String 'ATA = Artiest - Titel.
        Try
            Dim naam As String = wmp.currentMedia.getItemInfo("name")
            If naam = "" Then naam = tl.Waarde("obkd")
            Dim artiest As String = wmp.currentMedia.getItemInfo("artist")
            If artiest = "" Then artiest = tl.Waarde("obkd")
            Dim album As String = wmp.currentMedia.getItemInfo("album")
            If album <> "" Then album = vbCrLf & album
            Dim positie As String = wmp.Ctlcontrols.currentPositionString
            If positie = "" Then positie = "00:00"
            If ATA = True And ATO = False Then Return naam & vbCrLf & artiest & " (" & positie & ")"
            If (ATA = True And ATO = True) Then Return naam & vbCrLf & artiest & " (" & TijdOver(wmp) & ")"
            If disc = False Then
                Dim bitrate As Double = wmp.currentMedia.getItemInfo("bitrate")
                bitrate /= 1000
                Return naam & " - " & artiest & " (" & bitrate & " Kbps)" & album
            Else
                Return naam & " - " & artiest & album
            End If
        Catch

        End Try
    End Function

    ''' <summary>
    ''' Folder mode is checked first, then CD, then playlist. In folder mode every selection is
    ''' cleared, the next index is selected, and SIn is read back from the list so it follows what
    ''' was actually selected.
    ''' </summary>
    Private Sub VolgendNummer()
        If disc = False And Playlist = False Then
            Try
                ' At the last item SIn becomes Count, so the selection below goes past the end, as
                ' it does when a type filter left fewer files. The Catch ignores the resulting
                ' error, and the Finally still clears volgende.
                If SIn + 1 = FBestand.Items.Count Then SIn = FBestand.Items.Count
                For n As Integer = 0 To FBestand.Items.Count - 1
                    FBestand.SetSelected(n, False)
                Next
                FBestand.SetSelected(SIn + 1, True)
                SIn = FBestand.SelectedIndex
                OpenBestand()
            Catch
            Finally
                volgende = False
            End Try
        ElseIf disc = True Then
            ' In CD mode the player's own track list moves forward.
            wmp.Ctlcontrols.next()
        ElseIf Playlist = True Then
            If willekeurig = False Then
                LBP.SelectedIndex = SinPL + 1
            Else
                ' Shuffle draws an index from 0 to Count - 1 and draws again until it differs from
                ' the current one. With a single item the loop stops after the first draw.
                Dim Wi As Integer
                ' Reseeds Rnd from the system timer, so each shuffle follows a different order.
                Randomize()
                Do
                    Wi = Int(LBP.Items.Count * Rnd())
                Loop Until Wi <> SinPL Or LBP.Items.Count = 1
                LBP.SelectedIndex = Wi
            End If
            OpenPLBestand()
        End If
    End Sub

    ''' <summary>
    ''' At the first item SIn stays 0, so selecting index -1 raises. Because every item was already
    ''' deselected, the Catch leaves the list with nothing selected and the current file keeps
    ''' playing.
    ''' </summary>
    Private Sub VorigNummer()
        If disc = False And Playlist = False Then
            Try
                If SIn - 1 < 0 Then SIn = 0
                For n As Integer = 0 To FBestand.Items.Count - 1
                    FBestand.SetSelected(n, False)
                Next
                FBestand.SetSelected(SIn - 1, True)
                SIn = FBestand.SelectedIndex
                OpenBestand()
            Catch
            End Try
        ElseIf disc = True Then
            wmp.Ctlcontrols.previous()
        ElseIf Playlist = True Then
            LBP.SelectedIndex = SinPL - 1
            OpenPLBestand()
        End If
    End Sub
    ''' <summary>
    ''' Lists each CD drive by its drive specifier and selects the first one.
    ''' </summary>
    Private Sub laadcd()
        Try
            CmBCD.Items.Clear()
            For n As Integer = 0 To wmp.cdromCollection.count - 1
                CmBCD.Items.Add(wmp.cdromCollection.Item(n).driveSpecifier)
            Next
            ' With no CD drive this throws, and the Catch shows the no-CD text in the track list.
            CmBCD.SelectedIndex = 0
        Catch
            CDOpenen()
        End Try
    End Sub


    ''' <summary>
    ''' Fills LstPL with one entry per track on the selected drive, such as "trck 01", "trck 02",
    ''' using the "00" format.
    ''' </summary>
    Public Sub CDOpenen()
        LstPL.Items.Clear()
        Try
            ' A disc counts as an audio CD only when its first track URL starts with "wmpcd".
            ' Otherwise Err.Raise jumps to the Catch, the same path taken when there is no drive,
            ' no disc or no selected drive.
            If Microsoft.VisualBasic.Left(wmp.cdromCollection.Item(CmBCD.SelectedIndex).Playlist.Item(0).sourceURL, 5) <> "wmpcd" Then Err.Raise(0)
            For n As Integer = 0 To wmp.cdromCollection.Item(CmBCD.SelectedIndex).Playlist.count - 1
                LstPL.Items.Add(tl.Waarde("trck") & " " & Format(n + 1, "00"))
            Next
            LstPL.SelectedIndex = 0
            ChkCDSpeler.Enabled = True
            LstPL.Enabled = True
        Catch
            ' On failure, CD playback is switched off and disabled, and the list shows only the tl
            ' text "gcdg".
            ChkCDSpeler.Enabled = False
            ChkCDSpeler.Checked = False
            LstPL.Items.Add(tl.Waarde("gcdg"))
            LstPL.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' arg(0) is the program's own path, so Case 1 means exactly one argument was passed.
    ''' </summary>
    Private Sub LaadSpeellijst() 'Via de Shell systeem.
        Dim E As String, arg() As String = System.Environment.GetCommandLineArgs, plst As String
        Select Case arg.Length - 1
            Case 1
                ' A single argument ending in "msepl" opens as a playlist. Otherwise only mp3, mid,
                ' wma and wav are added; video files are left out.
                E = LCase(Microsoft.VisualBasic.Right(arg(1), 5))
                If E = "msepl" Then
                    openplaylist(arg(1))
                Else
                    ' With one argument arg.Length - 1 is 1, so this reads the same argument as
                    ' arg(1).
                    plst = LCase(Microsoft.VisualBasic.Right(arg(arg.Length - 1), 3))
                    If plst = "mp3" Or plst = "mid" Or plst = "wma" Or plst = "wav" Then
                        LBP.Items.Add(arg(1))
                    End If
                End If
            Case Else
                ' This loop starts at 0 and so also checks the program path, which is added only
                ' if that path ends in one of the four audio extensions. With no arguments, only
                ' that path is checked.
                For q As Integer = 0 To arg.Length - 1
                    plst = LCase(Microsoft.VisualBasic.Right(arg(q), 3))
                    If plst = "mp3" Or plst = "mid" Or plst = "wma" Or plst = "wav" Then
                        LBP.Items.Add(arg(q))
                    End If
                Next
        End Select
    End Sub

    ''' <summary>
    ''' When TxtOpen still holds the file selected in the folder list, SIn takes that index so next
    ''' and previous continue from it. Text typed by hand or picked in the browser sets VeranderMap
    ''' instead.
    ''' </summary>
    Private Sub knpOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles knpOpen.Click
        If TxtOpen.Text = FBestand.Path & IO.Path.DirectorySeparatorChar & FBestand.FileName Then
            VeranderMap = False
            SIn = FBestand.SelectedIndex
        Else
            VeranderMap = True
        End If
        OpenBestand()
    End Sub

    Private Sub mnAfsluiten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnAfsluiten.Click
        Close()
    End Sub

    ''' <summary>
    ''' The file is opened only when the browser closed with OK.
    ''' </summary>
    Private Sub ctmBlader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmBlader.Click
        If Openvenster() = "Ok" Then OpenBestand()
    End Sub

    Private Sub ctmOpenen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmOpenen.Click
        OpenBestand()
    End Sub

    ''' <summary>
    ''' The main menu items reuse the context menu handlers, so both menus behave the same.
    ''' </summary>
    Private Sub mnBBlader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnBBlader.Click
        ctmBlader_Click(sender, e)
    End Sub

    Private Sub MnBOpenen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnBOpenen.Click
        ctmOpenen_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Checked is read before it is flipped by hand here. A checked item shrinks the form to
    ''' Grootte2 and hides the explorer tabs; an unchecked one grows it to Grootte1 and shows them.
    ''' vw mirrors the new state.
    ''' </summary>
    Private Sub mnVerken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnVerken.Click
        groter = mnVerken.Checked
        If groter = True Then
            Height = Grootte2
            TCVerkenCD.Visible = False
            mnVerken.Checked = False
            vw = False
        Else
            Height = Grootte1
            mnVerken.Checked = True
            TCVerkenCD.Visible = True
            vw = True
        End If
    End Sub

    ''' <summary>
    ''' The settings dialog gets the same tl text source. Only on OK does the tray icon follow si
    ''' and the form texts get reloaded through ZetTaal.
    ''' </summary>
    Private Sub MnBInstel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnBInstel.Click
        subvenster = True
        Dim nw As New FrmInstel
        nw.tl = tl
        If nw.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            nicon.Visible = si
            ZetTaal()
        End If
        nw.Dispose()
        subvenster = False
    End Sub

    ''' <summary>
    ''' Both menu items toggle one FrmKPlayer window, and ewb records whether this form has it open.
    ''' </summary>
    Private Sub mnWEWB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnWerkbalk.Click, mnWEWB.Click
        If ewb = False Then
            frewb = New FrmKPlayer
            frewb.Show()
            ewb = True
        Else
            frewb.Close()
            ewb = False
        End If
    End Sub

    Private Sub MnWeergave_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnWeergave.Popup
        reg.type = BeldeRex.Register.regtypes.LocalMachine
        ' Reads "Geopend" under mserk\Systeem in the local machine registry, defaulting to "Nee".
        ' When it reads "Ja" and this form has not opened the window itself, both menu entries for
        ' it are disabled and unchecked.
        If reg.InstellingOpenen(mserk & "\Systeem", "Geopend", "Nee") = "Ja" And ewb = False Then
            Me.mnWEWB.Enabled = False
            Me.mnWEWB.Checked = False
            Me.mnWerkbalk.Enabled = False
            Me.mnWerkbalk.Checked = False
        Else
            Me.mnWEWB.Enabled = True
            Me.mnWerkbalk.Enabled = True
        End If
        ' The bar entries are hidden only on the Win32Windows platform, and only when the reported
        ' version compares below "5.0".
        If winver.WindowsVersie(False, True) < "5.0" And Environment.OSVersion.Platform = PlatformID.Win32Windows Then
            mnBalkje.Visible = False
            mnWBar001.Visible = False
        End If
        mnBalkje.Checked = balkje
        mnWEWB.Checked = ewb
    End Sub

    ''' <summary>
    ''' The About box copies TopMost so it is not hidden behind a player kept on top.
    ''' </summary>
    Private Sub mnHOver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnHOver.Click
        subvenster = True
        Dim F As New FrmOver
        F.TopMost = TopMost
        mnMicroSE.Checked = True
        F.tl = tl
        F.ShowDialog()
        F.Dispose()
        subvenster = False
    End Sub

    Private Sub TB_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles TB.ButtonClick
        ' Buttons are told apart by their Tag text, so a new toolbar button needs a matching Case
        ' here.
        Select Case e.Button.Tag
            Case "open"
                If Openvenster() = "Ok" Then OpenBestand()
            Case "afspelen"
                wmp.Ctlcontrols.play()
            Case "pauze"
                wmp.Ctlcontrols.pause()
            Case "stop"
                wmp.Ctlcontrols.stop()
            Case "bovenaan"
                ' Pushed has already changed by the time of the click. The image, TopMost and ba
                ' all follow it.
                If TBBBovenaan.Pushed = True Then
                    TBBBovenaan.ImageIndex = 5
                    TopMost = True
                    ba = True
                Else
                    TBBBovenaan.ImageIndex = 4
                    TopMost = False
                    ba = False
                End If
            Case "Verkenner"
                mnVerken_Click(sender, e)
            Case "Vorig"
                VorigNummer()
            Case "Volgende"
                VolgendNummer()
            Case "kv"
                ' The mini player replaces this form on screen; kv records that the main form was
                ' hidden for it.
                frMP = New FrmMiniPlayer
                frMP.Show()
                Me.Hide()
                kv = True
            Case "volume"
                frVC = New FrmVC(tl)
                ' doeniets is True only while waarde and stil are loaded from the player, and it
                ' is cleared before the window is shown at the mouse cursor.
                frVC.doeniets = True
                frVC.TopMost = TopMost
                frVC.Location = New Point(Cursor.Position.X, Cursor.Position.Y)
                frVC.waarde = wmp.settings.volume
                frVC.stil = wmp.settings.mute
                frVC.doeniets = False
                frVC.Show()
        End Select
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            Select Case wmp.playState
                ' While playing, Pause takes the place of Play; paused and stopped show Play, and
                ' only paused keeps Stop enabled.
                Case WMPLib.WMPPlayState.wmppsPlaying
                    TBBAfspelen.Visible = False
                    TBBPauze.Visible = True
                    TBBPauze.Enabled = True
                    TBBStop.Enabled = True
                Case WMPLib.WMPPlayState.wmppsStopped, WMPLib.WMPPlayState.wmppsReady
                    TBBAfspelen.Visible = True
                    TBBAfspelen.Enabled = True
                    TBBPauze.Visible = False
                    TBBStop.Enabled = False
                Case WMPLib.WMPPlayState.wmppsPaused
                    TBBAfspelen.Visible = True
                    TBBAfspelen.Enabled = True
                    TBBPauze.Visible = False
                    TBBStop.Enabled = True
                Case WMPLib.WMPPlayState.wmppsUndefined
                    TBBAfspelen.Enabled = False
                    TBBPauze.Visible = False
                    TBBStop.Enabled = False

            End Select
            ' EeN and LN disable Previous and Next at the ends of the folder list outside CD mode.
            ' In playlist mode these buttons are left as they are.
            If Playlist = False Then
                If EeN = True And disc = False Then
                    TBBVorig.Enabled = False
                Else
                    TBBVorig.Enabled = True
                End If
                If LN = True And disc = False Then
                    TBBVolgende.Enabled = False
                Else
                    TBBVolgende.Enabled = True
                End If
            End If
            TBBVerken.Pushed = mnVerken.Checked
            TBBVerken.Enabled = mnVerken.Enabled
            If wmp.settings.mute = True Then
                TbBVol.ImageIndex = 12
            Else
                TbBVol.ImageIndex = 11
            End If
            ' Maximum comes from the media duration in seconds. With no media, or a position past
            ' the maximum, an exception skips the rest of this tick, including the time label.
            HSBZoek.Maximum = wmp.currentMedia.duration
            HSBZoek.Value = wmp.Ctlcontrols.currentPosition
            If resterend = False Then
                lblTijd.Text = frepl.SpecInfo("Positie")
                If lblTijd.Text = "" Then
                    lblTijd.Text = "00:00"
                    Exit Sub
                End If
            Else
                lblTijd.Text = frepl.SpecInfo("Resterend")
                ' SpecInfo returns just "-" when TijdOver returns empty text, and that is shown as
                ' "-00:00".
                If lblTijd.Text = "-" Then lblTijd.Text = "-00:00"
            End If
        Catch
        End Try
    End Sub

End Class
