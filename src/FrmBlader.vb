' Runs a file-open dialog for audio and video files around the Bladerbox control bb. On load, the
' form fills the location combo with the logical drives, opens the folder in map, and restores the
' view mode stored in Systeem.bboxwt. The location combo, toolbar and view menu drive bb, and bb's
' events send back the current path, the selected item and the activated file. Activating a file
' stores the file and its folder and sets DialogResult to OK. On closing, bb's path and view mode
' are written back to Systeem.
Imports BeldeRex.Controls
Partial Public Class FrmBlader
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Declared WithEvents so the form can handle NieuwBestand and re-apply its texts when the
    ''' language file changes.
    ''' </summary>
    Private WithEvents tl As BeldeRex.Taal.CLSTaal = Systeem.tl
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#End Region

#Region " Variabelen "
    Private _b As String
    ''' <summary>
    ''' Defaults to the user's Music folder, so load opens that folder unless map is set before
    ''' then.
    ''' </summary>
    Private _m As String = Environment.GetFolderPath(Environment.SpecialFolder.MyMusic)
#End Region

#Region " Eigenschappen "
    Public ReadOnly Property bestand() As String
        Get
            Return _b
        End Get
    End Property

    Public Property map() As String
        Get
            Return _m
        End Get
        Set(ByVal Value As String)
            _m = Value
            ' Setting map opens the folder in bb at once, so bb must already exist; the
            ' constructor creates it through InitializeComponent.
            bb.openmap(Value)
        End Set
    End Property
#End Region

