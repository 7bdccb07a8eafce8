<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOver
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents LnlBeldeRex As System.Windows.Forms.LinkLabel
    Friend WithEvents knpOK As System.Windows.Forms.Button
    Friend WithEvents knpWM As System.Windows.Forms.Button
    Friend WithEvents lblVersie As System.Windows.Forms.Label
    Friend WithEvents lblSchermInfo As System.Windows.Forms.Label
    Friend WithEvents slOver As BeldeRex.Controls.Scheidingslijn
    Friend WithEvents lbltinfo As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FrmOver))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.knpOK = New System.Windows.Forms.Button
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.lblVersie = New System.Windows.Forms.Label
        Me.LnlBeldeRex = New System.Windows.Forms.LinkLabel
        Me.knpWM = New System.Windows.Forms.Button
        Me.lblSchermInfo = New System.Windows.Forms.Label
        Me.slOver = New BeldeRex.Controls.Scheidingslijn
        Me.lbltinfo = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(413, 77)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(300, 194)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(106, 38)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(7, 84)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 2
        Me.PictureBox3.TabStop = False
        '
        'knpOK
        '
        Me.knpOK.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.knpOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.knpOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.knpOK.Location = New System.Drawing.Point(224, 265)
        Me.knpOK.Name = "knpOK"
        Me.knpOK.Size = New System.Drawing.Size(70, 24)
        Me.knpOK.TabIndex = 3
        Me.knpOK.Text = "&OK"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(341, 79)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(72, 29)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 4
        Me.PictureBox4.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(180, 187)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(111, 53)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 5
        Me.PictureBox5.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(8, 160)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(170, 70)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 6
        Me.PictureBox6.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(240, 120)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(160, 60)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox7.TabIndex = 7
        Me.PictureBox7.TabStop = False
        '
        'lblVersie
        '
        Me.lblVersie.AutoSize = True
        Me.lblVersie.Location = New System.Drawing.Point(64, 82)
        Me.lblVersie.Name = "lblVersie"
        Me.lblVersie.Size = New System.Drawing.Size(215, 16)
        Me.lblVersie.TabIndex = 8
        Me.lblVersie.Text = "<<Titel van het programma>> <<Versie>>"
        '
        'LnlBeldeRex
        '
        Me.LnlBeldeRex.ActiveLinkColor = System.Drawing.Color.Blue
        Me.LnlBeldeRex.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LnlBeldeRex.AutoSize = True
        Me.LnlBeldeRex.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LnlBeldeRex.LinkColor = System.Drawing.Color.Black
        Me.LnlBeldeRex.Location = New System.Drawing.Point(0, 276)
        Me.LnlBeldeRex.Name = "LnlBeldeRex"
        Me.LnlBeldeRex.Size = New System.Drawing.Size(162, 16)
        Me.LnlBeldeRex.TabIndex = 9
        Me.LnlBeldeRex.TabStop = True
        Me.LnlBeldeRex.Text = "©BeldeRex®, ©BeldeRex® Music"
        '
        'knpWM
        '
        Me.knpWM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.knpWM.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.knpWM.Location = New System.Drawing.Point(304, 265)
        Me.knpWM.Name = "knpWM"
        Me.knpWM.Size = New System.Drawing.Size(104, 24)
        Me.knpWM.TabIndex = 10
        Me.knpWM.Text = "Windows Media"
        '
        'lblSchermInfo
        '
        Me.lblSchermInfo.Location = New System.Drawing.Point(8, 131)
        Me.lblSchermInfo.Name = "lblSchermInfo"
        Me.lblSchermInfo.Size = New System.Drawing.Size(117, 28)
        Me.lblSchermInfo.TabIndex = 12
        Me.lblSchermInfo.Text = "Scherminfo"
        '
        'slOver
        '
        Me.slOver.Kleur = System.Drawing.SystemColors.ActiveCaption
        Me.slOver.Location = New System.Drawing.Point(0, 248)
        Me.slOver.Name = "slOver"
        Me.slOver.Size = New System.Drawing.Size(200, 14)
        Me.slOver.TaalWaarde = Nothing
        Me.slOver.TabIndex = 13
        Me.slOver.Titel = "BeldeRex Player.RENVOBEX"
        '
        'lbltinfo
        '
        Me.lbltinfo.Location = New System.Drawing.Point(64, 99)
        Me.lbltinfo.Name = "lbltinfo"
        Me.lbltinfo.Size = New System.Drawing.Size(256, 16)
        Me.lbltinfo.TabIndex = 14
        Me.lbltinfo.Text = "%tl%:%gmd%"
        '
        'FrmOver
        '
        Me.AcceptButton = Me.knpOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(413, 296)
        Me.Controls.Add(Me.lbltinfo)
        Me.Controls.Add(Me.slOver)
        Me.Controls.Add(Me.lblSchermInfo)
        Me.Controls.Add(Me.knpWM)
        Me.Controls.Add(Me.LnlBeldeRex)
        Me.Controls.Add(Me.lblVersie)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.knpOK)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmOver"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Over BeldeRex Player.RENVOBEX"
        Me.ResumeLayout(False)

    End Sub

End Class
