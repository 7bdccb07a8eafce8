' A partial Windows Forms class that runs the playlist list box, starts playlist entries in the
' embedded Windows Media Player control and reacts to that control's events. Playlist, SinPL,
' volgende and disc are shared flags. OpenPLBestand, Timer3_Tick and wmp_PlayStateChange read and
' write them to track which entry plays and whether the next one is due. The player control and
' the TCVerkenCD tab control can each be moved into a window of their own and moved back when that
' window closes, which restores the saved layout. The balkje property and the Paint handler
' together add or remove a 25 pixel painted strip down the left side.
#Region " Geïmporteerde Namespaces "

Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.IO
Imports BeldeRex.Taal
#End Region

Partial Public Class FrmPLayer
    Inherits System.Windows.Forms.Form


#Region " Variabelen "
    ''' <summary>
    ''' Supplies translated strings through Waarde(key). Its NieuwBestand event makes
    ''' tl_NieuwBestand reapply the texts.
    ''' </summary>
    Private WithEvents tl As CLSTaal
#End Region

#Region " Besturingselementen "
#End Region

#Region " Lijst Bedieningsknoppen "
    ''' <summary>
    ''' Enables TBPLV whenever an entry is selected, and enables the up and down buttons by
    ''' position. For example, with 3 entries and index 2 selected, up is on and down is off. With
    ''' no selection, both are off.
    ''' </summary>
    Private Sub LBP_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBP.SelectedIndexChanged
        Dim SIn As Integer = LBP.SelectedIndex
        If SIn = -1 Then
            TBPLV.Enabled = False
        Else
            TBPLV.Enabled = True
        End If
        If SIn = 0 Then
            TBPLOmhoog.Enabled = False
            TBPLOmlaag.Enabled = True

        ElseIf SIn < 0 Then
            TBPLOmhoog.Enabled = False
            TBPLOmlaag.Enabled = False

        ElseIf SIn = LBP.Items.Count - 1 Then
            TBPLOmhoog.Enabled = True
            TBPLOmlaag.Enabled = False

        Else
            TBPLOmhoog.Enabled = True
            TBPLOmlaag.Enabled = True
        End If
        ' In a one-entry list, index 0 is both first and last. The first branch above enabled
        ' down, so this turns both buttons off again.
        If SIn = LBP.Items.Count - 1 AndAlso SIn = 0 Then
            TBPLOmhoog.Enabled = False
            TBPLOmlaag.Enabled = False
        End If
    End Sub

    Private Sub LBP_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBP.DoubleClick
        If LBP.Items.Count > 0 Then
            OpenPLBestand()
        End If
    End Sub

    ''' <summary>
    ''' Switches to playlist mode and plays the selected entry if its file exists. For mpg, avi and
    ''' wmv files it opens the video window, and it records the entry in SinPL. A missing entry is
    ''' removed, and the answer to the dialog decides what follows: Yes checks the whole list,
    ''' Cancel stops, and No goes back to SinPL. Any exception only shows the "kna" message.
    ''' </summary>
    Private Sub OpenPLBestand()
        Try
            Playlist = True
            Dim best As String = LBP.GetItemText(LBP.SelectedItem)
            If IO.File.Exists(best) Then
                wmp.URL = best
                Dim ext As String
                ' The extension is the last three characters, lowercased, so "Clip.WMV" gives
                ' "wmv".
                ext = LCase(Microsoft.VisualBasic.Right(LBP.GetItemText(LBP.SelectedItem), 3))
                If ext = "mpg" OrElse ext = "avi" OrElse ext = "wmv" Then
                    ' mnWVideo_Click toggles the window, so it is only called while the window is
                    ' closed.
                    If Not mnWVideo.Checked Then mnWVideo_Click(New Object, New System.EventArgs)
                End If
                SinPL = LBP.SelectedIndex
                ChkCDSpeler.Checked = False
                Me.Text = "BeldeRex Player.RENVOBEX - " & tl.Waarde("plst")
                disc = False
                ' Clears the flag that wmp_PlayStateChange sets when a medium ends.
                volgende = False
            Else
                volgende = False
                ' The missing entry is removed before the question is asked, so it stays gone
                ' whatever the answer. SinPL keeps pointing at the entry played before.
                If LBP.SelectedIndex < SinPL Then SinPL -= 1
                LBP.Items.Remove(LBP.SelectedItem)
                Dim resultaat As DialogResult
                resultaat = MessageBox.Show(tl.Waarde("gbng", "%nl", vbCrLf), "BeldeRex Player.RENVOBEX", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Error)
                If resultaat = Windows.Forms.DialogResult.Yes Then
                    mnEControleer_Click(New Object, New System.EventArgs)
                ElseIf resultaat = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                Else
                    ' For No, the entry at SinPL is selected again. If playlist mode is still on
                    ' and nothing plays, OpenPLBestand runs again on it, recursively, removing
                    ' further missing entries the same way.
                    LBP.SelectedIndex = SinPL
                    If Playlist And wmp.playState <> WMPLib.WMPPlayState.wmppsPlaying Then OpenPLBestand()
                End If
            End If
        Catch
            MessageBox.Show(tl.Waarde("kna"), "BeldeRex Player.RENVOBEX", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors Playlist onto the TBPLPL button. In playlist mode it sets the previous and next
    ''' buttons and LN from SinPL. With 5 entries and SinPL = 4, previous is on, and next is off
    ''' because 4 &gt;= 4, so LN becomes True. With SinPL = 0, previous is off.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        TBPLPL.Pushed = Playlist
        If Playlist Then
            EeN = True
            LN = True
            ' SinPL is the index of the playlist entry last started by OpenPLBestand. Removing
            ' entries or opening another list can leave it at or past the end of the list.
            If SinPL <= 0 Or SinPL > LBP.Items.Count Then
                TBBVorig.Enabled = False
            Else
                TBBVorig.Enabled = True
            End If
            If SinPL >= LBP.Items.Count - 1 Then
                LN = True
                TBBVolgende.Enabled = False
            Else
                LN = False
                TBBVolgende.Enabled = True
            End If
            ' Random mode overrides the position checks: previous is off, next is always on and LN
            ' is False.
            If willekeurig Then
                LN = False
                TBBVorig.Enabled = False
                TBBVolgende.Enabled = True
            End If

        End If
    End Sub


#End Region

#Region " Paint RENVOBEX-Balk "
    ''' <summary>
    ''' The value is kept in Systeem._balkje. Each assignment widens or narrows the form by 25
    ''' pixels, the width of the strip FrmPLayer_Paint fills.
    ''' </summary>
    Public Property balkje() As Boolean
        Get
            Return Systeem._balkje
        End Get
        Set(ByVal Waarde As Boolean)
            Systeem._balkje = Waarde
            If Waarde = False Then
                Me.Width = Me.Width - 25
            Else
                Me.Width = Me.Width + 25
            End If
        End Set
    End Property

    ''' <summary>
    ''' Fills a 25 pixel gradient strip at the left edge. It moves the origin to 2 pixels in and 10
    ''' pixels above the bottom, then rotates by 270 degrees, so the text runs bottom to top. The
    ''' full name is drawn only when the height equals Grootte1.
    ''' </summary>
    Private Sub FrmPLayer_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        If Not balkje Then Exit Sub
        Dim gr As Graphics = e.Graphics
        ' The gradient spans the whole client rectangle, so the strip goes from gold at the top to
        ' black at the bottom over the full height.
        Dim BrSprite As New LinearGradientBrush(Me.ClientRectangle, Color.Gold, Color.Black, LinearGradientMode.Vertical)
        gr.FillRectangle(BrSprite, New Rectangle(0, 0, 25, ClientSize.Height))
        gr.TranslateTransform(2, ClientSize.Height - 10)
        gr.RotateTransform(270)
        Dim lettertype As New Font("Verdana", 10, FontStyle.Bold)
        If Me.Height = Grootte1 Then
            gr.DrawString("BeldeRex Player.RENVOBEX", lettertype, Brushes.White, 0, 0)
        Else
            gr.DrawString("Player.RENVOBEX", lettertype, Brushes.White, 0, 0)
        End If
        lettertype.Dispose()
        BrSprite.Dispose()
    End Sub

    Private Sub Nicon_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles nicon.DoubleClick
        ' Does nothing while subvenster is True.
        If Not subvenster Then
            ctmNvw_Click(sender, e)
        End If
    End Sub

    Private Sub wmp_PlayStateChange(ByVal sender As Object, ByVal e As AxWMPLib._WMPOCXEvents_PlayStateChangeEvent) Handles wmp.PlayStateChange
        If wmp.playState = WMPLib.WMPPlayState.wmppsMediaEnded Then
            ' And binds tighter than Or, so this reads (Count >= SIn And Not disc) Or Playlist. In
            ' playlist mode every ended medium sets volgende.
            If FBestand.Items.Count >= SIn And Not disc Or Playlist Then
                volgende = True
            End If
        ElseIf wmp.playState = WMPLib.WMPPlayState.wmppsStopped Then
            msn.wisMuziekInfo()
        ElseIf wmp.playState = WMPLib.WMPPlayState.wmppsPlaying Then
            Dim titel, artiest As String
            titel = wmp.currentMedia.getItemInfo("title")
            artiest = wmp.currentMedia.getItemInfo("artist")
            ' Artist and title go to msn only when both are non-empty. Otherwise the shown info is
            ' cleared.
            If titel <> "" And artiest <> "" Then
                msn.ZetMuziekInfo(artiest, titel)
            Else
                msn.wisMuziekInfo()
            End If
        End If
    End Sub
