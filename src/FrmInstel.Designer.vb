Partial Class FrmInstel
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The shared language object lets go of this form.
        tl = Nothing
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents knpwURL As System.Windows.Forms.Button
    Friend WithEvents knpOK As System.Windows.Forms.Button
    Friend WithEvents grpSysteem As System.Windows.Forms.GroupBox
    Friend WithEvents GrpRegister As System.Windows.Forms.GroupBox
    Friend WithEvents imlKnp As System.Windows.Forms.ImageList
    Friend WithEvents knpWReg As System.Windows.Forms.Button
    Friend WithEvents LnlBeldeRex As System.Windows.Forms.LinkLabel
    Friend WithEvents Chkmsi As System.Windows.Forms.CheckBox
    Friend WithEvents Chksi As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tbsd As System.Windows.Forms.TabPage
    Friend WithEvents tbsys As System.Windows.Forms.TabPage
    Friend WithEvents cmbTalen As System.Windows.Forms.ComboBox
    Friend WithEvents chkKCD As System.Windows.Forms.CheckBox
    Friend WithEvents chkBKoppel As System.Windows.Forms.CheckBox
    Friend WithEvents knpMSELOpslaan As BeldeRex.Controls.Button
    Friend WithEvents knpRWB As System.Windows.Forms.Button
    Friend WithEvents GrpMSEL As System.Windows.Forms.GroupBox
    Friend WithEvents knpMSELWis As BeldeRex.Controls.Button
    Friend WithEvents knpTps As System.Windows.Forms.Button
    Friend WithEvents knpAnnuleren As System.Windows.Forms.Button
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FrmInstel))
        Me.knpOK = New System.Windows.Forms.Button
        Me.grpSysteem = New System.Windows.Forms.GroupBox
        Me.Chkmsi = New System.Windows.Forms.CheckBox
        Me.Chksi = New System.Windows.Forms.CheckBox
        Me.GrpRegister = New System.Windows.Forms.GroupBox
        Me.chkKCD = New System.Windows.Forms.CheckBox
        Me.chkBKoppel = New System.Windows.Forms.CheckBox
        Me.knpRWB = New System.Windows.Forms.Button
        Me.knpWReg = New System.Windows.Forms.Button
        Me.LnlBeldeRex = New System.Windows.Forms.LinkLabel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tbsd = New System.Windows.Forms.TabPage
        Me.knpTps = New System.Windows.Forms.Button
        Me.cmbTalen = New System.Windows.Forms.ComboBox
        Me.GrpMSEL = New System.Windows.Forms.GroupBox
        Me.knpMSELOpslaan = New BeldeRex.Controls.Button
        Me.imlKnp = New System.Windows.Forms.ImageList(Me.components)
        Me.knpMSELWis = New BeldeRex.Controls.Button
        Me.tbsys = New System.Windows.Forms.TabPage
        Me.knpwURL = New System.Windows.Forms.Button
        Me.knpAnnuleren = New System.Windows.Forms.Button
        Me.grpSysteem.SuspendLayout()
        Me.GrpRegister.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tbsd.SuspendLayout()
        Me.GrpMSEL.SuspendLayout()
        Me.tbsys.SuspendLayout()
        Me.SuspendLayout()
        '
        'knpOK
        '
        Me.knpOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.knpOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.knpOK.Location = New System.Drawing.Point(168, 256)
        Me.knpOK.Name = "knpOK"
        Me.knpOK.Size = New System.Drawing.Size(72, 24)
        Me.knpOK.TabIndex = 1
        Me.knpOK.Text = "&OK"
        '
        'grpSysteem
        '
        Me.grpSysteem.Controls.Add(Me.Chkmsi)
        Me.grpSysteem.Controls.Add(Me.Chksi)
        Me.grpSysteem.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpSysteem.Location = New System.Drawing.Point(8, 8)
        Me.grpSysteem.Name = "grpSysteem"
        Me.grpSysteem.Size = New System.Drawing.Size(264, 72)
        Me.grpSysteem.TabIndex = 2
        Me.grpSysteem.TabStop = False
        Me.grpSysteem.Text = "&Systeembalk"
        '
        'Chkmsi
        '
        Me.Chkmsi.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Chkmsi.Location = New System.Drawing.Point(16, 48)
        Me.Chkmsi.Name = "Chkmsi"
        Me.Chkmsi.Size = New System.Drawing.Size(232, 16)
        Me.Chkmsi.TabIndex = 0
        Me.Chkmsi.Text = "Minimaliseren naar de systeembalk"
        '
        'Chksi
        '
        Me.Chksi.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Chksi.Location = New System.Drawing.Point(16, 24)
        Me.Chksi.Name = "Chksi"
        Me.Chksi.Size = New System.Drawing.Size(232, 16)
        Me.Chksi.TabIndex = 0
        Me.Chksi.Text = "Systeembalk-icoon weergeven"
        '
        'GrpRegister
        '
        Me.GrpRegister.Controls.Add(Me.chkKCD)
        Me.GrpRegister.Controls.Add(Me.chkBKoppel)
        Me.GrpRegister.Controls.Add(Me.knpRWB)
        Me.GrpRegister.Controls.Add(Me.knpWReg)
        Me.GrpRegister.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GrpRegister.Location = New System.Drawing.Point(8, 8)
        Me.GrpRegister.Name = "GrpRegister"
        Me.GrpRegister.Size = New System.Drawing.Size(272, 144)
        Me.GrpRegister.TabIndex = 3
        Me.GrpRegister.TabStop = False
        Me.GrpRegister.Text = "&Register"
        '
        'chkKCD
        '
        Me.chkKCD.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkKCD.Location = New System.Drawing.Point(11, 112)
        Me.chkKCD.Name = "chkKCD"
        Me.chkKCD.Size = New System.Drawing.Size(253, 24)
        Me.chkKCD.TabIndex = 7
        Me.chkKCD.Text = "Koppel AudioCDs aan de BeldeRex Player.RENVOBEX"
        '
        'chkBKoppel
        '
        Me.chkBKoppel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBKoppel.Location = New System.Drawing.Point(11, 88)
        Me.chkBKoppel.Name = "chkBKoppel"
        Me.chkBKoppel.Size = New System.Drawing.Size(253, 24)
        Me.chkBKoppel.TabIndex = 6
        Me.chkBKoppel.Text = "Koppel .MSEPL aan de BeldeRex Player.RENVOBEX"
        '
        'knpRWB
        '
        Me.knpRWB.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.knpRWB.Location = New System.Drawing.Point(8, 56)
        Me.knpRWB.Name = "knpRWB"
        Me.knpRWB.Size = New System.Drawing.Size(248, 24)
        Me.knpRWB.TabIndex = 1
        Me.knpRWB.Text = "Herstel de werkbalk"
        '
        'knpWReg
        '
        Me.knpWReg.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.knpWReg.Location = New System.Drawing.Point(8, 24)
        Me.knpWReg.Name = "knpWReg"
        Me.knpWReg.Size = New System.Drawing.Size(248, 24)
        Me.knpWReg.TabIndex = 0
        Me.knpWReg.Text = "&Alle BeldeRex Player.RENVOBEX vermeldingen wissen!"
        '
        'LnlBeldeRex
        '
        Me.LnlBeldeRex.ActiveLinkColor = System.Drawing.Color.Blue
        Me.LnlBeldeRex.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LnlBeldeRex.AutoSize = True
        Me.LnlBeldeRex.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LnlBeldeRex.LinkColor = System.Drawing.Color.Black
        Me.LnlBeldeRex.Location = New System.Drawing.Point(32, 264)
        Me.LnlBeldeRex.Name = "LnlBeldeRex"
        Me.LnlBeldeRex.Size = New System.Drawing.Size(64, 16)
        Me.LnlBeldeRex.TabIndex = 8
        Me.LnlBeldeRex.TabStop = True
        Me.LnlBeldeRex.Text = "©BeldeRex®"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tbsd)
        Me.TabControl1.Controls.Add(Me.tbsys)
        Me.TabControl1.Location = New System.Drawing.Point(30, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(296, 240)
        Me.TabControl1.TabIndex = 9
        '
        'tbsd
        '
        Me.tbsd.BackColor = System.Drawing.Color.White
        Me.tbsd.Controls.Add(Me.knpTps)
        Me.tbsd.Controls.Add(Me.cmbTalen)
        Me.tbsd.Controls.Add(Me.GrpMSEL)
        Me.tbsd.Controls.Add(Me.grpSysteem)
        Me.tbsd.Location = New System.Drawing.Point(4, 22)
        Me.tbsd.Name = "tbsd"
        Me.tbsd.Size = New System.Drawing.Size(288, 214)
        Me.tbsd.TabIndex = 0
        Me.tbsd.Text = "Standaard"
        '
        'knpTps
        '
        Me.knpTps.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.knpTps.Location = New System.Drawing.Point(192, 152)
        Me.knpTps.Name = "knpTps"
        Me.knpTps.TabIndex = 6
        Me.knpTps.Text = "Toepassen"
        '
        'cmbTalen
        '
        Me.cmbTalen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTalen.Location = New System.Drawing.Point(16, 152)
        Me.cmbTalen.Name = "cmbTalen"
        Me.cmbTalen.Size = New System.Drawing.Size(168, 21)
        Me.cmbTalen.TabIndex = 5
        '
        'GrpMSEL
        '
        Me.GrpMSEL.Controls.Add(Me.knpMSELOpslaan)
        Me.GrpMSEL.Controls.Add(Me.knpMSELWis)
        Me.GrpMSEL.Enabled = False
        Me.GrpMSEL.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GrpMSEL.Location = New System.Drawing.Point(8, 90)
        Me.GrpMSEL.Name = "GrpMSEL"
        Me.GrpMSEL.Size = New System.Drawing.Size(264, 48)
        Me.GrpMSEL.TabIndex = 4
        Me.GrpMSEL.TabStop = False
        Me.GrpMSEL.Text = "BeldeRex Lader.RENVOBEX"
        '
        'knpMSELOpslaan
        '
        Me.knpMSELOpslaan.BackColor = System.Drawing.SystemColors.Control
        Me.knpMSELOpslaan.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.knpMSELOpslaan.ImageIndex = 0
        Me.knpMSELOpslaan.ImageList = Me.imlKnp
        Me.knpMSELOpslaan.Location = New System.Drawing.Point(16, 16)
        Me.knpMSELOpslaan.Name = "knpMSELOpslaan"
        Me.knpMSELOpslaan.Size = New System.Drawing.Size(96, 24)
        Me.knpMSELOpslaan.TabIndex = 0
        Me.knpMSELOpslaan.Text = "&Opslaan"
        '
        'imlKnp
        '
        Me.imlKnp.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlKnp.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlKnp.ImageStream = CType(resources.GetObject("imlKnp.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlKnp.TransparentColor = System.Drawing.Color.Transparent
        '
        'knpMSELWis
        '
        Me.knpMSELWis.BackColor = System.Drawing.SystemColors.Control
        Me.knpMSELWis.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.knpMSELWis.ImageIndex = 1
        Me.knpMSELWis.ImageList = Me.imlKnp
        Me.knpMSELWis.Location = New System.Drawing.Point(136, 16)
        Me.knpMSELWis.Name = "knpMSELWis"
        Me.knpMSELWis.Size = New System.Drawing.Size(96, 24)
        Me.knpMSELWis.TabIndex = 0
        Me.knpMSELWis.Text = "&Verwijderen"
        '
        'tbsys
        '
        Me.tbsys.BackColor = System.Drawing.Color.White
        Me.tbsys.Controls.Add(Me.GrpRegister)
        Me.tbsys.Controls.Add(Me.knpwURL)
        Me.tbsys.Location = New System.Drawing.Point(4, 22)
        Me.tbsys.Name = "tbsys"
        Me.tbsys.Size = New System.Drawing.Size(288, 214)
        Me.tbsys.TabIndex = 1
        Me.tbsys.Text = "Systeem"
        '
        'knpwURL
        '
        Me.knpwURL.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.knpwURL.Location = New System.Drawing.Point(16, 160)
        Me.knpwURL.Name = "knpwURL"
        Me.knpwURL.Size = New System.Drawing.Size(248, 24)
        Me.knpwURL.TabIndex = 1
        Me.knpwURL.Text = "Wis de URL geschiedenis"
        '
        'knpAnnuleren
        '
        Me.knpAnnuleren.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.knpAnnuleren.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.knpAnnuleren.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.knpAnnuleren.Location = New System.Drawing.Point(248, 256)
        Me.knpAnnuleren.Name = "knpAnnuleren"
        Me.knpAnnuleren.Size = New System.Drawing.Size(72, 24)
        Me.knpAnnuleren.TabIndex = 1
        Me.knpAnnuleren.Text = "&Annuleren"
        '
        'FrmInstel
        '
        Me.AcceptButton = Me.knpOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.knpAnnuleren
        Me.ClientSize = New System.Drawing.Size(330, 288)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.LnlBeldeRex)
        Me.Controls.Add(Me.knpOK)
        Me.Controls.Add(Me.knpAnnuleren)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmInstel"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Instellingen"
        Me.grpSysteem.ResumeLayout(False)
        Me.GrpRegister.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tbsd.ResumeLayout(False)
        Me.GrpMSEL.ResumeLayout(False)
        Me.tbsys.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