#Region " Procedures en Functies "
    Private Sub FrmBlader_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim r() As String = Environment.GetLogicalDrives
        Dim i As Integer

        For i = 0 To r.Length - 1
            cmbLocatie.Items.Add(r(i))
        Next
        ' Must run before cmbType.SelectedIndex is set, because ZetTaal is what fills cmbType with
        ' its three items.
        ZetTaal()
        cmbLocatie.Text = map
        bb.openmap(cmbLocatie.Text)
        ' Setting the index raises cmbType_SelectedIndexChanged, which gives bb the filter for all
        ' seven extensions.
        cmbType.SelectedIndex = 0
        bb.Weergave = CType(Systeem.bboxwt, Bladerbox.WeergaveType)
    End Sub

    Private Sub cmbLocatie_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLocatie.SelectedIndexChanged
        Try
            ' Opens only paths that exist as directories, and any exception from bb is ignored, so
            ' an invalid entry leaves bb unchanged.
            If IO.Directory.Exists(cmbLocatie.Text) Then bb.openmap(cmbLocatie.Text)
        Catch
        End Try
    End Sub

    Private Sub knpOpenen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles knpOpenen.Click
        Try
            ' With an item selected in bb, the Open button activates it; otherwise the combo text
            ' is treated as a typed folder and opened if it exists.
            If bb.selectie Then
                bb.ActiveerGeselecteerd()
            Else
                If IO.Directory.Exists(cmbLocatie.Text) Then bb.openmap(cmbLocatie.Text)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub bb_ActiveerBestand(ByVal Bestand As String) Handles bb.ActiveerBestand
        Try
            _b = Bestand
            ' Taking bb.pad here means map later returns the folder of the chosen file, not the
            ' folder it started from.
            _m = bb.pad
            Me.DialogResult = DialogResult.OK
        Catch
        End Try

    End Sub

    Private Sub bb_PadVeranderd(ByVal pad As String) Handles bb.PadVeranderd
        cmbLocatie.Text = pad
        ' Up is disabled when bb reports it is at its highest level.
        If bb.HoogsteNiveau Then
            tbbOmhoog.Enabled = False
        Else
            tbbOmhoog.Enabled = True
        End If
    End Sub

    Private Sub cmbLocatie_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles cmbLocatie.Enter
        bb.openmap(cmbLocatie.Text)
    End Sub

    Private Sub bb_GeselecteerdItem(ByVal item As String) Handles bb.GeselecteerdItem

        txtOpen.Text = item

    End Sub

    Private Sub lnlRENVOBEX_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnlRENVOBEX.LinkClicked
        Systeem.Surf("renvobex")
    End Sub

    Private Sub cmbType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbType.SelectedIndexChanged
        Dim vid() As String = {"*.mpg", "*.avi", "*.wmv"}
        Dim aud() As String = {"*.mp3", "*.wma", "*.wav", "*.mid"}
        Dim alle() As String = {"*.mp3", "*.wma", "*.wav", "*.mid", "*.mpg", "*.avi", "*.wmv"}
        ' The indexes follow the order in which ZetTaal adds the items: 0 all files, 1 audio, 2
        ' video. Any other index, such as -1, leaves the current filter in place.
        Select Case cmbType.SelectedIndex
            Case 0 : bb.Filter = alle
            Case 1 : bb.Filter = aud
            Case 2 : bb.Filter = vid
        End Select
    End Sub

    Public Sub ZetTaal()
        Dim dp As String = ":"
        Dim kp As String = "&"
        With tl
            ' Clearing first stops a repeat call after a language change from adding a second set
            ' of three items.
            Me.cmbType.Items.Clear()
            Me.cmbType.Items.Add(.Waarde("aty"))
            Me.cmbType.Items.Add(.Waarde("abest"))  'audiobestand(en)"
            Me.cmbType.Items.Add(.Waarde("vbest"))

            Me.lblOpenen.Text = .Waarde("zknin") & dp '"Zoek in" 
            Me.lblOpen.Text = .Waarde("opn") & dp '"Openen:"
            Me.lblType.Text = .Waarde("btyp") & dp '"Bestandstype:"
            Me.knpOpenen.Text = kp & .Waarde("opn") '"Openen"
            Me.knpAnnuleren.Text = .Waarde("Annuleren")

            Me.Text = "MicroSE Player.RENVOBEX - " & .Waarde("opn") '"Openen"
            tbbOmhoog.ToolTipText = tl.Waarde("omh")
            tbbWeergave.ToolTipText = tl.Waarde("wgv")
            mnKi.Text = tl.Waarde("ki")
            mnGI.Text = tl.Waarde("gi")
            mnLst.Text = tl.Waarde("lst")
        End With

    End Sub

    Private Sub tl_NieuwBestand(ByVal sender As Object, ByVal e As System.EventArgs) Handles tl.NieuwBestand
        ZetTaal()
    End Sub

    Private Sub tbOpenen_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbOpenen.ButtonClick
        If e.Button Is tbbOmhoog Then
            bb.omhoog()
        ElseIf e.Button Is tbbWeergave Then
            ' Opens the view menu at the button width along and the full toolbar height down, so
            ' it appears below the toolbar.
            ctmWgv.Show(CType(sender, System.Windows.Forms.Control), New System.Drawing.Point(tbOpenen.ButtonSize.Width, tbOpenen.Height))
        End If
    End Sub

    Private Sub ctmWgv_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmWgv.Popup
        ' All three checks are cleared first, so only the item matching bb's current view stays
        ' checked.
        mnKi.Checked = False
        mnGI.Checked = False
        mnLst.Checked = False
        Select Case bb.Weergave
            Case Bladerbox.WeergaveType.Kleinikonen : mnKi.Checked = True
            Case Bladerbox.WeergaveType.GrooteIconen : mnGI.Checked = True
            Case Bladerbox.WeergaveType.Lijststijl : mnLst.Checked = True
        End Select
    End Sub

    Private Sub mnKi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnKi.Click
        bb.Weergave = Bladerbox.WeergaveType.Kleinikonen
    End Sub

    Private Sub mnGI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnGI.Click
        bb.Weergave = Bladerbox.WeergaveType.GrooteIconen
    End Sub

    Private Sub mnLst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnLst.Click
        bb.Weergave = Bladerbox.WeergaveType.Lijststijl
    End Sub

    Private Sub FrmBlader_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Saves the folder and view mode for later use; Systeem.bboxwt is read back on the next
        ' load.
        Systeem.bboxpd = bb.pad
        Systeem.bboxwt = bb.Weergave
    End Sub

#End Region

End Class
