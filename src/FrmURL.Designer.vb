<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmURL
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The shared language object lets go of this form.
        tl = Nothing
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents cmbURL As BeldeRex.Controls.Combobox
    Friend WithEvents lblOpenen As System.Windows.Forms.Label
    Friend WithEvents knpBladeren As BeldeRex.Controls.Button
    Friend WithEvents knpAnnuleren As BeldeRex.Controls.Button
    Friend WithEvents knpOK As BeldeRex.Controls.Button
    Friend WithEvents ctmInet As System.Windows.Forms.ContextMenu
    Friend WithEvents ctmcmbwis As System.Windows.Forms.MenuItem
    Friend WithEvents mnPlak As System.Windows.Forms.MenuItem
    Friend WithEvents mnWGeheugen As System.Windows.Forms.MenuItem
    Friend WithEvents mnSep0001 As System.Windows.Forms.MenuItem
    Friend WithEvents LnlMicroSE As System.Windows.Forms.LinkLabel
    Friend WithEvents OFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mnKopiëren As System.Windows.Forms.MenuItem
    Friend WithEvents mnKnippen As System.Windows.Forms.MenuItem
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FrmURL))
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.lblInfo = New System.Windows.Forms.Label
        Me.cmbURL = New BeldeRex.Controls.Combobox
        Me.ctmInet = New System.Windows.Forms.ContextMenu
        Me.mnKnippen = New System.Windows.Forms.MenuItem
        Me.mnKopiëren = New System.Windows.Forms.MenuItem
        Me.mnPlak = New System.Windows.Forms.MenuItem
        Me.mnSep0001 = New System.Windows.Forms.MenuItem
        Me.ctmcmbwis = New System.Windows.Forms.MenuItem
        Me.mnWGeheugen = New System.Windows.Forms.MenuItem
        Me.lblOpenen = New System.Windows.Forms.Label
        Me.knpBladeren = New BeldeRex.Controls.Button
        Me.knpAnnuleren = New BeldeRex.Controls.Button
        Me.knpOK = New BeldeRex.Controls.Button
        Me.LnlMicroSE = New System.Windows.Forms.LinkLabel
        Me.OFD = New System.Windows.Forms.OpenFileDialog
        Me.SuspendLayout()
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 3
        Me.PictureBox3.TabStop = False
        '
        'lblInfo
        '
        Me.lblInfo.Location = New System.Drawing.Point(80, 16)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(248, 32)
        Me.lblInfo.TabIndex = 4
        Me.lblInfo.Text = "Typ de URL / het pad van het bestand die je wilt afspelen in de MicroSE Player.MS" & _
        "E"
        '
        'cmbURL
        '
        Me.cmbURL.ContextMenu = Me.ctmInet
        Me.cmbURL.Location = New System.Drawing.Point(56, 64)
        Me.cmbURL.Name = "cmbURL"
        Me.cmbURL.Size = New System.Drawing.Size(272, 21)
        Me.cmbURL.TabIndex = 5
        '
        'ctmInet
        '
        Me.ctmInet.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnKnippen, Me.mnKopiëren, Me.mnPlak, Me.mnSep0001, Me.ctmcmbwis, Me.mnWGeheugen})
        '
        'mnKnippen
        '
        Me.mnKnippen.Index = 0
        Me.mnKnippen.Text = "&Knippen"
        '
        'mnKopiëren
        '
        Me.mnKopiëren.Index = 1
        Me.mnKopiëren.Text = "&Kopiëren"
        '
        'mnPlak
        '
        Me.mnPlak.Index = 2
        Me.mnPlak.Text = "&Plakken"
        '
        'mnSep0001
        '
        Me.mnSep0001.Index = 3
        Me.mnSep0001.Text = "-"
        '
        'ctmcmbwis
        '
        Me.ctmcmbwis.Index = 4
        Me.ctmcmbwis.Text = "&Wis"
        '
        'mnWGeheugen
        '
        Me.mnWGeheugen.Index = 5
        Me.mnWGeheugen.Text = "Wis &Geheugen"
        '
        'lblOpenen
        '
        Me.lblOpenen.AutoSize = True
        Me.lblOpenen.Location = New System.Drawing.Point(8, 66)
        Me.lblOpenen.Name = "lblOpenen"
        Me.lblOpenen.Size = New System.Drawing.Size(48, 16)
        Me.lblOpenen.TabIndex = 6
        Me.lblOpenen.Text = "Openen:"
        '
        'knpBladeren
        '
        Me.knpBladeren.Location = New System.Drawing.Point(251, 102)
        Me.knpBladeren.Name = "knpBladeren"
        Me.knpBladeren.TabIndex = 7
        Me.knpBladeren.Text = "Bladeren..."
        '
        'knpAnnuleren
        '
        Me.knpAnnuleren.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.knpAnnuleren.Location = New System.Drawing.Point(171, 102)
        Me.knpAnnuleren.Name = "knpAnnuleren"
        Me.knpAnnuleren.TabIndex = 7
        Me.knpAnnuleren.Text = "Annuleren"
        '
        'knpOK
        '
        Me.knpOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.knpOK.Enabled = False
        Me.knpOK.Location = New System.Drawing.Point(91, 102)
        Me.knpOK.Name = "knpOK"
        Me.knpOK.TabIndex = 7
        Me.knpOK.Text = "OK"
        '
        'LnlMicroSE
        '
        Me.LnlMicroSE.ActiveLinkColor = System.Drawing.Color.Blue
        Me.LnlMicroSE.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LnlMicroSE.AutoSize = True
        Me.LnlMicroSE.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LnlMicroSE.LinkColor = System.Drawing.Color.Black
        Me.LnlMicroSE.Location = New System.Drawing.Point(2, 115)
        Me.LnlMicroSE.Name = "LnlMicroSE"
        Me.LnlMicroSE.Size = New System.Drawing.Size(64, 16)
        Me.LnlMicroSE.TabIndex = 10
        Me.LnlMicroSE.TabStop = True
        Me.LnlMicroSE.Text = "©MicroSE®"
        '
        'OFD
        '
        Me.OFD.Filter = "Audio-bestanden|*.mp3;*.wma;*.wav;*.mid|Video-bestanden|*.mpg;*.avi;*.wmv"
        Me.OFD.Title = "Open een bestand"
        '
        'FrmURL
        '
        Me.AcceptButton = Me.knpOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.knpAnnuleren
        Me.ClientSize = New System.Drawing.Size(336, 134)
        Me.Controls.Add(Me.LnlMicroSE)
        Me.Controls.Add(Me.knpBladeren)
        Me.Controls.Add(Me.lblOpenen)
        Me.Controls.Add(Me.cmbURL)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.knpAnnuleren)
        Me.Controls.Add(Me.knpOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmURL"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "URL Openen"
        Me.ResumeLayout(False)

    End Sub

End Class
