Public Class FrmVeranderItem

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private best As String
    'Klik op de OK-knop
    Private Sub knpWijzig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles knpWijzig.Click
        ' knpWijzig has DialogResult OK, so this click also closes the dialog.
        Systeem.frepl.best = txtBestand.Text
    End Sub
    'Klik op de 'Blader-knop'
    Private Sub knpBlader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles knpBlader.Click
        If OFD.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtBestand.Text = OFD.FileName
        End If
    End Sub
    'Kijk na in het bestand aanwezig is.
    Private Function Controleer(ByVal bestand As String) As Boolean
        ' Only rooted local paths pass. Anything else reaches
        ' the end of the function and returns False.
        If IO.Path.IsPathRooted(bestand) Then
            ' Only the last three characters are checked, case-insensitively, against the same
            ' types as the OFD filter.
            Select Case LCase(Microsoft.VisualBasic.Right(bestand, 3))
                Case "mp3", "wma", "wav", "mid", "mpg", "avi", "wmv"
                    If Not System.IO.File.Exists(bestand) Then Return False Else Return True
                Case Else
                    Return False
            End Select
        End If
    End Function

    'Als de tekst verandert in het txtBestand
    Private Sub txtBestand_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBestand.TextChanged
        best = txtBestand.Text
        ' The button is enabled only while the text names an existing file with an accepted
        ' extension.
        If Not Controleer(best) Then
            knpWijzig.Enabled = False
        Else
            knpWijzig.Enabled = True
        End If
    End Sub
    'De taal ingeven.
    Public Sub ZetTaal()
        Dim p As String = "..."
        With Systeem.tl
            Me.Text = .Waarde("wzg") & p
            knpWijzig.Text = .Waarde("wzg")
            knpAnnuleren.Text = .Waarde("Annuleren")
        End With
    End Sub

    Private Sub knpWis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles knpWis.Click

    End Sub

    Private Sub FrmVeranderItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ZetTaal()
    End Sub

End Class
