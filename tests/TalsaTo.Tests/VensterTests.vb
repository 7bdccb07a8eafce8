''' <summary>
''' The CD tab, the volume, seek and info windows, the video window, the explorer
''' tabs and the mini player.
''' </summary>
Public Class VensterTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test starts from the settings
    ''' VerseInstellingen sets here.
    ''' </summary>
    Public Sub New()
        VerseInstellingen()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Opruimen()
        ' Environment variables are process-wide, so TALSATO_CDROM is cleared after each test to
        ' keep one test's drive list from reaching the next.
        Environment.SetEnvironmentVariable("TALSATO_CDROM", Nothing)
    End Sub

    <Fact>
    Public Sub CD_tab_toont_nummers_speelt_ze_en_werpt_uit()
        Begin()
        Dim schijf As String = NieuweMap()
        MaakMp3(schijf, "01.mp3", "Een", "Band", 30)
        MaakMp3(schijf, "02.mp3", "Twee", "Band", 30)
        MaakMp3(schijf, "03.mp3", "Drie", "Band", 30)
        Dim ander As String = NieuweMap()
        MaakMp3(ander, "01.mp3", "Ander een", "Koor", 30)
        MaakMp3(ander, "02.mp3", "Ander twee", "Koor", 30)
        ' Three folders joined by Path.PathSeparator: a new empty one, then schijf, then ander;
        ' the test expects them as CmBCD entries 0, 1 and 2.
        Environment.SetEnvironmentVariable("TALSATO_CDROM", NieuweMap() & Path.PathSeparator & schijf & Path.PathSeparator & ander)
        Dim s As FrmPLayer = NieuweSpeler()
        OpUI(Sub()
                 s.TCVerkenCD.SelectedIndex = 1
                 Assert.Equal(3, s.CmBCD.Items.Count)
                 ' The first drive is empty.
                 Assert.Equal(Systeem.tl.Waarde("gcdg"), s.LstPL.Items(0))
                 Assert.False(s.ChkCDSpeler.Enabled)
                 s.CmBCD.SelectedIndex = 1
                 ' Tracks are listed as "Nummer" plus the two-digit number, in file order, not by
                 ' title.
                 Assert.Equal(New Object() {"Nummer 01", "Nummer 02", "Nummer 03"}, s.LstPL.Items.Cast(Of Object)().ToArray())
                 Assert.True(s.ChkCDSpeler.Enabled)
                 ' Double click on the second track: the CD player goes on and plays it.
                 s.LstPL.SelectedIndex = 1
                 ' Roep raises the handler by name with the sender and arguments a user's double
                 ' click would give.
                 Roep(s, "LstPL_DoubleClick", s.LstPL, EventArgs.Empty)
                 Assert.True(s.ChkCDSpeler.Checked)
                 Assert.Equal("BeldeRex Player.RENVOBEX - CD", s.Text)
                 Assert.Equal(Systeem.tl.Waarde("cdspeel"), s.TxtOpen.Text)
                 Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, s.wmp.playState)
             End Sub)
        ' The title is polled with Wacht from the test thread, outside the UI call.
        Assert.True(Wacht(Function() s.wmp.currentMedia.getItemInfo("title") = "Twee" AndAlso s.LstPL.SelectedIndex = 1))
        ' Volgende moves from the second track (index 1) to the third (index 2); the two Vorig
        ' clicks below go from index 2 back to 0.
        OpUI(Sub() Roep(s, "TB_ButtonClick", s.TB, New ToolBarButtonClickEventArgs(s.TBBVolgende)))
        Assert.True(Wacht(Function() s.wmp.currentMedia.getItemInfo("title") = "Drie" AndAlso s.LstPL.SelectedIndex = 2))
        OpUI(Sub()
                 Roep(s, "TB_ButtonClick", s.TB, New ToolBarButtonClickEventArgs(s.TBBVorig))
                 Roep(s, "TB_ButtonClick", s.TB, New ToolBarButtonClickEventArgs(s.TBBVorig))
             End Sub)
        Assert.True(Wacht(Function() s.wmp.currentMedia.getItemInfo("title") = "Een" AndAlso s.LstPL.SelectedIndex = 0))
        OpUI(Sub()
                 ' Double click while the CD plays picks that track.
                 s.LstPL.SelectedIndex = 2
                 Roep(s, "LstPL_DoubleClick", s.LstPL, EventArgs.Empty)
                 Assert.Equal("Drie", s.wmp.currentMedia.getItemInfo("title"))
                 ' Another drive shown: its double-clicked track plays, not the playing drive's.
                 s.CmBCD.SelectedIndex = 2
                 s.LstPL.SelectedIndex = 1
                 Roep(s, "LstPL_DoubleClick", s.LstPL, EventArgs.Empty)
                 Assert.Equal("Ander twee", s.wmp.currentMedia.getItemInfo("title"))
                 ' Back to drive 1 before ejecting, so the eject and the checks that follow
                 ' concern that drive.
                 s.CmBCD.SelectedIndex = 1
                 ' Eject: no disc, the CD player goes off.
                 s.knpUitwerpen.PerformClick()
                 Assert.Equal(New Object() {Systeem.tl.Waarde("gcdg")}, s.LstPL.Items.Cast(Of Object)().ToArray())
                 Assert.False(s.ChkCDSpeler.Checked)
                 Assert.False(s.LstPL.Enabled)
             End Sub)
        ' A disc with a fourth track goes into the drive outside the program; Herladen shows it.
        MaakMp3(schijf, "04.mp3", "Vier", "Band", 30)
        OpUI(Sub()
                 ' This ejects through the player's own cdromCollection, not the form; the list
                 ' still holds its one "gcdg" entry until Herladen reads the drive again and shows
                 ' all four tracks.
                 s.wmp.cdromCollection.Item(1).eject()
                 Assert.Equal(1, s.LstPL.Items.Count)
                 s.knpCDHerladen.PerformClick()
                 Assert.Equal(4, s.LstPL.Items.Count)
                 Assert.True(s.LstPL.Enabled AndAlso s.ChkCDSpeler.Enabled)
                 ' Checking the box starts the first track, "Een".
                 s.ChkCDSpeler.Checked = True
                 Assert.Equal("Een", s.wmp.currentMedia.getItemInfo("title"))
                 ' Uitwerpen opens the tray again.
                 s.knpUitwerpen.PerformClick()
                 Assert.Equal(New Object() {Systeem.tl.Waarde("gcdg")}, s.LstPL.Items.Cast(Of Object)().ToArray())
             End Sub)
    End Sub

    <Fact>
    Public Sub CD_tab_zonder_stations_toont_geen_cd()
        Begin()
        ' With the variable cleared there are no drives: CmBCD is empty, the list holds only the
        ' "gcdg" text and the CD player box stays disabled.
        Environment.SetEnvironmentVariable("TALSATO_CDROM", Nothing)
        Dim s As FrmPLayer = NieuweSpeler()
        OpUI(Sub()
                 s.TCVerkenCD.SelectedIndex = 1
                 Assert.Equal(0, s.CmBCD.Items.Count)
                 Assert.Equal(New Object() {Systeem.tl.Waarde("gcdg")}, s.LstPL.Items.Cast(Of Object)().ToArray())
                 Assert.False(s.ChkCDSpeler.Enabled)
             End Sub)
    End Sub

    ''' <summary>The main window playing a tagged MP3 of seconden, opened as a user opens it.</summary>
    Private Function SpelerMetNummer(ByVal seconden As Double) As FrmPLayer
        ' The path is typed into TxtOpen and knpOpen clicked, then the call waits for the playing
        ' state, so callers that read position or time start from a running track.
        Dim mp3 As String = MaakMp3(NieuweMap(), "nummer.mp3", "Proeftitel", "Proefartiest", seconden)
        Dim s As FrmPLayer = NieuweSpeler()
        OpUI(Sub()
                 s.TxtOpen.Text = mp3
                 s.knpOpen.PerformClick()
             End Sub)
        Assert.True(Wacht(Function() s.wmp.playState = WMPLib.WMPPlayState.wmppsPlaying))
        Return s
    End Function

    Private Sub Knop(ByVal s As FrmPLayer, ByVal knop As ToolBarButton)
        ' Raises TB_ButtonClick on the UI thread with the given button, as a toolbar click would.
        OpUI(Sub() Roep(s, "TB_ButtonClick", s.TB, New ToolBarButtonClickEventArgs(knop)))
    End Sub

    <Fact>
    Public Sub Volumeknop_stelt_volume_en_stil_in_en_sluit_zonder_focus()
        Dim s As FrmPLayer = SpelerMetNummer(30)
        Knop(s, s.TbBVol)
        ' The popup is read from the private field _frVC, on the UI thread, after the button click
        ' has created it.
        Dim vc As FrmVC = OpUI(Function() CType(Veld(s, "_frVC"), FrmVC))
        Assert.True(Wacht(Function() vc.Visible))
        OpUI(Sub()
                 Assert.Equal(s.wmp.settings.volume, vc.TcBVolume.Value)
                 ' Setting Value alone, without a Scroll event, is expected to reach
                 ' settings.volume; the caption shows the number in brackets.
                 vc.TcBVolume.Value = 30
                 Assert.Equal(30, s.wmp.settings.volume)
                 Assert.Equal(Systeem.tl.Waarde("volu") & " (30)", vc.Text)
                 Roep(vc, "PcBMute_Click", vc.PcBMute, EventArgs.Empty)
                 Assert.True(s.wmp.settings.mute)
                 Assert.Equal(Systeem.tl.Waarde("volu") & " (" & Systeem.tl.Waarde("vstil") & ")", vc.Text)
                 ' Moving the slider unmutes.
                 Roep(vc, "TcBVolume_Scroll", vc.TcBVolume, EventArgs.Empty)
                 Assert.False(s.wmp.settings.mute)
                 ' Muted again before the focus is lost, so the end state checked below is muted
                 ' with volume 30: closing the popup must keep both.
                 Roep(vc, "PcBMute_Click", vc.PcBMute, EventArgs.Empty)
                 ' Another window gets the focus (Xvfb has no window manager to move it, so the
                 ' form is told as Windows Forms tells it): the popup closes.
                 Roep(vc, "OnDeactivate", EventArgs.Empty)
             End Sub)
        ' Either ending counts: the popup may be disposed or only hidden.
        Assert.True(Wacht(Function() vc.IsDisposed OrElse Not vc.Visible))
        OpUI(Sub()
                 Assert.True(s.wmp.settings.mute)
                 Assert.Equal(30, s.wmp.settings.volume)
             End Sub)
    End Sub

    <Fact>
    Public Sub Volume_zoekbalk_zoekt_en_stelt_volume_en_balans_in()
        Dim s As FrmPLayer = SpelerMetNummer(200)
        OpUI(Sub() s.mnVZB.PerformClick())
        Dim eq As FrmEQ = OpUI(Function() CType(Veld(s, "_frEQ"), FrmEQ))
        Assert.True(Wacht(Function() eq.Visible AndAlso s.mnVZB.Checked))
        OpUI(Sub()
                 ' The Scroll handlers are raised with ThumbPosition events: seek to 100 s of 200,
                 ' volume 40, balance 30; the position may be 100 to 102 because playback goes on.
                 Roep(eq, "hsbZoeken_Scroll", eq.hsbZoeken, New ScrollEventArgs(ScrollEventType.ThumbPosition, 100))
                 Roep(eq, "hsbVol_Scroll", eq.hsbVol, New ScrollEventArgs(ScrollEventType.ThumbPosition, 40))
                 eq.tbBalans.Value = 30
                 Roep(eq, "tbBalans_Scroll", eq.tbBalans, EventArgs.Empty)
                 Assert.InRange(s.wmp.Ctlcontrols.currentPosition, 100, 102)
                 Assert.Equal(40, s.wmp.settings.volume)
                 Assert.Equal(30, s.wmp.settings.balance)
             End Sub)
        ' Remaining time / length, volume and balance; 200 s less 100 is about 01:40.
        Assert.True(Wacht(Function() eq.LblTijden.Text Like "(01:[34]?/03:[12]?) Volume: 40 Balans: 30% rechts" AndAlso eq.knpBReset.Enabled))
        OpUI(Sub()
                 ' A negative balance is shown as its size with "links": -20 reads "20% links".
                 eq.tbBalans.Value = -20
                 Roep(eq, "tbBalans_Scroll", eq.tbBalans, EventArgs.Empty)
             End Sub)
        Assert.True(Wacht(Function() eq.LblTijden.Text.EndsWith("Balans: 20% links")))
        ' Reset centres the balance: the label reads "Gecentreerd", the button is disabled again
        ' and settings.balance is 0.
        OpUI(Sub() eq.knpBReset.PerformClick())
        Assert.True(Wacht(Function() eq.LblTijden.Text.EndsWith("Balans: Gecentreerd") AndAlso Not eq.knpBReset.Enabled))
        Assert.Equal(0, OpUI(Function() s.wmp.settings.balance))
        OpUI(Sub() s.mnVZB.PerformClick())
        ' mnVZB toggles the window, and its Checked state follows the window's visibility.
        Assert.True(Wacht(Function() Not s.mnVZB.Checked AndAlso Not eq.Visible))
    End Sub

    <Fact>
    Public Sub Informatie_toont_de_gegevens_van_het_spelende_bestand()
        Dim s As FrmPLayer = SpelerMetNummer(65)
        OpUI(Sub() s.mnEInfo.PerformClick())
        Dim inf As FrmInfo = OpUI(Function() CType(Veld(s, "_frInf"), FrmInfo))
        ' SpelerMetNummer passes no album; "Proefalbum" is expected from the file MaakMp3 writes.
        Assert.True(Wacht(Function() inf.Visible AndAlso inf.lbltitel.Text = "Proeftitel"))
        OpUI(Sub()
                 Assert.Equal("Proefartiest", inf.lblArtiest.Text)
                 Assert.Equal("Proefalbum", inf.lblAlbum.Text)
                 ' The file is made for 65 s, yet lblLengte is expected to read 01:04.
                 Assert.Equal("01:04", inf.lblLengte.Text)
                 Assert.Equal("128 Kbps", inf.lblBitrate.Text)
                 s.wmp.Ctlcontrols.currentPosition = 30
             End Sub)
        ' The label follows the new position later, so 00:30 or 00:31 is accepted.
        Assert.True(Wacht(Function() inf.lblPositie.Text Like "00:3[01]"))
        OpUI(Sub() inf.knpSluit.PerformClick())
        Assert.True(Wacht(Function() Not s.mnEInfo.Checked AndAlso Not inf.Visible))
    End Sub

    <Fact>
    Public Sub Video_venster_neemt_de_speler_over_en_geeft_hem_terug()
        Dim s As FrmPLayer = SpelerMetNummer(30)
        OpUI(Sub() s.mnWVideo.PerformClick())
        Dim video As Form = OpUI(Function() CType(Veld(s, "_FrmVideo"), Form))
        OpUI(Sub()
                 Assert.True(s.mnWVideo.Checked)
                 ' The video window takes the player control as its child; unchecking the menu
                 ' item puts it back under s, hidden.
                 Assert.Same(video, s.wmp.Parent)
                 Assert.True(video.Visible AndAlso s.wmp.Visible)
                 s.mnWVideo.PerformClick()
                 Assert.Same(s, s.wmp.Parent)
                 Assert.False(s.wmp.Visible)
                 Assert.False(s.mnWVideo.Checked)
             End Sub)
        ' Opening a video file opens the video window by itself.
        Dim avi As String = Path.Combine(NieuweMap(), "film.avi")
        ' The file is 100 zero bytes; the test relies only on its .avi name to have it opened as
        ' video.
        File.WriteAllBytes(avi, New Byte(99) {})
        OpUI(Sub()
                 s.TxtOpen.Text = avi
                 s.knpOpen.PerformClick()
                 Assert.True(s.mnWVideo.Checked)
                 ' The field is read again, since the window held from before need not be the one
                 ' now in use.
                 video = CType(Veld(s, "_FrmVideo"), Form)
                 Assert.Same(video, s.wmp.Parent)
                 ' A second video plays in the open window.
                 s.TxtOpen.Text = Path.ChangeExtension(avi, "wmv")
                 ' The .wmv copy is made at the path just typed into TxtOpen.
                 File.Copy(avi, s.TxtOpen.Text)
                 s.knpOpen.PerformClick()
                 Assert.True(s.mnWVideo.Checked AndAlso video.Visible)
                 Assert.Same(video, s.wmp.Parent)
                 ' Closing the window itself gives the player back too.
                 video.Close()
                 Assert.Same(s, s.wmp.Parent)
                 Assert.False(s.mnWVideo.Checked)
             End Sub)
    End Sub

    <Fact>
    Public Sub Verkenner_verbergen_tonen_en_extern()
        Begin()
        OpUI(Sub()
                 Systeem.reg.type = BeldeRex.Register.regtypes.LocalMachine
                 ' Written before NieuweSpeler, so the new form starts with TCVerkenCD visible
                 ' (checked below); hoog and plek keep its height and tab position for later
                 ' comparisons.
                 Systeem.reg.InstellingOpslaan(Systeem.msepl, "vw", "True")
                 Systeem.reg.InstellingOpslaan(Systeem.msepl, "bw", "True")
             End Sub)
        Dim s As FrmPLayer = NieuweSpeler()
        Dim hoog As Integer, plek As Drawing.Point
        OpUI(Sub()
                 hoog = s.Height
                 plek = s.TCVerkenCD.Location
                 Assert.True(s.TCVerkenCD.Visible)
                 s.mnVerken.PerformClick()
                 Assert.False(s.TCVerkenCD.Visible)
                 Assert.False(s.mnVerken.Checked)
                 Assert.False(Systeem.vw)
                 ' Hiding the tabs shrinks the window by exactly their height and stores the state
                 ' in Systeem.vw.
                 Assert.Equal(hoog - s.TCVerkenCD.Height, s.Height)
                 ' Ctrl+V shows the tabs again.
                 Dim m As New Message()
                 ' ProcessCmdKey gets an empty Message with Ctrl+V as the key data.
                 Roep(s, "ProcessCmdKey", m, Keys.Control Or Keys.V)
                 Assert.True(s.TCVerkenCD.Visible)
                 Assert.True(Systeem.vw)
                 Assert.Equal(hoog, s.Height)
                 ' Extern: the tabs go to their own window and the main window shrinks.
                 s.mnEVerken.PerformClick()
                 Dim ev As Form = CType(Veld(s, "_frEV"), Form)
                 Assert.Same(ev, s.TCVerkenCD.Parent)
                 Assert.True(ev.Visible)
                 Assert.Equal(hoog - s.TCVerkenCD.Height, s.Height)
                 ' While the tabs are out, mnVerken is disabled; bringing them back restores plek,
                 ' hoog and the menu item.
                 Assert.False(s.mnVerken.Enabled)
                 s.mnEVerken.PerformClick()
                 Assert.Same(s, s.TCVerkenCD.Parent)
                 Assert.Equal(plek, s.TCVerkenCD.Location)
                 Assert.Equal(hoog, s.Height)
                 Assert.True(s.mnVerken.Enabled)
                 Assert.False(s.mnEVerken.Checked)
                 ' With the tabs hidden, Extern shows them, whole, in their window and back hides them.
                 s.mnVerken.PerformClick()
                 s.mnEVerken.PerformClick()
                 Assert.True(s.TCVerkenCD.Visible)
                 ev = CType(Veld(s, "_frEV"), Form)
                 ' Hidden tabs sent out are shown, and the external window's client area reaches
                 ' at least 5 pixels past their right and bottom edges.
                 Assert.True(ev.ClientSize.Width >= s.TCVerkenCD.Right + 5 AndAlso ev.ClientSize.Height >= s.TCVerkenCD.Bottom + 5)
             End Sub)
        ' On the screen too: X has the tab control's window mapped.
        Dim tabs As IntPtr = OpUI(Function() s.TCVerkenCD.Handle)
        Assert.True(Wacht(Function() Getoond(tabs)))
        OpUI(Sub()
                 ' Closing the external window puts the tabs back hidden, as they were before
                 ' going out, and the main window is shorter by their height.
                 CType(Veld(s, "_frEV"), Form).Close()
                 Assert.False(s.TCVerkenCD.Visible)
                 Assert.Equal(hoog - s.TCVerkenCD.Height, s.Height)
                 ' The bar on the left goes off while the tabs are out: they come back 25 to the left.
                 s.mnVerken.PerformClick()
                 s.mnEVerken.PerformClick()
                 ' The Weergave popup is raised first, as opening that menu would, before mnBalkje
                 ' is clicked; with the bar off the tabs return 25 pixels left of plek.
                 Roep(s, "MnWeergave_Popup", s.MnWeergave, EventArgs.Empty)
                 s.mnBalkje.PerformClick()
                 s.mnEVerken.PerformClick()
                 Assert.Equal(New Drawing.Point(plek.X - 25, plek.Y), s.TCVerkenCD.Location)
             End Sub)
    End Sub

    ''' <summary>Whether X shows the window venster (xwininfo's map state).</summary>
    Private Shared Function Getoond(ByVal venster As IntPtr) As Boolean
        ' xwininfo gets the handle as a decimal number; its whole output is read and searched for
        ' the viewable map state, and Using disposes the process.
        Dim info As New ProcessStartInfo("xwininfo", "-id " & venster.ToInt64()) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(info)
            Return p.StandardOutput.ReadToEnd().Contains("Map State: IsViewable")
        End Using
    End Function

    <Fact>
    Public Sub Klein_venster_bedient_de_speler_en_gaat_terug()
        Dim s As FrmPLayer = SpelerMetNummer(200)
        ' Systeem.ba is shared, so it is set False here and at the end to keep the always-on-top
        ' state out of other tests.
        OpUI(Sub() Systeem.ba = False)
        Knop(s, s.TBBKleinVenster)
        Dim mini As FrmMiniPlayer = OpUI(Function() CType(Veld(s, "frMP"), FrmMiniPlayer))
        ' klik raises the mini player's toolbar handler on the UI thread for the given button.
        Dim klik = Sub(knop As ToolBarButton) OpUI(Sub() Roep(mini, "tbspeler_ButtonClick", mini.tbspeler, New ToolBarButtonClickEventArgs(knop)))
        Assert.True(Wacht(Function() mini.Visible AndAlso Not s.Visible AndAlso mini.lblNummer.Text.StartsWith("Proeftitel - Proefartiest")))
        ' While playing, Pauze is shown and Afspelen hidden; pausing swaps them.
        Assert.True(Wacht(Function() mini.TBBPauze.Visible AndAlso Not mini.TBBAfspelen.Visible))
        klik(mini.TBBPauze)
        Assert.True(Wacht(Function() s.wmp.playState = WMPLib.WMPPlayState.wmppsPaused AndAlso mini.TBBAfspelen.Visible))
        klik(mini.TBBAfspelen)
        Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, OpUI(Function() s.wmp.playState))
        ' Seek, time (a click shows the time left), volume and mute.
        OpUI(Sub()
                 ' Seek to 60 s, volume 25, then mute; the time label should then read 01:00 or
                 ' 01:01 and the seek bar be at 60 or more.
                 Roep(mini, "hsbZoek_Scroll", mini.hsbZoek, New ScrollEventArgs(ScrollEventType.ThumbPosition, 60))
                 mini.TcbVol.Value = 25
                 Roep(mini, "TcbVol_Scroll", mini.TcbVol, EventArgs.Empty)
                 Roep(mini, "pcbVol_Click", mini.pcbVol, EventArgs.Empty)
                 Assert.Equal(25, s.wmp.settings.volume)
                 Assert.True(s.wmp.settings.mute)
             End Sub)
        Assert.True(Wacht(Function() mini.lblTijd.Text Like "01:0[01]" AndAlso mini.hsbZoek.Value >= 60))
        ' After the click the label shows the time left: 200 less about 60 is about 02:20, so
        ' -02:1x or -02:2x is accepted.
        OpUI(Sub() Roep(mini, "lblTijd_Click", mini.lblTijd, EventArgs.Empty))
        Assert.True(Wacht(Function() mini.lblTijd.Text Like "-02:[12]?"))
        klik(mini.TBBStop)
        Assert.Equal(WMPLib.WMPPlayState.wmppsStopped, OpUI(Function() s.wmp.playState))
        ' Video: a click on the box opens the video window, another closes it.
        OpUI(Sub() Roep(mini.ckbVideo, "OnClick", EventArgs.Empty))
        Assert.True(Wacht(Function() s.mnWVideo.Checked AndAlso s.wmp.Parent IsNot s AndAlso mini.ckbVideo.Checked))
        OpUI(Sub() Roep(mini.ckbVideo, "OnClick", EventArgs.Empty))
        Assert.True(Wacht(Function() Not s.mnWVideo.Checked AndAlso s.wmp.Parent Is s AndAlso Not mini.ckbVideo.Checked))
        ' Always on top.
        OpUI(Sub() mini.TBBAB.Pushed = True)
        klik(mini.TBBAB)
        Assert.True(OpUI(Function() mini.TopMost AndAlso Systeem.ba))
        ' The toolbar button opens the external toolbar.
        klik(mini.TBBKP)
        Assert.True(Wacht(Function() Application.OpenForms.OfType(Of FrmKPlayer)().Any(Function(k) k.Visible)))
        ' Back to the full window, which takes the always-on-top setting.
        klik(mini.TBBGV)
        OpUI(Sub()
                 Assert.True(mini.IsDisposed)
                 Assert.True(s.Visible)
                 Assert.True(s.TopMost AndAlso s.TBBBovenaan.Pushed)
             End Sub)
        OpUI(Sub() Systeem.ba = False)
    End Sub
End Class
