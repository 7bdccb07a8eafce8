Partial Public Class FrmMiniPlayer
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents lblNummer As System.Windows.Forms.Label
    Friend WithEvents ckbVideo As System.Windows.Forms.CheckBox
    Friend WithEvents TcbVol As System.Windows.Forms.TrackBar
    Friend WithEvents hsbZoek As System.Windows.Forms.HScrollBar
    Friend WithEvents lblTijd As System.Windows.Forms.Label
    Friend WithEvents imlTB As System.Windows.Forms.ImageList
    Friend WithEvents TmWMP As System.Windows.Forms.Timer
    Friend WithEvents tbspeler As System.Windows.Forms.ToolBar
    Friend WithEvents TBBAfspelen As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBBPauze As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBBStop As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBBSep As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBBVorige As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBBVolgende As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBBSep2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBBVerken As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBBAB As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBBGV As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBBKP As System.Windows.Forms.ToolBarButton
    Friend WithEvents pcbVol As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FrmMiniPlayer))
        Me.lblNummer = New System.Windows.Forms.Label
        Me.ckbVideo = New System.Windows.Forms.CheckBox
        Me.TcbVol = New System.Windows.Forms.TrackBar
        Me.hsbZoek = New System.Windows.Forms.HScrollBar
        Me.lblTijd = New System.Windows.Forms.Label
        Me.imlTB = New System.Windows.Forms.ImageList(Me.components)
        Me.TmWMP = New System.Windows.Forms.Timer(Me.components)
        Me.tbspeler = New System.Windows.Forms.ToolBar
        Me.TBBAfspelen = New System.Windows.Forms.ToolBarButton
        Me.TBBPauze = New System.Windows.Forms.ToolBarButton
        Me.TBBStop = New System.Windows.Forms.ToolBarButton
        Me.TBBSep = New System.Windows.Forms.ToolBarButton
        Me.TBBVorige = New System.Windows.Forms.ToolBarButton
        Me.TBBVolgende = New System.Windows.Forms.ToolBarButton
        Me.TBBSep2 = New System.Windows.Forms.ToolBarButton
        Me.TBBVerken = New System.Windows.Forms.ToolBarButton
        Me.TBBAB = New System.Windows.Forms.ToolBarButton
        Me.TBBGV = New System.Windows.Forms.ToolBarButton
        Me.TBBKP = New System.Windows.Forms.ToolBarButton
        Me.pcbVol = New System.Windows.Forms.PictureBox
        CType(Me.TcbVol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblNummer
        '
        Me.lblNummer.Location = New System.Drawing.Point(8, 40)
        Me.lblNummer.Name = "lblNummer"
        Me.lblNummer.Size = New System.Drawing.Size(256, 26)
        Me.lblNummer.TabIndex = 10
        Me.lblNummer.Text = "Hier verschijnt de info over het huidige nummer!"
        '
        'ckbVideo
        '
        Me.ckbVideo.Appearance = System.Windows.Forms.Appearance.Button
        Me.ckbVideo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ckbVideo.Location = New System.Drawing.Point(200, 72)
        Me.ckbVideo.Name = "ckbVideo"
        Me.ckbVideo.Size = New System.Drawing.Size(64, 24)
        Me.ckbVideo.TabIndex = 9
        Me.ckbVideo.Text = "Video"
        Me.ckbVideo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TcbVol
        '
        Me.TcbVol.Location = New System.Drawing.Point(160, 0)
        Me.TcbVol.Maximum = 100
        Me.TcbVol.Name = "TcbVol"
        Me.TcbVol.Size = New System.Drawing.Size(104, 45)
        Me.TcbVol.TabIndex = 8
        Me.TcbVol.TickFrequency = 10
        Me.TcbVol.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'hsbZoek
        '
        Me.hsbZoek.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.hsbZoek.LargeChange = 1
        Me.hsbZoek.Location = New System.Drawing.Point(0, 103)
        Me.hsbZoek.Maximum = 0
        Me.hsbZoek.Name = "hsbZoek"
        Me.hsbZoek.Size = New System.Drawing.Size(266, 17)
        Me.hsbZoek.TabIndex = 7
        '
        'lblTijd
        '
        Me.lblTijd.BackColor = System.Drawing.Color.White
        Me.lblTijd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTijd.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTijd.ForeColor = System.Drawing.Color.Black
        Me.lblTijd.Location = New System.Drawing.Point(8, 8)
        Me.lblTijd.Name = "lblTijd"
        Me.lblTijd.Size = New System.Drawing.Size(112, 32)
        Me.lblTijd.TabIndex = 11
        Me.lblTijd.Text = "00:00"
        Me.lblTijd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'imlTB
        '
        Me.imlTB.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlTB.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlTB.ImageStream = CType(resources.GetObject("imlTB.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlTB.TransparentColor = System.Drawing.Color.Transparent
        '
        'TmWMP
        '
        Me.TmWMP.Interval = 1
        '
        'tbspeler
        '
        Me.tbspeler.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tbspeler.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBBAfspelen, Me.TBBPauze, Me.TBBStop, Me.TBBSep, Me.TBBVorige, Me.TBBVolgende, Me.TBBSep2, Me.TBBVerken, Me.TBBAB, Me.TBBGV, Me.TBBKP})
        Me.tbspeler.Divider = False
        Me.tbspeler.Dock = System.Windows.Forms.DockStyle.None
        Me.tbspeler.DropDownArrows = True
        Me.tbspeler.ImageList = Me.imlTB
        Me.tbspeler.Location = New System.Drawing.Point(8, 72)
        Me.tbspeler.Name = "tbspeler"
        Me.tbspeler.ShowToolTips = True
        Me.tbspeler.Size = New System.Drawing.Size(184, 26)
        Me.tbspeler.TabIndex = 12
        '
        'TBBAfspelen
        '
        Me.TBBAfspelen.ImageIndex = 2
        Me.TBBAfspelen.Tag = "Afspelen"
        Me.TBBAfspelen.ToolTipText = "Afspelen"
        '
        'TBBPauze
        '
        Me.TBBPauze.ImageIndex = 3
        Me.TBBPauze.Tag = "Pauze"
        Me.TBBPauze.ToolTipText = "Pauze"
        Me.TBBPauze.Visible = False
        '
        'TBBStop
        '
        Me.TBBStop.ImageIndex = 4
        Me.TBBStop.Tag = "Stop"
        Me.TBBStop.ToolTipText = "Stop"
        '
        'TBBSep
        '
        Me.TBBSep.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBBVorige
        '
        Me.TBBVorige.ImageIndex = 6
        Me.TBBVorige.Tag = "Vorig"
        Me.TBBVorige.ToolTipText = "Vorige"
        '
        'TBBVolgende
        '
        Me.TBBVolgende.ImageIndex = 5
        Me.TBBVolgende.Tag = "Volgende"
        Me.TBBVolgende.ToolTipText = "Volgende"
        '
        'TBBSep2
        '
        Me.TBBSep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBBVerken
        '
        Me.TBBVerken.ImageIndex = 1
        Me.TBBVerken.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.TBBVerken.Tag = "Verkenner"
        Me.TBBVerken.ToolTipText = "&Verkenner"
        '
        'TBBAB
        '
        Me.TBBAB.ImageIndex = 7
        Me.TBBAB.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.TBBAB.Tag = "AB"
        Me.TBBAB.ToolTipText = "Altijd Bovenaan"
        '
        'TBBGV
        '
        Me.TBBGV.ImageIndex = 11
        Me.TBBGV.Tag = "GV"
        Me.TBBGV.ToolTipText = "Groot Venster"
        '
        'TBBKP
        '
        Me.TBBKP.ImageIndex = 0
        Me.TBBKP.Tag = "kp"
        Me.TBBKP.ToolTipText = "Werkbalk"
        '
        'pcbVol
        '
        Me.pcbVol.Image = CType(resources.GetObject("pcbVol.Image"), System.Drawing.Image)
        Me.pcbVol.Location = New System.Drawing.Point(144, 8)
        Me.pcbVol.Name = "pcbVol"
        Me.pcbVol.Size = New System.Drawing.Size(24, 24)
        Me.pcbVol.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pcbVol.TabIndex = 13
        Me.pcbVol.TabStop = False
        '
        'FrmMiniPlayer
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(266, 120)
        Me.Controls.Add(Me.pcbVol)
        Me.Controls.Add(Me.tbspeler)
        Me.Controls.Add(Me.lblNummer)
        Me.Controls.Add(Me.ckbVideo)
        Me.Controls.Add(Me.hsbZoek)
        Me.Controls.Add(Me.lblTijd)
        Me.Controls.Add(Me.TcbVol)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmMiniPlayer"
        Me.Text = "BeldeRex Player.RENVOBEX - Mini"
        CType(Me.TcbVol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
