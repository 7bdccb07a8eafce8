Partial Public Class FrmVC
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

    Friend WithEvents TcBVolume As System.Windows.Forms.TrackBar
    Friend WithEvents PcBMute As System.Windows.Forms.PictureBox
    Friend WithEvents imlMute As System.Windows.Forms.ImageList

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FrmVC))
        Me.TcBVolume = New System.Windows.Forms.TrackBar()
        Me.PcBMute = New System.Windows.Forms.PictureBox()
        Me.imlMute = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.TcBVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TcBVolume
        '
        Me.TcBVolume.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.TcBVolume.Location = New System.Drawing.Point(24, 0)
        Me.TcBVolume.Maximum = 100
        Me.TcBVolume.Name = "TcBVolume"
        Me.TcBVolume.Size = New System.Drawing.Size(112, 45)
        Me.TcBVolume.TabIndex = 0
        Me.TcBVolume.TickFrequency = 10
        '
        'PcBMute
        '
        Me.PcBMute.Image = CType(resources.GetObject("PcBMute.Image"), System.Drawing.Image)
        Me.PcBMute.Location = New System.Drawing.Point(8, 8)
        Me.PcBMute.Name = "PcBMute"
        Me.PcBMute.Size = New System.Drawing.Size(16, 16)
        Me.PcBMute.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PcBMute.TabIndex = 1
        Me.PcBMute.TabStop = False
        '
        'imlMute
        '
        Me.imlMute.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlMute.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlMute.ImageStream = CType(resources.GetObject("imlMute.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlMute.TransparentColor = System.Drawing.Color.Transparent
        '
        'FrmVC
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(129, 31)
        Me.Controls.Add(Me.PcBMute)
        Me.Controls.Add(Me.TcBVolume)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmVC"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Volume"
        CType(Me.TcBVolume, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
