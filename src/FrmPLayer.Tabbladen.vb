' Runs the player window's startup and shutdown, its language texts, its tray icon menu, the
' folder and CD browsers, and the playlist toolbar. Load must run first: it builds the player,
' reads the shared Systeem settings, obeys any command-line argument and restores the last folder.
' Timer2 then polls the player on every tick to refresh the labels and tray text and to move to
' the next track. The browser and toolbar handlers change the shared flags disc, Playlist,
' VeranderMap, SIn and SinPL, and the tick reads them to decide what previous, next and shuffle
' may do. Playlists are stored as plain text, one path per line, and the same format is read back.
Imports System.Reflection
Imports WMPLib
Partial Public Class FrmPLayer
    Inherits System.Windows.Forms.Form
#Region " Formulier, verkenner, CD en systeemvak "

    ''' <summary>
    ''' The order matters here: MaakMPLay must build the player before anything touches wmp, and tl
    ''' must be set before ZetTaal reads it. Closing writes the folder path that this method
    ''' restores.
    ''' </summary>
    Private Sub FrmPLayer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Maak wgp aan
        MaakMPLay()
        'Stel variabelen in
        tl = Systeem.tl
        ZetTaal()
        anders = Systeem.LCAnders ' Wordt gebruikt met navegeren - zie tab 14 - vorig nummer
        laadcd() 'CDrom speler bepaling
        ' When Systeem.LCAnders is True, at least one command-line argument is expected, because
        ' args(0) is the program path and args(1) is read directly.
        If anders = True Then
            Dim lijstExt, tst As String
            Dim args() As String
            args = System.Environment.GetCommandLineArgs
            ' With "/cd", args(2) names the drive to pick. Checking ChkCDSpeler raises its
            ' CheckedChanged handler, and that handler starts CD playback.
            If LCase(args(1)) = "/cd" Then
                CmBCD.Text = args(2)
                ChkCDSpeler.Checked = True
                TCVerkenCD.SelectedIndex = 1
            End If
            ' Both tail lengths are tested: "x.msepl" gives "msepl" from the last five characters,
            ' and "a.mp3" gives "mp3" from the last three. "/cd" matches neither, so a CD start
            ' never loads a playlist.
            lijstExt = LCase(Microsoft.VisualBasic.Right(args(1), 5))
            tst = LCase(Microsoft.VisualBasic.Right(args(1), 3))
            If lijstExt = "msepl" Or tst = "wma" Or tst = "mp3" Or tst = "mid" Or tst = "wav" Then
                LaadSpeellijst()
                TCVerkenCD.SelectedIndex = 2
                LBP.SelectedIndex = 0
                ' The button is pushed before startplaylist runs because startplaylist copies
                ' TBPLPL.Pushed into Playlist. Playback therefore goes through OpenPLBestand.
                TBPLPL.Pushed = True
                startplaylist()
            End If
        End If
        ' Two heights are kept, one with the explorer tabs and one without. For a form 500 high
        ' with tabs 300 high, that gives 500 and 200.
        Grootte1 = Me.Height
        Grootte2 = Me.Height - TCVerkenCD.Height
        groter = Systeem.vw
        If groter = False Then
            Me.Height = Grootte2
            Me.TCVerkenCD.Visible = False
            mnVerken.Checked = False
        End If
        ' If the stored folder can no longer be set, the My Music folder is shown instead.
        If Systeem.hp <> "" Then
            Try
                DMap.Path = Systeem.hp
            Catch 'locatie weergeven van laatste openstaande lijst
                DMap.Path = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyMusic)
            End Try
        End If
        TBBBovenaan.Pushed = Systeem.ba  ' Zet het abba knopje goed
        ' Only the pushed state gets image 5; otherwise the image set in the designer stays.
        Select Case TBBBovenaan.Pushed
            Case True
                TBBBovenaan.ImageIndex = 5
        End Select
        ' wg records whether the window is shown. Move, the tray toggle and the tray popup all
        ' read it.
        Systeem.wg = True
        Try
            Systeem.wmpversie = wmp.versionInfo  'wmp.versionInfo geeft anders een 'Object variable not set error'
        Catch
            ' End stops the whole application, so the rest of Load never runs without a working
            ' player.
            MessageBox.Show(Tl.Waarde("wmp9"), "BeldeRex Player.RENVOBEX", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
            End
        End Try

        'locatie uitlezen van het programma
        Systeem.locatie = Assembly.GetExecutingAssembly.Location
        'Versienummer weergeven
        Systeem.msepversie = FileVersionInfo.GetVersionInfo(Systeem.locatie).FileVersion
        ' Both flags start True, so previous and next begin as the first-and-last state. Timer2
        ' recomputes them on every tick.
        EeN = True
        LN = True
        Me.ResizeRedraw = True
        cmbMedia.SelectedIndex = 0
        ' The version is compared as a string, so "4.90" counts as lower than "5.0". The second
        ' test limits this to the Win32Windows platform family.
        If winver.WindowsVersie(False, True) < "5.0" And System.Environment.OSVersion.Platform = PlatformID.Win32Windows Then
            Systeem._balkje = False
        End If
        ' When the tray icon is off, the minimize-to-tray flag is cleared as well and the icon is
        ' hidden.
        If Systeem.si = False Then
            Systeem.msi = False
            nicon.Visible = False
        Else
            nicon.Visible = True
        End If

        Timer1.Start()
        Timer2.Start()
        If balkje = False Then
            balkje = False
        End If
    End Sub
    ''' <summary>
    ''' Sets every menu, button and tooltip text from tl lookups. The "&amp;" prefix makes the first
    ''' letter the access key, and "..." marks entries that open a dialog. On Error Resume Next lets
    ''' a failing lookup skip only its own line.
    ''' </summary>
    Sub ZetTaal()
        On Error Resume Next

        Dim con As String = "&"
        Dim pnt As String = "..."
        With tl
            mnBestand.Text = con & .Waarde("best") '"Bestand"
            mnBBlader.Text = con & .Waarde("bldr") '"Bladeren"
            mnAfsluiten.Text = con & .Waarde("afs") '"Afsluiten"
            mnBUOpen.Text = con & .Waarde("uopen") & pnt '"URL openen..."
            MnBOpenen.Text = con & .Waarde("opn") '"Openen"
            MnBInstel.Text = con & .Waarde("inst") & pnt '"Instellingen..."
            MnWeergave.Text = con & .Waarde("wegv") '"Weergave"
            mnSVerken.Text = con & .Waarde("verk") '"Verkenner"
            mnVerken.Text = con & .Waarde("weerg") '"Weergeven ctrl+t"
            mnEVerken.Text = con & .Waarde("ext") '"Externe weergave"  'Verkenner = Playlist + Plaatje
            mnWVideo.Text = con & .Waarde("vid") '"Video"
            mnWEWB.Text = con & .Waarde("exwb") '"Externe weergave gebruiken"
            mnBalkje.Text = con & .Waarde("badl") '"Balkje"
            mnExtra.Text = con & .Waarde("extr") '"Extra"
            mnVZB.Text = con & .Waarde("vzb") '"Voorzetballon"
            mnEInfo.Text = con & .Waarde("inf") '"Informatie"
            mnEControleer.Text = con & .Waarde("contp") '"Controleer Programma"
            mnEBewS.Text = con & .Waarde("bewgs") '"Bewaar scherm"
            MnHelp.Text = con & .Waarde("help") '"Help"
            mnHHelp.Text = con & .Waarde("hlp2") '"Help"
            mnHOver.Text = con & .Waarde("ovr") & pnt '"Over BeldeRex.RENVOBEX 2.0 prealfa..."
            GrpBesturing.Text = con & .Waarde("bes") '"Besturing"
            TBBOpen.ToolTipText = .Waarde("oeb") '"Openen en beginnen met afspelen"
            ctmBlader.Text = con & .Waarde("bldr") '"Bladeren"
            ctmURLOpenen.Text = con & .Waarde("uopen") & pnt '"URL openen..."
            ctmOpenen.Text = con & .Waarde("opn") '"Openen"
            TBBVerken.ToolTipText = .Waarde("odv") & " (ctrl+v)" ' "Openen en dan verkennen"
            TBBAfspelen.ToolTipText = .Waarde("afsp") '"Afspelen"
            TBBPauze.ToolTipText = .Waarde("pauze") '"Pauzeren"
            TBBStop.ToolTipText = .Waarde("stop") '"Stop"
            TBBVorig.ToolTipText = .Waarde("vgn") '"Vorig nummer"
            TBBVolgende.ToolTipText = .Waarde("vdn") '"Volgende nummer"
            TbBVol.ToolTipText = .Waarde("vol") '"Volume"
            TBBBovenaan.ToolTipText = .Waarde("aba") '"Abba"
            TBBKleinVenster.ToolTipText = .Waarde("kv") & " " & .Waarde("ven") '"Voorbeeld - verklening globale vergroting werkbalkje"
            ''''''''''''''Tekst van knoppen en dergelijke waren
            knpOpen.Text = .Waarde("opn")
            KnpOpen2.Text = .Waarde("opn")
            lblZoek.Text = .Waarde("zkn") & ":"
            TBVerken.Text = .Waarde("verk")
            '''''''
            knpToevoegen.Text = .Waarde("tv") '"Toevoegen"
            ' Clearing the combo resets its selection, so the index is saved first and put back
            ' afterwards. The three items must keep this order for the saved index to point to the
            ' same kind of media.
            Dim tgst As Integer = cmbMedia.SelectedIndex
            cmbMedia.Items.Clear()
            cmbMedia.Items.Add(.Waarde("aty"))
            cmbMedia.Items.Add(.Waarde("abest")) '"Audio bestanden"
            cmbMedia.Items.Add(.Waarde("vbest")) '"Video bestanden"
            cmbMedia.SelectedIndex = tgst
            TBCD.Text = .Waarde("cds") '"CD-speler"
            grpCDInstel.Text = con & .Waarde("inst") '"Instellingen"
            lblSt.Text = .Waarde("stn") & ":" '"Stations"
            knpUitwerpen.Text = con & .Waarde("uw") '"&Uitwerpen"
            knpCDHerladen.Text = con & .Waarde("hln") '"&Herladen"
            ChkCDSpeler.Text = .Waarde("cdsg") '"CD-speler ingeschakeld"
            TBPlaylist.Text = .Waarde("plst") '"Playlist"
            TBPLT.ToolTipText = .Waarde("tv") '"Toevoegen"
            TBPLV.ToolTipText = .Waarde("verw") '"Verwijder"
            TBPLNieuw.ToolTipText = .Waarde("npm") '"Nieuwe playlist starten"
            TBPLOpen.ToolTipText = .Waarde("oppl") ' "Playlist openen"
            TBPLOpslaan.ToolTipText = .Waarde("plops") '"Playlist opslaan"
            tbwillekeurig.ToolTipText = .Waarde("wilv")
            TBPLOmhoog.ToolTipText = .Waarde("vpoh") '"Naar boven"
            TBPLOmlaag.ToolTipText = .Waarde("vpol") '"Naar beneden"
            TBPLPL.ToolTipText = .Waarde("plgb") '"Afspelen via playlist"
            mnWerkbalk.Text = .Waarde("werkb") '"Werkbalk"
            ctmNAfspelen.Text = .Waarde("afsp") '"Afspelen"
            ctmNPauze.Text = .Waarde("pauze") '"Pauze"
            ctmnAfsluiten.Text = .Waarde("afs") '"Afsluiten"
            ctmVolgende.Text = .Waarde("volg") '"Volgende nummer"
            ctmVorige.Text = .Waarde("vorg") '"Vorige nummer"
            ctmNstop.Text = .Waarde("stop") '"Stop"
            ' The filter string alternates label and pattern list, which gives two choices: audio
            ' types and video types.
            OFD.Filter = tl.Waarde("abest") & "|*.mp3;*.wma;*.wav;*.mid|" & tl.Waarde("vbest") & "|*.mpg;*.avi;*.wmv"
            OFD.Title = Tl.Waarde("opneb")
        End With
    End Sub

    ''' <summary>
    ''' Minimizing hides the window into the tray only when both the tray icon and minimize-to-tray
    ''' are on. wg goes False so the tray menu offers to show the window again.
    ''' </summary>
    Private Sub FrmPLayer_Move(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Move
        If Systeem.msi = True And Systeem.si = True Then
            If Me.WindowState = FormWindowState.Minimized Then
                Me.Hide()
                Systeem.wg = False
            End If
        End If
    End Sub
    Private Sub FrmPLayer_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' OrElse shows the confirmation only when kv is False. No is the default button, so
        ' pressing Enter keeps the program running.
        If kv = True OrElse MessageBox.Show(Me, Tl.Waarde("wafs", "%p", "BeldeRex Player.RENVOBEX"), "BeldeRex Player.RENVOBEX - " & Tl.Waarde("afs"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            msn.wisMuziekInfo()
            ' The tray icon goes now, while the window system is still there for it.
            SluitNicon()
            ' The timers stop before the settings are saved, so Timer2 no longer reads the player
            ' while shutdown continues.
            Timer1.Stop()
            Timer2.Stop()
            Systeem.RegisterOpslaan()
            If Systeem.ewb = True Then
                Systeem.frewb.Close()
            End If
            ' The folder shown at exit is written where Laadregister reads it, and FrmPLayer_Load reopens it at the next
            ' start.
            Systeem.hp = DMap.Path
            ' The shared reg object writes to whatever type it was last given, so LocalMachine is
            ' set just before each write.
            Systeem.reg.type = BeldeRex.Register.regtypes.LocalMachine
            Systeem.reg.InstellingOpslaan(Systeem.msepl, "hp", Systeem.hp)
        Else
            ' Cancelling leaves the form open and skips every shutdown step.
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Runs on every Timer2 tick. It refreshes the track texts, moves to the next entry when the
    ''' current one has ended, and recomputes the first/last and shuffle states.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Toon nummerweergave
        LblNummer.Text = Info()
        Systeem.informatie = Info(True)
        Systeem.info2 = Info(True, True)
        Dim temp As String
        Dim dura As Double
        temp = "BeldeRex Player.RENVOBEX" & vbNewLine & LblNummer.Text 'huidige informatie voor systray icoon
        ' Tray icon text is limited to 63 characters. A 70-character text becomes its first 60
        ' characters plus "...", which is exactly 63.
        If temp.Length > 63 Then temp = Microsoft.VisualBasic.Left(temp, 60) & "..."
        nicon.Text = temp 'Wijst de nieuwe informatie aan systrayicoon
        'Werk Balkje Bij
        Dim cst As Double
        ' Without loaded media these reads fail, and position and duration both fall back to 0.
        Try
            cst = wmp.Ctlcontrols.currentPosition
            dura = wmp.currentMedia.duration
        Catch
            cst = 0
            dura = 0
        End Try
        ' The next track starts only if the player has stopped and the selection still points at
        ' the entry that was opened (SIn here, SinPL for the playlist below). If the user has
        ' moved the selection, or the entry is the last one, nothing advances.
        If volgende = True AndAlso wmp.playState = WMPPlayState.wmppsStopped AndAlso Me.FBestand.SelectedIndex = SIn AndAlso LN = False Then
            VolgendNummer()
        End If
        If volgende = True AndAlso wmp.playState = WMPPlayState.wmppsStopped AndAlso Me.LBP.SelectedIndex = SinPL AndAlso LN = False Then
            VolgendNummer()
        End If
        ' After a folder change nothing from the new listing has been opened, so both ends count
        ' as reached. In file mode the flags follow SIn: with 5 files and SIn = 4, LN is True and
        ' EeN is False. CD and playlist modes leave both False.
        If VeranderMap = True Then
            LN = True
            EeN = True
        ElseIf disc = False And Playlist = False Then
            If SIn = (FBestand.Items.Count - 1) Then LN = True Else LN = False
            If SIn = 0 Then EeN = True Else EeN = False
        Else
            EeN = False
            LN = False
        End If
        ' And binds tighter than Or, so this is true whenever LBP holds fewer than two entries.
        ' Shuffle is therefore offered only with at least two.
        If Playlist = False And Me.LBP.Items.Count < 2 Or LBP.Items.Count < 2 Then
            tbwillekeurig.Enabled = False
            tbwillekeurig.Pushed = False
        Else
            tbwillekeurig.Enabled = True
        End If
        ' The flags move in opposite directions: shuffle follows its button, while the playlist
        ' button follows the Playlist flag.
        willekeurig = tbwillekeurig.Pushed
        TBPLPL.Pushed = Playlist
    End Sub

    Private Sub DStation_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DStation.SelectedIndexChanged
        Try
            ' Only the first two characters, the drive part, are compared. Picking the drive that
            ' the current folder already uses keeps that folder.
            Dim tst As String = LCase(Microsoft.VisualBasic.Left(Systeem.hp, 2))
            Dim ts2 As String = LCase(Microsoft.VisualBasic.Left(DStation.Drive, 2))
            If tst <> ts2 Then DMap.Path = DStation.Drive
        Catch
            ' Only runtime error 68 gives a message; any other error is ignored.
            If Err.Number = 68 Then MessageBox.Show("Kan het pad niet vinden!", "BeldeRex Player.RENVOBEX", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Keeps the drive box and the file list on the same folder as DMap and stores that folder in
    ''' Systeem.hp. VeranderMap tells Timer2 that nothing from the new listing has been opened yet.
    ''' </summary>
    Private Sub DMap_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles DMap.Change
        Try
            Systeem.hp = DMap.Path
            DStation.Drive = DMap.Path
            FBestand.Path = Systeem.hp
            VeranderMap = True
            ' On an empty listing, selecting entry 0 fails, and the Catch disables both buttons as
            ' well.
            Me.FBestand.SelectedIndex = 0
            If FBestand.Items.Count = 0 Then
                KnpOpen2.Enabled = False
                knpToevoegen.Enabled = False
            End If
        Catch
            VeranderMap = True
            KnpOpen2.Enabled = False
            knpToevoegen.Enabled = False
        End Try
    End Sub
    Private Sub FBestand_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles FBestand.DoubleClick
        ' SIn records which entry was opened. Timer2 compares it with the selection and the list
        ' length.
        SIn = FBestand.SelectedIndex
        VeranderMap = False
        OpenBestand()
    End Sub
    Private Sub FBestand_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FBestand.SelectedIndexChanged
        ' While the CD player is on, TxtOpen keeps its CD text and is not overwritten by a file
        ' path.
        If disc = False Then
            ' Path ends in a separator only at a drive root. For example, "C:\" gives "C:\a.mp3", while
            ' "C:\Muziek" gives "C:\Muziek\a.mp3".
            If Microsoft.VisualBasic.Right(FBestand.Path, 1) = IO.Path.DirectorySeparatorChar Then
                TxtOpen.Text = FBestand.Path & FBestand.FileName
            Else
                TxtOpen.Text = FBestand.Path & IO.Path.DirectorySeparatorChar & FBestand.FileName
            End If
        End If
        If Me.FBestand.SelectedIndex = -1 Then
            KnpOpen2.Enabled = False
            knpToevoegen.Enabled = False
        Else
            KnpOpen2.Enabled = True
            knpToevoegen.Enabled = True
            KnpOpen2.Focus()
        End If
        ' Opening needs exactly one file, while adding to the playlist accepts several.
        If FBestand.SelectedItems.Count > 1 Then
            KnpOpen2.Enabled = False
        ElseIf FBestand.SelectedIndex > -1 Then
            KnpOpen2.Enabled = True
        End If
    End Sub
    Private Sub KnpOpen2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KnpOpen2.Click
        SIn = FBestand.SelectedIndex
        VeranderMap = False
        OpenBestand()
    End Sub
    ''' <summary>
    ''' Each selected file is added with its full path, using the same separator rule as
    ''' FBestand_SelectedIndexChanged.
    ''' </summary>
    Private Sub knpToevoegen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles knpToevoegen.Click
        Dim tt, tt2 As Integer
        tt = Me.FBestand.SelectedItems.Count - 1
        For tt2 = 0 To tt
            If Microsoft.VisualBasic.Right(FBestand.Path, 1) = IO.Path.DirectorySeparatorChar Then
                LBP.Items.Add(FBestand.Path & FBestand.SelectedItems.Item(tt2))
            Else
                LBP.Items.Add(FBestand.Path & IO.Path.DirectorySeparatorChar & FBestand.SelectedItems.Item(tt2))
            End If
        Next
        ' Adding items does not change the selection, so the handler is called directly to bring
        ' the playlist controls up to date.
        LBP_SelectedIndexChanged(sender, New System.EventArgs)
    End Sub
    Private Sub CmBCD_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmBCD.SelectedIndexChanged
        CDOpenen()
    End Sub
    Private Sub knpUitwerpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles knpUitwerpen.Click
        ' CmBCD.SelectedIndex is used directly as the index into cdromCollection, so the combo
        ' must list the drives in collection order. CDOpenen reloads the drive after ejecting.
        wmp.cdromCollection.Item(CmBCD.SelectedIndex).eject()
        CDOpenen()
    End Sub
    Private Sub ChkCDSpeler_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkCDSpeler.CheckedChanged
        Try
            ' disc is set before anything that can fail, so it follows the checkbox even if
            ' playback cannot start, for example when no track is selected in LstPL.
            disc = ChkCDSpeler.Checked
            If disc = True Then
                wmp.currentPlaylist = wmp.cdromCollection.Item(CmBCD.SelectedIndex).Playlist
                wmp.Ctlcontrols.playItem(wmp.currentPlaylist.Item(LstPL.SelectedIndex))
                Me.Text = "BeldeRex Player.RENVOBEX - CD"
                ' CD mode and playlist mode exclude each other, so turning the CD on clears
                ' Playlist.
                Playlist = False
                TxtOpen.Text = Tl.Waarde("cdspeel") '"CD speelt"
                knpOpen.Enabled = False
            Else
                ' When the CD is turned off, the file path is put back only if TxtOpen still shows
                ' the CD text, and then the file is reopened. In playlist mode the text is simply
                ' cleared.
                If Playlist = False Then
                    If FBestand.SelectedIndex <> -1 AndAlso TxtOpen.Text = Tl.Waarde("cdspeel") Then
                        If Microsoft.VisualBasic.Right(FBestand.Path, 1) = IO.Path.DirectorySeparatorChar Then
                            TxtOpen.Text = FBestand.Path & FBestand.FileName
                        Else
                            TxtOpen.Text = FBestand.Path & IO.Path.DirectorySeparatorChar & FBestand.FileName
                        End If
                    ElseIf TxtOpen.Text = Tl.Waarde("cdspeel") Then
                        TxtOpen.Text = ""
                    End If
                    knpOpen.Enabled = True
                    OpenBestand()
                    Me.Text = "BeldeRex Player.RENVOBEX"
                Else
                    TxtOpen.Text = ""
                    knpOpen.Enabled = True
                End If
            End If
        Catch
        End Try
    End Sub
    Private Sub LstPL_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstPL.DoubleClick
        Try
            If disc = True Then
                ' The track comes from the drive shown, which need not be the one playing.
                wmp.currentPlaylist = wmp.cdromCollection.Item(CmBCD.SelectedIndex).Playlist
                wmp.Ctlcontrols.playItem(wmp.currentPlaylist.Item(LstPL.SelectedIndex))
            Else
                ' Checking the box raises its handler, which plays the track that is selected in
                ' LstPL.
                ChkCDSpeler.Checked = True
            End If
        Catch
        End Try
    End Sub
    Private Sub knpCDHerladen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles knpCDHerladen.Click
        CDOpenen()
    End Sub
    ''' <summary>
    ''' Shows or hides the active window from the tray menu: frMP when kv is True, otherwise this
    ''' form. A maximized window matches neither case and is left as it is.
    ''' </summary>
    Private Sub ctmNvw_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmNvw.Click
        Dim iFrm As System.Windows.Forms.Form
        If kv = True Then
            iFrm = frMP
        Else
            iFrm = Me
        End If
        ' When the window is about to be shown and the external explorer is on, commando("EV",
        ' False) runs first.
        If Systeem.wg = False And mnEVerken.Checked = True Then
            If Systeem.frewb.ev = True Then
                commando("EV", False)
            End If
        End If
        Select Case iFrm.WindowState
            Case FormWindowState.Normal
                If Systeem.wg = False Then
                    Systeem.wg = True
                    iFrm.Show()
                    Me.Activate()
                Else
                    iFrm.Hide()
                    Systeem.wg = False
                End If

            Case FormWindowState.Minimized
                iFrm.Show()
                iFrm.WindowState = FormWindowState.Normal
                Systeem.wg = True
        End Select
    End Sub
    Private Sub ctmNAfspelen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmNAfspelen.Click
        wmp.Ctlcontrols.play()
    End Sub
    Private Sub ctmNPauze_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmNPauze.Click
        wmp.Ctlcontrols.pause()
    End Sub
    ''' <summary>
    ''' Copies the toolbar button states so the tray menu never allows what the toolbar currently
    ''' blocks. The show/hide text is chosen from wg, with "&amp;" passed for the "%e" marker.
    ''' </summary>
    Private Sub ctmNicon_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmNicon.Popup
        ctmNAfspelen.Enabled = Me.TBBAfspelen.Enabled
        ctmNAfspelen.Visible = Me.TBBAfspelen.Visible
        ctmNPauze.Enabled = Me.TBBPauze.Enabled
        ctmNPauze.Visible = Me.TBBPauze.Visible
        ctmNstop.Enabled = Me.TBBStop.Enabled
        ctmVorige.Enabled = Me.TBBVorig.Enabled
        ctmVolgende.Enabled = Me.TBBVolgende.Enabled
        If Systeem.wg = True Then
            ctmNvw.Text = Tl.Waarde("vven", "%e", "&")
        Else
            ctmNvw.Text = Tl.Waarde("wven", "%e", "&")
        End If
        If subvenster = True Then
            ctmNvw.Enabled = False
        Else
            ctmNvw.Enabled = True
        End If
        Systeem.reg.type = BeldeRex.Register.regtypes.LocalMachine
        ' The toolbar entry is blocked when the Systeem key holds "Geopend" = "Ja" and this
        ' program has no external toolbar open. The default "Nee" applies when the value is
        ' missing.
        If Systeem.reg.InstellingOpenen(mserk & "\Systeem", "Geopend", "Nee") = "Ja" AndAlso Systeem.ewb = False Then
            mnWerkbalk.Enabled = False
            mnWerkbalk.Checked = False
        Else
            mnWerkbalk.Enabled = True
        End If
        mnWerkbalk.Checked = Systeem.ewb
    End Sub
    Private Sub ctmNstop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmNstop.Click
        wmp.Ctlcontrols.stop()
    End Sub
    Private Sub ctmnAfsluiten_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmnAfsluiten.Click
        ' Exiting from the tray goes through the main menu handler, so both use the same closing
        ' path.
        mnAfsluiten_Click(sender, e)
    End Sub
    Private Sub ctmVorige_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmVorige.Click
        VorigNummer()
    End Sub
    Private Sub ctmVolgende_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmVolgende.Click
        VolgendNummer()
    End Sub
#End Region
    ''' <summary>
    ''' Dispatches on the clicked button's Tag string. The Static dialogs are created once and then
    ''' keep their last folder and file between clicks.
    ''' </summary>
    Private Sub TBPL_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles TBPL.ButtonClick
        Static sfd As New SaveFileDialog
        Static ofn As New OpenFileDialog
        Select Case e.Button.Tag
            Case "Toevoegen"
                ' The shared OFD allows multiple selection only for this case and is reset
                ' afterwards, so other uses stay single-file.
                OFD.Multiselect = True
                If OFD.ShowDialog = DialogResult.OK Then
                    For t As Integer = 0 To OFD.FileNames.Length - 1
                        LBP.Items.Add(OFD.FileNames(t))
                    Next
                    LBP_SelectedIndexChanged(sender, New System.EventArgs)
                End If
                OFD.Multiselect = False
            Case "Verwijder"
                Try
                    ' With no selection, RemoveAt(-1) fails, and the error is ignored without
                    ' changing the list.
                    LBP.Items.RemoveAt(LBP.SelectedIndex)
                    LBP_SelectedIndexChanged(sender, New System.EventArgs)
                Catch
                End Try
            Case "Nieuw"
                LBP.Items.Clear()
                ' No entry is left, so Timer3 turns previous and next off.
                SinPL = -1
            Case "Open"
                ofn.Filter = "BeldeRex Playlist (*.MSEPL)|*.msepl"
                ofn.Title = Tl.Waarde("oppl")
                If ofn.ShowDialog = DialogResult.OK Then
                    openplaylist(ofn.FileName)
                End If
            Case "Opslaan"
                Dim tsb As Integer
                sfd.Filter = "BeldeRex Playlist (*.MSEPL)|*.msepl"
                sfd.Title = Tl.Waarde("plops")
                tsb = LBP.Items.Count - 1
                If sfd.ShowDialog = DialogResult.OK Then
                    ' Each entry is written as one line through file number 1. openplaylist reads
                    ' this same format back.
                    FileOpen(1, sfd.FileName, OpenMode.Output)
                    For t As Integer = 0 To tsb
                        PrintLine(1, LBP.GetItemText(LBP.Items.Item(t)))
                    Next
                    FileClose(1)
                End If
            Case "Omhoog"
                Dim tstsm As Integer
                tstsm = LBP.SelectedIndex
                ' Example with index 3: a copy is inserted at 2, the original moves to 4 and is
                ' removed, and index 2 is selected. Entry 0 has nowhere to go, hence the test.
                If tstsm > 0 Then
                    LBP.Items.Insert(LBP.SelectedIndex - 1, LBP.SelectedItem)
                    ' The original now sits one further down; Mono's ListBox does not move the
                    ' selection along with it, so the saved index is used.
                    LBP.Items.RemoveAt(tstsm + 1)
                    LBP.SelectedIndex = tstsm - 1
                End If
            Case "Omlaag"
                Dim tstsm As Integer
                tstsm = LBP.SelectedIndex
                ' Example with index 1 of 4: a copy is inserted at 3, the original at 1 is
                ' removed, the copy shifts to 2, and 2 is selected. For the last entry, index + 2
                ' would lie beyond the end, hence the guard.
                If tstsm <> -1 And tstsm <> LBP.Items.Count - 1 Then
                    LBP.Items.Insert(LBP.SelectedIndex + 2, LBP.SelectedItem)
                    LBP.Items.RemoveAt(LBP.SelectedIndex)
                    LBP.SelectedIndex = tstsm + 1
                End If
            Case "Playlist"
                startplaylist()
        End Select
    End Sub
    ''' <summary>
    ''' With a selection, the CD is switched off and either the playlist or the file list is played,
    ''' depending on the button. With no selection, a warning is shown unless shuffle is on; then
    ''' SinPL is reset to -1 and VolgendNummer picks the first track.
    ''' </summary>
    Private Sub startplaylist()
        If LBP.SelectedIndex > -1 Then
            Playlist = TBPLPL.Pushed
            ChkCDSpeler.Checked = False
            If Playlist = True Then
                OpenPLBestand()
            Else
                OpenBestand()
                Me.Text = "BeldeRex Player.RENVOBEX"
            End If
        ElseIf willekeurig = False Then
            MessageBox.Show(Tl.Waarde("seen"), "BeldeRex Player.RENVOBEX", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            TBPLPL.Pushed = False
        Else
            ChkCDSpeler.Checked = False
            Playlist = TBPLPL.Pushed
            If Playlist = True Then
                SinPL = -1
                VolgendNummer()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Replaces the playlist with the lines of the given file, one entry per line. The selection is
    ''' cleared before the list, and an empty file leaves an empty list.
    ''' </summary>
    Public Sub openplaylist(ByVal Bestand As String)
        LBP.SelectedIndex = -1
        LBP.Items.Clear()
        FileOpen(1, Bestand, OpenMode.Input)
        Do Until EOF(1)
            LBP.Items.Add(LineInput(1))
        Loop
        FileClose(1)
    End Sub
End Class
