' Declares the main Windows Forms window of a media player: a menu bar, toolbars, a notify icon
' with context menus, tabs, list boxes, timers, drive, folder and file pickers from the VB6
' compatibility library, and an embedded Windows Media Player ActiveX control. The constructor
' builds the designer layout, and Dispose releases the designer's component container before
' handing off to the base form. All controls are WithEvents fields, so Handles clauses elsewhere
' in the class can bind to their events. The private fields below hold playback and window state,
' several child forms, and reusable file dialogs. Option Strict Off permits late binding and
' implicit narrowing conversions throughout the class.
Option Strict Off
Imports BeldeRex
Imports Microsoft.VisualBasic.Compatibility
Imports System.Threading
Imports Microsoft.Win32
Partial Public Class FrmPLayer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' In Visual Basic, instance field initializers run right after MyBase.New and before the rest
    ''' of this body. So wmp, the dialogs and the child forms created with New below already exist
    ''' when InitializeComponent runs. Code that touches any other control must wait until
    ''' InitializeComponent has assigned it.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The disposing flag is True only on an explicit Dispose call, not on finalization. Managed
    ''' components are released only in that case, while the base form is disposed on both paths.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' components stays Nothing when the designer created no container, so it is checked
            ' before use.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs unconditionally and after the container is released, so the base form tears down
        ' its handle and child controls last.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Assigning a new object to any WithEvents field detaches the Handles-bound event handlers
    ''' from the old object and attaches them to the new one. Replacing a control here at runtime
    ''' therefore moves its event wiring with it.
    ''' </summary>
    Friend WithEvents mnBBar0002 As System.Windows.Forms.MenuItem
    Friend WithEvents mnBBlader As System.Windows.Forms.MenuItem
    Friend WithEvents MnBOpenen As System.Windows.Forms.MenuItem
    Friend WithEvents mnVerken As System.Windows.Forms.MenuItem
    Friend WithEvents TBBVerken As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnBBar0001 As System.Windows.Forms.MenuItem
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents LblNummer As System.Windows.Forms.Label
    Friend WithEvents ctmNicon As System.Windows.Forms.ContextMenu
    Friend WithEvents TBBBovenaan As System.Windows.Forms.ToolBarButton
    Friend WithEvents ctmNvw As System.Windows.Forms.MenuItem
    Friend WithEvents TBBStop As System.Windows.Forms.ToolBarButton
    Friend WithEvents ctmNAfspelen As System.Windows.Forms.MenuItem
    Friend WithEvents ctmnNBar0001 As System.Windows.Forms.MenuItem
    Friend WithEvents TBBPauze As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnEBar As System.Windows.Forms.MenuItem
    Friend WithEvents ctmNPauze As System.Windows.Forms.MenuItem
    Friend WithEvents ctmNstop As System.Windows.Forms.MenuItem
    Friend WithEvents TBBAfspelen As System.Windows.Forms.ToolBarButton
    Friend WithEvents MnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents TBSep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnEInfo As System.Windows.Forms.MenuItem
    Friend WithEvents nicon As System.Windows.Forms.NotifyIcon
    Friend WithEvents ctmBlader As System.Windows.Forms.MenuItem
    Friend WithEvents mnHHelp As System.Windows.Forms.MenuItem
    Friend WithEvents ctmOpenen As System.Windows.Forms.MenuItem
    Friend WithEvents mnBUOpen As System.Windows.Forms.MenuItem
    Friend WithEvents CtmOpen As System.Windows.Forms.ContextMenu
    Friend WithEvents mnHOver As System.Windows.Forms.MenuItem
    Friend WithEvents mnHBar0001 As System.Windows.Forms.MenuItem
    Friend WithEvents ctmBarO001 As System.Windows.Forms.MenuItem
    Friend WithEvents TBBOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnMicroSE As System.Windows.Forms.MenuItem
    Friend WithEvents ctmnAfsluiten As System.Windows.Forms.MenuItem
    Friend WithEvents TBSep3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImLTB As System.Windows.Forms.ImageList
    Friend WithEvents TBSep2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBBVorig As System.Windows.Forms.ToolBarButton
    Friend WithEvents TB As System.Windows.Forms.ToolBar
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents mnAfsluiten As System.Windows.Forms.MenuItem
    Friend WithEvents MnWeergave As System.Windows.Forms.MenuItem
    Friend WithEvents TBBVolgende As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' These three controls come from the Microsoft.VisualBasic.Compatibility.VB6 library rather
    ''' than standard Windows Forms.
    ''' </summary>
    Friend WithEvents FBestand As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    Friend WithEvents mnBestand As System.Windows.Forms.MenuItem
    Friend WithEvents DStation As Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
    Friend WithEvents DMap As Microsoft.VisualBasic.Compatibility.VB6.DirListBox
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents TCVerkenCD As System.Windows.Forms.TabControl
    Friend WithEvents TbBVol As System.Windows.Forms.ToolBarButton
    Friend WithEvents knpOpen As BeldeRex.Controls.Button
    Friend WithEvents TBVerken As System.Windows.Forms.TabPage
    Friend WithEvents TBCD As System.Windows.Forms.TabPage
    Friend WithEvents LstPL As System.Windows.Forms.ListBox
    Friend WithEvents CmBCD As System.Windows.Forms.ComboBox
    Friend WithEvents knpUitwerpen As BeldeRex.Controls.Button
    Friend WithEvents ChkCDSpeler As System.Windows.Forms.CheckBox
    Friend WithEvents ctmnnBar0003 As System.Windows.Forms.MenuItem
    Friend WithEvents ctmVorige As System.Windows.Forms.MenuItem
    Friend WithEvents ctmnBar0002 As System.Windows.Forms.MenuItem
    Friend WithEvents ctmVolgende As System.Windows.Forms.MenuItem
    Friend WithEvents grpCDInstel As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBesturing As System.Windows.Forms.GroupBox
    Friend WithEvents mnWEWB As System.Windows.Forms.MenuItem
    Friend WithEvents TBPlaylist As System.Windows.Forms.TabPage
    Friend WithEvents LBP As System.Windows.Forms.ListBox
    Friend WithEvents TBPL As System.Windows.Forms.ToolBar
    Friend WithEvents ImLPL As System.Windows.Forms.ImageList
    Friend WithEvents TBPLT As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBPLV As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBPLBar001 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBPLNieuw As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBPLOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBPLOpslaan As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBPLBar002 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBPLOmhoog As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBPLOmlaag As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBPLBar003 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBPLPL As System.Windows.Forms.ToolBarButton
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents knpCDHerladen As System.Windows.Forms.Button
    Friend WithEvents ImTB As System.Windows.Forms.ImageList
    Friend WithEvents knpToevoegen As BeldeRex.Controls.Button
    Friend WithEvents KnpOpen2 As BeldeRex.Controls.Button
    Friend WithEvents lblSt As System.Windows.Forms.Label
    Friend WithEvents mnWerkbalk As System.Windows.Forms.MenuItem
    Friend WithEvents mnWVideo As System.Windows.Forms.MenuItem
    Friend WithEvents cmbMedia As System.Windows.Forms.ComboBox
    Friend WithEvents tbwillekeurig As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnExtra As System.Windows.Forms.MenuItem
    Friend WithEvents mnEControleer As System.Windows.Forms.MenuItem
    Friend WithEvents mnEVerken As System.Windows.Forms.MenuItem
    Friend WithEvents TxtOpen As System.Windows.Forms.TextBox
    Friend WithEvents mnSVerken As System.Windows.Forms.MenuItem
    Friend WithEvents mnVZB As System.Windows.Forms.MenuItem
    Friend WithEvents TBSep4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents lblZoek As System.Windows.Forms.Label
    Friend WithEvents HSBZoek As System.Windows.Forms.HScrollBar
    Friend WithEvents lblTijd As System.Windows.Forms.Label
    Friend WithEvents mnBalkje As System.Windows.Forms.MenuItem
    Friend WithEvents mnWBar001 As System.Windows.Forms.MenuItem
    Friend WithEvents TBBKleinVenster As System.Windows.Forms.ToolBarButton
    Friend WithEvents MnBInstel As System.Windows.Forms.MenuItem
    Friend WithEvents mnEBewS As System.Windows.Forms.MenuItem
    Friend WithEvents ctmURLOpenen As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' Holds designer-created components such as timers, image lists and the notify icon, and is
    ''' the only object Dispose releases explicitly.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Created by its field initializer, unlike the other controls, so the player object exists
    ''' before InitializeComponent places it on the form.
    ''' </summary>
    Friend WithEvents wmp As New AxWMPLib.AxWindowsMediaPlayer
    ''' <summary>
    ''' Fields without initializers start at their type defaults: False for Boolean and 0 for
    ''' Integer, Double and Long.
    ''' </summary>
    Dim Grootte1 As Double
    Dim Grootte2 As Double
    Dim groter As Boolean
    Dim subvenster As Boolean
    Dim volgende As Boolean
    Dim LN As Boolean
    Dim EeN As Boolean
    Dim SIn As Integer
    Dim SinPL As Integer
    ''' <summary>
    ''' The only state flag that starts True; every other Boolean here begins False.
    ''' </summary>
    Dim VeranderMap As Boolean = True
    Dim disc As Boolean
    Dim Playlist As Boolean
    Dim anders As Boolean
    Dim kv As Boolean

    ''' <summary>
    ''' Both dialogs are built once per form and reused on every show. [OF] is bracketed because Of
    ''' is a reserved keyword in Visual Basic.
    ''' </summary>
    Dim SF As New SaveFileDialog
    Dim [OF] As New OpenFileDialog
    ''' <summary>
    ''' These are plain Form instances made at construction time. WithEvents lets handlers in this
    ''' class react to their events.
    ''' </summary>
    Private WithEvents FrmVideo As New System.Windows.Forms.Form
    Private WithEvents frEV As New System.Windows.Forms.Form
    ''' <summary>
    ''' Long is a 64-bit integer here, wider than the Integer fields above.
    ''' </summary>
    Dim ewbT As Long
    Dim ewbL As Long
    Dim Video As Boolean
    Dim willekeurig As Boolean
    ''' <summary>
    ''' frMP is not declared WithEvents, so no Handles clause can bind to its events, unlike frEQ
    ''' and frInf.
    ''' </summary>
    Dim frMP As New FrmMiniPlayer
    Private WithEvents frEQ As New FrmEQ
    Private WithEvents frInf As New FrmInfo
    ''' <summary>
    ''' The explicit False matches the Boolean default.
    ''' </summary>
    Dim resterend As Boolean = False
    ''' <summary>
    ''' The Visual Basic Collection type indexes items from 1, not 0, and can hold mixed object
    ''' types.
    ''' </summary>
    Dim plist As New Collection
    Dim msn As New MSNMuziekInfo

    ''' <summary>
    ''' Set only within this class because the fields are Private, unlike the Friend controls above,
    ''' which other code in the project can reach.
    ''' </summary>
    Private m_best As String
    Private vx As Integer
    Private vy As Integer
End Class
