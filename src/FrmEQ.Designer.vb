Option Strict On
Option Explicit On 

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEQ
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
    Friend WithEvents hsbZoeken As System.Windows.Forms.HScrollBar
    Friend WithEvents lblZoeken As System.Windows.Forms.Label
    Friend WithEvents lblVolume As System.Windows.Forms.Label
    Friend WithEvents LblTijden As System.Windows.Forms.Label
    Friend WithEvents hsbVol As System.Windows.Forms.HScrollBar
    Friend WithEvents TmWmp As System.Windows.Forms.Timer
    Friend WithEvents tbBalans As System.Windows.Forms.TrackBar
    Friend WithEvents knpBReset As System.Windows.Forms.Button
    Friend WithEvents PcbSpLinks As System.Windows.Forms.PictureBox
    Friend WithEvents PcbSpR As System.Windows.Forms.PictureBox
    Friend WithEvents lblBalans As System.Windows.Forms.Label
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FrmEQ))
        Me.hsbZoeken = New System.Windows.Forms.HScrollBar
        Me.lblZoeken = New System.Windows.Forms.Label
        Me.lblVolume = New System.Windows.Forms.Label
        Me.hsbVol = New System.Windows.Forms.HScrollBar
        Me.LblTijden = New System.Windows.Forms.Label
        Me.TmWmp = New System.Windows.Forms.Timer(Me.components)
        Me.lblBalans = New System.Windows.Forms.Label
        Me.tbBalans = New System.Windows.Forms.TrackBar
        Me.knpBReset = New System.Windows.Forms.Button
        Me.PcbSpLinks = New System.Windows.Forms.PictureBox
        Me.PcbSpR = New System.Windows.Forms.PictureBox
        CType(Me.tbBalans, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'hsbZoeken
        '
        Me.hsbZoeken.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.hsbZoeken.Location = New System.Drawing.Point(0, 16)
        Me.hsbZoeken.Name = "hsbZoeken"
        Me.hsbZoeken.Size = New System.Drawing.Size(250, 16)
        Me.hsbZoeken.TabIndex = 0
        '
        'lblZoeken
        '
        Me.lblZoeken.Location = New System.Drawing.Point(0, 0)
        Me.lblZoeken.Name = "lblZoeken"
        Me.lblZoeken.Size = New System.Drawing.Size(48, 16)
        Me.lblZoeken.TabIndex = 1
        Me.lblZoeken.Text = "Zoeken:"
        '
        'lblVolume
        '
        Me.lblVolume.Location = New System.Drawing.Point(0, 32)
        Me.lblVolume.Name = "lblVolume"
        Me.lblVolume.Size = New System.Drawing.Size(48, 16)
        Me.lblVolume.TabIndex = 2
        Me.lblVolume.Text = "Volume:"
        '
        'hsbVol
        '
        Me.hsbVol.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.hsbVol.Location = New System.Drawing.Point(0, 48)
        Me.hsbVol.Maximum = 109
        Me.hsbVol.Name = "hsbVol"
        Me.hsbVol.Size = New System.Drawing.Size(250, 16)
        Me.hsbVol.TabIndex = 3
        '
        'LblTijden
        '
        Me.LblTijden.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LblTijden.Location = New System.Drawing.Point(0, 117)
        Me.LblTijden.Name = "LblTijden"
        Me.LblTijden.Size = New System.Drawing.Size(250, 16)
        Me.LblTijden.TabIndex = 4
        '
        'TmWmp
        '
        Me.TmWmp.Enabled = True
        Me.TmWmp.Interval = 10
        '
        'lblBalans
        '
        Me.lblBalans.Location = New System.Drawing.Point(0, 64)
        Me.lblBalans.Name = "lblBalans"
        Me.lblBalans.Size = New System.Drawing.Size(48, 16)
        Me.lblBalans.TabIndex = 6
        Me.lblBalans.Text = "Balans:"
        '
        'tbBalans
        '
        Me.tbBalans.Location = New System.Drawing.Point(16, 80)
        Me.tbBalans.Maximum = 100
        Me.tbBalans.Minimum = -100
        Me.tbBalans.Name = "tbBalans"
        Me.tbBalans.Size = New System.Drawing.Size(147, 45)
        Me.tbBalans.TabIndex = 7
        Me.tbBalans.TickFrequency = 10
        '
        'knpBReset
        '
        Me.knpBReset.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.knpBReset.Location = New System.Drawing.Point(192, 79)
        Me.knpBReset.Name = "knpBReset"
        Me.knpBReset.Size = New System.Drawing.Size(48, 24)
        Me.knpBReset.TabIndex = 8
        Me.knpBReset.Text = "&Reset"
        '
        'PcbSpLinks
        '
        Me.PcbSpLinks.Image = CType(resources.GetObject("PcbSpLinks.Image"), System.Drawing.Image)
        Me.PcbSpLinks.Location = New System.Drawing.Point(2, 82)
        Me.PcbSpLinks.Name = "PcbSpLinks"
        Me.PcbSpLinks.Size = New System.Drawing.Size(16, 16)
        Me.PcbSpLinks.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PcbSpLinks.TabIndex = 9
        Me.PcbSpLinks.TabStop = False
        '
        'PcbSpR
        '
        Me.PcbSpR.Image = CType(resources.GetObject("PcbSpR.Image"), System.Drawing.Image)
        Me.PcbSpR.Location = New System.Drawing.Point(163, 82)
        Me.PcbSpR.Name = "PcbSpR"
        Me.PcbSpR.Size = New System.Drawing.Size(16, 16)
        Me.PcbSpR.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PcbSpR.TabIndex = 9
        Me.PcbSpR.TabStop = False
        '
        'FrmEQ
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(250, 130)
        Me.Controls.Add(Me.LblTijden)
        Me.Controls.Add(Me.knpBReset)
        Me.Controls.Add(Me.lblBalans)
        Me.Controls.Add(Me.hsbVol)
        Me.Controls.Add(Me.lblVolume)
        Me.Controls.Add(Me.lblZoeken)
        Me.Controls.Add(Me.hsbZoeken)
        Me.Controls.Add(Me.PcbSpR)
        Me.Controls.Add(Me.PcbSpLinks)
        Me.Controls.Add(Me.tbBalans)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmEQ"
        Me.ShowInTaskbar = False
        Me.Text = "BeldeRex Player.RENVOBEX - Volume/Zoekbalk"
        Me.TopMost = True
        CType(Me.tbBalans, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
