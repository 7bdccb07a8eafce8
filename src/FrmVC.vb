' A volume popup form in which a trackbar sets the level and a picture toggles mute, with changes
' reported to the owner through events. The title bar shows either the level or a muted label,
' using text from the language object passed to the constructor. The form closes as soon as it
' loses focus, and its Closing handler reports the final level and mute state. Because doeniets
' starts True, trackbar changes raise NieuweWaarde only after the caller sets it to False.
Option Strict Off
Option Explicit On 
Imports System.Windows.Forms
Imports BeldeRex.Taal
Public Class FrmVC

    Public Sub New(ByVal tl As CLSTaal)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.tl = tl
    End Sub

#Region "Declaraties"
    Public Event VergrootbaarVeranderd(ByVal waarde As Boolean)
    Public Event NieuweWaarde(ByVal waarde As Integer)
    Public Event StilAanUit(ByVal waarde As Boolean)
    Private _stil, _vergrootbaar As Boolean
    Private tl As CLSTaal
#End Region

#Region "Eigenschappen"
    ''' <summary>
    ''' De waarde van het volume.
    ''' </summary>
    Public Property waarde() As Integer
        Get
            Return TcBVolume.Value
        End Get
        Set(ByVal Value As Integer)
            TcBVolume.Value = Value
        End Set
    End Property

    ''' <summary>
    ''' Of het volume stil of hard aan staat.
    ''' </summary>
    Public Property stil() As Boolean
        Get
            Return _stil
        End Get
        Set(ByVal Value As Boolean)
            ' Image 1 shows muted and image 0 shows unmuted. The setter raises no event, so
            ' callers raise StilAanUit themselves.
            If Value Then
                PcBMute.Image = imlMute.Images(1)
            Else
                PcBMute.Image = imlMute.Images(0)
            End If
            _stil = Value
        End Set
    End Property

    ''' <summary>
    ''' Of het formulier voor het volumeregelaar vergororbaar is of niet
    ''' </summary>
    Public Property Vergrootbaar() As Boolean
        Get
            Return _vergrootbaar
        End Get
        Set(ByVal Value As Boolean)
            Me._vergrootbaar = Value
            If Not Value Then
                ' VergrootbaarVeranderd is raised on every assignment, even when the value does
                ' not change.
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
            Else
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.SizableToolWindow
            End If
            RaiseEvent VergrootbaarVeranderd(Value)
        End Set
    End Property
    ''' <summary>
    ''' While this is True, setting waarde only refreshes the title and does not notify listeners.
    ''' </summary>
    Private _doeniets As Boolean = True
    Public Property doeniets() As Boolean
        Get
            Return _doeniets
        End Get
        Set(ByVal Value As Boolean)
            _doeniets = Value
        End Set
    End Property
#End Region

#Region "Sluit dit frm als het niet meer gefocust wordt" 'Zodra dit forumulier niet meer gefocust is, zal het automatisch verdwijnen.
    Private Sub FrmVC_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        ' Closing runs after this, so losing focus still reports the final volume and mute state.
        Me.Close()
    End Sub
#End Region

#Region "Gebeurtenissen voor de aanpassing van de volumewaarde"
    ''' <summary>
    ''' Nieuwe volume ingesteld
    ''' </summary>
    Private Sub TcBVolume_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TcBVolume.ValueChanged
        'Hoofdprogramma
        If Not doeniets Then
            RaiseEvent NieuweWaarde(TcBVolume.Value)
        End If
        ' The title is refreshed whether or not the event was suppressed.
        waardes()
    End Sub

    ''' <summary>
    ''' Als de trackbar veranderd is, dus NIET als de waarde veranderd is
    ''' </summary>
    Private Sub TcBVolume_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TcBVolume.Scroll
        ' Scroll fires only for user moves of the trackbar, so dragging unmutes but setting waarde
        ' in code does not.
        stil = False
        RaiseEvent StilAanUit(False)
    End Sub

    Private Sub PcBMute_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PcBMute.Click
        If stil Then
            stil = False
        Else
            stil = True
        End If
        RaiseEvent StilAanUit(stil)
        waardes()
    End Sub

    Private Sub FrmVC_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Raised regardless of doeniets, so listeners receive the final level even when live
        ' updates were suppressed.
        RaiseEvent NieuweWaarde(TcBVolume.Value)
        RaiseEvent StilAanUit(stil)
    End Sub

    Private Sub FrmVC_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        waardes()
    End Sub
#End Region

#Region "Titelbalk waardes gebruiker geven"
    ''' <summary>
    ''' When muted, the title is the "volu" text with the "vstil" text in brackets; at level 40
    ''' unmuted it becomes the "volu" text followed by "(40)".
    ''' </summary>
    Private Sub waardes()
        If stil Then
            Me.Text = tl.Waarde("volu") & " (" & tl.Waarde("vstil") & ")"
        Else
            Me.Text = tl.Waarde("volu") & " (" & waarde & ")"
        End If
    End Sub
#End Region

    Private Sub FrmVC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The width can grow up to the primary screen's width, while the height stays fixed at the
        ' initial height.
        MinimumSize = Me.Size
        MaximumSize = New Drawing.Size(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width, Me.Size.Height)
    End Sub
End Class
