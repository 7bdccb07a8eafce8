Partial Public Class FrmVeranderItem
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtBestand As System.Windows.Forms.TextBox
    Friend WithEvents knpBlader As BeldeRex.Controls.Button
    Friend WithEvents knpWijzig As System.Windows.Forms.Button
    Friend WithEvents knpAnnuleren As System.Windows.Forms.Button
    Friend WithEvents knpWis As BeldeRex.Controls.Button
    Friend WithEvents OFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LnLBeldeRex As System.Windows.Forms.LinkLabel
    Friend WithEvents imlKNP As System.Windows.Forms.ImageList

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FrmVeranderItem))
        Me.txtBestand = New System.Windows.Forms.TextBox()
        Me.knpBlader = New BeldeRex.Controls.Button()
        Me.imlKNP = New System.Windows.Forms.ImageList(Me.components)
        Me.knpWijzig = New System.Windows.Forms.Button()
        Me.knpAnnuleren = New System.Windows.Forms.Button()
        Me.knpWis = New BeldeRex.Controls.Button()
        Me.OFD = New System.Windows.Forms.OpenFileDialog()
        Me.LnLBeldeRex = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'txtBestand
        '
        Me.txtBestand.Location = New System.Drawing.Point(8, 8)
        Me.txtBestand.Name = "txtBestand"
        Me.txtBestand.Size = New System.Drawing.Size(240, 20)
        Me.txtBestand.TabIndex = 0
        Me.txtBestand.Text = "<<Bestandsnaam>>"
        '
        'knpBlader
        '
        Me.knpBlader.ImageIndex = 1
        Me.knpBlader.ImageList = Me.imlKNP
        Me.knpBlader.Location = New System.Drawing.Point(256, 8)
        Me.knpBlader.Name = "knpBlader"
        Me.knpBlader.Size = New System.Drawing.Size(32, 23)
        Me.knpBlader.TabIndex = 1
        '
        'imlKNP
        '
        Me.imlKNP.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlKNP.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlKNP.ImageStream = CType(resources.GetObject("imlKNP.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlKNP.TransparentColor = System.Drawing.Color.Transparent
        '
        'knpWijzig
        '
        Me.knpWijzig.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.knpWijzig.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.knpWijzig.Location = New System.Drawing.Point(170, 40)
        Me.knpWijzig.Name = "knpWijzig"
        Me.knpWijzig.TabIndex = 2
        Me.knpWijzig.Text = "&Wijzig"
        '
        'knpAnnuleren
        '
        Me.knpAnnuleren.DialogResult = System.Windows.Forms.DialogResult.Abort
        Me.knpAnnuleren.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.knpAnnuleren.Location = New System.Drawing.Point(245, 40)
        Me.knpAnnuleren.Name = "knpAnnuleren"
        Me.knpAnnuleren.TabIndex = 3
        Me.knpAnnuleren.Text = "&Annuleren"
        '
        'knpWis
        '
        Me.knpWis.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.knpWis.ImageIndex = 0
        Me.knpWis.ImageList = Me.imlKNP
        Me.knpWis.Location = New System.Drawing.Point(288, 8)
        Me.knpWis.Name = "knpWis"
        Me.knpWis.Size = New System.Drawing.Size(32, 23)
        Me.knpWis.TabIndex = 3
        '
        'OFD
        '
        Me.OFD.Filter = "Audio-bestanden|*.mp3;*.wma;*.wav;*.mid|Video-bestanden|*.mpg;*.avi;*.wmv"
        '
        'LnLBeldeRex
        '
        Me.LnLBeldeRex.ActiveLinkColor = System.Drawing.Color.Blue
        Me.LnLBeldeRex.AutoSize = True
        Me.LnLBeldeRex.BackColor = System.Drawing.Color.Transparent
        Me.LnLBeldeRex.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LnLBeldeRex.LinkColor = System.Drawing.Color.Black
        Me.LnLBeldeRex.Location = New System.Drawing.Point(8, 48)
        Me.LnLBeldeRex.Name = "LnLBeldeRex"
        Me.LnLBeldeRex.Size = New System.Drawing.Size(64, 16)
        Me.LnLBeldeRex.TabIndex = 4
        Me.LnLBeldeRex.TabStop = True
        Me.LnLBeldeRex.Text = "©BeldeRex®"
        '
        'FrmVeranderItem
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(322, 70)
        Me.ControlBox = False
        Me.Controls.Add(Me.LnLBeldeRex)
        Me.Controls.Add(Me.knpAnnuleren)
        Me.Controls.Add(Me.knpWijzig)
        Me.Controls.Add(Me.knpBlader)
        Me.Controls.Add(Me.txtBestand)
        Me.Controls.Add(Me.knpWis)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmVeranderItem"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Verander..."
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

End Class
