' An about window that takes its captions from the language object tl, shows the version in
' msepversie and the primary screen size, shows wmpversie in a message box, and passes "renvobex"
' to Surf when the link is clicked. tl must be assigned before the form loads.
Imports System
Imports System.Windows.Forms

Public Class FrmOver
    Inherits System.Windows.Forms.Form
    Public tl As BeldeRex.Taal.CLSTaal
    Private Sub knpWM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles knpWM.Click
        Dim msg As String = tl.Waarde("wmpv", "%wv", wmpversie)
        MessageBox.Show(msg, "BeldeRex Player.RENVOBEX - " & tl.Waarde("wmpvt"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub FrmOver_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = tl.Waarde("ovr") & " BeldeRex Player.RENVOBEX"
        lbltinfo.Text = tl.Waarde("vd")

        lblVersie.Text = "BeldeRex Player.RENVOBEX " & msepversie
        ' A 1920 by 1080 primary screen shows the label text, then 1920x1080 on the next line.
        lblSchermInfo.Text = tl.Waarde("schrm") & ":" & vbNewLine & Screen.PrimaryScreen.Bounds.Width & "x" & Screen.PrimaryScreen.Bounds.Height
        ' Makes slOver as wide as the form's client area.
        slOver.Width = Me.ClientSize.Width
        knpOK.Text = tl.Waarde("ok")
    End Sub

    Private Sub LnlBeldeRex_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnlBeldeRex.LinkClicked
        Surf("renvobex")
    End Sub
End Class
