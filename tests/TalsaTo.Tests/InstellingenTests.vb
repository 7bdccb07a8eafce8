Imports BeldeRex.Register

''' <summary>
''' The external toolbar, always on top and the bar, the tray icon, the settings,
''' the about dialog and closing.
''' </summary>
Public Class InstellingenTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so VerseInstellingen runs before
    ''' every test and each one starts from the same settings.
    ''' </summary>
    Public Sub New()
        VerseInstellingen()
    End Sub

    ''' <summary>
    ''' xUnit calls this after each test, so Opruimen runs even when an assertion fails partway
    ''' through.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Opruimen()
    End Sub

    ''' <summary>
    ''' Passes Nothing as the last argument. The tests use Assert.Null on the result to show that a
    ''' value has been removed.
    ''' </summary>
    Private Shared Function Lees(ByVal t As regtypes, ByVal sleutel As String, ByVal naam As String) As Object
        Return Systeem.reg.InstellingOpenen(t, sleutel, naam, Nothing)
    End Function

    ''' <summary>
    ''' Uses its own klsSReg with the requested hive rather than Systeem.reg. That leaves the shared
    ''' object's type as the program set it. Tests that do use Systeem.reg set its type themselves
    ''' first.
    ''' </summary>
    Private Shared Sub Schrijf(ByVal t As regtypes, ByVal sleutel As String, ByVal naam As String, ByVal waarde As String)
        Dim r As New klsSReg With {.type = t}
        r.InstellingOpslaan(sleutel, naam, waarde)
    End Sub

    ''' <summary>
    ''' Raises the toolbar's click handler directly with event arguments for the given button. This
    ''' is the same path a real click on that button of the external toolbar takes.
    ''' </summary>
    Private Shared Sub Knop(ByVal kp As FrmKPlayer, ByVal knop As ToolBarButton)
        OpUI(Sub() Roep(kp, "tbspeler_ButtonClick", kp.tbspeler, New ToolBarButtonClickEventArgs(knop)))
    End Sub

    ''' <summary>
    ''' Starts a modal dialog of the main window from its menu and returns it once it shows.
    ''' </summary>
    Private Shared Function Open(Of T As Form)(ByVal speler As FrmPLayer, ByVal menu As MenuItem) As T
        ' BeginInvoke posts the menu click instead of running it inside OpUI. The menu shows a
        ' modal dialog, and a direct PerformClick would not return until that dialog closed, so
        ' OpUI would block.
        OpUI(Sub() speler.BeginInvoke(New Action(AddressOf menu.PerformClick)))
        ' Polls until a form of type T is open and visible. Only then does the modal loop run and
        ' the dialog's controls reflect its loaded state.
        Assert.True(Wacht(Function() Application.OpenForms.OfType(Of T)().Any(Function(f) f.Visible)))
        Return OpUI(Function() Application.OpenForms.OfType(Of T)().First())
    End Function

    ''' <summary>
    ''' Covers the external toolbar: pause and play, hiding the info, showing remaining time, the
    ''' volume panel and mute. It then checks that closing it stores this view and reopening it
    ''' restores the view.
    ''' </summary>
    <Fact>
    Public Sub Externe_werkbalk_bedient_de_speler_en_bewaart_zijn_weergave()
        ' Removes the stored toolbar view first. The toolbar then opens with the info label shown,
        ' which the assertions below rely on.
        OpUI(Sub() Systeem.reg.WisInstelling(Systeem.msepl & "\Klein", "", "", False))
        Dim mp3 As String = MaakMp3(NieuweMap(), "a.mp3", "Werkbalknummer", "Artiest", 30)
        Dim speler As FrmPLayer = NieuweSpeler()
        ' Sets the path in the open box and runs the open handler, then turns on the external
        ' toolbar from the main menu. The toolbar starts while the file is already loading.
        OpUI(Sub()
                 speler.TxtOpen.Text = mp3
                 Roep(speler, "knpOpen_Click", speler.knpOpen, EventArgs.Empty)
                 speler.mnWEWB.PerformClick()
             End Sub)
        ' Systeem.frewb holds the toolbar form that the menu click created.
        Dim kp As FrmKPlayer = Systeem.frewb
        Assert.True(OpUI(Function() Systeem.ewb AndAlso kp.Visible AndAlso kp.lblInfo.Visible))
        ' Only the prefix is compared because the time in parentheses changes while the file
        ' plays. The info text is the title, a CRLF, the artist and a time.
        Assert.True(Wacht(Function() kp.lblInfo.Text.StartsWith("Werkbalknummer" & vbCrLf & "Artiest (00:0") AndAlso kp.TBBPauze.Visible))

        ' Pause and play swap which of the two buttons is visible, so each wait checks both the
        ' player state and the button.
        Knop(kp, kp.TBBPauze)
        Assert.True(Wacht(Function() speler.wmp.playState = WMPLib.WMPPlayState.wmppsPaused AndAlso kp.TBBAfspelen.Visible))
        Knop(kp, kp.TBBAfspelen)
        Assert.True(Wacht(Function() speler.wmp.playState = WMPLib.WMPPlayState.wmppsPlaying))

        ' Info hidden, remaining time chosen, volume panel opened and used.
        Dim hoogte As Integer = OpUI(Function() kp.Height)
        Knop(kp, kp.TBBInfo)
        OpUI(Sub()
                 Assert.False(kp.lblInfo.Visible)
                 Assert.Equal(hoogte - kp.lblInfo.Height, kp.Height)
                 ' The popup handler is raised by hand so the menu items update their state before
                 ' they are read. With the info hidden, the time item is disabled.
                 Roep(kp, "ctmInfo_Popup", kp.ctmInfo, EventArgs.Empty)
                 Assert.False(kp.mnITijd.Enabled)
                 kp.mnTRes.PerformClick()
                 ' A real ToolBar toggles Pushed before it raises ButtonClick. Because the test
                 ' raises the event itself, it sets Pushed first so the handler sees a pressed
                 ' volume button.
                 kp.tbbVol.Pushed = True
             End Sub)
        ' Once remaining time is chosen, the label shows Systeem.TijdOver for the player instead
        ' of the elapsed time.
        Assert.True(Wacht(Function() kp.lblInfo.Text = "Werkbalknummer" & vbCrLf & "Artiest (" & Systeem.TijdOver(speler.wmp) & ")"))
        Knop(kp, kp.tbbVol)
        OpUI(Sub()
                 Assert.True(kp.pnlVolume.Visible)
                 ' With the info hidden and the volume panel shown, the new height is the stored
                 ' height minus the label plus the panel.
                 Assert.Equal(hoogte - kp.lblInfo.Height + kp.pnlVolume.Height, kp.Height)
                 ' Setting Value from code does not raise Scroll, so the Scroll handler is called
                 ' explicitly to pass the value to the player. The click on pcbVol then turns mute
                 ' on.
                 kp.tcbVol.Value = 30
                 Roep(kp, "tcbVol_Scroll", kp.tcbVol, EventArgs.Empty)
                 Roep(kp, "pcbVol_Click", kp.pcbVol, EventArgs.Empty)
             End Sub)
        Assert.True(OpUI(Function() speler.wmp.settings.volume = 30 AndAlso speler.wmp.settings.mute))
        ' The volume button's image changes to index 10 once the player is muted.
        Assert.True(Wacht(Function() kp.tbbVol.ImageIndex = 10))

        ' Closed from the menu: kept in the registry and shown the same way next time.
        OpUI(Sub() speler.mnWEWB.PerformClick())
        ' Clicking the menu again closes the toolbar. This disposes the form and clears
        ' Systeem.ewb.
        Assert.True(OpUI(Function() kp.IsDisposed AndAlso Not Systeem.ewb))
        Dim klein As String = Systeem.msepl & "\Klein"
        ' The view is written as the strings "False" and "True" under the Klein subkey of the
        ' player's LocalMachine key.
        Assert.Equal("False", Lees(regtypes.LocalMachine, klein, "info"))
        Assert.Equal("True", Lees(regtypes.LocalMachine, klein, "tijdres"))
        Assert.Equal("True", Lees(regtypes.LocalMachine, klein, "vol"))
        OpUI(Sub() speler.mnWEWB.PerformClick())
        ' The menu creates a new toolbar form, so kp is fetched again from Systeem.frewb before it
        ' is checked.
        kp = Systeem.frewb
        OpUI(Sub()
                 Assert.False(kp.lblInfo.Visible)
                 ' The stored remaining-time choice comes back checked, and the elapsed-time item
                 ' is unchecked.
                 Assert.True(kp.mnTRes.Checked AndAlso Not kp.mnTGesp.Checked)
                 Assert.True(kp.pnlVolume.Visible AndAlso kp.tbbVol.Pushed)
             End Sub)

        ' Its close button closes the player, after the question, and the toolbar with it.
        Bericht(DialogResult.Yes)
        Knop(kp, kp.tbbafs)
        Assert.True(OpUI(Function() speler.IsDisposed AndAlso kp.IsDisposed AndAlso Not Systeem.ewb))
    End Sub

    ''' <summary>
    ''' The height of the white text painted in the bar, or -1 when no bar is painted.
    ''' </summary>
    Private Shared Function BalkTekst(ByVal speler As FrmPLayer) As Integer
        ' Draws the player's Paint handler onto a bitmap of its client size. No screen capture is
        ' involved.
        Using bmp As New Drawing.Bitmap(speler.ClientSize.Width, speler.ClientSize.Height)
            Using g As Drawing.Graphics = Drawing.Graphics.FromImage(bmp)
                ' Blue is used as the background so that any pixel the handler paints can be told
                ' apart from untouched ones.
                g.Clear(Drawing.Color.Blue)
                Roep(speler, "FrmPLayer_Paint", speler, New PaintEventArgs(g, New Drawing.Rectangle(Drawing.Point.Empty, bmp.Size)))
            End Using
            ' If the pixel at (12, 5), inside the bar's strip, is still blue, nothing was drawn
            ' there and the bar is off.
            If bmp.GetPixel(12, 5).ToArgb() = Drawing.Color.Blue.ToArgb() Then Return -1
            Dim wit As New List(Of Integer)
            ' Scans columns 0 to 24, the 25-pixel strip that turning the bar off removes from the
            ' width. Every row holding a near-white pixel (brightness above 0.95) is collected.
            For y As Integer = 0 To bmp.Height - 1
                For x As Integer = 0 To 24
                    If bmp.GetPixel(x, y).GetBrightness() > 0.95 Then wit.Add(y)
                Next
            Next
            ' Returns the span from the highest to the lowest white row. For example, white from
            ' row 40 to row 300 gives 260, which is the height of the painted text.
            Return wit.Max() - wit.Min()
        End Using
    End Function

    ''' <summary>
    ''' Covers the always-on-top button and the name bar, with its text length tied to whether the
    ''' explorer is shown.
    ''' </summary>
    <Fact>
    Public Sub Altijd_bovenaan_en_de_balk_met_de_naam()
        ' These settings are read when the window starts. The player starts not on top and with
        ' the explorer shown, which the full-height measurement needs.
        Schrijf(regtypes.LocalMachine, Systeem.msepl, "ba", "False")
        Schrijf(regtypes.LocalMachine, Systeem.msepl, "bw", "True")
        Schrijf(regtypes.LocalMachine, Systeem.msepl, "vw", "True")
        Dim speler As FrmPLayer = NieuweSpeler()
        OpUI(Sub()
                 ' As with the toolbar above, Pushed is set by hand before the click handler runs.
                 ' TopMost, Systeem.ba and the button's image index all follow the pushed state.
                 speler.TBBBovenaan.Pushed = True
                 Roep(speler, "TB_ButtonClick", speler.TB, New ToolBarButtonClickEventArgs(speler.TBBBovenaan))
                 Assert.True(speler.TopMost AndAlso Systeem.ba)
                 Assert.Equal(5, speler.TBBBovenaan.ImageIndex)
                 speler.TBBBovenaan.Pushed = False
                 Roep(speler, "TB_ButtonClick", speler.TB, New ToolBarButtonClickEventArgs(speler.TBBBovenaan))
                 Assert.False(speler.TopMost OrElse Systeem.ba)
                 Assert.Equal(4, speler.TBBBovenaan.ImageIndex)
             End Sub)

        ' The bar shows the full name at full height, the short one with the explorer hidden.
        Dim breedte As Integer = OpUI(Function() speler.Width)
        ' The text is measured with the explorer shown and again with it hidden. Hiding the
        ' explorer switches the bar to the shorter name.
        Dim vol As Integer = OpUI(Function() BalkTekst(speler))
        OpUI(Sub() speler.mnVerken.PerformClick())
        Dim kort As Integer = OpUI(Function() BalkTekst(speler))
        ' The short text must be over 50 pixels and the full one over 1.3 times as tall. For
        ' example, 200 against 120 passes because 200 > 156. The message shows both values when
        ' the check fails.
        Assert.True(kort > 50 AndAlso vol > kort * 1.3, vol & " / " & kort)
        OpUI(Sub()
                 ' The popup handler sets the check mark, so it is raised before Checked is read
                 ' and before each click.
                 Roep(speler, "MnWeergave_Popup", speler.MnWeergave, EventArgs.Empty)
                 Assert.True(speler.mnBalkje.Checked)
                 speler.mnBalkje.PerformClick()
                 Assert.False(Systeem._balkje)
                 ' Turning the bar off narrows the window by exactly 25 pixels, and BalkTekst then
                 ' finds nothing painted.
                 Assert.Equal(breedte - 25, speler.Width)
                 Assert.Equal(-1, BalkTekst(speler))
                 Roep(speler, "MnWeergave_Popup", speler.MnWeergave, EventArgs.Empty)
                 speler.mnBalkje.PerformClick()
                 Assert.Equal(breedte, speler.Width)
                 ' With the bar back on and the explorer still hidden, the text has the same
                 ' height as the earlier short measurement.
                 Assert.Equal(kort, BalkTekst(speler))
             End Sub)
    End Sub

    ''' <summary>
    ''' Covers the tray icon's text and its menu: pause, play, stop, next, previous, the toolbar,
    ''' hiding, restoring, minimising to the tray and closing.
    ''' </summary>
    <Fact>
    Public Sub Systeemvak_toont_het_nummer_en_bedient_de_speler()
        ' Both tray settings are on before start, so the icon is shown as soon as the player runs.
        Schrijf(regtypes.LocalMachine, Systeem.msepl, "si", "True")
        Schrijf(regtypes.LocalMachine, Systeem.msepl, "msi", "True")
        Dim map As String = NieuweMap()
        Dim a As String = MaakMp3(map, "a.mp3", "Een nummer met een lange titel", "Artiest", 30)
        Dim b As String = MaakMp3(map, "b.mp3", "Twee", "Artiest", 30)
        Dim speler As FrmPLayer = NieuweSpeler()
        OpUI(Sub()
                 speler.LBP.Items.AddRange(New Object() {a, b})
                 speler.LBP.SelectedIndex = 0
                 Roep(speler, "LBP_DoubleClick", speler.LBP, EventArgs.Empty)
             End Sub)
        Assert.True(Wacht(Function() speler.wmp.playState = WMPLib.WMPPlayState.wmppsPlaying AndAlso speler.TBBPauze.Visible))
        Assert.True(OpUI(Function() speler.nicon.Visible))
        ' The expected tooltip is exactly 63 characters: 24 for the name, 2 for the newline, and
        ' 37 for the title, " - " and the artist cut to "A...".
        Assert.True(Wacht(Function() speler.nicon.Text = "BeldeRex Player.RENVOBEX" & vbNewLine & "Een nummer met een lange titel - A..."))

        Dim menu As ContextMenu = OpUI(Function() speler.nicon.ContextMenu)
        ' Kies raises the tray menu's popup before clicking an item, as a right click would. The
        ' handlers depend on the items the popup has just updated.
        Dim Kies = Sub(item As MenuItem)
                       OpUI(Sub()
                                Roep(speler, "ctmNicon_Popup", menu, EventArgs.Empty)
                                item.PerformClick()
                            End Sub)
                   End Sub
        OpUI(Sub() Roep(speler, "ctmNicon_Popup", menu, EventArgs.Empty))
        ' While playing, the pause item is shown and the play item is hidden, and the window item
        ' offers to hide the window.
        Assert.True(OpUI(Function() speler.ctmNPauze.Visible AndAlso Not speler.ctmNAfspelen.Visible AndAlso speler.ctmNvw.Text = "&Venster verbergen"))
        Kies(speler.ctmNPauze)
        Assert.True(Wacht(Function() speler.wmp.playState = WMPLib.WMPPlayState.wmppsPaused AndAlso speler.TBBAfspelen.Visible))
        Kies(speler.ctmNAfspelen)
        Assert.True(Wacht(Function() speler.wmp.playState = WMPLib.WMPPlayState.wmppsPlaying))
        Kies(speler.ctmNstop)
        Assert.True(Wacht(Function() speler.wmp.playState = WMPLib.WMPPlayState.wmppsStopped))
        ' Next is enabled only after the stop settles, so the test waits for that before choosing
        ' it.
        Assert.True(Wacht(Function() speler.TBBVolgende.Enabled))
        Kies(speler.ctmVolgende)
        ' Next and previous move both the player's URL and the playlist selection.
        Assert.True(Wacht(Function() speler.wmp.URL = b AndAlso speler.LBP.SelectedIndex = 1))
        Assert.True(Wacht(Function() speler.TBBVorig.Enabled))
        Kies(speler.ctmVorige)
        Assert.True(Wacht(Function() speler.wmp.URL = a AndAlso speler.LBP.SelectedIndex = 0))

        ' The toolbar, then hide, show by double click, minimise to the tray and restore.
        Kies(speler.mnWerkbalk)
        Assert.True(OpUI(Function() Systeem.ewb AndAlso Systeem.frewb.Visible))
        Kies(speler.mnWerkbalk)
        Assert.False(OpUI(Function() Systeem.ewb))
        ' Hiding the window from the tray also clears Systeem.wg. The popup then changes the
        ' item's text to "show".
        Kies(speler.ctmNvw)
        Assert.False(OpUI(Function() speler.Visible OrElse Systeem.wg))
        OpUI(Sub() Roep(speler, "ctmNicon_Popup", menu, EventArgs.Empty))
        Assert.Equal("&Venster weergeven", OpUI(Function() speler.ctmNvw.Text))
        OpUI(Sub() Roep(speler, "Nicon_DoubleClick", speler.nicon, EventArgs.Empty))
        Assert.True(OpUI(Function() speler.Visible AndAlso Systeem.wg))
        ' Xvfb has no window manager to iconify the window: xprop marks it hidden as one would.
        OpUI(Sub()
                 ' The title is set so that xprop can find this window by name.
                 speler.Text = "Minimaliseer mij"
                 speler.WindowState = FormWindowState.Minimized
             End Sub)
        ' UseShellExecute is off so xprop runs directly. WaitForExit makes sure the property is
        ' set before polling starts.
        Process.Start(New ProcessStartInfo("xprop", "-name ""Minimaliseer mij"" -f _NET_WM_STATE 32a -set _NET_WM_STATE _NET_WM_STATE_HIDDEN") With {.UseShellExecute = False}).WaitForExit()
        Assert.True(Wacht(Function() speler.WindowState = FormWindowState.Minimized))
        ' The Move handler is raised by hand. For a minimised window it hides the window to the
        ' tray and clears Systeem.wg.
        OpUI(Sub() Roep(speler, "FrmPLayer_Move", speler, EventArgs.Empty))
        Assert.False(OpUI(Function() speler.Visible OrElse Systeem.wg))
        Kies(speler.ctmNvw)
        Assert.True(OpUI(Function() speler.Visible AndAlso Systeem.wg))

        Bericht(DialogResult.Yes)
        Kies(speler.ctmnAfsluiten)
        Assert.True(OpUI(Function() speler.IsDisposed))
    End Sub

    ''' <summary>
    ''' Covers the About dialog's labels and its media player button, and the Help item and F1,
    ''' which act only when the .chm file exists.
    ''' </summary>
    <Fact>
    Public Sub Over_toont_versie_en_scherm_en_help_alleen_met_het_helpbestand()
        Dim speler As FrmPLayer = NieuweSpeler()
        Dim over As FrmOver = Open(Of FrmOver)(speler, speler.mnHOver)
        OpUI(Sub()
                 Assert.Equal("Over BeldeRex Player.RENVOBEX", over.Text)
                 ' The version label is the program name followed by the file version of the
                 ' assembly that holds FrmPLayer.
                 Assert.Equal("BeldeRex Player.RENVOBEX " & Diagnostics.FileVersionInfo.GetVersionInfo(GetType(FrmPLayer).Assembly.Location).FileVersion, over.lblVersie.Text)
                 Assert.Equal("Scherm:" & vbNewLine & "1024x768", over.lblSchermInfo.Text)
             End Sub)
        ' A one-element array given to Bericht receives the text of the message box that appears.
        Dim tekst(0) As String
        Bericht(DialogResult.OK, tekst)
        OpUI(Sub() over.knpWM.PerformClick())
        Assert.Equal("Windows Media Player-versie: " & speler.wmp.versionInfo, tekst(0))
        OpUI(Sub() over.knpOK.PerformClick())
        Assert.True(Wacht(Function() Not over.Visible))
        ' A form shown modally is only hidden when it closes, so the test disposes it itself.
        OpUI(Sub() over.Dispose())

        ' The help file is looked for next to the executable. An empty file is enough, so only its
        ' existence matters.
        Dim chm As String = Path.Combine(Application.StartupPath, "PlayerRENVOBEX.chm")
        ' Each check of the Help item raises the popup first, because the Enabled state is set
        ' there.
        OpUI(Sub() Roep(speler, "MnHelp_Popup", speler.MnHelp, EventArgs.Empty))
        Assert.False(OpUI(Function() speler.mnHHelp.Enabled))
        File.WriteAllText(chm, "")
        Try
            OpUI(Sub() Roep(speler, "MnHelp_Popup", speler.MnHelp, EventArgs.Empty))
            Assert.True(OpUI(Function() speler.mnHHelp.Enabled))
        Finally
            ' Finally removes the file even if an assertion fails, so the next section and later
            ' tests see no help file.
            File.Delete(chm)
        End Try

        ' F1 in a new window, whose Help menu was never opened: nothing without the help file,
        ' the help (here Mono's message that it has no viewer) with it.
        Opruimen()
        speler = NieuweSpeler()
        ' ProcessCmdKey is called with an empty Message and Keys.F1, which is how a key press
        ' reaches the form.
        Dim F1 = Sub() OpUI(Sub() Roep(speler, "ProcessCmdKey", New Message(), Keys.F1))
        tekst(0) = Nothing
        Bericht(DialogResult.OK, tekst)
        F1()
        ' Without the help file, F1 shows no message at all, so the array stays Nothing.
        Assert.Null(tekst(0))
        File.WriteAllText(chm, "")
        Try
            F1()
            Assert.NotNull(tekst(0))
        Finally
            File.Delete(chm)
        End Try
    End Sub

    ''' <summary>
    ''' Covers the closing question and checks that the folder and the explorer's visibility are
    ''' stored for the next start.
    ''' </summary>
    <Fact>
    Public Sub Afsluiten_vraagt_eerst_en_de_volgende_start_opent_dezelfde_map()
        ' The explorer is on at start so the test can turn it off and see "False" stored when the
        ' program closes.
        Schrijf(regtypes.LocalMachine, Systeem.msepl, "vw", "True")
        Dim map As String = NieuweMap()
        Dim speler As FrmPLayer = NieuweSpeler()
        OpUI(Sub()
                 speler.DMap.Path = map
                 speler.mnVerken.PerformClick()
             End Sub)
        Dim vraag(0) As String
        Bericht(DialogResult.No, vraag)
        OpUI(Sub() speler.mnAfsluiten.PerformClick())
        ' Answering No keeps the window open, and the question text is checked word for word.
        Assert.Equal("Weet je zeker dat je BeldeRex Player.RENVOBEX wilt afsluiten?", vraag(0))
        Assert.True(OpUI(Function() speler.Visible))
        Bericht(DialogResult.Yes)
        OpUI(Sub() speler.mnAfsluiten.PerformClick())
        Assert.True(OpUI(Function() speler.IsDisposed))
        ' Closing stores the current folder under "hp" and the hidden explorer as "False".
        Assert.Equal(map, Lees(regtypes.LocalMachine, Systeem.msepl, "hp"))
        Assert.Equal("False", Lees(regtypes.LocalMachine, Systeem.msepl, "vw"))

        Dim tweede As FrmPLayer = NieuweSpeler()
        OpUI(Sub()
                 ' A second player opens in the stored folder with the explorer hidden and its
                 ' menu item unchecked.
                 Assert.Equal(map, tweede.DMap.Path)
                 Assert.False(tweede.TCVerkenCD.Visible OrElse tweede.mnVerken.Checked)
             End Sub)
    End Sub

    ''' <summary>
    ''' Covers the settings dialog: the loader registration, wiping the URL history and all
    ''' settings, the tray options, both file associations, and changing and trying a language.
    ''' </summary>
    <Fact>
    Public Sub Instellingen_bewaren_koppelen_wissen_en_veranderen_de_taal()
        ' The AudioCD play command key under HklmClasses that the CD association replaces and
        ' backs up.
        Dim cd As String = "AudioCD\shell\play\command"
        Dim ned As String = Path.Combine(Systeem.AppPad(), "Talen", "Nederlands.csv")
        Dim proef As String = Path.Combine(Systeem.AppPad(), "Talen", "Proef.csv")
        Dim ges As String = Path.Combine(Systeem.AppPad(), "ges.renvobex")
        ' The test language: three texts changed and the "ok" key left out.
        File.WriteAllLines(proef, File.ReadAllLines(ned).Where(Function(r) Not r.StartsWith("ok;")).Select(Function(r) If(r.StartsWith("best;") OrElse r.StartsWith("inst;") OrElse r.StartsWith("kv;"), r & " (proef)", r)))
        ' A URL history file for the dialog's wipe button to delete.
        File.WriteAllText(ges, "http://voorbeeld.example/a.mp3")
        Try
            ' Clears the playlist association, the loader's player entry and any saved AudioCD
            ' backup, so the dialog opens with these unchecked. Systeem.reg.type is set before
            ' each call because the hive follows that field.
            OpUI(Sub()
                     Systeem.reg.wisbestand(".MSEPL", "BeldeRex.Playlist")
                     Systeem.reg.type = regtypes.LocalMachine
                     Systeem.reg.WisInstelling(Systeem.mserl, "", "PlayerRENVOBEX", False)
                     Systeem.reg.type = regtypes.HklmClasses
                     Systeem.reg.WisInstelling(cd, "", "renvobex_back", False)
                 End Sub)
            ' An existing AudioCD command. Linking the CD later must save it under renvobex_back.
            Schrijf(regtypes.HklmClasses, cd, "", "oudespeler %1")
            ' A loader entry in CurrentUser. With it present, the loader group is enabled when the
            ' dialog opens.
            Schrijf(regtypes.CurrentUser, Systeem.mserg, "Lader.RENVOBEX", "lader")
            Schrijf(regtypes.LocalMachine, Systeem.msepl, "si", "True")
            Schrijf(regtypes.LocalMachine, Systeem.msepl, "msi", "True")
            Dim speler As FrmPLayer = NieuweSpeler()
            ' The external toolbar is opened so its title can show the language change.
            OpUI(Sub() speler.mnWEWB.PerformClick())
            Dim inst As FrmInstel = Open(Of FrmInstel)(speler, speler.MnBInstel)
            OpUI(Sub()
                     Assert.True(inst.Chksi.Checked AndAlso inst.Chkmsi.Checked AndAlso inst.Chkmsi.Enabled)
                     Assert.False(inst.chkBKoppel.Checked OrElse inst.chkKCD.Checked)
                     Assert.True(inst.GrpMSEL.Enabled AndAlso Not inst.knpMSELWis.Enabled)
                     Assert.Equal("Nederlands", inst.cmbTalen.Text)
                     Assert.Contains("Proef", inst.cmbTalen.Items.Cast(Of String)())
                 End Sub)

            ' The loader registration saved and removed, the URL history and all settings wiped.
            Dim tekst(0) As String
            Bericht(DialogResult.OK, tekst)
            OpUI(Sub() inst.knpMSELOpslaan.PerformClick())
            ' Saving the loader setting writes this executable's path under the loader key and
            ' enables the remove button.
            Assert.Equal("BeldeRex Lader.RENVOBEX gebruikt voortaan deze BeldeRex Player.RENVOBEX.", tekst(0))
            Assert.Equal(Application.ExecutablePath, Lees(regtypes.LocalMachine, Systeem.mserl, "PlayerRENVOBEX"))
            Assert.True(OpUI(Function() inst.knpMSELWis.Enabled))
            Bericht(DialogResult.OK)
            OpUI(Sub() inst.knpMSELWis.PerformClick())
            Assert.Null(Lees(regtypes.LocalMachine, Systeem.mserl, "PlayerRENVOBEX"))
            ' The wipe buttons sit on this tab, so it is selected before they are clicked.
            OpUI(Sub() inst.TabControl1.SelectedTab = inst.tbsys)
            Bericht(DialogResult.Yes)
            OpUI(Sub() inst.knpwURL.PerformClick())
            Assert.False(File.Exists(ges))
            ' Answering No to the wipe question leaves every setting in place. Yes removes them,
            ' which the missing "si" then shows.
            Bericht(DialogResult.No)
            OpUI(Sub() inst.knpWReg.PerformClick())
            Assert.NotNull(Lees(regtypes.LocalMachine, Systeem.msepl, "si"))
            Bericht(DialogResult.Yes, tekst)
            OpUI(Sub() inst.knpWReg.PerformClick())
            Assert.Equal("Alle instellingen van het programma worden gewist." & vbCrLf & "Weet je het zeker?", tekst(0))
            Assert.Null(Lees(regtypes.LocalMachine, Systeem.msepl, "si"))

            ' Tray icon off, both associations on, the test language chosen and tried, then OK.
            OpUI(Sub()
                     inst.Chksi.Checked = False
                     ' Unchecking the tray icon also unchecks and disables the tray-related
                     ' option.
                     Assert.False(inst.Chkmsi.Checked OrElse inst.Chkmsi.Enabled)
                     inst.chkBKoppel.Checked = True
                     inst.chkKCD.Checked = True
                     inst.TabControl1.SelectedTab = inst.tbsd
                     inst.cmbTalen.SelectedItem = "Proef"
                     ' Trying the language applies it to the dialog at once. The OK button's text
                     ' is empty because Proef.csv has no "ok" line.
                     inst.knpTps.PerformClick()
                     Assert.Equal("Instellingen (proef)", inst.Text)
                     Assert.Equal("", inst.knpOK.Text)
                     inst.knpOK.PerformClick()
                 End Sub)
            Assert.True(Wacht(Function() Not inst.Visible))
            OpUI(Sub() inst.Dispose())
            OpUI(Sub()
                     ' After OK, the tray settings, the icon, the main menu and the toolbar title
                     ' all reflect the new choices.
                     Assert.False(Systeem.si OrElse Systeem.msi OrElse speler.nicon.Visible)
                     Assert.Equal("&Bestand (proef)", speler.mnBestand.Text)
                     Assert.Equal("MicroSE Player.RENVOBEX (Klein (proef))", Systeem.frewb.Text)
                     Assert.True(Systeem.reg.isgeregistreerd(".MSEPL", "BeldeRex.Playlist"))
                 End Sub)
            Assert.Equal("False", Lees(regtypes.LocalMachine, Systeem.msepl, "si"))
            Assert.Equal(proef, Lees(regtypes.LocalMachine, Systeem.msepl, "tl"))
            ' The playlist command quotes both the executable and "%1". The CD command adds /cd.
            Assert.Equal("""" & Application.ExecutablePath & """ ""%1""", Lees(regtypes.HklmClasses, "BeldeRex.Playlist\shell\open\command", ""))
            Assert.Equal("""" & Application.ExecutablePath & """ /cd ""%1""", Lees(regtypes.HklmClasses, cd, ""))
            ' The CD command that existed before linking is kept in renvobex_back so it can be
            ' restored.
            Assert.Equal("oudespeler %1", Lees(regtypes.HklmClasses, cd, "renvobex_back"))

            ' OK without a change leaves the saved AudioCD command alone.
            inst = Open(Of FrmInstel)(speler, speler.MnBInstel)
            OpUI(Sub() inst.knpOK.PerformClick())
            Assert.True(Wacht(Function() Not inst.Visible))
            ' Pressing OK while the CD link is already on leaves the backup as it was, and it
            ' still holds the earlier command.
            Assert.Equal("oudespeler %1", Lees(regtypes.HklmClasses, cd, "renvobex_back"))

            ' Opened again it shows what was stored; undoing both associations puts things back.
            inst = Open(Of FrmInstel)(speler, speler.MnBInstel)
            OpUI(Sub()
                     Assert.False(inst.Chksi.Checked OrElse inst.Chkmsi.Enabled)
                     Assert.True(inst.chkBKoppel.Checked AndAlso inst.chkKCD.Checked)
                     Assert.Equal("Proef", inst.cmbTalen.Text)
                     ' Undoing both associations and switching back to Nederlands must remove the
                     ' playlist registration, restore the old CD command, and drop the backup.
                     inst.chkBKoppel.Checked = False
                     inst.chkKCD.Checked = False
                     inst.cmbTalen.SelectedItem = "Nederlands"
                     inst.knpOK.PerformClick()
                 End Sub)
            Assert.True(Wacht(Function() Not inst.Visible))
            OpUI(Sub() inst.Dispose())
            Assert.False(OpUI(Function() Systeem.reg.isgeregistreerd(".MSEPL", "BeldeRex.Playlist")))
            Assert.Equal("oudespeler %1", Lees(regtypes.HklmClasses, cd, ""))
            Assert.Null(Lees(regtypes.HklmClasses, cd, "renvobex_back"))
            Assert.Equal("&Bestand", OpUI(Function() speler.mnBestand.Text))
            Assert.Equal(ned, Lees(regtypes.LocalMachine, Systeem.msepl, "tl"))

            ' Linked where there was no AudioCD command: the empty command is kept, and the box shows it.
            OpUI(Sub()
                     ' Removes the AudioCD command itself so the next link starts with no command
                     ' to back up.
                     Systeem.reg.type = regtypes.HklmClasses
                     Systeem.reg.WisInstelling(cd, "", "", False)
                 End Sub)
            inst = Open(Of FrmInstel)(speler, speler.MnBInstel)
            OpUI(Sub()
                     inst.chkKCD.Checked = True
                     inst.knpOK.PerformClick()
                 End Sub)
            Assert.True(Wacht(Function() Not inst.Visible))
            OpUI(Sub() inst.Dispose())
            ' The backup is stored as an empty string instead of being left out, so the dialog can
            ' still tell the CD is linked.
            Assert.Equal("", Lees(regtypes.HklmClasses, cd, "renvobex_back"))
            inst = Open(Of FrmInstel)(speler, speler.MnBInstel)
            Assert.True(OpUI(Function() inst.chkKCD.Checked))
            OpUI(Sub() inst.knpAnnuleren.PerformClick())
            Assert.True(Wacht(Function() Not inst.Visible))
            OpUI(Sub() inst.Dispose())
        Finally
            File.Delete(proef)
            File.Delete(ges)
            ' Restores the language object and the stored language path, so later tests run in
            ' Nederlands even if this one failed.
            OpUI(Sub() Systeem.tl = New BeldeRex.Taal.CLSTaal(ned, Systeem.AppPad()))
            Schrijf(regtypes.LocalMachine, Systeem.msepl, "tl", ned)
        End Try
    End Sub
End Class
