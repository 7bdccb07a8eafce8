Imports BeldeRex.Taal
Public Class FrmInfo
    ''' <summary>
    ''' Set to True by the close button; the timer checks it on each tick and stops itself once it
    ''' is set.
    ''' </summary>
    Friend sluiten As Boolean
    Friend Event verberg(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
    ''' <summary>
    ''' Shared with Systeem.tl and declared WithEvents so that its NieuwBestand event can refresh
    ''' the captions while the form is open.
    ''' </summary>
    Private WithEvents tl As CLSTaal = Systeem.tl
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Each tick copies the current values from frepl.SpecInfo into the value labels, so the form
    ''' shows live data until sluiten is set.
    ''' </summary>
    Private Sub TmInfo_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmInfo.Tick
        With frepl
            If sluiten Then
                TmInfo.Stop()
                Exit Sub
            End If
            lbltitel.Text = .SpecInfo("name")
            lblArtiest.Text = .SpecInfo("artist")
            lblAlbum.Text = .SpecInfo("album")
            lblLengte.Text = .SpecInfo("lengte")
            lblPositie.Text = .SpecInfo("positie")
            lblBitrate.Text = .SpecInfo("bitrate")
        End With
    End Sub

    Private Sub knpSluit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles knpSluit.Click
        ' Setting the flag before Close makes the next tick stop the timer instead of writing to
        ' labels on a closed form.
        sluiten = True
        Close()
    End Sub

    Private Sub LnlBeldeRex_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnlBeldeRex.LinkClicked
        Surf("renvobex")
    End Sub

    Private Sub FrmInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        slInf.Taal = tl
        ZetTaal()
    End Sub
    Private Sub ZetTaal()
        ' Appended to each caption label, so a looked-up word such as a title caption is shown
        ' followed by a colon.
        Const sdt As String = ":"
        With tl
            Text = "BeldeRex Player.RENVOBEX - " & .Waarde("inf")
            lblT.Text = .Waarde("ttl") & sdt
            lblA.Text = .Waarde("Arst") & sdt
            lblal.Text = .Waarde("Albm") & sdt
            lblL.Text = .Waarde("lngt") & sdt
            lblP.Text = .Waarde("post") & sdt
            lblB.Text = .Waarde("btrt") & sdt
            knpSluit.Text = .Waarde("slt")
        End With
    End Sub

    ''' <summary>
    ''' Re-applies every caption when tl raises NieuwBestand, so the form follows a change of
    ''' language without reopening.
    ''' </summary>
    Private Sub tl_NieuwBestand(ByVal sender As Object, ByVal e As System.EventArgs) Handles tl.NieuwBestand
        ZetTaal()
    End Sub
End Class