#End Region

#Region " Venster Volledig Scherm "

    ''' <summary>
    ''' When unchecked, it builds a new topmost window and moves wmp into it, docked to fill it.
    ''' Adding the control to another Controls collection takes it off this form. The window's first
    ''' size becomes its minimum size. When checked, it closes the window, and FrmVideo_Closing
    ''' brings the player back.
    ''' </summary>
    Private Sub mnWVideo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnWVideo.Click
        If Not mnWVideo.Checked Then
            FrmVideo = New Form
            FrmVideo.Icon = Me.Icon
            FrmVideo.ShowInTaskbar = True
            FrmVideo.TopMost = True
            FrmVideo.Text = "BeldeRex Player.RENVOBEX - " & tl.Waarde("vid")
            FrmVideo.Controls.Add(wmp)
            wmp.Dock = DockStyle.Fill
            wmp.Visible = True
            FrmVideo.Show()
            mnWVideo.Checked = True
            wmp.stretchToFit = True
            FrmVideo.MinimumSize = FrmVideo.Size
        Else
            FrmVideo.Close()
        End If
    End Sub

    ''' <summary>
    ''' Puts wmp back on this form, hidden, and unchecks the menu item so the next click opens a
    ''' fresh window.
    ''' </summary>
    Private Sub FrmVideo_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles FrmVideo.Closing
        Me.Controls.Add(wmp)
        Me.mnWVideo.Checked = False
        wmp.Visible = False
    End Sub
