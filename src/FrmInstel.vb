' Runs a settings dialog that edits application flags, the interface language and several registry
' entries: the player's settings key, the .MSEPL file-type link, the AudioCD play command and the
' loader's player path. Load copies the current state into the controls and snapshots the two link
' boxes. Their change handlers compare against those snapshots, so OK rewrites only links whose
' box differs. All registry work goes through one reg object whose type chooses the registry root,
' so each method sets type right before its calls instead of relying on what an earlier call left.
' Clearing settings, saving or removing the loader path, deleting the URL file and restarting act
' at once, without waiting for OK.
Imports BeldeRex.Register
Imports System.Drawing.Drawing2D

Public Class FrmInstel
    Private reg As New klsSReg
    ''' <summary>
    ''' vcd, vpl and vtl are pending-change flags that OK reads to decide which link or language
    ''' updates to apply.
    ''' </summary>
    Private vcd As Boolean
    Private vpl As Boolean
    Private vtl As Boolean
    ''' <summary>
    ''' Link states as read at Load, used as the baseline for vcd and vpl.
    ''' </summary>
    Private _incd As Boolean
    Private _inpl As Boolean
    ''' <summary>
    ''' The form's own language object; Apply can replace it, while the application-wide Systeem.tl
    ''' changes only on OK.
    ''' </summary>
    Public WithEvents tl As BeldeRex.Taal.CLSTaal

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub FrmInstel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' The strip is painted only when balkje is on; the balkje setter adds or removes the
        ' strip's 25 pixels of width.
        If Not balkje Then Exit Sub
        Dim GBrush As New LinearGradientBrush(Me.ClientRectangle, Color.Gold, Color.Black, LinearGradientMode.Vertical)
        Dim lettertype As New Font("Verdana", 10, FontStyle.Bold)
        With e.Graphics
            .FillRectangle(GBrush, New Rectangle(0, 0, 25, Me.ClientSize.Height))
            ' Example: a client height of 300 moves the origin to (2, 290), and the 270-degree
            ' turn makes the caption run upward from there inside the strip.
            .TranslateTransform(2, Me.ClientSize.Height - 10)
            .RotateTransform(270)
            .DrawString(tl.Waarde("inst"), lettertype, Brushes.White, 0, 0)
        End With
        lettertype.Dispose()
        GBrush.Dispose()
    End Sub

    Private Sub LnlBeldeRex_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnlBeldeRex.LinkClicked
        Surf("renvobex")
    End Sub

    Private Sub knpWReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles knpWReg.Click
        ' Button2 (No) is the default, so pressing Enter does not wipe the settings.
        If MessageBox.Show(tl.Waarde("winst", "%nl", vbCrLf), "BeldeRex Player.RENVOBEX", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            reg.type = regtypes.LocalMachine
            ' Deletes the player's settings key under the local machine immediately, independent
            ' of OK.
            reg.WisInstelling(msepl, "", "", False)
        End If
    End Sub

    Private Sub FrmInstel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Assigning False runs the setter even when the value is already False, so the form loses
        ' 25 pixels of width whenever no strip is shown.
        If Not balkje Then balkje = False
        ' Setting Chksi fires its handler, which enables Chkmsi or clears and disables it before
        ' msi is read below.
        Chksi.Checked = si
        CheckMSEL()
        chkBKoppel.Checked = reg.isgeregistreerd(".MSEPL", "BeldeRex.Playlist")
        reg.type = regtypes.HklmClasses
        ' A "renvobex_back" value under the AudioCD command key, an empty one too, means CD
        ' linking is on.
        If reg.InstellingOpenen("AudioCD\shell\play\command", "renvobex_back", Nothing) IsNot Nothing Then
            chkKCD.Checked = True
        Else : chkKCD.Checked = False
        End If
        ' A missing "msi" value yields the default "True".
        msi = reg.InstellingOpenen(regtypes.LocalMachine, msepl, "msi", "True")
        If si Then
            Chkmsi.Checked = msi
        Else : Chkmsi.Enabled = False
        End If
        cmbTalen.Items.AddRange(tl.zoekTalen)
        ' If the current language cannot be shown, the "lang" string or "Nederlands" is used and
        ' the language file for that name is loaded.
        Try
            cmbTalen.Text = tl.Huidig
        Catch ex As Exception
            Dim hr As String = tl.Waarde("lang")
            If hr = "" Then
                cmbTalen.Text = "Nederlands"
            Else
                cmbTalen.Text = hr
            End If
            TaalToepassen()
        End Try
        ZetTaal()
        _incd = chkKCD.Checked
        _inpl = chkBKoppel.Checked
        ' Setting the boxes above already ran their handlers against empty snapshots.
        vcd = False
        vpl = False
    End Sub

    Private Sub Chksi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chksi.CheckedChanged
        If Chksi.Checked = True Then
            Chkmsi.Enabled = True
        Else
            ' Clearing Chkmsi here means msi can never be saved as on while si is off.
            Chkmsi.Checked = False
            Chkmsi.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Enables the loader group only when the current user's loader entry is non-empty. A missing
    ''' player path comes back as Nothing, which compares equal to "" in VB, so the remove button is
    ''' disabled. A path other than locatie triggers an offer to repoint it to this executable.
    ''' </summary>
    Private Sub CheckMSEL()
        reg.type = regtypes.LocalMachine
        Dim huidigpad As String = reg.InstellingOpenen(mserl, "PlayerRENVOBEX", Nothing)
        reg.type = regtypes.CurrentUser
        If Not reg.InstellingOpenen(mserg, "Lader.RENVOBEX", "") = "" Then
            GrpMSEL.Enabled = True
            If huidigpad = "" Then
                knpMSELWis.Enabled = False
            ElseIf huidigpad <> locatie Then
                If MessageBox.Show(tl.Waarde("mselif", "%p", "BeldeRex Player.RENVOBEX", "%l", "BeldeRex Lader.RENVOBEX", "%nl", vbCrLf), "BeldeRex Lader.RENVOBEX", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                    reg.type = regtypes.LocalMachine
                    ' Written at once, not deferred to OK.
                    reg.InstellingOpslaan(mserl, "PlayerRENVOBEX", Application.ExecutablePath)
                End If
            End If
        End If
    End Sub

    Private Sub knpMSELOpslaan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles knpMSELOpslaan.Click
        reg.type = regtypes.LocalMachine
        reg.InstellingOpslaan(mserl, "PlayerRENVOBEX", Application.ExecutablePath)
        MessageBox.Show(tl.Waarde("dpiudlo", "%p", "BeldeRex Player.RENVOBEX", "%l", "BeldeRex Lader.RENVOBEX"), "BeldeRex Player.RENVOBEX", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ' A path now exists, so removing it becomes possible.
        knpMSELWis.Enabled = True
    End Sub

    Private Sub knpMSELWis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles knpMSELWis.Click
        reg.type = regtypes.LocalMachine
        reg.WisInstelling(mserl, "", "PlayerRENVOBEX", False)
        MessageBox.Show(tl.Waarde("dpiudlv", "%p", "BeldeRex Player.RENVOBEX", "%l", "BeldeRex Lader.RENVOBEX"), "BeldeRex Player.RENVOBEX", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ' Nothing is left to remove, so the button is disabled until the path is saved again.
        knpMSELWis.Enabled = False
    End Sub

    ''' <summary>
    ''' The Finally block makes the restart happen even if closing frewb throws. A failure to delete
    ''' the "\Klein" settings is ignored. A new process is started before this one ends with End
    ''' (Mono's Application.ExitThread would only end the dialog's message loop); the tray icon and
    ''' this dialog go first, so that no finalizer meets them at the exit.
    ''' </summary>
    Private Sub knpRWB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles knpRWB.Click
        If MessageBox.Show(tl.Waarde("herswb"), "BeldeRex Player.RENVOBEX", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Try
                frewb.Close()
            Catch
                ' The toolbar was not open.
            Finally
                Try
                    reg.type = regtypes.LocalMachine
                    reg.WisInstelling(msepl & "\Klein", "", "", False)
                Catch
                End Try
                frepl.Hide()
                frepl.SluitNicon()
                Process.Start(Application.ExecutablePath)
                Me.Dispose()
                End
            End Try
        End If
    End Sub

    Public Sub KoppelPlaylist(ByVal koppel As Boolean)
        ' cm is a double quote. The resulting open command is "<exe path>" "%1", which keeps paths
        ' with spaces as single arguments.
        Dim cm As String = Chr(34).ToString
        Try
            If koppel Then
                reg.bestandstype(".MSEPL", "BeldeRex.Playlist", "BeldeRex Playlist Bestand", IO.Path.Combine(Application.StartupPath, "msepl.ico"), cm & Application.ExecutablePath & cm & " " & cm & "%1" & cm)
            Else
                reg.wisbestand(".MSEPL", "BeldeRex.Playlist")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "BeldeRex", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Before pointing the AudioCD play command at this player, the current default command is
    ''' copied to "renvobex_back". Unlinking writes that copy back as the default and then deletes
    ''' it, so the read must stay ahead of the overwrite. Which branch runs depends on
    ''' chkKCD.Checked.
    ''' </summary>
    Public Sub KoppelCD(ByVal koppel As Boolean)
        Try
            Dim x As String = Chr(34).ToString
            ' Builds a play command of the form "<exe path>" /cd "%1".
            Dim cp As String = x & Application.ExecutablePath & x & " /cd " & x & "%1" & x
            Dim Sleutel As String = "AudioCD\shell\play\command"
            reg.type = regtypes.HklmClasses
            If chkKCD.Checked = True Then
                Dim h As String = reg.InstellingOpenen(Sleutel, "", "")
                reg.InstellingOpslaan(Sleutel, "renvobex_back", h)
                reg.InstellingOpslaan(Sleutel, "", cp)
            Else
                Dim h As String = reg.InstellingOpenen(Sleutel, "renvobex_back", "")
                reg.InstellingOpslaan(Sleutel, "", h)
                reg.WisInstelling(Sleutel, "", "renvobex_back", False)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "BeldeRex", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub knpwURL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles knpwURL.Click
        If MessageBox.Show(tl.Waarde("wisurlg"), "BeldeRex Player.RENVOBEX", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' Deletes the ges.renvobex file in the application folder immediately, and only if it
            ' exists.
            Dim bp As String = IO.Path.Combine(AppPad(), "ges.renvobex")
            If System.IO.File.Exists(bp) Then Kill(bp)
        End If
    End Sub

    Public Property balkje() As Boolean
        Get
            Return _balkje
        End Get
        Set(ByVal value As Boolean)
            ' The width changes by 25 on every assignment, whether or not the value differs from
            ' the current one.
            _balkje = value
            If value = False Then
                Me.Width -= 25
            Else : Me.Width += 25
            End If
        End Set
    End Property

    Private Sub knpTps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles knpTps.Click
        TaalToepassen()
    End Sub

    Private Sub TaalToepassen()
        Try
            ' Assigning a new object to the WithEvents field moves the NieuwBestand handler onto
            ' it. Any failure, such as a missing csv, is swallowed, so the previous tl and
            ' captions stay.
            tl = New BeldeRex.Taal.CLSTaal(IO.Path.Combine(AppPad(), "Talen", cmbTalen.Text & ".csv"), AppPad)
            ZetTaal()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ZetTaal()
        ' p is the placeholder that Waarde replaces with the product name in three captions.
        Dim p As String = "%p"
        With tl
            Me.Text = .Waarde("inst")
            knpOK.Text = .Waarde("ok")
            tbsd.Text = .Waarde("stndrd")
            grpSysteem.Text = .Waarde("sysb")
            Chksi.Text = .Waarde("sysbiw")
            Chkmsi.Text = .Waarde("mnsysb")
            knpMSELOpslaan.Text = .Waarde("opsln")
            knpMSELWis.Text = .Waarde("verw")
            knpTps.Text = .Waarde("tpsn")
            tbsys.Text = .Waarde("syst")
            GrpRegister.Text = .Waarde("rstr")
            knpWReg.Text = .Waarde("wavm", p, "BeldeRex Player.RENVOBEX")
            knpRWB.Text = .Waarde("hdw")
            chkBKoppel.Text = .Waarde("kmsepl", p, "BeldeRex Player.RENVOBEX")
            chkKCD.Text = .Waarde("kacd", p, "BeldeRex Player.RENVOBEX")
            knpwURL.Text = .Waarde("wurlg")
            knpAnnuleren.Text = .Waarde("Annuleren")
        End With
        ' Repaints so the strip caption drawn in Paint also uses the new language.
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Re-applies every caption whenever the language object reports a new file.
    ''' </summary>
    Private Sub tl_NieuwBestand(ByVal sender As Object, ByVal e As System.EventArgs) Handles tl.NieuwBestand
        ZetTaal()
    End Sub

    Private Sub knpOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles knpOK.Click
        si = Chksi.Checked
        msi = Chkmsi.Checked
        ' vtl is set by any selection change, even a reselection of the same language, and it is
        ' never cleared while the form is open.
        If vtl = True Then
            Systeem.tl.Bestand = IO.Path.Combine(AppPad(), "Talen", cmbTalen.Text & ".csv")
        End If
        RegisterOpslaan()
        ' The link steps run only when a box differs from its Load snapshot, so untouched links
        ' are not rewritten.
        If vpl = True Then
            KoppelPlaylist(chkBKoppel.Checked)
        End If
        If vcd = True Then
            KoppelCD(chkKCD.Checked)
        End If
        ' Setting DialogResult on a modally shown form closes it.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub chkKCD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkKCD.CheckedChanged
        ' vcd is true only while the box differs from its Load state, so toggling twice cancels
        ' the pending change.
        If _incd = chkKCD.Checked Then
            vcd = False
        Else
            vcd = True
        End If
    End Sub

    Private Sub chkBKoppel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBKoppel.CheckedChanged
        ' Same baseline comparison as for the CD link, using the playlist snapshot.
        If _inpl = chkBKoppel.Checked Then
            vpl = False
        Else
            vpl = True
        End If
    End Sub

    Private Sub cmbTalen_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTalen.SelectedIndexChanged
        vtl = True
    End Sub
End Class
