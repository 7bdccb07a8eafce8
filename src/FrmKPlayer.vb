''' <summary>
''' A compact player window that mirrors and drives a player held in frepl rather than playing
''' anything itself. Toolbar clicks, the volume slider and the mute picture forward commands or
''' settings to frepl. A timer copies frepl's play state, button states, info text and volume back
''' into this form on each tick. Load restores position and three display flags from the registry
''' under mseplk and applies them, then starts the timer and sets the captions. Closing writes the
''' same values back, so the save and load formats must stay matched.
''' </summary>
Public Class FrmKPlayer
    Inherits System.Windows.Forms.Form

    Private tijdres As Boolean
    Private info As Boolean
    Private vol As Boolean
    Private x As Integer
    Private y As Integer
    ''' <summary>
    ''' Save and load both use this same key, msepl with "\Klein" appended.
    ''' </summary>
    Private mseplk As String = msepl & "\Klein"
    Friend ev As Boolean = False

    Private WithEvents tl As BeldeRex.Taal.CLSTaal

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The flags are written as text with CStr and read back with CBool. Position is taken live
    ''' from Location, while the flags come from fields that the handlers keep current.
    ''' </summary>
    Private Sub InstellingenOpslaan()
        Dim r As New BeldeRex.Register.klsSReg()
        r.type = BeldeRex.Register.regtypes.LocalMachine

        'OPSLAAN TIJDRESTERTGESPEELD
        r.InstellingOpslaan(mseplk, "tijdres", CStr(tijdres))

        'OPSLAAN WEERGAVESTATUS
        r.InstellingOpslaan(mseplk, "info", CStr(info))

        'OPSLAAN POSITIE
        r.InstellingOpslaan(mseplk, "x", Me.Location.X)
        r.InstellingOpslaan(mseplk, "y", Me.Location.Y)

        'OPSLAAN VOLUMEREGELAAR
        r.InstellingOpslaan(mseplk, "vol", CStr(vol))
    End Sub
    Private Sub InstellingenOpenen()
        Dim r As New BeldeRex.Register.klsSReg()
        r.type = BeldeRex.Register.regtypes.LocalMachine

        'OPEN XY
        Me.x = CInt(r.InstellingOpenen(mseplk, "x", Me.Location.X))
        Me.y = CInt(r.InstellingOpenen(mseplk, "y", Me.Location.Y))
        Me.Location = New Point(Me.x, Me.y)

        'OPEN TIJDRESTERTGESPEELD
        Me.tijdres = CBool(r.InstellingOpenen(mseplk, "tijdres", "False"))
        'OPEN WEERGAVESTATUS
        Me.info = CBool(r.InstellingOpenen(mseplk, "info", "True"))

        'OPEN STATUS VOLUMEREGELAAR
        Me.vol = CBool(r.InstellingOpenen(mseplk, "vol", "False"))
    End Sub

    Private Sub tbspeler_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) _
            Handles tbspeler.ButtonClick
        ' Any tag not matched here is passed as command text to frepl.commando, so a new button
        ' only needs a tag that commando accepts.
        Select Case e.Button.Tag
            Case "Verkenner"
                frepl.commando("EV", False)
                Me.ev = frepl.mnEVerken.Checked
            Case "GV"
                frepl.gv()
            Case "info"
                ' The menu handler is reused so the toolbar and the menu toggle the label the same
                ' way, including the height change.
                mnIWV_Click(New Object, New EventArgs)
            Case "Volume"
                ' Pushed already holds the new state when the event fires. The window grows or
                ' shrinks by the panel's height to make room for it.
                If e.Button.Pushed Then
                    pnlVolume.Visible = True
                    Me.Height += pnlVolume.Height
                Else
                    pnlVolume.Visible = False
                    Me.Height -= pnlVolume.Height
                End If
                Me.vol = e.Button.Pushed
            Case "afs"
                frepl.Close()
            Case Else
                frepl.commando(CStr(e.Button.Tag), False)
        End Select
    End Sub
    Private Sub TmWMP_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmWMP.Tick
        'AFSPELEN EN PAUZEERKNOP AANPASSEN
        Select Case frepl.speelstatus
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

        'INFO
        Me.lblInfo.Text = frepl.Info(True, Me.tijdres)

        'VERKENNER
        Me.TBBVerken.Pushed = frepl.mnEVerken.Checked

        'OVERIGE KNOPPEN
        Me.TBBVorige.Enabled = frepl.TBBVorig.Enabled
        Me.TBBVolgende.Enabled = frepl.TBBVolgende.Enabled
        Me.TBBAfspelen.Enabled = frepl.TBBAfspelen.Enabled
        Me.TBBStop.Enabled = frepl.TBBStop.Enabled

        'WEERGAVE VOLUMEREGELAAR
        Me.tcbVol.Value = frepl.wmp.settings.volume
        If frepl.wmp.settings.mute Then
            ' Muted selects image 10, otherwise 9, and the same index then feeds the pcbVol
            ' picture below.
            Me.tbbVol.ImageIndex = 10
        Else
            Me.tbbVol.ImageIndex = 9
        End If
        ' Each read of the image list makes a new bitmap, so the one shown before is let go.
        Dim oud As Image = pcbVol.Image
        pcbVol.Image = ImLTB.Images(tbbVol.ImageIndex)
        If oud IsNot Nothing Then oud.Dispose()
    End Sub

    Private Sub FrmKPlayer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InstellingenOpenen()
        ' mnIWV_Click toggles from the current check state, so it is set True first to make the
        ' call hide the label. For example, a saved info of False sets Checked True, the click
        ' hides the label and shrinks the height, and info ends up False.
        If Not Me.info Then
            mnIWV.Checked = True
            mnIWV_Click(New Object, New EventArgs)
        End If
        ' The menus are changed only when tijdres is True; when it is False they keep their
        ' designed checks.
        If Me.tijdres Then
            Me.mnTRes.Checked = True
            Me.mnTGesp.Checked = False
        End If
        If Me.vol Then
            Me.tbbVol.Pushed = True
            pnlVolume.Visible = True
            Me.Height += Me.pnlVolume.Height
        End If
        ' The timer starts after the restored flags are applied, so the first tick already uses
        ' them.
        TmWMP.Start()

        ' tl must be set before ZetTaal reads through it. Assigning the WithEvents field also
        ' connects its NieuwBestand handler.
        Me.tl = Systeem.tl

        ZetTaal()
    End Sub
    ''' <summary>
    ''' Checked stands for the label's visibility. info copies it so the next save stores the new
    ''' state.
    ''' </summary>
    Private Sub mnIWV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnIWV.Click
        If Me.mnIWV.Checked = True Then
            Me.lblInfo.Visible = False
            Me.Height -= Me.lblInfo.Height
            Me.mnIWV.Checked = False
        Else
            Me.lblInfo.Visible = True
            Me.Height += Me.lblInfo.Height
            Me.mnIWV.Checked = True
        End If
        Me.info = Me.mnIWV.Checked
    End Sub
    Private Sub FrmKPlayer_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        InstellingenOpslaan()
        Systeem.ewb = False
    End Sub

    Private Sub tcbVol_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tcbVol.Scroll
        frepl.wmp.settings.volume = tcbVol.Value
    End Sub

    ''' <summary>
    ''' Only the mute flag is flipped here; the icon changes on the next timer tick.
    ''' </summary>
    Private Sub pcbVol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pcbVol.Click
        If frepl.wmp.settings.mute = False Then
            frepl.wmp.settings.mute = True
        Else
            frepl.wmp.settings.mute = False
        End If
    End Sub

    ''' <summary>
    ''' The time item is disabled while the info label is hidden.
    ''' </summary>
    Private Sub ctmInfo_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmInfo.Popup
        If Me.info = False Then
            Me.mnITijd.Enabled = False
        Else
            Me.mnITijd.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' mnTRes and mnTGesp act as a radio pair, so clicking the item already selected does nothing.
    ''' </summary>
    Private Sub mnTRes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnTRes.Click
        If Me.tijdres = False Then
            Me.tijdres = True
            Me.mnTRes.Checked = True
            Me.mnTGesp.Checked = False
        End If
    End Sub

    Private Sub mnTGesp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnTGesp.Click
        If Me.tijdres = True Then
            Me.tijdres = False
            Me.mnTRes.Checked = False
            Me.mnTGesp.Checked = True
        End If
    End Sub

