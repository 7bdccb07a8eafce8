''' <summary>
''' Lets the user pick a web address or a local media file, with the combo box prefilled from a
''' history file in the application folder that holds one entry per line. OpenURL loads that
''' history, shows the form modally, and on OK rewrites the whole file from the combo items, which
''' the OK handler has just extended with the typed text if it was new. Text changes decide whether
''' OK is enabled. A context menu offers cut, copy, paste, clear and history deletion. All captions
''' come from the shared language object tl and are applied again whenever it raises NieuwBestand.
''' </summary>
Public Class FrmURL
    ''' <summary>
    ''' Returns the chosen text on OK, "" on cancel, and Nothing after any caught exception. File
    ''' number 1 is fixed, so a call made while that number is already open fails into the Catch.
    ''' </summary>
    Public Shared Function OpenURL(ByVal hoofdform As IWin32Window) As String
        Try
            Using frURL As New FrmURL
                Dim pad As String = IO.Path.Combine(Systeem.AppPad(), "ges.renvobex")
                If IO.File.Exists(pad) Then
                    FileOpen(1, pad, OpenMode.Input)
                    Do Until EOF(1)
                        frURL.cmbURL.Items.Add(LineInput(1))
                    Loop
                    FileClose(1)
                Else
                    ' Opening for Output creates an empty history file, so the next call takes the
                    ' reading branch.
                    FileOpen(1, pad, OpenMode.Output)
                    FileClose(1)
                End If
                If frURL.ShowDialog(hoofdform) = DialogResult.OK Then
                    ' Output mode truncates the file, so it ends up holding exactly the combo
                    ' items in list order, including any entry knpOK_Click added.
                    FileOpen(1, pad, OpenMode.Output)
                    For i As Integer = 0 To frURL.cmbURL.Items.Count - 1
                        PrintLine(1, frURL.cmbURL.Items(i))
                    Next
                    FileClose(1)
                    Return frURL.cmbURL.Text
                Else
                    Return ""
                End If
            End Using
        Catch ex As Exception
            ' File number 1 is closed again, so that the next call can open the history.
            FileClose(1)
        End Try
        ' Reached only after an exception, because both branches inside the Using block return.
        Return Nothing
    End Function

    Private Sub cmbURL_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbURL.TextChanged
        ' A rooted path marks a local file such as "C:\x.MP3"; such paths need an
        ' extension from the browse filter, so "mp3" passes and "C:\x.txt" keeps OK disabled. Any
        ' other non-empty text, such as a web address, enables OK.
        If IO.Path.IsPathRooted(cmbURL.Text) Then
            ' Right takes the last three characters, so "D:\Song.WAV" gives "wav". Text shorter
            ' than three characters is taken whole.
            Dim Vorm As String = LCase(Microsoft.VisualBasic.Right(cmbURL.Text, 3))
            If Vorm = "mp3" OrElse Vorm = "wma" OrElse Vorm = "wav" OrElse Vorm = "mid" OrElse Vorm = "mpg" OrElse Vorm = "avi" OrElse Vorm = "wmv" Then
                knpOK.Enabled = True
            Else
                knpOK.Enabled = False
            End If
        ElseIf Not cmbURL.Text = "" Then
            knpOK.Enabled = True
        Else
            knpOK.Enabled = False
        End If
    End Sub

    Private Sub ctmcmbwis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmcmbwis.Click
        ' Clearing the text raises TextChanged, which disables OK.
        cmbURL.Text = ""
    End Sub

    Private Sub mnPlak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnPlak.Click
        ' Replaces the current selection, or inserts at the caret when nothing is selected.
        cmbURL.SelectedText = Clipboard.GetDataObject.GetData(DataFormats.Text, False)
    End Sub

    Private Sub ctmInet_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmInet.Popup
        If cmbURL.Text = "" Then
            ctmcmbwis.Enabled = False
        Else
            ctmcmbwis.Enabled = True
        End If
        If cmbURL.SelectedText = "" Then
            mnKopiëren.Enabled = False
            mnKnippen.Enabled = False
        Else
            mnKopiëren.Enabled = True
            mnKnippen.Enabled = True
        End If
        ' Paste is enabled only while the clipboard holds text. GetText gives "" for an empty
        ' clipboard, where Mono's GetDataObject gives Nothing.
        Dim Data As String = Clipboard.GetText()
        If Data = "" Then
            mnPlak.Enabled = False
        Else
            mnPlak.Enabled = True
        End If
    End Sub

    Private Sub mnWGeheugen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnWGeheugen.Click
        If MessageBox.Show(tl.Waarde("wisurlg"), "MicroSE Player.RENVOBEX", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Dim pad As String = IO.Path.Combine(AppPad(), "ges.renvobex")
            ' On Yes, both the file and the in-memory list are emptied. On No, nothing changes.
            If IO.File.Exists(pad) Then Kill(pad)
            cmbURL.Items.Clear()
        End If
    End Sub

    Private Sub knpOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles knpOK.Click
        If cmbURL.FindStringExact(cmbURL.Text) = -1 Then
            cmbURL.Items.Add(cmbURL.Text)
        End If
    End Sub

    Private Sub knpBladeren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles knpBladeren.Click
        ' Browsing always starts in the user's Music folder. The chosen name raises TextChanged,
        ' so OK still depends on the extension check.
        OFD.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyMusic)
        If OFD.ShowDialog = DialogResult.OK Then
            cmbURL.Text = OFD.FileName
        End If
    End Sub

    Private Sub mnKopiëren_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnKopiëren.Click
        ' Passing True keeps the copied text on the clipboard after the application exits. The cut
        ' handler does not pass it.
        Clipboard.SetDataObject(cmbURL.SelectedText, True)
    End Sub

    Private Sub mnKnippen_Click(sender As Object, e As System.EventArgs) Handles mnKnippen.Click
        Clipboard.SetDataObject(cmbURL.SelectedText)
        cmbURL.SelectedText = ""
    End Sub

    Private Sub FrmURL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ZetTaal()
    End Sub

    Private Sub ZetTaal()
        With tl
            Me.Text = .Waarde("uopen")
            lblInfo.Text = .Waarde("uopeninf", "%p", "MicroSE Player.RENVOBEX")
            lblOpenen.Text = .Waarde("opn") & ":"
            knpOK.Text = .Waarde("ok")
            knpAnnuleren.Text = .Waarde("annuleren")
            knpBladeren.Text = .Waarde("bldr")
            mnKnippen.Text = .Waarde("knip")
            mnKopiëren.Text = .Waarde("kopie")
            mnPlak.Text = .Waarde("Plakk")
            ctmcmbwis.Text = .Waarde("wis")
            mnWGeheugen.Text = .Waarde("WisG")
            ' The filter is built from description and pattern pairs joined by "|". Its audio and
            ' video patterns list the same extensions the TextChanged check accepts.
            OFD.Filter = tl.Waarde("abest") & "|*.mp3;*.wma;*.wav;*.mid|" & tl.Waarde("vbest") & "|*.mpg;*.avi;*.wmv"
            OFD.Title = tl.Waarde("opneb")
        End With
    End Sub

#Region " Taal Verandering "
    ''' <summary>
    ''' Refers to the shared Systeem.tl object. WithEvents lets tl_NieuwBestand reapply the captions
    ''' while the dialog is open.
    ''' </summary>
    Private WithEvents tl As BeldeRex.Taal.CLSTaal = Systeem.tl

    Private Sub tl_NieuwBestand(ByVal sender As Object, ByVal e As System.EventArgs) Handles tl.NieuwBestand
        ZetTaal()
    End Sub

#End Region

#Region " LnlRENVOBEX "

    Private Sub LnlMicroSE_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnlMicroSE.LinkClicked
        Systeem.Surf("renvobex")
    End Sub

#End Region
End Class
