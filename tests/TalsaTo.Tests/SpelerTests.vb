Imports WMPLib

''' <summary>
''' Opening files and addresses, playing, the explorer and playlist tabs and the
''' playlist check.
''' </summary>
Public Class SpelerTests
    Implements IDisposable

    ''' <summary>
    ''' The dialogs answered, closed but not disposed by the program: Mono's finalizer would reach
    ''' their disposed owner at unload and break the run, so each test disposes them itself.
    ''' </summary>
    Private ReadOnly dialogen As New List(Of Form)
    ''' <summary>
    ''' Short names for the three Windows Media Player states that the asserts compare against.
    ''' </summary>
    Private Const Speelt As WMPPlayState = WMPPlayState.wmppsPlaying, Pauze As WMPPlayState = WMPPlayState.wmppsPaused, Gestopt As WMPPlayState = WMPPlayState.wmppsStopped
    ''' <summary>
    ''' Holds the exception from a failed dialog answer in Dialoog; a later failure overwrites an
    ''' earlier one. Dispose rethrows it wrapped, so the test still fails after the dialog was
    ''' closed to let it go on.
    ''' </summary>
    Private fout As Exception

    Public Sub New()
        ' xUnit builds a new instance for each Fact, so this runs once before every test.
        VerseInstellingen()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Each form that Dialoog recorded is disposed here, whether its answer passed or failed.
        OpUI(Sub() dialogen.ForEach(Sub(f) f.Dispose()))
        Opruimen()
        ' The rethrow comes last, so the dialogs are disposed and Opruimen runs even when an
        ' answer failed.
        If fout IsNot Nothing Then Throw New Exception("Answering a dialog failed", fout)
    End Sub

    <Fact>
    Public Sub Bladeren_opent_een_audiobestand_uit_een_map_en_een_onbekend_type_geeft_een_fout()
        ' Two Opens in one dialog: the first enters the Muziek folder, and the second, with a file
        ' selected, closes it. Then the main window's own Open refuses a .txt and plays an MP3.
        Dim speler As FrmPLayer = NieuweSpeler()
        Dim map As String = NieuweMap()
        Dim muziek As String = Path.Combine(map, "Muziek")
        Directory.CreateDirectory(muziek)
        Dim lied As String = MaakMp3(muziek, "lied.mp3", "Lied", "Zanger", 20)
        Dim tekst As String = Path.Combine(muziek, "tekst.txt")
        File.WriteAllText(tekst, "geen muziek")
        ' Points the browse dialog at the new temporary folder, so Kies finds "Muziek" among its
        ' items.
        OpUI(Sub() Systeem.bboxpd = map)

        Dim audio As String() = Nothing, video As String() = Nothing
        ' The answer is registered before the menu click that shows the dialog.
        Dialoog("FrmBlader", Sub(f)
            Dim b As FrmBlader = CType(f, FrmBlader)
            Kies(b.bb, "Muziek")
            b.knpOpenen.PerformClick()
            ' Filter index 2 is expected to list nothing and index 1 only the MP3, so tekst.txt is
            ' never listed.
            b.cmbType.SelectedIndex = 2
            video = Namen(b.bb)
            b.cmbType.SelectedIndex = 1
            audio = Namen(b.bb)
            Kies(b.bb, "lied.mp3")
            b.knpOpenen.PerformClick()
        End Sub)
        OpUI(Sub() speler.mnBBlader.PerformClick())

        Assert.Equal(New String() {}, video)
        Assert.Equal(New String() {"lied.mp3"}, audio)
        Assert.Equal(lied, OpUI(Function() speler.TxtOpen.Text))
        Assert.Equal(lied, OpUI(Function() speler.wmp.URL))
        Assert.Equal(Speelt, OpUI(Function() speler.wmp.playState))

        ' A text file typed into the main window is refused; an MP3 plays.
        Dim melding(0) As String
        ' The one-element array lets the answer write the message text back for the assert; OK
        ' closes the box.
        Bericht(DialogResult.OK, melding)
        OpUI(Sub()
            speler.TxtOpen.Text = tekst
            speler.MnBOpenen.PerformClick()
        End Sub)
        Assert.Equal("Je probeert een niet ondersteund bestand te openen!", melding(0))
        ' After the refusal the previous file is still loaded.
        Assert.Equal(lied, OpUI(Function() speler.wmp.URL))
        ' ander lies in the top folder, not in Muziek, so any path typed in is accepted.
        Dim ander As String = MaakMp3(map, "ander.mp3", "Ander", "Zanger", 20)
        OpUI(Sub()
            speler.TxtOpen.Text = ander
            speler.MnBOpenen.PerformClick()
        End Sub)
        Assert.Equal(ander, OpUI(Function() speler.wmp.URL))
        Assert.Equal(Speelt, OpUI(Function() speler.wmp.playState))
    End Sub

    <Fact>
    Public Sub Bladeren_omhoog_stopt_bij_de_hoogste_map_en_de_weergave_blijft_bewaard()
        ' Walks up to the root with the dialog's up button, switches to list view and cancels. A
        ' second dialog must then open at that root in list view.
        Dim speler As FrmPLayer = NieuweSpeler()
        Dim map As String = NieuweMap()
        OpUI(Sub()
            Systeem.bboxpd = map
            Systeem.bboxwt = 0
            ' Emptied so the assert after the cancel shows that nothing was filled in.
            speler.TxtOpen.Text = ""
        End Sub)
        Dim paden As New List(Of String)
        Dim omhoog As Boolean = True
        Dialoog("FrmBlader", Sub(f)
            Dim b As FrmBlader = CType(f, FrmBlader)
            ' The cap of 50 steps ends the loop even if the button never turns off; the assert on
            ' omhoog then fails instead of the test hanging.
            Do While b.tbbOmhoog.Enabled AndAlso paden.Count < 50
                ' Calls the toolbar handler by name with the up button, as a click on it would.
                Roep(b, "tbOpenen_ButtonClick", b.tbOpenen, New ToolBarButtonClickEventArgs(b.tbbOmhoog))
                ' The location is recorded after each step, so the last entry is where the walk
                ' stopped.
                paden.Add(b.cmbLocatie.Text)
            Loop
            omhoog = b.tbbOmhoog.Enabled
            b.mnLst.PerformClick()
            ' Cancel, so TxtOpen keeps the empty text set above.
            b.knpAnnuleren.PerformClick()
        End Sub)
        OpUI(Sub() speler.mnBBlader.PerformClick())
        Assert.False(omhoog)
        Assert.Equal(Path.GetPathRoot(map), paden.Last())
        Assert.Equal("", OpUI(Function() speler.TxtOpen.Text))

        ' The next dialog opens where the last one ended, in list view.
        Dim weergave As BeldeRex.Controls.Bladerbox.WeergaveType
        ' Both values are read inside the second dialog and checked after it closes.
        Dim pad As String = Nothing
        Dialoog("FrmBlader", Sub(f)
            Dim b As FrmBlader = CType(f, FrmBlader)
            weergave = b.bb.Weergave
            pad = b.bb.pad
            b.knpAnnuleren.PerformClick()
        End Sub)
        OpUI(Sub() speler.mnBBlader.PerformClick())
        Assert.Equal(BeldeRex.Controls.Bladerbox.WeergaveType.Lijststijl, weergave)
        Assert.Equal(Path.GetPathRoot(map), pad)
    End Sub


    <Fact>
    Public Sub URL_openen_bewaart_de_geschiedenis_en_speelt_het_adres()
        ' The URL dialog lists the stored history and enables OK only for an address. It stores
        ' the played address and, in a second dialog, clears the history after a Yes.
        Dim speler As FrmPLayer = NieuweSpeler()
        Dim map As String = NieuweMap()
        Dim lied As String = MaakMp3(map, "lied.mp3", "Lied", "Zanger")
        ' The history file in the application folder, one address per line, starts with one old
        ' address.
        Dim ges As String = Path.Combine(Systeem.AppPad(), "ges.renvobex")
        File.WriteAllLines(ges, New String() {"http://radio.example/oud.mp3"})
        Const adres As String = "http://radio.example/stroom"

        Dim geschiedenis As String() = Nothing
        Dim ok As New List(Of Boolean)
        Dim gekozen As String = Nothing
        Dialoog("FrmURL", Sub(f)
            Dim u As FrmURL = CType(f, FrmURL)
            geschiedenis = u.cmbURL.Items.Cast(Of Object)().Select(Function(o) CStr(o)).ToArray()
            ' Three texts in turn, empty, a local .txt path and an http address, give the first
            ' three OK states: False, False, True.
            For Each t As String In New String() {"", Path.Combine(map, "tekst.txt"), adres}
                u.cmbURL.Text = t
                ok.Add(u.knpOK.Enabled)
            Next
            ' Bladeren fills in a local MP3; then the address is typed after all.
            Dialoog("DialogForm", Sub(d) KiesBestand(d, lied))
            ' Posted to run after this answer returns. The local MP3 chosen there enables OK,
            ' which is the fourth value, True.
            u.BeginInvoke(New Action(Sub()
                u.knpBladeren.PerformClick()
                gekozen = u.cmbURL.Text
                ok.Add(u.knpOK.Enabled)
                u.cmbURL.Text = adres
                ' The typed address, not the chosen file, is what gets opened.
                u.knpOK.PerformClick()
            End Sub))
        End Sub)
        OpUI(Sub() speler.mnBUOpen.PerformClick())
        Assert.Equal(New String() {"http://radio.example/oud.mp3"}, geschiedenis)
        Assert.Equal(New Boolean() {False, False, True, True}, ok.ToArray())
        Assert.Equal(lied, gekozen)
        Assert.Equal(adres, OpUI(Function() speler.TxtOpen.Text))
        Assert.Equal(adres, OpUI(Function() speler.wmp.URL))
        Assert.Equal(Speelt, OpUI(Function() speler.wmp.playState))
        ' The new address is appended after the old one.
        Assert.Equal(New String() {"http://radio.example/oud.mp3", adres}, File.ReadAllLines(ges))

        ' The history comes back in the next dialog; clearing it empties the list and the file.
        Dim terug As Integer = -1
        Dim vraag(0) As String
        Dialoog("FrmURL", Sub(f)
            Dim u As FrmURL = CType(f, FrmURL)
            terug = u.cmbURL.Items.Count
            ' Yes answers the confirmation that mnWGeheugen asks; its text is kept in vraag(0).
            Bericht(DialogResult.Yes, vraag)
            ' Later, so the answer timer is free for the question.
            u.BeginInvoke(New Action(Sub()
                u.mnWGeheugen.PerformClick()
                geschiedenis = u.cmbURL.Items.Cast(Of Object)().Select(Function(o) CStr(o)).ToArray()
                u.knpAnnuleren.PerformClick()
            End Sub))
        End Sub)
        OpUI(Sub() speler.mnBUOpen.PerformClick())
        ' Two entries: the old address and the one added above.
        Assert.Equal(2, terug)
        Assert.Equal(Systeem.tl.Waarde("wisurlg"), vraag(0))
        Assert.Empty(geschiedenis)
        ' Clearing removes the file itself, not just its lines.
        Assert.False(File.Exists(ges))
        ' Clearing and cancelling leave playback as it was.
        Assert.Equal(adres, OpUI(Function() speler.wmp.URL))
    End Sub

    <Fact>
    Public Sub URL_menu_knipt_kopieert_plakt_en_wist()
        Dim speler As FrmPLayer = NieuweSpeler()
        ' With no history file left by an earlier test, the combo box starts empty.
        File.Delete(Path.Combine(Systeem.AppPad(), "ges.renvobex"))
        Dim stappen As New List(Of String)
        Dialoog("FrmURL", Sub(f)
            Dim u As FrmURL = CType(f, FrmURL)
            Dim menu As Action = Sub()
                Roep(u, "ctmInet_Popup", u.ctmInet, EventArgs.Empty)
                ' Records the Enabled state of cut, copy, paste and ctmcmbwis, in that order,
                ' after the popup handler has set them.
                stappen.Add(u.mnKnippen.Enabled & " " & u.mnKopiëren.Enabled & " " & u.mnPlak.Enabled & " " & u.ctmcmbwis.Enabled)
            End Sub
            ' With an empty clipboard, paste is off in the first menu ("True True False True").
            Clipboard.Clear()
            u.cmbURL.Text = "http://radio.example/stroom"
            u.cmbURL.Select(7, 6)
            menu()
            u.mnKnippen.PerformClick()
            stappen.Add(u.cmbURL.Text)
            ' Caret at the end with no selection: cut and copy go off and paste comes on, since
            ' "radio." is on the clipboard.
            u.cmbURL.Select(u.cmbURL.Text.Length, 0)
            menu()
            u.mnPlak.PerformClick()
            stappen.Add(u.cmbURL.Text)
            ' Copies "http", which the next paste appends after "radio.".
            u.cmbURL.Select(0, 4)
            u.mnKopiëren.PerformClick()
            u.cmbURL.Select(u.cmbURL.Text.Length, 0)
            u.mnPlak.PerformClick()
            stappen.Add(u.cmbURL.Text)
            ' Clearing empties the text and turns OK off, recorded as "|False".
            u.ctmcmbwis.PerformClick()
            stappen.Add(u.cmbURL.Text & "|" & u.knpOK.Enabled)
            ' On empty text only paste stays on.
            menu()
            u.knpAnnuleren.PerformClick()
        End Sub)
        OpUI(Sub() speler.mnBUOpen.PerformClick())
        Assert.Equal(New String() {"True True False True", "http://example/stroom", "False False True True",
                "http://example/stroomradio.", "http://example/stroomradio.http", "|False",
                "False False True False"}, stappen.ToArray())
    End Sub

    <Fact>
    Public Sub Afspelen_pauze_stop_zoekbalk_en_tijd_met_dubbelklik()
        Dim speler As FrmPLayer = NieuweSpeler()
        Dim lied As String = MaakMp3(NieuweMap(), "lied.mp3", "Lied", "Zanger", 20)
        OpUI(Sub()
            speler.TxtOpen.Text = lied
            speler.MnBOpenen.PerformClick()
        End Sub)
        ' Reads the play state on each call, so each assert sees the state after the preceding
        ' click.
        Dim staat = Function() OpUI(Function() speler.wmp.playState)
        Knop(speler, speler.TBBPauze)
        Assert.Equal(Pauze, staat())
        Knop(speler, speler.TBBAfspelen)
        Assert.Equal(Speelt, staat())
        Knop(speler, speler.TBBStop)
        Assert.Equal(Gestopt, staat())
        ' After Stop, the play button shows, Stop is off and the time goes back to "00:00".
        Assert.True(Wacht(Function() speler.TBBAfspelen.Visible AndAlso Not speler.TBBStop.Enabled AndAlso speler.lblTijd.Text = "00:00"))

        ' The tray menu does the same.
        OpUI(Sub() speler.ctmNAfspelen.PerformClick())
        Assert.Equal(Speelt, staat())
        OpUI(Sub() speler.ctmNPauze.PerformClick())
        Assert.Equal(Pauze, staat())
        OpUI(Sub() speler.ctmNstop.PerformClick())
        Assert.Equal(Gestopt, staat())

        ' Seek while paused; the label shows the position, or after a double click what is left.
        OpUI(Sub()
            speler.ctmNAfspelen.PerformClick()
            speler.ctmNPauze.PerformClick()
            Roep(speler, "HSBZoek_Scroll", speler.HSBZoek, New ScrollEventArgs(ScrollEventType.ThumbPosition, 12))
        End Sub)
        Assert.Equal(12.0, OpUI(Function() speler.wmp.Ctlcontrols.currentPosition))
        ' The 20 passed to MaakMp3 becomes the bar's maximum of 20.
        Assert.True(Wacht(Function() speler.lblTijd.Text = "00:12" AndAlso speler.HSBZoek.Value = 12 AndAlso speler.HSBZoek.Maximum = 20))
        ' Clicks = 2 makes this a double click at (5, 5).
        Dim dubbel As New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)
        OpUI(Sub() Roep(speler, "lblTijd_MouseDown", speler.lblTijd, dubbel))
        ' What is left is 20 − 12 = 8 seconds, shown with a minus sign as "-00:08".
        Assert.True(Wacht(Function() speler.lblTijd.Text = "-00:08"))
        OpUI(Sub() Roep(speler, "lblTijd_MouseDown", speler.lblTijd, dubbel))
        ' A second double click switches back to the position.
        Assert.True(Wacht(Function() speler.lblTijd.Text = "00:12"))
    End Sub

    <Fact>
    Public Sub Verkenner_toont_de_audiobestanden_opent_stapt_en_gaat_zelf_door()
        Dim speler As FrmPLayer = NieuweSpeler()
        Dim map As String = NieuweMap()
        Dim a As String = MaakMp3(map, "a.mp3", "A", "Zanger", 20)
        ' b is one second long, so the automatic step to c comes quickly.
        Dim b As String = MaakMp3(map, "b.mp3", "B", "Zanger", 1)
        Dim c As String = MaakMp3(map, "c.mp3", "C", "Zanger", 20)
        File.WriteAllText(Path.Combine(map, "d.txt"), "geen muziek")
        Dim url = Function() OpUI(Function() speler.wmp.URL)
        ' Folder first, then the audio filter; d.txt is left out of the list.
        Dim lijst As String() = OpUI(Function()
            speler.DMap.Path = map
            speler.cmbMedia.SelectedIndex = 1
            Return speler.FBestand.Items.Cast(Of Object)().Select(Function(o) CStr(o)).ToArray()
        End Function)
        Assert.Equal(New String() {"a.mp3", "b.mp3", "c.mp3"}, lijst)
        ' As at the start: the type filter came after the folder, so no file is selected or opened.
        Assert.False(OpUI(Function() speler.FBestand.SelectedIndex <> -1 OrElse speler.KnpOpen2.Enabled OrElse speler.TxtOpen.Text.EndsWith(".mp3")))

        OpUI(Sub()
            ' Index 1 is b.mp3, so the steps below go from the middle of the list.
            speler.FBestand.SelectedIndex = 1
            speler.KnpOpen2.PerformClick()
        End Sub)
        Assert.Equal(b, url())
        Knop(speler, speler.TBBVolgende)
        Assert.Equal(c, url())
        Knop(speler, speler.TBBVorig)
        Assert.Equal(b, url())
        ' b lasts a second; then c follows by itself, and there is no next after the last file.
        Assert.True(Wacht(Function() speler.wmp.URL = c AndAlso speler.wmp.playState = Speelt))
        ' At c, the last file, next goes off and previous stays on.
        Assert.True(Wacht(Function() Not speler.TBBVolgende.Enabled AndAlso speler.TBBVorig.Enabled))

        ' Double click opens; Toevoegen puts the selection in the playlist.
        OpUI(Sub()
            speler.FBestand.SelectedIndex = 0
            Roep(speler, "FBestand_DoubleClick", speler.FBestand, EventArgs.Empty)
        End Sub)
        Assert.Equal(a, url())
        OpUI(Sub()
            ' Adds c to the selection while a stays selected, so the playlist gets both in list
            ' order.
            speler.FBestand.SetSelected(2, True)
            speler.knpToevoegen.PerformClick()
        End Sub)
        Assert.Equal(New String() {a, c}, Playlist(speler))
        ' Next after the video filter left no file: nothing happens.
        OpUI(Sub() speler.cmbMedia.SelectedIndex = 2)
        Knop(speler, speler.TBBVolgende)
        Assert.Equal(a, url())
    End Sub

    <Fact>
    Public Sub Playlist_knoppen_voegen_toe_verplaatsen_bewaren_en_openen()
        Dim speler As FrmPLayer = NieuweSpeler()
        Dim map As String = NieuweMap()
        Dim a As String = MaakMp3(map, "a.mp3", "A", "Zanger")
        Dim b As String = MaakMp3(map, "b.mp3", "B", "Zanger")
        Dim lijst As String = Path.Combine(map, "lijst.msepl")
        ' Mono's file dialog takes several files as quoted names separated by a space; here both
        ' MP3s are added.
        Dialoog("DialogForm", Sub(d) KiesBestand(d, """" & a & """ """ & b & """"))
        ' Passing TBPL makes Knop call TBPL_ButtonClick.
        Knop(speler, speler.TBPLT, speler.TBPL)
        Assert.Equal(New String() {a, b}, Playlist(speler))

        OpUI(Sub() speler.LBP.SelectedIndex = 0)
        ' Moving the first entry down swaps it with b, and the selection follows it to index 1.
        Knop(speler, speler.TBPLOmlaag, speler.TBPL)
        Assert.Equal(New String() {b, a}, Playlist(speler))
        Assert.Equal(1, OpUI(Function() speler.LBP.SelectedIndex))
        Knop(speler, speler.TBPLOmhoog, speler.TBPL)
        Assert.Equal(New String() {a, b}, Playlist(speler))

        ' Typed without extension, it gets the one the Open dialog lists (names are case-sensitive here).
        Dialoog("DialogForm", Sub(d) KiesBestand(d, Path.Combine(map, "lijst")))
        Knop(speler, speler.TBPLOpslaan, speler.TBPL)
        ' The playlist file holds one path per line, in list order.
        Assert.Equal(New String() {a, b}, File.ReadAllLines(lijst))
        Knop(speler, speler.TBPLNieuw, speler.TBPL)
        Assert.Empty(Playlist(speler))
        Dialoog("DialogForm", Sub(d) KiesBestand(d, lijst))
        Knop(speler, speler.TBPLOpen, speler.TBPL)
        Assert.Equal(New String() {a, b}, Playlist(speler))

        OpUI(Sub() speler.LBP.SelectedIndex = 0)
        ' TBPLV removes the selected entry, here a.
        Knop(speler, speler.TBPLV, speler.TBPL)
        Assert.Equal(New String() {b}, Playlist(speler))
    End Sub

    <Fact>
    Public Sub Playlist_speelt_stapt_schudt_en_gaat_zelf_naar_het_volgende()
        Dim speler As FrmPLayer = NieuweSpeler()
        Dim map As String = NieuweMap()
        ' a lasts one second, so the list moves on to b by itself, and b is the last entry.
        Dim a As String = MaakMp3(map, "a.mp3", "A", "Zanger", 1)
        Dim b As String = MaakMp3(map, "b.mp3", "B", "Zanger", 20)
        Dim url = Function() OpUI(Function() speler.wmp.URL)
        OpUI(Sub()
            speler.LBP.Items.AddRange(New Object() {a, b})
            speler.LBP.SelectedIndex = 0
            ' The button goes in and clicks at once, before a timer puts it back.
            speler.TBPLPL.Pushed = True
            Roep(speler, "TBPL_ButtonClick", speler.TBPL, New ToolBarButtonClickEventArgs(speler.TBPLPL))
        End Sub)
        Assert.Equal(a, url())
        Assert.True(Wacht(Function() speler.wmp.URL = b AndAlso speler.wmp.playState = Speelt))
        Assert.True(Wacht(Function() speler.TBBVorig.Enabled AndAlso Not speler.TBBVolgende.Enabled))
        Knop(speler, speler.TBBVorig)
        Assert.Equal(a, url())
        Knop(speler, speler.TBBVolgende)
        Assert.Equal(b, url())

        ' Shuffle with two entries always picks the other one, also from the last.
        OpUI(Sub() speler.tbwillekeurig.Pushed = True)
        ' The private field willekeurig is read through Veld and polled until the pushed button
        ' has set it.
        Assert.True(Wacht(Function() CBool(Veld(speler, "willekeurig"))))
        Knop(speler, speler.TBBVolgende)
        ' From b, the last entry, the only other entry is a.
        Assert.Equal(a, url())

        ' Double click plays the selected entry.
        OpUI(Sub()
            speler.LBP.SelectedIndex = 1
            Roep(speler, "LBP_DoubleClick", speler.LBP, EventArgs.Empty)
        End Sub)
        Assert.Equal(b, url())
        ' The window title shows the player name followed by Waarde("plst").
        Assert.Equal("BeldeRex Player.RENVOBEX - " & Systeem.tl.Waarde("plst"), OpUI(Function() speler.Text))

        ' Nieuw while it plays: previous and next go off.
        Knop(speler, speler.TBPLNieuw, speler.TBPL)
        Assert.True(Wacht(Function() Not speler.TBBVolgende.Enabled AndAlso Not speler.TBBVorig.Enabled))

        ' The last entry plays and the entries are removed from the top: next stays off, and
        ' previous too once the list is empty.
        OpUI(Sub()
            ' Each round removes the top entry and runs Timer3_Tick by hand before reading the
            ' buttons: with b left previous is on, and with the list empty it is off.
            speler.LBP.Items.AddRange(New Object() {a, b})
            speler.LBP.SelectedIndex = 1
            Roep(speler, "LBP_DoubleClick", speler.LBP, EventArgs.Empty)
            For Each aan As Boolean In New Boolean() {True, False}
                speler.LBP.SelectedIndex = 0
                Roep(speler, "TBPL_ButtonClick", speler.TBPL, New ToolBarButtonClickEventArgs(speler.TBPLV))
                Roep(speler, "Timer3_Tick", speler.Timer3, EventArgs.Empty)
                Assert.False(speler.TBBVolgende.Enabled)
                Assert.Equal(aan, speler.TBBVorig.Enabled)
            Next
        End Sub)
    End Sub

    <Fact>
    Public Sub Playlist_haalt_een_ontbrekend_bestand_weg_en_vraagt_wat_te_doen()
        Dim speler As FrmPLayer = NieuweSpeler()
        Dim map As String = NieuweMap()
        Dim a As String = MaakMp3(map, "a.mp3", "A", "Zanger", 20)
        ' Neither weg file is ever created, so both entries point to missing files.
        Dim weg1 As String = Path.Combine(map, "weg1.mp3"), weg2 As String = Path.Combine(map, "weg2.mp3")
        OpUI(Sub()
            speler.LBP.Items.AddRange(New Object() {a, weg1, weg2})
            speler.LBP.SelectedIndex = 1
        End Sub)
        ' No: the entry goes and the entry played before (the first) plays.
        Dim vraag(0) As String
        Bericht(DialogResult.No, vraag)
        OpUI(Sub() Roep(speler, "LBP_DoubleClick", speler.LBP, EventArgs.Empty))
        ' The question text must equal Waarde("gbng", "%nl", vbCrLf).
        Assert.Equal(Systeem.tl.Waarde("gbng", "%nl", vbCrLf), vraag(0))
        ' weg1, the missing entry, is gone and weg2 stays.
        Assert.Equal(New String() {a, weg2}, Playlist(speler))
        Assert.Equal(a, OpUI(Function() speler.wmp.URL))
        ' Cancel: the entry goes, nothing else happens.
        OpUI(Sub() speler.wmp.Ctlcontrols.stop())
        Bericht(DialogResult.Cancel)
        OpUI(Sub()
            ' After the removal above, index 1 is weg2.
            speler.LBP.SelectedIndex = 1
            Roep(speler, "LBP_DoubleClick", speler.LBP, EventArgs.Empty)
        End Sub)
        Assert.Equal(New String() {a}, Playlist(speler))
        Assert.Equal(Gestopt, OpUI(Function() speler.wmp.playState))

        ' In playlist mode the missing next entry at the end of a track: No plays the one before again.
        Dim kort As String = MaakMp3(map, "kort.mp3", "Kort", "Zanger", 1)
        OpUI(Sub()
            speler.LBP.Items.Clear()
            ' kort lasts one second, and the entry after it is missing.
            speler.LBP.Items.AddRange(New Object() {kort, weg1})
            speler.LBP.SelectedIndex = 0
            Roep(speler, "LBP_DoubleClick", speler.LBP, EventArgs.Empty)
        End Sub)
        vraag(0) = Nothing
        ' Registered after playback starts, because the question only comes when kort ends.
        Bericht(DialogResult.No, vraag)
        Assert.True(Wacht(Function() speler.LBP.Items.Count = 1))
        ' After No the missing entry is gone and kort, at index 0, plays again.
        Assert.True(Wacht(Function() speler.wmp.URL = kort AndAlso speler.wmp.playState = Speelt AndAlso speler.LBP.SelectedIndex = 0))
        Assert.Equal(Systeem.tl.Waarde("gbng", "%nl", vbCrLf), vraag(0))
    End Sub

    <Fact>
    Public Sub Controleer_playlist_wijzigt_laat_vallen_of_stopt_en_bewerk_geselecteerd()
        Dim speler As FrmPLayer = NieuweSpeler()
        Dim map As String = NieuweMap()
        Dim a As String = MaakMp3(map, "a.mp3", "A", "Zanger")
        Dim b As String = MaakMp3(map, "b.mp3", "B", "Zanger")
        ' Paths weg1.mp3 to weg3.mp3 in the folder, never created.
        Dim weg As String() = Enumerable.Range(1, 3).Select(Function(i) Path.Combine(map, "weg" & i & ".mp3")).ToArray()
        ' Three of the four entries are missing, so the check shows one dialog for each, in list
        ' order: change, remove, cancel.
        OpUI(Sub() speler.LBP.Items.AddRange(New Object() {weg(0), a, weg(1), weg(2)}))
        Dim knop As New List(Of Boolean)
        Dialoog("FrmVeranderItem", Sub(f)
            Dim v As FrmVeranderItem = CType(f, FrmVeranderItem)
            ' Wijzig is off for the entry as given and comes on once the text names an existing
            ' file.
            knop.Add(v.knpWijzig.Enabled)
            v.txtBestand.Text = b
            knop.Add(v.knpWijzig.Enabled)
            v.knpWijzig.PerformClick()
        End Sub)
        Dialoog("FrmVeranderItem", Sub(f) CType(f, FrmVeranderItem).knpWis.PerformClick())
        Dialoog("FrmVeranderItem", Sub(f) CType(f, FrmVeranderItem).knpAnnuleren.PerformClick())
        OpUI(Sub() speler.mnEControleer.PerformClick())
        Assert.Equal(New Boolean() {False, True}, knop.ToArray())
        ' weg(0) became b, weg(1) was removed, and weg(2) stays because Annuleren stops the check.
        Assert.Equal(New String() {b, a, weg(2)}, Playlist(speler))

        ' Bewerk geselecteerd: only with a selection; the entry gets the new file.
        Assert.False(OpUI(Function()
            Roep(speler, "mnExtra_Popup", speler.mnExtra, EventArgs.Empty)
            Return speler.mnEBewS.Enabled
        End Function))
        Dialoog("FrmVeranderItem", Sub(f)
            Dim v As FrmVeranderItem = CType(f, FrmVeranderItem)
            ' The dialog opens with the selected entry, a, already filled in.
            knop.Add(v.txtBestand.Text = a)
            v.txtBestand.Text = weg(0)
            ' A missing file turns Wijzig off again.
            knop.Add(v.knpWijzig.Enabled)
            v.txtBestand.Text = b
            v.knpWijzig.PerformClick()
        End Sub)
        OpUI(Sub()
            speler.LBP.SelectedIndex = 1
            Roep(speler, "mnExtra_Popup", speler.mnExtra, EventArgs.Empty)
            speler.mnEBewS.PerformClick()
        End Sub)
        Assert.Equal(New Boolean() {False, True, True, False}, knop.ToArray())
        ' The entry at index 1 becomes b, so the same file can appear twice.
        Assert.Equal(New String() {b, b, weg(2)}, Playlist(speler))
    End Sub

    ' ---- helpers ----

    ''' <summary>Antwoord, and the dialog is disposed after the test.</summary>
    ''' A failing answer closes the dialog, so the test goes on to fail instead of waiting.
    Private Sub Dialoog(ByVal soort As String, ByVal actie As Action(Of Form))
        ' The form is recorded before the action runs, so it is disposed even when the action
        ' throws.
        Antwoord(soort, Sub(f)
            dialogen.Add(f)
            Try
                actie(f)
            Catch ex As Exception
                fout = ex
                ' Closing ends the modal dialog, so the click that showed it returns and the test
                ' goes on.
                f.Close()
            End Try
        End Sub)
    End Sub

    ''' <summary>A click on a toolbar button (the main toolbar unless balk says otherwise).</summary>
    Private Shared Sub Knop(ByVal speler As FrmPLayer, ByVal knop As ToolBarButton, Optional ByVal balk As ToolBar = Nothing)
        ' Without a toolbar given, the main toolbar TB is used.
        If balk Is Nothing Then balk = speler.TB
        ' Only two handlers are reachable: TB_ButtonClick for TB and TBPL_ButtonClick for any
        ' other toolbar.
        OpUI(Sub() Roep(speler, If(balk Is speler.TB, "TB_ButtonClick", "TBPL_ButtonClick"), balk, New ToolBarButtonClickEventArgs(knop)))
    End Sub

    Private Shared Function Playlist(ByVal speler As FrmPLayer) As String()
        ' The items are returned as strings, for comparing with arrays of paths.
        Return OpUI(Function() speler.LBP.Items.Cast(Of Object)().Select(Function(o) CStr(o)).ToArray())
    End Function

    ''' <summary>Selects the browse box item named naam.</summary>
    Private Shared Sub Kies(ByVal bb As BeldeRex.Controls.Bladerbox, ByVal naam As String)
        For Each i As ListViewItem In bb.Items
            ' Sets Selected on every item, so an earlier selection is cleared; no match leaves
            ' nothing selected, and equal names are all selected.
            i.Selected = (i.Text = naam)
        Next
    End Sub

    ''' <summary>Answers Mono's file dialog (its form is a CommonDialog.DialogForm) with pad.</summary>
    Private Sub KiesBestand(ByVal f As Form, ByVal pad As String)
        ' The form's private owner field leads to the dialog object, whose combo box and Open/Save
        ' button are then reached through Veld.
        Dim dialoog As Object = Veld(f, "owner")
        CType(Veld(dialoog, "fileNameComboBox"), ComboBox).Text = pad
        CType(Veld(dialoog, "openSaveButton"), System.Windows.Forms.Button).PerformClick()
    End Sub

    Private Shared Function Namen(ByVal bb As BeldeRex.Controls.Bladerbox) As String()
        ' Item texts in display order, so a filter that hides everything gives an empty array.
        Return bb.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
    End Function
End Class
