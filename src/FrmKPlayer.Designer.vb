<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmKPlayer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The shared language object lets go of this form.
        tl = Nothing
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form-Designer vereist deze variabele.
    Private components As System.ComponentModel.IContainer

    'Opmerking: de volgende procedure is vereist voor de Windows Form-Designer
    'Hij kan worden gewijzigd met behulp van de Windows Form-Ontwerper.  
    'Wijzig hem niet met behulp van de code-editor.
    Friend WithEvents ImLTB As System.Windows.Forms.ImageList
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FrmKPlayer))
        Me.ImLTB = New System.Windows.Forms.ImageList(Me.components)
        Me.tbspeler = New System.Windows.Forms.ToolBar
        Me.TBBAfspelen = New System.Windows.Forms.ToolBarButton
        Me.TBBPauze = New System.Windows.Forms.ToolBarButton
        Me.TBBStop = New System.Windows.Forms.ToolBarButton
        Me.TBBSep = New System.Windows.Forms.ToolBarButton
        Me.TBBVorige = New System.Windows.Forms.ToolBarButton
        Me.TBBVolgende = New System.Windows.Forms.ToolBarButton
        Me.TBBSep2 = New System.Windows.Forms.ToolBarButton
        Me.TBBVerken = New System.Windows.Forms.ToolBarButton
        Me.TBBInfo = New System.Windows.Forms.ToolBarButton
        Me.ctmInfo = New System.Windows.Forms.ContextMenu
        Me.mnIWV = New System.Windows.Forms.MenuItem
        Me.mnIBar0001 = New System.Windows.Forms.MenuItem
        Me.mnITijd = New System.Windows.Forms.MenuItem
        Me.mnTRes = New System.Windows.Forms.MenuItem
        Me.mnTGesp = New System.Windows.Forms.MenuItem
        Me.tbbVol = New System.Windows.Forms.ToolBarButton
        Me.tbbSep3 = New System.Windows.Forms.ToolBarButton
        Me.tbbafs = New System.Windows.Forms.ToolBarButton
        Me.TmWMP = New System.Windows.Forms.Timer(Me.components)
        Me.lblInfo = New System.Windows.Forms.Label
        Me.pnlVolume = New System.Windows.Forms.Panel
        Me.pcbVol = New System.Windows.Forms.PictureBox
        Me.tcbVol = New System.Windows.Forms.TrackBar
        Me.pnlVolume.SuspendLayout()
        CType(Me.tcbVol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImLTB
        '
        Me.ImLTB.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImLTB.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImLTB.ImageStream = CType(resources.GetObject("ImLTB.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImLTB.TransparentColor = System.Drawing.Color.Transparent
        '
        'tbspeler
        '
        Me.tbspeler.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tbspeler.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBBAfspelen, Me.TBBPauze, Me.TBBStop, Me.TBBSep, Me.TBBVorige, Me.TBBVolgende, Me.TBBSep2, Me.TBBVerken, Me.TBBInfo, Me.tbbVol, Me.tbbSep3, Me.tbbafs})
        Me.tbspeler.Divider = False
        Me.tbspeler.DropDownArrows = True
        Me.tbspeler.ImageList = Me.ImLTB
        Me.tbspeler.Location = New System.Drawing.Point(0, 0)
        Me.tbspeler.Name = "tbspeler"
        Me.tbspeler.ShowToolTips = True
        Me.tbspeler.Size = New System.Drawing.Size(218, 26)
        Me.tbspeler.TabIndex = 13
        Me.tbspeler.Wrappable = False
        '
        'TBBAfspelen
        '
        Me.TBBAfspelen.ImageIndex = 1
        Me.TBBAfspelen.Tag = "Afspelen"
        Me.TBBAfspelen.ToolTipText = "Afspelen"
        '
        'TBBPauze
        '
        Me.TBBPauze.ImageIndex = 2
        Me.TBBPauze.Tag = "Pauze"
        Me.TBBPauze.ToolTipText = "Pauze"
        Me.TBBPauze.Visible = False
        '
        'TBBStop
        '
        Me.TBBStop.ImageIndex = 3
        Me.TBBStop.Tag = "Stop"
        Me.TBBStop.ToolTipText = "Stop"
        '
        'TBBSep
        '
        Me.TBBSep.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBBVorige
        '
        Me.TBBVorige.ImageIndex = 7
        Me.TBBVorige.Tag = "Vorig"
        Me.TBBVorige.ToolTipText = "Vorige"
        '
        'TBBVolgende
        '
        Me.TBBVolgende.ImageIndex = 6
        Me.TBBVolgende.Tag = "Volgende"
        Me.TBBVolgende.ToolTipText = "Volgende"
        '
        'TBBSep2
        '
        Me.TBBSep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBBVerken
        '
        Me.TBBVerken.ImageIndex = 0
        Me.TBBVerken.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.TBBVerken.Tag = "Verkenner"
        Me.TBBVerken.ToolTipText = "&Verkenner"
        '
        'TBBInfo
        '
        Me.TBBInfo.DropDownMenu = Me.ctmInfo
        Me.TBBInfo.ImageIndex = 8
        Me.TBBInfo.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.TBBInfo.Tag = "info"
        Me.TBBInfo.ToolTipText = "Informatie"
        '
        'ctmInfo
        '
        Me.ctmInfo.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnIWV, Me.mnIBar0001, Me.mnITijd})
        '
        'mnIWV
        '
        Me.mnIWV.Checked = True
        Me.mnIWV.DefaultItem = True
        Me.mnIWV.Index = 0
        Me.mnIWV.Text = "&Weergeven"
        '
        'mnIBar0001
        '
        Me.mnIBar0001.Index = 1
        Me.mnIBar0001.Text = "-"
        '
        'mnITijd
        '
        Me.mnITijd.Index = 2
        Me.mnITijd.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnTRes, Me.mnTGesp})
        Me.mnITijd.Text = "&Tijd"
        '
        'mnTRes
        '
        Me.mnTRes.Index = 0
        Me.mnTRes.RadioCheck = True
        Me.mnTRes.Text = "&Resterend"
        '
        'mnTGesp
        '
        Me.mnTGesp.Checked = True
        Me.mnTGesp.Index = 1
        Me.mnTGesp.RadioCheck = True
        Me.mnTGesp.Text = "&Gespeeld"
        '
        'tbbVol
        '
        Me.tbbVol.ImageIndex = 9
        Me.tbbVol.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.tbbVol.Tag = "Volume"
        Me.tbbVol.ToolTipText = "Volumeregelaar"
        '
        'tbbSep3
        '
        Me.tbbSep3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbbafs
        '
        Me.tbbafs.ImageIndex = 11
        Me.tbbafs.Tag = "afs"
        Me.tbbafs.ToolTipText = "Afsluiten"
        '
        'TmWMP
        '
        Me.TmWMP.Interval = 10
        '
        'lblInfo
        '
        Me.lblInfo.BackColor = System.Drawing.Color.Black
        Me.lblInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblInfo.ContextMenu = Me.ctmInfo
        Me.lblInfo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblInfo.ForeColor = System.Drawing.Color.Yellow
        Me.lblInfo.Location = New System.Drawing.Point(0, 24)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(218, 32)
        Me.lblInfo.TabIndex = 14
        '
        'pnlVolume
        '
        Me.pnlVolume.Controls.Add(Me.pcbVol)
        Me.pnlVolume.Controls.Add(Me.tcbVol)
        Me.pnlVolume.Location = New System.Drawing.Point(0, 24)
        Me.pnlVolume.Name = "pnlVolume"
        Me.pnlVolume.Size = New System.Drawing.Size(224, 32)
        Me.pnlVolume.TabIndex = 15
        Me.pnlVolume.Visible = False
        '
        'pcbVol
        '
        Me.pcbVol.Dock = System.Windows.Forms.DockStyle.Left
        Me.pcbVol.Image = CType(resources.GetObject("pcbVol.Image"), System.Drawing.Image)
        Me.pcbVol.Location = New System.Drawing.Point(0, 0)
        Me.pcbVol.Name = "pcbVol"
        Me.pcbVol.Size = New System.Drawing.Size(24, 32)
        Me.pcbVol.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pcbVol.TabIndex = 1
        Me.pcbVol.TabStop = False
        '
        'tcbVol
        '
        Me.tcbVol.Location = New System.Drawing.Point(16, 0)
        Me.tcbVol.Maximum = 100
        Me.tcbVol.Name = "tcbVol"
        Me.tcbVol.Size = New System.Drawing.Size(208, 45)
        Me.tcbVol.TabIndex = 0
        Me.tcbVol.TickFrequency = 10
        '
        'FrmKPlayer
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(218, 56)
        Me.Controls.Add(Me.pnlVolume)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.tbspeler)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmKPlayer"
        Me.ShowInTaskbar = False
        Me.Text = "MicroSE Player.RENVOBEX (Klein)"
        Me.TopMost = True
        Me.pnlVolume.ResumeLayout(False)
        CType(Me.tcbVol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbspeler As System.Windows.Forms.ToolBar
    Friend WithEvents TBBAfspelen As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBBPauze As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBBStop As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBBSep As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBBVorige As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBBVolgende As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBBSep2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBBVerken As System.Windows.Forms.ToolBarButton
    Friend WithEvents TmWMP As System.Windows.Forms.Timer
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents ctmInfo As System.Windows.Forms.ContextMenu
    Friend WithEvents mnIWV As System.Windows.Forms.MenuItem
    Friend WithEvents mnIBar0001 As System.Windows.Forms.MenuItem
    Friend WithEvents mnITijd As System.Windows.Forms.MenuItem
    Friend WithEvents mnTRes As System.Windows.Forms.MenuItem
    Friend WithEvents mnTGesp As System.Windows.Forms.MenuItem
    Friend WithEvents TBBInfo As System.Windows.Forms.ToolBarButton
    Friend WithEvents pnlVolume As System.Windows.Forms.Panel
    Friend WithEvents tcbVol As System.Windows.Forms.TrackBar
    Friend WithEvents pcbVol As System.Windows.Forms.PictureBox
    Friend WithEvents tbbVol As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbafs As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbSep3 As System.Windows.Forms.ToolBarButton

End Class
