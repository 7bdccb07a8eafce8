' Gives a small window that mirrors and drives a player on Systeem.frepl. A timer polls frepl on
' each tick and copies its state into the toolbar, labels, seek bar, volume bar and mute icon.
' Clicks and scrolls go the other way: they pass commands to frepl.commando or write straight to
' frepl.wmp. Load restores the always-on-top state and starts the timer. A confirmed close stops
' the timer before closing frepl. A NieuwBestand event from tl reapplies all texts.
Imports BeldeRex.Taal
Partial Public Class FrmMiniPlayer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Taal"
    Private WithEvents tl As CLSTaal = Systeem.tl
#End Region
    ''' <summary>
    ''' Chooses which time the tick shows: False shows "Positie", True shows "Resterend". Clicking
    ''' lblTijd toggles it.
    ''' </summary>
    Private resterend As Boolean
    ''' <summary>
    ''' When True, the tick returns at once and refreshes nothing.
    ''' </summary>
    Private stoppen As Boolean
    Private Sub tbspeler_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbspeler.ButtonClick
        ' Tags are compared as strings. Any tag not listed here is passed to frepl.commando as the
        ' command name.
        Select Case e.Button.Tag
            Case "Verkenner"
                Systeem.frepl.commando("EV", False)
            Case "AB"
                ' The pushed state decides TopMost and is saved in Systeem.ba, which Load reads to
                ' restore it.
                Me.TopMost = TBBAB.Pushed
                Systeem.ba = TopMost
            Case "GV"
                Systeem.frepl.gv()
            Case "kp"
                Dim k As New FrmKPlayer
                k.Show()
            Case Else
                Systeem.frepl.commando(e.Button.Tag, False)
        End Select
    End Sub

    Private Sub TmWMP_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TmWMP.Tick
        If stoppen = True Then Exit Sub
        ' Status 1 shows Pause and hides Play, while 2 and 3 do the reverse. Any other value
        ' leaves both buttons as they were.
        Select Case Systeem.frepl.speelstatus
            Case 1
                TBBAfspelen.Visible = False
                TBBPauze.Visible = True
            Case 2
                TBBAfspelen.Visible = True
                TBBPauze.Visible = False
            Case 3
                TBBAfspelen.Visible = True
                TBBPauze.Visible = False
        End Select

        lblNummer.Text = Systeem.frepl.Info(False, False)
        If resterend = False Then
            lblTijd.Text = Systeem.frepl.SpecInfo("Positie")
            ' An empty position shows as "00:00" and a bare "-" as "-00:00", so the label never
            ' looks blank.
            If lblTijd.Text = "" Then
                lblTijd.Text = "00:00"
            End If
        Else
            lblTijd.Text = Systeem.frepl.SpecInfo("Resterend")
            If lblTijd.Text = "-" Then
                lblTijd.Text = "-00:00"
            End If
        End If
        TcbVol.Value = Systeem.frepl.wmp.settings.volume
        ' Errors are swallowed so the rest of the tick still runs. Without media, or with a
        ' position above Maximum, this part is simply skipped. For example, a duration of 215.6
        ' gives Maximum 216.
        Try
            hsbZoek.Maximum = CInt(Systeem.frepl.wmp.currentMedia.duration)
            hsbZoek.Value = CInt(Systeem.frepl.wmp.Ctlcontrols.currentPosition)
        Catch
        End Try

        ' These are copied from frepl's own menu items and buttons, so changes made there appear
        ' here within one tick.
        ckbVideo.Checked = Systeem.frepl.mnWVideo.Checked
        TBBVerken.Pushed = Systeem.frepl.mnEVerken.Checked
        TBBVorige.Enabled = Systeem.frepl.TBBVorig.Enabled
        TBBVolgende.Enabled = Systeem.frepl.TBBVolgende.Enabled
        TBBAfspelen.Enabled = Systeem.frepl.TBBAfspelen.Enabled
        TBBStop.Enabled = Systeem.frepl.TBBStop.Enabled
        If Me.TopMost = True Then
            TBBAB.ImageIndex = 8
        Else
            TBBAB.ImageIndex = 7
        End If
        ' Each read of the image list makes a new bitmap, so the one shown before is let go.
        Dim oud As Image = pcbVol.Image
        If Systeem.frepl.wmp.settings.mute = True Then
            pcbVol.Image = imlTB.Images.Item(10)
        Else
            pcbVol.Image = imlTB.Images.Item(9)
        End If
        If oud IsNot Nothing Then oud.Dispose()
    End Sub

    Private Sub lblTijd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTijd.Click
        If resterend = False Then
            resterend = True
        Else
            resterend = False
        End If
    End Sub

    Private Sub ckbVideo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbVideo.Click
        ' Click is handled after the box has toggled. The command gets True when the box ends up
        ' unchecked.
        If ckbVideo.Checked = False Then
            Systeem.frepl.commando("Video", True)
        Else
            Systeem.frepl.commando("Video", False)
        End If
    End Sub

    Private Sub hsbZoek_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsbZoek.Scroll
        Try
            ' Seeking with no media loaded is ignored instead of raising an error.
            Systeem.frepl.wmp.Ctlcontrols.currentPosition = e.NewValue
        Catch
        End Try
    End Sub

    Private Sub TcbVol_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TcbVol.Scroll
        ' The tick writes the player volume back into TcbVol, so both stay in step.
        Systeem.frepl.wmp.settings.volume = TcbVol.Value
    End Sub

    Private Sub FrmMiniPlayer_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' No is the default button. On Yes, the timer stops first so no tick polls frepl while it
        ' closes. Otherwise the close is cancelled.
        If MessageBox.Show(Me, tl.Waarde("wafs", "%p", "BeldeRex Player.RENVOBEX"), "BeldeRex Player.RENVOBEX - " & tl.Waarde("afs"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            TmWMP.Stop()
            Systeem.frepl.Close()
        Else : e.Cancel = True
        End If
    End Sub

    Private Sub FrmMiniPlayer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TopMost = Systeem.ba
        TBBAB.Pushed = Systeem.ba
        TmWMP.Start()
        ZetTaal()
    End Sub

    ''' <summary>
    ''' Called from Load and from each NieuwBestand event. It sets the tooltips, the video caption
    ''' and the title.
    ''' </summary>
    Friend Sub ZetTaal()
        With tl
            TBBAfspelen.ToolTipText = tl.Waarde("afsp")
            TBBPauze.ToolTipText = tl.Waarde("pauze")
            TBBStop.ToolTipText = tl.Waarde("stop")
            TBBVerken.ToolTipText = tl.Waarde("verk")
            TBBGV.ToolTipText = .Waarde("gv") & " " & .Waarde("ven")
            TBBAB.ToolTipText = .Waarde("aba")
            TBBKP.ToolTipText = .Waarde("werkb")
            TBBVorige.ToolTipText = .Waarde("vorg")
            TBBVolgende.ToolTipText = .Waarde("volg")
            ckbVideo.Text = .Waarde("vid")
            Me.Text = "BeldeRex Player.RENVOBEX (" & .Waarde("min") & ")"
        End With
    End Sub

    Private Sub pcbVol_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcbVol.Click
        ' Only the mute setting flips here; the tick swaps the icon to match.
        If Systeem.frepl.wmp.settings.mute = False Then
            Systeem.frepl.wmp.settings.mute = True
        Else
            Systeem.frepl.wmp.settings.mute = False
        End If
    End Sub

    Private Sub FrmMiniPlayer_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Move
        ' Or evaluates both flags, so hiding needs msi and si both True. A minimize then hides the
        ' form and clears Systeem.wg.
        If Systeem.msi = False Or Systeem.si = False Then Exit Sub
        If Me.WindowState = FormWindowState.Minimized Then
            Me.Hide()
            Systeem.wg = False
        End If
    End Sub

    Private Sub tl_NieuwBestand(ByVal sender As Object, ByVal e As System.EventArgs) Handles tl.NieuwBestand
        ZetTaal()
    End Sub
End Class
