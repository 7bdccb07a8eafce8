Partial Class FrmBlader
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The shared language object lets go of this form.
        tl = Nothing
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmbLocatie As System.Windows.Forms.ComboBox
    Friend WithEvents lblOpenen As System.Windows.Forms.Label
    Friend WithEvents bb As BeldeRex.Controls.Bladerbox
    Friend WithEvents knpOpenen As BeldeRex.Controls.Button
    Friend WithEvents knpAnnuleren As BeldeRex.Controls.Button
    Friend WithEvents lnlRENVOBEX As System.Windows.Forms.LinkLabel
    Friend WithEvents tbbOmhoog As System.Windows.Forms.ToolBarButton
    Friend WithEvents txtOpen As System.Windows.Forms.TextBox
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents tbbWeergave As System.Windows.Forms.ToolBarButton
    Friend WithEvents ctmWgv As System.Windows.Forms.ContextMenu
    Friend WithEvents icoontjes As System.Windows.Forms.ImageList
    Friend WithEvents mnKi As System.Windows.Forms.MenuItem
    Friend WithEvents lblOpen As System.Windows.Forms.Label
    Friend WithEvents mnGI As System.Windows.Forms.MenuItem
    Friend WithEvents cmbType As System.Windows.Forms.ComboBox
    Friend WithEvents mnLst As System.Windows.Forms.MenuItem
    Friend WithEvents tbOpenen As System.Windows.Forms.ToolBar

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FrmBlader))
		Me.bb = New BeldeRex.Controls.Bladerbox
		Me.cmbLocatie = New System.Windows.Forms.ComboBox
		Me.lblOpenen = New System.Windows.Forms.Label
		Me.knpOpenen = New BeldeRex.Controls.Button
		Me.knpAnnuleren = New BeldeRex.Controls.Button
		Me.lnlRENVOBEX = New System.Windows.Forms.LinkLabel
		Me.txtOpen = New System.Windows.Forms.TextBox
		Me.lblOpen = New System.Windows.Forms.Label
		Me.lblType = New System.Windows.Forms.Label
		Me.cmbType = New System.Windows.Forms.ComboBox
		Me.icoontjes = New System.Windows.Forms.ImageList(Me.components)
		Me.tbOpenen = New System.Windows.Forms.ToolBar
		Me.tbbOmhoog = New System.Windows.Forms.ToolBarButton
		Me.tbbWeergave = New System.Windows.Forms.ToolBarButton
		Me.ctmWgv = New System.Windows.Forms.ContextMenu
		Me.mnKi = New System.Windows.Forms.MenuItem
		Me.mnGI = New System.Windows.Forms.MenuItem
		Me.mnLst = New System.Windows.Forms.MenuItem
		Me.SuspendLayout()
		'
		'bb
		'
		Me.bb.Activering = BeldeRex.Controls.Bladerbox.ItemActivering.MuisDubbelClick
		Me.bb.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
		Me.bb.Filter = New String() {"*.mp3"}
		Me.bb.Location = New System.Drawing.Point(0, 25)
		Me.bb.MapIcoonGroot = CType(resources.GetObject("bb.MapIcoonGroot"), System.Drawing.Image)
		Me.bb.MapIcoonKlein = CType(resources.GetObject("bb.MapIcoonKlein"), System.Drawing.Image)
		Me.bb.Name = "bb"
		Me.bb.OmhoogKnop = False
		Me.bb.SelecteerAaangewezen = True
		Me.bb.Size = New System.Drawing.Size(416, 137)
		Me.bb.TabIndex = 0
		'
		'cmbLocatie
		'
		Me.cmbLocatie.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
		Me.cmbLocatie.Location = New System.Drawing.Point(64, 0)
		Me.cmbLocatie.Name = "cmbLocatie"
		Me.cmbLocatie.Size = New System.Drawing.Size(280, 21)
		Me.cmbLocatie.TabIndex = 1
		'
		'lblOpenen
		'
		Me.lblOpenen.AutoSize = True
		Me.lblOpenen.Location = New System.Drawing.Point(7, 5)
		Me.lblOpenen.Name = "lblOpenen"
		Me.lblOpenen.Size = New System.Drawing.Size(44, 16)
		Me.lblOpenen.TabIndex = 2
		Me.lblOpenen.Text = "Zoek in:"
		'
		'knpOpenen
		'
		Me.knpOpenen.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
		Me.knpOpenen.Location = New System.Drawing.Point(328, 170)
		Me.knpOpenen.Name = "knpOpenen"
		Me.knpOpenen.TabIndex = 3
		Me.knpOpenen.Text = "&Openen"
		'
		'knpAnnuleren
		'
		Me.knpAnnuleren.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
		Me.knpAnnuleren.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.knpAnnuleren.Location = New System.Drawing.Point(328, 196)
		Me.knpAnnuleren.Name = "knpAnnuleren"
		Me.knpAnnuleren.TabIndex = 4
		Me.knpAnnuleren.Text = "Annuleren"
		'
		'lnlRENVOBEX
		'
		Me.lnlRENVOBEX.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)
		Me.lnlRENVOBEX.AutoSize = True
		Me.lnlRENVOBEX.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.lnlRENVOBEX.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
		Me.lnlRENVOBEX.LinkColor = System.Drawing.Color.Black
		Me.lnlRENVOBEX.Location = New System.Drawing.Point(0, 210)
		Me.lnlRENVOBEX.Name = "lnlRENVOBEX"
		Me.lnlRENVOBEX.Size = New System.Drawing.Size(64, 16)
		Me.lnlRENVOBEX.TabIndex = 6
		Me.lnlRENVOBEX.TabStop = True
		Me.lnlRENVOBEX.Text = "©MicroSE®"
		Me.lnlRENVOBEX.VisitedLinkColor = System.Drawing.Color.Black
		'
		'txtOpen
		'
		Me.txtOpen.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
		Me.txtOpen.BackColor = System.Drawing.Color.White
		Me.txtOpen.Location = New System.Drawing.Point(64, 170)
		Me.txtOpen.Name = "txtOpen"
		Me.txtOpen.ReadOnly = True
		Me.txtOpen.Size = New System.Drawing.Size(256, 20)
		Me.txtOpen.TabIndex = 7
		Me.txtOpen.Text = ""
		'
		'lblOpen
		'
		Me.lblOpen.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)
		Me.lblOpen.Location = New System.Drawing.Point(8, 173)
		Me.lblOpen.Name = "lblOpen"
		Me.lblOpen.Size = New System.Drawing.Size(48, 16)
		Me.lblOpen.TabIndex = 8
		Me.lblOpen.Text = "Openen:"
		'
		'lblType
		'
		Me.lblType.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)
		Me.lblType.Location = New System.Drawing.Point(8, 192)
		Me.lblType.Name = "lblType"
		Me.lblType.Size = New System.Drawing.Size(48, 16)
		Me.lblType.TabIndex = 9
		Me.lblType.Text = "Type:"
		'
		'cmbType
		'
		Me.cmbType.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
		Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbType.Items.AddRange(New Object() {"Alle ondersteunde bestanden", "Audio-bestanden", "Video-bestanden"})
		Me.cmbType.Location = New System.Drawing.Point(64, 192)
		Me.cmbType.MaxDropDownItems = 3
		Me.cmbType.Name = "cmbType"
		Me.cmbType.Size = New System.Drawing.Size(256, 21)
		Me.cmbType.TabIndex = 10
		'
		'icoontjes
		'
		Me.icoontjes.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
		Me.icoontjes.ImageSize = New System.Drawing.Size(16, 16)
		Me.icoontjes.ImageStream = CType(resources.GetObject("icoontjes.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.icoontjes.TransparentColor = System.Drawing.Color.Transparent
		'
		'tbOpenen
		'
		Me.tbOpenen.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
		Me.tbOpenen.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
		Me.tbOpenen.AutoSize = False
		Me.tbOpenen.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbbOmhoog, Me.tbbWeergave})
		Me.tbOpenen.Divider = False
		Me.tbOpenen.Dock = System.Windows.Forms.DockStyle.None
		Me.tbOpenen.DropDownArrows = True
		Me.tbOpenen.ImageList = Me.icoontjes
		Me.tbOpenen.Location = New System.Drawing.Point(349, 1)
		Me.tbOpenen.Name = "tbOpenen"
		Me.tbOpenen.ShowToolTips = True
		Me.tbOpenen.Size = New System.Drawing.Size(64, 24)
		Me.tbOpenen.TabIndex = 11
		Me.tbOpenen.Wrappable = False
		'
		'tbbOmhoog
		'
		Me.tbbOmhoog.ImageIndex = 0
		Me.tbbOmhoog.ToolTipText = "%omh%"
		'
		'tbbWeergave
		'
		Me.tbbWeergave.DropDownMenu = Me.ctmWgv
		Me.tbbWeergave.ImageIndex = 1
		Me.tbbWeergave.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
		Me.tbbWeergave.ToolTipText = "%wgv%"
		'
		'ctmWgv
		'
		Me.ctmWgv.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnKi, Me.mnGI, Me.mnLst})
		'
		'mnKi
		'
		Me.mnKi.Index = 0
		Me.mnKi.RadioCheck = True
		Me.mnKi.Text = "&%ki%"
		'
		'mnGI
		'
		Me.mnGI.Index = 1
		Me.mnGI.RadioCheck = True
		Me.mnGI.Text = "&%gi%"
		'
		'mnLst
		'
		Me.mnLst.Index = 2
		Me.mnLst.RadioCheck = True
		Me.mnLst.Text = "&%lst%"
		'
		'FrmBlader
		'
		Me.AcceptButton = Me.knpOpenen
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.CancelButton = Me.knpAnnuleren
		Me.ClientSize = New System.Drawing.Size(416, 224)
		Me.Controls.Add(Me.tbOpenen)
		Me.Controls.Add(Me.cmbType)
		Me.Controls.Add(Me.lblType)
		Me.Controls.Add(Me.lblOpen)
		Me.Controls.Add(Me.txtOpen)
		Me.Controls.Add(Me.lnlRENVOBEX)
		Me.Controls.Add(Me.knpAnnuleren)
		Me.Controls.Add(Me.knpOpenen)
		Me.Controls.Add(Me.lblOpenen)
		Me.Controls.Add(Me.cmbLocatie)
		Me.Controls.Add(Me.bb)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FrmBlader"
		Me.ShowInTaskbar = False
		Me.Text = "MicroSE Player.RENVOBEX - Openen"
		Me.ResumeLayout(False)

	End Sub

#End Region

End Class
