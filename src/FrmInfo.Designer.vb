<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmInfo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If Not System.Diagnostics.Debugger.IsAttached Then
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            ' The shared language object lets go of this form.
            tl = Nothing
            MyBase.Dispose(disposing)
        Else
            RaiseEvent verberg(New Object, New System.ComponentModel.CancelEventArgs)
            Hide()
        End If
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblT = New System.Windows.Forms.Label
        Me.lbltitel = New System.Windows.Forms.Label
        Me.lblA = New System.Windows.Forms.Label
        Me.lblArtiest = New System.Windows.Forms.Label
        Me.lblal = New System.Windows.Forms.Label
        Me.lblAlbum = New System.Windows.Forms.Label
        Me.lblLengte = New System.Windows.Forms.Label
        Me.lblL = New System.Windows.Forms.Label
        Me.lblP = New System.Windows.Forms.Label
        Me.lblPositie = New System.Windows.Forms.Label
        Me.lblBitrate = New System.Windows.Forms.Label
        Me.lblB = New System.Windows.Forms.Label
        Me.knpSluit = New System.Windows.Forms.Button
        Me.TmInfo = New System.Windows.Forms.Timer(Me.components)
        Me.LnlBeldeRex = New System.Windows.Forms.LinkLabel
        Me.slInf = New BeldeRex.Controls.Scheidingslijn
        Me.SuspendLayout()
        '
        'lblT
        '
        Me.lblT.AutoSize = True
        Me.lblT.Location = New System.Drawing.Point(0, 16)
        Me.lblT.Name = "lblT"
        Me.lblT.Size = New System.Drawing.Size(29, 16)
        Me.lblT.TabIndex = 0
        Me.lblT.Text = "Titel:"
        '
        'lbltitel
        '
        Me.lbltitel.Location = New System.Drawing.Point(48, 16)
        Me.lbltitel.Name = "lbltitel"
        Me.lbltitel.Size = New System.Drawing.Size(264, 16)
        Me.lbltitel.TabIndex = 1
        '
        'lblA
        '
        Me.lblA.AutoSize = True
        Me.lblA.Location = New System.Drawing.Point(0, 32)
        Me.lblA.Name = "lblA"
        Me.lblA.Size = New System.Drawing.Size(39, 16)
        Me.lblA.TabIndex = 2
        Me.lblA.Text = "Artiest:"
        '
        'lblArtiest
        '
        Me.lblArtiest.Location = New System.Drawing.Point(48, 32)
        Me.lblArtiest.Name = "lblArtiest"
        Me.lblArtiest.Size = New System.Drawing.Size(264, 16)
        Me.lblArtiest.TabIndex = 1
        '
        'lblal
        '
        Me.lblal.AutoSize = True
        Me.lblal.Location = New System.Drawing.Point(0, 48)
        Me.lblal.Name = "lblal"
        Me.lblal.Size = New System.Drawing.Size(39, 16)
        Me.lblal.TabIndex = 2
        Me.lblal.Text = "Album:"
        '
        'lblAlbum
        '
        Me.lblAlbum.Location = New System.Drawing.Point(48, 48)
        Me.lblAlbum.Name = "lblAlbum"
        Me.lblAlbum.Size = New System.Drawing.Size(264, 16)
        Me.lblAlbum.TabIndex = 1
        '
        'lblLengte
        '
        Me.lblLengte.Location = New System.Drawing.Point(48, 64)
        Me.lblLengte.Name = "lblLengte"
        Me.lblLengte.Size = New System.Drawing.Size(56, 16)
        Me.lblLengte.TabIndex = 1
        '
        'lblL
        '
        Me.lblL.AutoSize = True
        Me.lblL.Location = New System.Drawing.Point(0, 64)
        Me.lblL.Name = "lblL"
        Me.lblL.Size = New System.Drawing.Size(42, 16)
        Me.lblL.TabIndex = 2
        Me.lblL.Text = "Lengte:"
        '
        'lblP
        '
        Me.lblP.AutoSize = True
        Me.lblP.Location = New System.Drawing.Point(105, 64)
        Me.lblP.Name = "lblP"
        Me.lblP.Size = New System.Drawing.Size(41, 16)
        Me.lblP.TabIndex = 2
        Me.lblP.Text = "Positie:"
        '
        'lblPositie
        '
        Me.lblPositie.Location = New System.Drawing.Point(168, 64)
        Me.lblPositie.Name = "lblPositie"
        Me.lblPositie.Size = New System.Drawing.Size(55, 16)
        Me.lblPositie.TabIndex = 1
        '
        'lblBitrate
        '
        Me.lblBitrate.Location = New System.Drawing.Point(48, 80)
        Me.lblBitrate.Name = "lblBitrate"
        Me.lblBitrate.Size = New System.Drawing.Size(264, 16)
        Me.lblBitrate.TabIndex = 3
        '
        'lblB
        '
        Me.lblB.AutoSize = True
        Me.lblB.Location = New System.Drawing.Point(0, 80)
        Me.lblB.Name = "lblB"
        Me.lblB.Size = New System.Drawing.Size(40, 16)
        Me.lblB.TabIndex = 2
        Me.lblB.Text = "Bitrate:"
        '
        'knpSluit
        '
        Me.knpSluit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.knpSluit.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.knpSluit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.knpSluit.Location = New System.Drawing.Point(240, 104)
        Me.knpSluit.Name = "knpSluit"
        Me.knpSluit.TabIndex = 4
        Me.knpSluit.Text = "&Sluit"
        '
        'TmInfo
        '
        '
        'LnlBeldeRex
        '
        Me.LnlBeldeRex.ActiveLinkColor = System.Drawing.Color.Blue
        Me.LnlBeldeRex.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LnlBeldeRex.AutoSize = True
        Me.LnlBeldeRex.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LnlBeldeRex.LinkColor = System.Drawing.Color.Black
        Me.LnlBeldeRex.Location = New System.Drawing.Point(0, 112)
        Me.LnlBeldeRex.Name = "LnlBeldeRex"
        Me.LnlBeldeRex.Size = New System.Drawing.Size(162, 16)
        Me.LnlBeldeRex.TabIndex = 10
        Me.LnlBeldeRex.TabStop = True
        Me.LnlBeldeRex.Text = "©BeldeRex®, ©BeldeRex® Music"
        '
        'slInf
        '
        Me.slInf.Dock = System.Windows.Forms.DockStyle.Top
        Me.slInf.Kleur = System.Drawing.SystemColors.ActiveCaption
        Me.slInf.Location = New System.Drawing.Point(0, 0)
        Me.slInf.Name = "slInf"
        Me.slInf.Size = New System.Drawing.Size(322, 16)
        Me.slInf.TaalWaarde = "inf"
        Me.slInf.TabIndex = 11
        Me.slInf.Titel = ""
        '
        'FrmInfo
        '
        Me.AcceptButton = Me.knpSluit
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(322, 128)
        Me.Controls.Add(Me.slInf)
        Me.Controls.Add(Me.LnlBeldeRex)
        Me.Controls.Add(Me.knpSluit)
        Me.Controls.Add(Me.lblBitrate)
        Me.Controls.Add(Me.lblA)
        Me.Controls.Add(Me.lbltitel)
        Me.Controls.Add(Me.lblT)
        Me.Controls.Add(Me.lblArtiest)
        Me.Controls.Add(Me.lblal)
        Me.Controls.Add(Me.lblAlbum)
        Me.Controls.Add(Me.lblLengte)
        Me.Controls.Add(Me.lblL)
        Me.Controls.Add(Me.lblP)
        Me.Controls.Add(Me.lblPositie)
        Me.Controls.Add(Me.lblB)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmInfo"
        Me.ShowInTaskbar = False
        Me.Text = "BeldeRex Player.RENVOBEX - Informatie"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblT As System.Windows.Forms.Label
    Friend WithEvents lbltitel As System.Windows.Forms.Label
    Friend WithEvents lblA As System.Windows.Forms.Label
    Friend WithEvents lblArtiest As System.Windows.Forms.Label
    Friend WithEvents lblal As System.Windows.Forms.Label
    Friend WithEvents lblAlbum As System.Windows.Forms.Label
    Friend WithEvents lblLengte As System.Windows.Forms.Label
    Friend WithEvents lblL As System.Windows.Forms.Label
    Friend WithEvents lblP As System.Windows.Forms.Label
    Friend WithEvents lblPositie As System.Windows.Forms.Label
    Friend WithEvents lblBitrate As System.Windows.Forms.Label
    Friend WithEvents lblB As System.Windows.Forms.Label
    Friend WithEvents TmInfo As System.Windows.Forms.Timer
    Friend WithEvents LnlBeldeRex As System.Windows.Forms.LinkLabel
    Friend WithEvents slInf As BeldeRex.Controls.Scheidingslijn
    Friend WithEvents knpSluit As System.Windows.Forms.Button
End Class
