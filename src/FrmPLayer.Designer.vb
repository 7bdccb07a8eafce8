Partial Public Class FrmPLayer
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FrmPLayer))
        Me.TxtOpen = New System.Windows.Forms.TextBox
        Me.knpOpen = New BeldeRex.Controls.Button
        Me.ImLTB = New System.Windows.Forms.ImageList(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.mnBestand = New System.Windows.Forms.MenuItem
        Me.mnBBlader = New System.Windows.Forms.MenuItem
        Me.mnBUOpen = New System.Windows.Forms.MenuItem
        Me.MnBOpenen = New System.Windows.Forms.MenuItem
        Me.mnBBar0001 = New System.Windows.Forms.MenuItem
        Me.MnBInstel = New System.Windows.Forms.MenuItem
        Me.mnBBar0002 = New System.Windows.Forms.MenuItem
        Me.mnAfsluiten = New System.Windows.Forms.MenuItem
        Me.MnWeergave = New System.Windows.Forms.MenuItem
        Me.mnSVerken = New System.Windows.Forms.MenuItem
        Me.mnVerken = New System.Windows.Forms.MenuItem
        Me.mnEVerken = New System.Windows.Forms.MenuItem
        Me.mnWVideo = New System.Windows.Forms.MenuItem
        Me.mnWEWB = New System.Windows.Forms.MenuItem
        Me.mnWBar001 = New System.Windows.Forms.MenuItem
        Me.mnBalkje = New System.Windows.Forms.MenuItem
        Me.mnExtra = New System.Windows.Forms.MenuItem
        Me.mnVZB = New System.Windows.Forms.MenuItem
        Me.mnEInfo = New System.Windows.Forms.MenuItem
        Me.mnEBar = New System.Windows.Forms.MenuItem
        Me.mnEControleer = New System.Windows.Forms.MenuItem
        Me.mnEBewS = New System.Windows.Forms.MenuItem
        Me.MnHelp = New System.Windows.Forms.MenuItem
        Me.mnHHelp = New System.Windows.Forms.MenuItem
        Me.mnHOver = New System.Windows.Forms.MenuItem
        Me.mnHBar0001 = New System.Windows.Forms.MenuItem
        Me.mnMicroSE = New System.Windows.Forms.MenuItem
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GrpBesturing = New System.Windows.Forms.GroupBox
        Me.lblTijd = New System.Windows.Forms.Label
        Me.HSBZoek = New System.Windows.Forms.HScrollBar
        Me.lblZoek = New System.Windows.Forms.Label
        Me.TB = New System.Windows.Forms.ToolBar
        Me.TBBOpen = New System.Windows.Forms.ToolBarButton
        Me.CtmOpen = New System.Windows.Forms.ContextMenu
        Me.ctmBlader = New System.Windows.Forms.MenuItem
        Me.ctmURLOpenen = New System.Windows.Forms.MenuItem
        Me.ctmBarO001 = New System.Windows.Forms.MenuItem
        Me.ctmOpenen = New System.Windows.Forms.MenuItem
        Me.TBBVerken = New System.Windows.Forms.ToolBarButton
        Me.TBSep1 = New System.Windows.Forms.ToolBarButton
        Me.TBBAfspelen = New System.Windows.Forms.ToolBarButton
        Me.TBBPauze = New System.Windows.Forms.ToolBarButton
        Me.TBBStop = New System.Windows.Forms.ToolBarButton
        Me.TBSep2 = New System.Windows.Forms.ToolBarButton
        Me.TBBVorig = New System.Windows.Forms.ToolBarButton
        Me.TBBVolgende = New System.Windows.Forms.ToolBarButton
        Me.TBSep3 = New System.Windows.Forms.ToolBarButton
        Me.TbBVol = New System.Windows.Forms.ToolBarButton
        Me.TBSep4 = New System.Windows.Forms.ToolBarButton
        Me.TBBBovenaan = New System.Windows.Forms.ToolBarButton
        Me.TBBKleinVenster = New System.Windows.Forms.ToolBarButton
        Me.OFD = New System.Windows.Forms.OpenFileDialog
        Me.LblNummer = New System.Windows.Forms.Label
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ctmNicon = New System.Windows.Forms.ContextMenu
        Me.ctmNvw = New System.Windows.Forms.MenuItem
        Me.mnWerkbalk = New System.Windows.Forms.MenuItem
        Me.ctmnNBar0001 = New System.Windows.Forms.MenuItem
        Me.ctmNAfspelen = New System.Windows.Forms.MenuItem
        Me.ctmNPauze = New System.Windows.Forms.MenuItem
        Me.ctmNstop = New System.Windows.Forms.MenuItem
        Me.ctmnBar0002 = New System.Windows.Forms.MenuItem
        Me.ctmVorige = New System.Windows.Forms.MenuItem
        Me.ctmVolgende = New System.Windows.Forms.MenuItem
        Me.ctmnnBar0003 = New System.Windows.Forms.MenuItem
        Me.ctmnAfsluiten = New System.Windows.Forms.MenuItem
        Me.TCVerkenCD = New System.Windows.Forms.TabControl
        Me.TBVerken = New System.Windows.Forms.TabPage
        Me.cmbMedia = New System.Windows.Forms.ComboBox
        Me.knpToevoegen = New BeldeRex.Controls.Button
        Me.ImLPL = New System.Windows.Forms.ImageList(Me.components)
        Me.FBestand = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox
        Me.DStation = New Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
        Me.DMap = New Microsoft.VisualBasic.Compatibility.VB6.DirListBox
        Me.KnpOpen2 = New BeldeRex.Controls.Button
        Me.TBCD = New System.Windows.Forms.TabPage
        Me.grpCDInstel = New System.Windows.Forms.GroupBox
        Me.lblSt = New System.Windows.Forms.Label
        Me.knpCDHerladen = New System.Windows.Forms.Button
        Me.ChkCDSpeler = New System.Windows.Forms.CheckBox
        Me.knpUitwerpen = New BeldeRex.Controls.Button
        Me.CmBCD = New System.Windows.Forms.ComboBox
        Me.LstPL = New System.Windows.Forms.ListBox
        Me.TBPlaylist = New System.Windows.Forms.TabPage
        Me.TBPL = New System.Windows.Forms.ToolBar
        Me.TBPLT = New System.Windows.Forms.ToolBarButton
        Me.TBPLV = New System.Windows.Forms.ToolBarButton
        Me.TBPLBar001 = New System.Windows.Forms.ToolBarButton
        Me.TBPLNieuw = New System.Windows.Forms.ToolBarButton
        Me.TBPLOpen = New System.Windows.Forms.ToolBarButton
        Me.TBPLOpslaan = New System.Windows.Forms.ToolBarButton
        Me.TBPLBar002 = New System.Windows.Forms.ToolBarButton
        Me.TBPLOmhoog = New System.Windows.Forms.ToolBarButton
        Me.TBPLOmlaag = New System.Windows.Forms.ToolBarButton
        Me.TBPLBar003 = New System.Windows.Forms.ToolBarButton
        Me.TBPLPL = New System.Windows.Forms.ToolBarButton
        Me.tbwillekeurig = New System.Windows.Forms.ToolBarButton
        Me.LBP = New System.Windows.Forms.ListBox
        Me.ImTB = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.nicon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.GrpBesturing.SuspendLayout()
        Me.TCVerkenCD.SuspendLayout()
        Me.TBVerken.SuspendLayout()
        Me.TBCD.SuspendLayout()
        Me.grpCDInstel.SuspendLayout()
        Me.TBPlaylist.SuspendLayout()
        Me.SuspendLayout()
        '
        'TxtOpen
        '
        Me.TxtOpen.BackColor = System.Drawing.Color.White
        Me.TxtOpen.Location = New System.Drawing.Point(10, 48)
        Me.TxtOpen.Name = "TxtOpen"
        Me.TxtOpen.ReadOnly = True
        Me.TxtOpen.Size = New System.Drawing.Size(219, 20)
        Me.TxtOpen.TabIndex = 1
        Me.TxtOpen.Text = ""
        '
        'knpOpen
        '
        Me.knpOpen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.knpOpen.ImageIndex = 6
        Me.knpOpen.ImageList = Me.ImLTB
        Me.knpOpen.Location = New System.Drawing.Point(234, 46)
        Me.knpOpen.Name = "knpOpen"
        Me.knpOpen.Size = New System.Drawing.Size(82, 23)
        Me.knpOpen.TabIndex = 2
        Me.knpOpen.Text = "Openen"
        '
        'ImLTB
        '
        Me.ImLTB.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImLTB.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImLTB.ImageStream = CType(resources.GetObject("ImLTB.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImLTB.TransparentColor = System.Drawing.Color.Transparent
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnBestand, Me.MnWeergave, Me.mnExtra, Me.MnHelp})
        '
        'mnBestand
        '
        Me.mnBestand.Index = 0
        Me.mnBestand.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnBBlader, Me.mnBUOpen, Me.MnBOpenen, Me.mnBBar0001, Me.MnBInstel, Me.mnBBar0002, Me.mnAfsluiten})
        Me.mnBestand.Text = "&Bestand"
        '
        'mnBBlader
        '
        Me.mnBBlader.Index = 0
        Me.mnBBlader.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.mnBBlader.Text = "&Bladeren..."
        '
        'mnBUOpen
        '
        Me.mnBUOpen.Index = 1
        Me.mnBUOpen.Text = "&URL Openen..."
        '
        'MnBOpenen
        '
        Me.MnBOpenen.Index = 2
        Me.MnBOpenen.Text = "&Openen"
        '
        'mnBBar0001
        '
        Me.mnBBar0001.Index = 3
        Me.mnBBar0001.Text = "-"
        '
        'MnBInstel
        '
        Me.MnBInstel.Index = 4
        Me.MnBInstel.Text = "&Instellingen..."
        '
        'mnBBar0002
        '
        Me.mnBBar0002.Index = 5
        Me.mnBBar0002.Text = "-"
        '
        'mnAfsluiten
        '
        Me.mnAfsluiten.Index = 6
        Me.mnAfsluiten.Shortcut = System.Windows.Forms.Shortcut.AltF4
        Me.mnAfsluiten.Text = "&Afsluiten"
        '
        'MnWeergave
        '
        Me.MnWeergave.Index = 1
        Me.MnWeergave.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnSVerken, Me.mnWVideo, Me.mnWEWB, Me.mnWBar001, Me.mnBalkje})
        Me.MnWeergave.Text = "&Weergave"
        '
        'mnSVerken
        '
        Me.mnSVerken.Index = 0
        Me.mnSVerken.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnVerken, Me.mnEVerken})
        Me.mnSVerken.Text = "&Verkenner"
        '
        'mnVerken
        '
        Me.mnVerken.Checked = True
        Me.mnVerken.Index = 0
        Me.mnVerken.Shortcut = System.Windows.Forms.Shortcut.CtrlV
        Me.mnVerken.Text = "&Weergeven"
        '
        'mnEVerken
        '
        Me.mnEVerken.Index = 1
        Me.mnEVerken.Text = "&Extern"
        '
        'mnWVideo
        '
        Me.mnWVideo.Index = 1
        Me.mnWVideo.Text = "&Video"
        '
        'mnWEWB
        '
        Me.mnWEWB.Index = 2
        Me.mnWEWB.Shortcut = System.Windows.Forms.Shortcut.CtrlW
        Me.mnWEWB.Text = "&Externe werkbalk"
        '
        'mnWBar001
        '
        Me.mnWBar001.Index = 3
        Me.mnWBar001.Text = "-"
        '
        'mnBalkje
        '
        Me.mnBalkje.Index = 4
        Me.mnBalkje.Text = "&Balk aan de linkerkant"
        '
        'mnExtra
        '
        Me.mnExtra.Index = 2
        Me.mnExtra.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnVZB, Me.mnEInfo, Me.mnEBar, Me.mnEControleer, Me.mnEBewS})
        Me.mnExtra.Text = "&Extra"
        '
        'mnVZB
        '
        Me.mnVZB.Index = 0
        Me.mnVZB.Text = "&Volume/zoekbalk"
        '
        'mnEInfo
        '
        Me.mnEInfo.Index = 1
        Me.mnEInfo.Text = "&Informatie"
        '
        'mnEBar
        '
        Me.mnEBar.Index = 2
        Me.mnEBar.Text = "-"
        '
        'mnEControleer
        '
        Me.mnEControleer.Index = 3
        Me.mnEControleer.Text = "&Controleer Playlist"
        '
        'mnEBewS
        '
        Me.mnEBewS.Index = 4
        Me.mnEBewS.Text = "Bewerk geselecteerd"
        '
        'MnHelp
        '
        Me.MnHelp.Index = 3
        Me.MnHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnHHelp, Me.mnHOver, Me.mnHBar0001, Me.mnMicroSE})
        Me.MnHelp.Text = "&Help"
        '
        'mnHHelp
        '
        Me.mnHHelp.Index = 0
        Me.mnHHelp.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.mnHHelp.Text = "&Help"
        '
        'mnHOver
        '
        Me.mnHOver.Index = 1
        Me.mnHOver.Shortcut = System.Windows.Forms.Shortcut.CtrlF1
        Me.mnHOver.Text = "&Info..."
        '
        'mnHBar0001
        '
        Me.mnHBar0001.Index = 2
        Me.mnHBar0001.Text = "-"
        '
        'mnMicroSE
        '
        Me.mnMicroSE.Enabled = False
        Me.mnMicroSE.Index = 3
        Me.mnMicroSE.Text = "&MicroSE, Try It You'll Like It"
        '
        'Timer1
        '
        Me.Timer1.Interval = 10
        '
        'GrpBesturing
        '
        Me.GrpBesturing.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.GrpBesturing.Controls.Add(Me.lblTijd)
        Me.GrpBesturing.Controls.Add(Me.HSBZoek)
        Me.GrpBesturing.Controls.Add(Me.lblZoek)
        Me.GrpBesturing.Controls.Add(Me.TB)
        Me.GrpBesturing.Controls.Add(Me.knpOpen)
        Me.GrpBesturing.Controls.Add(Me.TxtOpen)
        Me.GrpBesturing.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GrpBesturing.Location = New System.Drawing.Point(28, 1)
        Me.GrpBesturing.Name = "GrpBesturing"
        Me.GrpBesturing.Size = New System.Drawing.Size(320, 95)
        Me.GrpBesturing.TabIndex = 4
        Me.GrpBesturing.TabStop = False
        Me.GrpBesturing.Text = "&Besturing"
        '
        'lblTijd
        '
        Me.lblTijd.Location = New System.Drawing.Point(248, 74)
        Me.lblTijd.Name = "lblTijd"
        Me.lblTijd.Size = New System.Drawing.Size(60, 16)
        Me.lblTijd.TabIndex = 7
        Me.lblTijd.Text = "00:00"
        Me.lblTijd.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'HSBZoek
        '
        Me.HSBZoek.LargeChange = 1
        Me.HSBZoek.Location = New System.Drawing.Point(60, 71)
        Me.HSBZoek.Maximum = 0
        Me.HSBZoek.Name = "HSBZoek"
        Me.HSBZoek.Size = New System.Drawing.Size(181, 17)
        Me.HSBZoek.TabIndex = 6
        '
        'lblZoek
        '
        Me.lblZoek.AutoSize = True
        Me.lblZoek.Location = New System.Drawing.Point(10, 74)
        Me.lblZoek.Name = "lblZoek"
        Me.lblZoek.Size = New System.Drawing.Size(45, 16)
        Me.lblZoek.TabIndex = 5
        Me.lblZoek.Text = "Zoeken:"
        '
        'TB
        '
        Me.TB.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TB.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBBOpen, Me.TBBVerken, Me.TBSep1, Me.TBBAfspelen, Me.TBBPauze, Me.TBBStop, Me.TBSep2, Me.TBBVorig, Me.TBBVolgende, Me.TBSep3, Me.TbBVol, Me.TBSep4, Me.TBBBovenaan, Me.TBBKleinVenster})
        Me.TB.Divider = False
        Me.TB.DropDownArrows = True
        Me.TB.ImageList = Me.ImLTB
        Me.TB.Location = New System.Drawing.Point(3, 16)
        Me.TB.Name = "TB"
        Me.TB.ShowToolTips = True
        Me.TB.Size = New System.Drawing.Size(314, 26)
        Me.TB.TabIndex = 4
        Me.TB.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'TBBOpen
        '
        Me.TBBOpen.DropDownMenu = Me.CtmOpen
        Me.TBBOpen.ImageIndex = 6
        Me.TBBOpen.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.TBBOpen.Tag = "open"
        Me.TBBOpen.ToolTipText = "Open een bestand..."
        '
        'CtmOpen
        '
        Me.CtmOpen.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ctmBlader, Me.ctmURLOpenen, Me.ctmBarO001, Me.ctmOpenen})
        '
        'ctmBlader
        '
        Me.ctmBlader.DefaultItem = True
        Me.ctmBlader.Index = 0
        Me.ctmBlader.Text = "&Bladeren..."
        '
        'ctmURLOpenen
        '
        Me.ctmURLOpenen.Index = 1
        Me.ctmURLOpenen.Text = "URL Openen..."
        '
        'ctmBarO001
        '
        Me.ctmBarO001.Index = 2
        Me.ctmBarO001.Text = "-"
        '
        'ctmOpenen
        '
        Me.ctmOpenen.Index = 3
        Me.ctmOpenen.Text = "&Openen"
        '
        'TBBVerken
        '
        Me.TBBVerken.ImageIndex = 0
        Me.TBBVerken.Pushed = True
        Me.TBBVerken.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.TBBVerken.Tag = "Verkenner"
        Me.TBBVerken.ToolTipText = "Open de verkenner (Ctrl+V)"
        '
        'TBSep1
        '
        Me.TBSep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBBAfspelen
        '
        Me.TBBAfspelen.ImageIndex = 1
        Me.TBBAfspelen.Tag = "afspelen"
        Me.TBBAfspelen.ToolTipText = "Afspelen"
        '
        'TBBPauze
        '
        Me.TBBPauze.ImageIndex = 2
        Me.TBBPauze.Tag = "pauze"
        Me.TBBPauze.ToolTipText = "Pauze"
        '
        'TBBStop
        '
        Me.TBBStop.ImageIndex = 3
        Me.TBBStop.Tag = "stop"
        Me.TBBStop.ToolTipText = "Stoppen"
        '
        'TBSep2
        '
        Me.TBSep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBBVorig
        '
        Me.TBBVorig.ImageIndex = 8
        Me.TBBVorig.Tag = "Vorig"
        Me.TBBVorig.ToolTipText = "Vorig Nummer"
        '
        'TBBVolgende
        '
        Me.TBBVolgende.ImageIndex = 7
        Me.TBBVolgende.Tag = "Volgende"
        Me.TBBVolgende.ToolTipText = "Volgend Nummer"
        '
        'TBSep3
        '
        Me.TBSep3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TbBVol
        '
        Me.TbBVol.ImageIndex = 11
        Me.TbBVol.Tag = "volume"
        Me.TbBVol.ToolTipText = "Pas het volume aan"
        '
        'TBSep4
        '
        Me.TBSep4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBBBovenaan
        '
        Me.TBBBovenaan.ImageIndex = 4
        Me.TBBBovenaan.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.TBBBovenaan.Tag = "bovenaan"
        Me.TBBBovenaan.ToolTipText = "Het venster is altijd boven alle andere vensters"
        '
        'TBBKleinVenster
        '
        Me.TBBKleinVenster.ImageIndex = 10
        Me.TBBKleinVenster.Tag = "kv"
        Me.TBBKleinVenster.ToolTipText = "Klein venster"
        '
        'OFD
        '
        Me.OFD.Filter = "Audio-bestanden|*.mp3;*.wma;*.wav;*.mid|Video-bestanden|*.mpg;*.avi;*.wmv"
        Me.OFD.Title = "Open een bestand"
        '
        'LblNummer
        '
        Me.LblNummer.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.LblNummer.Location = New System.Drawing.Point(32, 104)
        Me.LblNummer.Name = "LblNummer"
        Me.LblNummer.Size = New System.Drawing.Size(320, 27)
        Me.LblNummer.TabIndex = 5
        Me.LblNummer.Text = "Hier verschijnt de info over het huidige nummer!"
        '
        'Timer2
        '
        Me.Timer2.Interval = 1
        '
        'ctmNicon
        '
        Me.ctmNicon.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ctmNvw, Me.mnWerkbalk, Me.ctmnNBar0001, Me.ctmNAfspelen, Me.ctmNPauze, Me.ctmNstop, Me.ctmnBar0002, Me.ctmVorige, Me.ctmVolgende, Me.ctmnnBar0003, Me.ctmnAfsluiten})
        '
        'ctmNvw
        '
        Me.ctmNvw.DefaultItem = True
        Me.ctmNvw.Index = 0
        Me.ctmNvw.Text = "&Verbergen/weergeven"
        '
        'mnWerkbalk
        '
        Me.mnWerkbalk.Index = 1
        Me.mnWerkbalk.Text = "&Werkbalk"
        '
        'ctmnNBar0001
        '
        Me.ctmnNBar0001.Index = 2
        Me.ctmnNBar0001.Text = "-"
        '
        'ctmNAfspelen
        '
        Me.ctmNAfspelen.Index = 3
        Me.ctmNAfspelen.Text = "&Afspelen"
        '
        'ctmNPauze
        '
        Me.ctmNPauze.Index = 4
        Me.ctmNPauze.Text = "&Pauze"
        '
        'ctmNstop
        '
        Me.ctmNstop.Index = 5
        Me.ctmNstop.Text = "&Stop"
        '
        'ctmnBar0002
        '
        Me.ctmnBar0002.Index = 6
        Me.ctmnBar0002.Text = "-"
        '
        'ctmVorige
        '
        Me.ctmVorige.Index = 7
        Me.ctmVorige.Text = "&Vorige"
        '
        'ctmVolgende
        '
        Me.ctmVolgende.Index = 8
        Me.ctmVolgende.Text = "&Volgende"
        '
        'ctmnnBar0003
        '
        Me.ctmnnBar0003.Index = 9
        Me.ctmnnBar0003.Text = "-"
        '
        'ctmnAfsluiten
        '
        Me.ctmnAfsluiten.Index = 10
        Me.ctmnAfsluiten.Text = "&Afsluiten"
        '
        'TCVerkenCD
        '
        Me.TCVerkenCD.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.TCVerkenCD.Controls.Add(Me.TBVerken)
        Me.TCVerkenCD.Controls.Add(Me.TBCD)
        Me.TCVerkenCD.Controls.Add(Me.TBPlaylist)
        Me.TCVerkenCD.ImageList = Me.ImTB
        Me.TCVerkenCD.Location = New System.Drawing.Point(32, 136)
        Me.TCVerkenCD.Multiline = True
        Me.TCVerkenCD.Name = "TCVerkenCD"
        Me.TCVerkenCD.SelectedIndex = 0
        Me.TCVerkenCD.Size = New System.Drawing.Size(320, 201)
        Me.TCVerkenCD.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.TCVerkenCD.TabIndex = 8
        '
        'TBVerken
        '
        Me.TBVerken.BackColor = System.Drawing.Color.White
        Me.TBVerken.Controls.Add(Me.cmbMedia)
        Me.TBVerken.Controls.Add(Me.knpToevoegen)
        Me.TBVerken.Controls.Add(Me.FBestand)
        Me.TBVerken.Controls.Add(Me.DStation)
        Me.TBVerken.Controls.Add(Me.DMap)
        Me.TBVerken.Controls.Add(Me.KnpOpen2)
        Me.TBVerken.ImageIndex = 0
        Me.TBVerken.Location = New System.Drawing.Point(4, 23)
        Me.TBVerken.Name = "TBVerken"
        Me.TBVerken.Size = New System.Drawing.Size(312, 174)
        Me.TBVerken.TabIndex = 0
        Me.TBVerken.Text = "Verkenner"
        '
        'cmbMedia
        '
        Me.cmbMedia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMedia.Items.AddRange(New Object() {"Alle typen", "Audio-bestanden", "Video-bestanden"})
        Me.cmbMedia.Location = New System.Drawing.Point(134, 120)
        Me.cmbMedia.Name = "cmbMedia"
        Me.cmbMedia.Size = New System.Drawing.Size(169, 21)
        Me.cmbMedia.TabIndex = 7
        '
        'knpToevoegen
        '
        Me.knpToevoegen.BackColor = System.Drawing.SystemColors.Control
        Me.knpToevoegen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.knpToevoegen.ImageList = Me.ImLPL
        Me.knpToevoegen.Location = New System.Drawing.Point(136, 144)
        Me.knpToevoegen.Name = "knpToevoegen"
        Me.knpToevoegen.Size = New System.Drawing.Size(80, 23)
        Me.knpToevoegen.TabIndex = 6
        Me.knpToevoegen.Text = "&Toevoegen"
        '
        'ImLPL
        '
        Me.ImLPL.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImLPL.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImLPL.ImageStream = CType(resources.GetObject("ImLPL.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImLPL.TransparentColor = System.Drawing.Color.Transparent
        '
        'FBestand
        '
        Me.FBestand.Location = New System.Drawing.Point(135, 10)
        Me.FBestand.Name = "FBestand"
        Me.FBestand.Pattern = "*.mp3;*.wma;*.mid;*.mpg;*.avi;*.wmv"
        Me.FBestand.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.FBestand.Size = New System.Drawing.Size(168, 108)
        Me.FBestand.TabIndex = 5
        '
        'DStation
        '
        Me.DStation.Location = New System.Drawing.Point(9, 10)
        Me.DStation.Name = "DStation"
        Me.DStation.Size = New System.Drawing.Size(121, 21)
        Me.DStation.TabIndex = 4
        '
        'DMap
        '
        Me.DMap.IntegralHeight = False
        Me.DMap.Location = New System.Drawing.Point(9, 33)
        Me.DMap.Name = "DMap"
        Me.DMap.Size = New System.Drawing.Size(120, 134)
        Me.DMap.TabIndex = 3
        '
        'KnpOpen2
        '
        Me.KnpOpen2.BackColor = System.Drawing.SystemColors.Control
        Me.KnpOpen2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.KnpOpen2.ImageIndex = 6
        Me.KnpOpen2.ImageList = Me.ImLTB
        Me.KnpOpen2.Location = New System.Drawing.Point(224, 144)
        Me.KnpOpen2.Name = "KnpOpen2"
        Me.KnpOpen2.Size = New System.Drawing.Size(84, 23)
        Me.KnpOpen2.TabIndex = 6
        Me.KnpOpen2.Text = "&Open"
        '
        'TBCD
        '
        Me.TBCD.BackColor = System.Drawing.Color.White
        Me.TBCD.Controls.Add(Me.grpCDInstel)
        Me.TBCD.Controls.Add(Me.LstPL)
        Me.TBCD.DockPadding.Left = 5
        Me.TBCD.ImageIndex = 1
        Me.TBCD.Location = New System.Drawing.Point(4, 23)
        Me.TBCD.Name = "TBCD"
        Me.TBCD.Size = New System.Drawing.Size(312, 174)
        Me.TBCD.TabIndex = 1
        Me.TBCD.Text = "CD Speler"
        '
        'grpCDInstel
        '
        Me.grpCDInstel.Controls.Add(Me.lblSt)
        Me.grpCDInstel.Controls.Add(Me.knpCDHerladen)
        Me.grpCDInstel.Controls.Add(Me.ChkCDSpeler)
        Me.grpCDInstel.Controls.Add(Me.knpUitwerpen)
        Me.grpCDInstel.Controls.Add(Me.CmBCD)
        Me.grpCDInstel.Dock = System.Windows.Forms.DockStyle.Left
        Me.grpCDInstel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpCDInstel.Location = New System.Drawing.Point(5, 0)
        Me.grpCDInstel.Name = "grpCDInstel"
        Me.grpCDInstel.Size = New System.Drawing.Size(145, 174)
        Me.grpCDInstel.TabIndex = 9
        Me.grpCDInstel.TabStop = False
        Me.grpCDInstel.Text = "&Instellingen"
        '
        'lblSt
        '
        Me.lblSt.AutoSize = True
        Me.lblSt.Location = New System.Drawing.Point(8, 19)
        Me.lblSt.Name = "lblSt"
        Me.lblSt.Size = New System.Drawing.Size(43, 16)
        Me.lblSt.TabIndex = 10
        Me.lblSt.Text = "Station:"
        '
        'knpCDHerladen
        '
        Me.knpCDHerladen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.knpCDHerladen.Location = New System.Drawing.Point(16, 104)
        Me.knpCDHerladen.Name = "knpCDHerladen"
        Me.knpCDHerladen.Size = New System.Drawing.Size(95, 25)
        Me.knpCDHerladen.TabIndex = 9
        Me.knpCDHerladen.Text = "&Herladen"
        '
        'ChkCDSpeler
        '
        Me.ChkCDSpeler.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ChkCDSpeler.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ChkCDSpeler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ChkCDSpeler.Location = New System.Drawing.Point(3, 155)
        Me.ChkCDSpeler.Name = "ChkCDSpeler"
        Me.ChkCDSpeler.Size = New System.Drawing.Size(139, 16)
        Me.ChkCDSpeler.TabIndex = 6
        Me.ChkCDSpeler.Text = "CD Speler gebruiken"
        '
        'knpUitwerpen
        '
        Me.knpUitwerpen.BackColor = System.Drawing.SystemColors.Control
        Me.knpUitwerpen.Image = CType(resources.GetObject("knpUitwerpen.Image"), System.Drawing.Image)
        Me.knpUitwerpen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.knpUitwerpen.Location = New System.Drawing.Point(16, 72)
        Me.knpUitwerpen.Name = "knpUitwerpen"
        Me.knpUitwerpen.Size = New System.Drawing.Size(95, 25)
        Me.knpUitwerpen.TabIndex = 8
        Me.knpUitwerpen.Text = "&Uitwerpen"
        '
        'CmBCD
        '
        Me.CmBCD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmBCD.Location = New System.Drawing.Point(7, 38)
        Me.CmBCD.Name = "CmBCD"
        Me.CmBCD.Size = New System.Drawing.Size(133, 21)
        Me.CmBCD.TabIndex = 7
        '
        'LstPL
        '
        Me.LstPL.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LstPL.Dock = System.Windows.Forms.DockStyle.Right
        Me.LstPL.Location = New System.Drawing.Point(152, 0)
        Me.LstPL.Name = "LstPL"
        Me.LstPL.Size = New System.Drawing.Size(160, 174)
        Me.LstPL.TabIndex = 5
        '
        'TBPlaylist
        '
        Me.TBPlaylist.BackColor = System.Drawing.Color.White
        Me.TBPlaylist.Controls.Add(Me.TBPL)
        Me.TBPlaylist.Controls.Add(Me.LBP)
        Me.TBPlaylist.ImageIndex = 2
        Me.TBPlaylist.Location = New System.Drawing.Point(4, 23)
        Me.TBPlaylist.Name = "TBPlaylist"
        Me.TBPlaylist.Size = New System.Drawing.Size(312, 174)
        Me.TBPlaylist.TabIndex = 2
        Me.TBPlaylist.Text = "Playlist"
        '
        'TBPL
        '
        Me.TBPL.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBPL.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBPLT, Me.TBPLV, Me.TBPLBar001, Me.TBPLNieuw, Me.TBPLOpen, Me.TBPLOpslaan, Me.TBPLBar002, Me.TBPLOmhoog, Me.TBPLOmlaag, Me.TBPLBar003, Me.TBPLPL, Me.tbwillekeurig})
        Me.TBPL.Divider = False
        Me.TBPL.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TBPL.DropDownArrows = True
        Me.TBPL.ImageList = Me.ImLPL
        Me.TBPL.Location = New System.Drawing.Point(0, 148)
        Me.TBPL.Name = "TBPL"
        Me.TBPL.ShowToolTips = True
        Me.TBPL.Size = New System.Drawing.Size(312, 26)
        Me.TBPL.TabIndex = 1
        Me.TBPL.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'TBPLT
        '
        Me.TBPLT.ImageIndex = 0
        Me.TBPLT.Tag = "Toevoegen"
        Me.TBPLT.ToolTipText = "Toevoegen"
        '
        'TBPLV
        '
        Me.TBPLV.Enabled = False
        Me.TBPLV.ImageIndex = 1
        Me.TBPLV.Tag = "Verwijder"
        Me.TBPLV.ToolTipText = "Verwijderen"
        '
        'TBPLBar001
        '
        Me.TBPLBar001.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBPLNieuw
        '
        Me.TBPLNieuw.ImageIndex = 4
        Me.TBPLNieuw.Tag = "Nieuw"
        Me.TBPLNieuw.ToolTipText = "Nieuwe playlist maken"
        '
        'TBPLOpen
        '
        Me.TBPLOpen.ImageIndex = 5
        Me.TBPLOpen.Tag = "Open"
        Me.TBPLOpen.ToolTipText = "Een playlist openen"
        '
        'TBPLOpslaan
        '
        Me.TBPLOpslaan.ImageIndex = 6
        Me.TBPLOpslaan.Tag = "Opslaan"
        Me.TBPLOpslaan.ToolTipText = "Playlist Opslaan"
        '
        'TBPLBar002
        '
        Me.TBPLBar002.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBPLOmhoog
        '
        Me.TBPLOmhoog.Enabled = False
        Me.TBPLOmhoog.ImageIndex = 2
        Me.TBPLOmhoog.Tag = "Omhoog"
        Me.TBPLOmhoog.ToolTipText = "Geslecteerde bestand één omhoog verplaatsen"
        '
        'TBPLOmlaag
        '
        Me.TBPLOmlaag.Enabled = False
        Me.TBPLOmlaag.ImageIndex = 3
        Me.TBPLOmlaag.Tag = "Omlaag"
        Me.TBPLOmlaag.ToolTipText = "Geslecteerde bestand één omlaag verplaatsen"
        '
        'TBPLBar003
        '
        Me.TBPLBar003.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBPLPL
        '
        Me.TBPLPL.ImageIndex = 7
        Me.TBPLPL.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.TBPLPL.Tag = "Playlist"
        Me.TBPLPL.Text = "Playlist"
        Me.TBPLPL.ToolTipText = "Playlist gebruiken"
        '
        'tbwillekeurig
        '
        Me.tbwillekeurig.ImageIndex = 8
        Me.tbwillekeurig.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.tbwillekeurig.Tag = "willekeurig"
        Me.tbwillekeurig.ToolTipText = "Willekeurige volgorde"
        '
        'LBP
        '
        Me.LBP.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LBP.Dock = System.Windows.Forms.DockStyle.Top
        Me.LBP.HorizontalScrollbar = True
        Me.LBP.Location = New System.Drawing.Point(0, 0)
        Me.LBP.Name = "LBP"
        Me.LBP.Size = New System.Drawing.Size(312, 143)
        Me.LBP.TabIndex = 0
        '
        'ImTB
        '
        Me.ImTB.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImTB.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImTB.ImageStream = CType(resources.GetObject("ImTB.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImTB.TransparentColor = System.Drawing.Color.Transparent
        '
        'Timer3
        '
        Me.Timer3.Enabled = True
        Me.Timer3.Interval = 1
        '
        'nicon
        '
        Me.nicon.ContextMenu = Me.ctmNicon
        Me.nicon.Icon = CType(resources.GetObject("nicon.Icon"), System.Drawing.Icon)
        Me.nicon.Text = "MicroSE Player.RENVOBEX"
        '
        'FrmPLayer
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(354, 339)
        Me.Controls.Add(Me.TCVerkenCD)
        Me.Controls.Add(Me.LblNummer)
        Me.Controls.Add(Me.GrpBesturing)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "FrmPLayer"
        Me.Text = "MicroSE Player.RENVOBEX"
        Me.GrpBesturing.ResumeLayout(False)
        Me.TCVerkenCD.ResumeLayout(False)
        Me.TBVerken.ResumeLayout(False)
        Me.TBCD.ResumeLayout(False)
        Me.grpCDInstel.ResumeLayout(False)
        Me.TBPlaylist.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
