' Shows and controls the seek position, volume and balance of a Windows Media Player control
' handed in through the write-only player property before the form loads. Load copies the player's
' volume into its slider and takes the shared tl object from Systeem, which supplies every
' caption. A timer tick copies the player's state into the sliders and status label. The scroll
' and click handlers write user changes back to the player. Raising NieuwBestand on tl re-applies
' the captions.
Option Explicit On 
Option Strict On
Imports BeldeRex
Public Class FrmEQ
    Inherits System.Windows.Forms.Form

    Private WithEvents tl As Taal.CLSTaal
    Private wmp As AxWMPLib.AxWindowsMediaPlayer

    Public WriteOnly Property player() As AxWMPLib.AxWindowsMediaPlayer
        Set(ByVal Value As AxWMPLib.AxWindowsMediaPlayer)
            wmp = Value
        End Set
    End Property

    Private Sub TmWmp_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmWmp.Tick
        ' Any failure silently ends this tick and skips the steps after it. Having no media loaded
        ' only skips the time text, so balance and volume still follow the player.
        Try
            Try
                LblTijden.Text = "(" & Systeem.TijdOver(wmp) & "/" & wmp.currentMedia.durationString & ") " & _
                tl.Waarde("volu") & ": " & CStr(hsbVol.Value) & " " & tl.Waarde("blns") & ": " & Balans()
            Catch
            End Try
            tbBalans.Value = wmp.settings.balance
            knpBReset.Enabled = (wmp.settings.balance <> 0)
            hsbVol.Value = wmp.settings.volume
            ' The maximum is the media duration plus 8, so a duration of 180.4 gives CInt(188.4) =
            ' 188.
            hsbZoeken.Maximum = CInt(wmp.currentMedia.duration + 8)
            hsbZoeken.Value = CInt(wmp.Ctlcontrols.currentPosition)

        Catch
        End Try
    End Sub

    Private Sub hsbZoeken_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsbZoeken.Scroll
        Try
            ' NewValue goes straight into currentPosition, and any failure is ignored.
            wmp.Ctlcontrols.currentPosition = e.NewValue
        Catch

        End Try
    End Sub

    Private Sub hsbVol_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsbVol.Scroll
        Try
            wmp.settings.volume = e.NewValue
        Catch

        End Try
    End Sub

    Private Sub FrmEQ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            hsbVol.Value = wmp.settings.volume
            ' tl is set before ZetTaal, because ZetTaal reads every caption from it. Assigning the
            ' WithEvents field also hooks NieuwBestand.
            tl = Systeem.tl
            ZetTaal()
        Catch
        End Try
    End Sub

    Private Sub tbBalans_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbBalans.Scroll
        wmp.settings.balance = tbBalans.Value
    End Sub

    Public Function Balans() As String
        ' A balance of 0 gives the gecent text, 25 gives "25% " plus the brchts text, and -25 is
        ' negated to "25% " plus the blnks text.
        Dim stBalans As Double = wmp.settings.balance
        Select Case stBalans
            Case 0
                Return tl.Waarde("gecent")
            Case Is > 0
                Return CStr(stBalans) & "% " & tl.Waarde("brchts")
            Case Is < 0
                Return CStr(-stBalans) & "% " & tl.Waarde("blnks")
        End Select
    End Function

    Private Sub knpBReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles knpBReset.Click
        ' knpBReset only becomes disabled on the next timer tick, when the balance reads 0.
        wmp.settings.balance = 0
    End Sub

    Private Sub ZetTaal()
        With tl
            lblZoeken.Text = .Waarde("zkn") & ":"
            lblVolume.Text = .Waarde("volu") & ":"
            lblBalans.Text = .Waarde("blns") & ":"
            knpBReset.Text = .Waarde("rst")
            Text = "BeldeRex Player.RENVOBEX - " & .Waarde("vzb")
            Refresh()
        End With
    End Sub

    Private Sub tl_NieuwBestand(ByVal sender As Object, ByVal e As System.EventArgs) Handles tl.NieuwBestand
        ZetTaal()
    End Sub
End Class