#Region "Meertaligheid"
    ''' <summary>
    ''' Every caption is fetched by key through Waarde, and the title keeps a fixed prefix. The
    ''' method runs again on NieuwBestand, so the texts change without reopening the form.
    ''' </summary>
    Private Sub ZetTaal()
        With Me.tl
            'Windows-titel
            Me.Text = "MicroSE Player.RENVOBEX (" & .Waarde("kv") & ")"

            'Toolbarbuttons
            Me.TBBAfspelen.ToolTipText = .Waarde("afsp")
            Me.TBBPauze.ToolTipText = .Waarde("pauze")
            Me.TBBStop.ToolTipText = .Waarde("stop")
            Me.TBBVorige.ToolTipText = .Waarde("vorg")
            Me.TBBVolgende.ToolTipText = .Waarde("volg")
            Me.TBBVerken.ToolTipText = .Waarde("verk")
            Me.TBBInfo.ToolTipText = .Waarde("inf")
            Me.tbbVol.ToolTipText = .Waarde("volr")
            Me.tbbafs.ToolTipText = .Waarde("afs")

            'Menu's
            Me.mnIWV.Text = .Waarde("weerg")
            Me.mnITijd.Text = .Waarde("tijd")
            Me.mnTRes.Text = .Waarde("rest")
            Me.mnTGesp.Text = .Waarde("gesp")

            Me.Refresh()
        End With
    End Sub

    Private Sub tl_NieuwBestand(ByVal sender As Object, ByVal e As System.EventArgs) Handles tl.NieuwBestand
        ZetTaal()
    End Sub
#End Region

End Class