#End Region
    ''' <summary>
    ''' Returns 1 or 2 when the height matches Grootte1 or Grootte2. Any other height returns the
    ''' Integer default, 0.
    ''' </summary>
    Private ReadOnly Property Grootte() As Integer
        Get
            Dim h As Integer = Me.Height
            If h = Grootte1 Then Return 1
            If h = Grootte2 Then Return 2
        End Get
    End Property
#Region " Extra "

    ''' <summary>
    ''' Index 0 shows audio and video files, 1 audio only and 2 video only. Any other index keeps
    ''' the current pattern.
    ''' </summary>
    Private Sub cmbMedia_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMedia.SelectedIndexChanged
        Select Case cmbMedia.SelectedIndex
            Case 0
                FBestand.Pattern = "*.mp3;*.wma;*.mid;*.wav;*.mpg;*.avi;*.wmv"
            Case 1
                FBestand.Pattern = "*.mp3;*.wma;*.mid;*.wav"
            Case 2
                FBestand.Pattern = "*.mpg;*.avi;*.wmv"
        End Select
    End Sub

    ''' <summary>
    ''' Shows FrmVeranderItem for each entry whose file is missing. OK puts the value of best back
    ''' at the same index, Cancel removes the entry, and Abort ends the whole check.
    ''' </summary>
    Private Sub mnEControleer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnEControleer.Click
        For n As Integer = 0 To LBP.Items.Count - 1
            Try
                best = LBP.GetItemText(LBP.Items(n))

                If Not File.Exists(best) Then
                    Dim item As New FrmVeranderItem
                    item.txtBestand.Text = best
                    Select Case item.ShowDialog
                        Case Windows.Forms.DialogResult.OK
                            LBP.Items.RemoveAt(n)
                            LBP.Items.Insert(n, best)
                        Case Windows.Forms.DialogResult.Cancel
                            LBP.Items.RemoveAt(n)
                            ' Steps back so that the entry which moved into index n is checked
                            ' next. With A, B and C, cancelling B at n = 1 leaves n = 0, and the
                            ' loop then checks C at 1.
                            n -= 1


                        Case Windows.Forms.DialogResult.Abort
                            item.Dispose()
                            Exit Sub
                    End Select
                    item.Dispose()
                End If
            Catch

            End Try
        Next
    End Sub

    ''' <summary>
    ''' The entry text shared by the edit dialogs. It is stored in m_best.
    ''' </summary>
    Public Property best() As String
        Get
            Return m_best
        End Get
        Set(ByVal Waarde As String)
            m_best = Waarde
        End Set
    End Property

    Private Sub mnExtra_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnExtra.Popup
        ' mnEBewS_Click indexes with SelectedIndex, so editing is only offered when something is
        ' selected.
        If Me.LBP.SelectedIndex = -1 Then
            Me.mnEBewS.Enabled = False
        Else
            Me.mnEBewS.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Edits the selected entry with the same dialog. OK puts best back at its index, Cancel
    ''' removes the entry, and any other result leaves the list as it was.
    ''' </summary>
    Private Sub mnEBewS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnEBewS.Click
        Dim SIn As Integer = Me.LBP.SelectedIndex
        Dim item As New FrmVeranderItem()
        best = LBP.GetItemText(Me.LBP.Items(SIn))
        item.txtBestand.Text = best
        Select Case item.ShowDialog()
            Case Windows.Forms.DialogResult.OK
                Me.LBP.Items.RemoveAt(SIn)
                Me.LBP.Items.Insert(SIn, best)
            Case Windows.Forms.DialogResult.Cancel
                Me.LBP.Items.RemoveAt(SIn)
        End Select
        item.Dispose()

    End Sub


    ''' <summary>
    ''' Moves TCVerkenCD into a fixed-size window with 5 pixels of margin and saves its old place in
    ''' vx and vy. Closing the window runs frEV_Closing, which puts it back.
    ''' </summary>
    Private Sub mnEVerken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnEVerken.Click
        If Not mnEVerken.Checked Then
            frEV = New System.Windows.Forms.Form
            ' The tab control with a margin of 5 around it.
            frEV.ClientSize = New Size(TCVerkenCD.Width + 10, TCVerkenCD.Height + 10)
            frEV.Text = "BeldeRex Player.RENVOBEX (" & tl.Waarde("verk") & ")"
            frEV.MaximizeBox = False
            frEV.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            frEV.Icon = Me.Icon
            ' A hidden panel is made visible before it moves: Mono does not show a moved control
            ' that is made visible afterwards.
            Verkenner(False)
            frEV.Controls.Add(TCVerkenCD)
            If balkje = True Then
                ' vx is stored as the X the control has while the strip is shown. If the bar is
                ' off at opening and still off at closing, frEV_Closing subtracts the 25 again and
                ' gets X back. If the bar was switched on in between, the control lands 25 pixels
                ' further right, beside the strip.
                vx = TCVerkenCD.Location.X
            Else
                vx = TCVerkenCD.Location.X + 25
            End If
            vy = TCVerkenCD.Location.Y
            TCVerkenCD.Top = 5
            TCVerkenCD.Left = 5
            frEV.Show()
            mnEVerken.Checked = True
        Else
            frEV.Close()
        End If
    End Sub

    ''' <summary>
    ''' Called with False when the panel leaves the form and with True when it returns. The True
    ''' call reads the visibility that the False call saved in Systeem.vw, so the calls must come in
    ''' that order. A panel that was hidden is shown and later hidden again. A panel that was
    ''' visible instead shrinks the form to Grootte2 and later restores Grootte1.
    ''' </summary>
    Public Sub Verkenner(ByVal intern As Boolean)
        If Not intern Then
            Systeem.vw = TCVerkenCD.Visible
            If Systeem.vw = False Then
                TCVerkenCD.Visible = True
            Else
                Me.Height = Grootte2
            End If

        Else
            If Systeem.vw = False Then
                TCVerkenCD.Visible = False
            Else
                Me.Height = Grootte1
            End If
        End If
        ' The menu item and toolbar button for the panel are usable only while it sits on this
        ' form.
        mnVerken.Enabled = intern
        TBBVerken.Enabled = intern
    End Sub

    Private Sub frEV_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles frEV.Closing
        Me.Controls.Add(TCVerkenCD)

        If balkje = True Then
            TCVerkenCD.Location = New Point(vx, vy)
        Else
            TCVerkenCD.Location = New Point(vx - 25, vy)
        End If
        mnEVerken.Checked = False
        Verkenner(True)
    End Sub


    ''' <summary>
    ''' Runs player actions named by a string. Unknown names do nothing.
    ''' </summary>
    Public Sub commando(ByVal waarde As String, Optional ByVal arg As Boolean = False)
        Select Case waarde
            Case "Afspelen"
                wmp.Ctlcontrols.play()
            Case "Stop"
                wmp.Ctlcontrols.stop()
            Case "Pauze"
                wmp.Ctlcontrols.pause()
            Case "Video"
                ' The click handler toggles the window, so arg = False opens the video window and
                ' arg = True closes it.
                mnWVideo.Checked = arg
                mnWVideo_Click(New Object, New EventArgs)
            Case "EV"
                mnEVerken_Click(New Object, New EventArgs)
            Case "Vorig"
                VorigNummer()
            Case "Volgende"
                VolgendNummer()
        End Select
    End Sub

    ''' <summary>
    ''' Gives 1 for playing, 2 for stopped and 3 for paused. Any other player state falls through to
    ''' 0.
    ''' </summary>
    Public ReadOnly Property speelstatus() As Integer
        Get
            Select Case wmp.playState
                Case WMPLib.WMPPlayState.wmppsPlaying
                    Return 1
                Case WMPLib.WMPPlayState.wmppsStopped
                    Return 2
                Case WMPLib.WMPPlayState.wmppsPaused
                    Return 3
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Disposes frMP and shows this form again. It reapplies the always-on-top setting from
    ''' Systeem.ba to TopMost and the toolbar button, with image 5 for on and 4 for off.
    ''' </summary>
    Public Sub gv()
        Me.frMP.Dispose()
        Me.Show()
        kv = False

        Me.TopMost = Systeem.ba
        Me.TBBBovenaan.Pushed = Systeem.ba
        If Systeem.ba = True Then
            Me.TBBBovenaan.ImageIndex = 5
        Else
            Me.TBBBovenaan.ImageIndex = 4
        End If
    End Sub

    ''' <summary>
    ''' Toggles the equalizer window and hands it the player control. frEQ_Closing unchecks the menu
    ''' item.
    ''' </summary>
    Private Sub mnVZB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnVZB.Click
        If mnVZB.Checked Then
            frEQ.Close()
        Else
            frEQ = New FrmEQ
            frEQ.player = wmp
            frEQ.Show()
            mnVZB.Checked = True
        End If
    End Sub

    Private Sub frEQ_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles frEQ.Closing
        mnVZB.Checked = False
    End Sub

    ''' <summary>
    ''' Opens FrmInfo and starts its TmInfo timer after showing it, or closes it when already
    ''' checked.
    ''' </summary>
    Private Sub mnEInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnEInfo.Click
        If Not mnEInfo.Checked Then
            frInf = New FrmInfo
            frInf.Show()
            mnEInfo.Checked = True
            frInf.TmInfo.Start()
        Else
            frInf.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs on both Closing and the form's own verberg event. It sets sluiten and unchecks the menu
    ''' item.
    ''' </summary>
    Private Sub frInf_verberg(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles frInf.Closing, frInf.verberg
        frInf.sluiten = True
        mnEInfo.Checked = False
    End Sub

    Private Sub wmp_MediaChange(ByVal sender As Object, ByVal e As AxWMPLib._WMPOCXEvents_MediaChangeEvent) Handles wmp.MediaChange
        ' The Static variable keeps its value across calls and hides the form's best property
        ' here. A repeated MediaChange for the same URL returns at once.
        Static best As String
        If best = wmp.URL Then Exit Sub
        best = wmp.URL
        ' A rooted path is a local file such as "C:\..." or "/...". URLs typed in TxtOpen
        ' never open the video window here.
        If IO.Path.IsPathRooted(TxtOpen.Text) Then
            Dim ext As String
            ext = LCase(Microsoft.VisualBasic.Right(TxtOpen.Text, 3))
            If ext = "mpg" OrElse ext = "avi" OrElse ext = "wmv" Then
                If Not mnWVideo.Checked Then mnWVideo_Click(New Object, New System.EventArgs)
                wmp.Visible = True
            End If
        End If

        ' Any exception while reading the current medium's info is swallowed.
        Try
            Dim titel, artiest, album, bitrate, SdString As String
            titel = wmp.currentMedia.getItemInfo("title")
            artiest = wmp.currentMedia.getItemInfo("artist")
            album = wmp.currentMedia.getItemInfo("album")
            bitrate = SpecInfo("bitrate")
            If bitrate <> "" Then
                SdString = artiest & " - " & titel & vbCrLf & album & " (" & bitrate & ")"
            Else
                SdString = artiest & " - " & titel & vbCrLf & album
            End If
        Catch


        End Try
    End Sub

    Private Sub mnHHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnHHelp.Click
        ' The help file is looked up in the application's startup folder.
        Dim chm As String = IO.Path.Combine(Application.StartupPath, "PlayerRENVOBEX.chm")
        ' F1 reaches this item also when MnHelp_Popup never ran, so the help file is looked for here too.
        If File.Exists(chm) Then Help.ShowHelp(Me, chm)
    End Sub

    ''' <summary>
    ''' Enables the help item only while the help file exists.
    ''' </summary>
    Private Sub MnHelp_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnHelp.Popup

        If File.Exists(IO.Path.Combine(Application.StartupPath, "PlayerRENVOBEX.chm")) Then
            mnHHelp.Enabled = True
        Else
            mnHHelp.Enabled = False
        End If
    End Sub
#End Region

#Region "Open URL"
    ''' <summary>
    ''' An empty string from the URL dialog means nothing to open. A URL goes into TxtOpen and
    ''' follows the same path as a typed entry, through knpOpen_Click.
    ''' </summary>
    Private Sub mnBUOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnBUOpen.Click, ctmURLOpenen.Click
        Dim url As String = FrmURL.OpenURL(Me)
        If url <> "" Then
            TxtOpen.Text = url
            knpOpen_Click(New Object, New EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the Open menu and context items in step with the Open button.
    ''' </summary>
    Private Sub knpOpen_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles knpOpen.EnabledChanged
        MnBOpenen.Enabled = knpOpen.Enabled
        ctmOpenen.Enabled = knpOpen.Enabled
    End Sub
#End Region

    ''' <summary>
    ''' Mute and volume changes from the volume window go straight to the player settings.
    ''' </summary>
    Private Sub frVC_StilAanUit(ByVal waarde As Boolean) Handles frVC.StilAanUit
        wmp.settings.mute = waarde
    End Sub

    Private Sub frVC_NieuweWaarde(ByVal waarde As Integer) Handles frVC.NieuweWaarde
        wmp.settings.volume = waarde
    End Sub

    ''' <summary>
    ''' The scroll value is used directly as the playback position. Errors from the player are
    ''' ignored.
    ''' </summary>
    Private Sub HSBZoek_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HSBZoek.Scroll
        Try
            wmp.Ctlcontrols.currentPosition = e.NewValue
        Catch

        End Try
    End Sub

#Region " Balkje en tijd "
    ''' <summary>
    ''' The setter resizes the form. The menu item's check mark is not changed here.
    ''' </summary>
    Private Sub mnBalkje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnBalkje.Click
        If mnBalkje.Checked Then
            balkje = False
        Else
            balkje = True
        End If
    End Sub

    ''' <summary>
    ''' e.Clicks is 2 on the second press of a double click. Each double left click flips resterend.
    ''' </summary>
    Private Sub lblTijd_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTijd.MouseDown
        If e.Button = MouseButtons.Left And e.Clicks = 2 Then
            If resterend Then
                resterend = False
            Else
                resterend = True
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' A new language file reapplies all texts and reloads the CD list.
    ''' </summary>
    Private Sub tl_NieuwBestand(ByVal sender As Object, ByVal e As System.EventArgs) Handles tl.NieuwBestand
        ZetTaal()
        laadcd()
    End Sub


    ''' <summary>
    ''' For a CD, it finds the current medium's source URL in the selected drive's playlist and
    ''' selects that row in LstPL. If several rows match, the last one stays selected.
    ''' </summary>
    Private Sub wmp_CurrentItemChange(ByVal sender As Object, ByVal e As AxWMPLib._WMPOCXEvents_CurrentItemChangeEvent) Handles wmp.CurrentItemChange
        If disc Then
            For n As Integer = 0 To wmp.cdromCollection.Item(CmBCD.SelectedIndex).Playlist.count - 1
                If wmp.cdromCollection.Item(CmBCD.SelectedIndex).Playlist.Item(n).sourceURL = wmp.currentMedia.sourceURL Then
                    LstPL.SelectedIndex = n
                End If
            Next
        End If

    End Sub
End Class 'FrmPLayer
