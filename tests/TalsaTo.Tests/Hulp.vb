Imports System.Reflection
Imports System.Threading

' The tests run one after another: every window lives on one UI thread with its own message loop.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shared test helpers: a UI thread that holds every window, answers for modal dialogs and message
''' boxes, short audio files with tags, and the program started as its own process.
''' </summary>
Public Module Hulp
    Private ui As Control
    Private ReadOnly antwoorden As New List(Of KeyValuePair(Of String, Action(Of Form)))
    ' Dialogs closed but not disposed by the program: Mono's finalizer would reach their disposed
    ' owner when the tests unload, so Opruimen disposes them.
    Private ReadOnly afgehandeld As New List(Of Form)
    Public ReadOnly Register As String = Path.Combine(Path.GetTempPath(), "talsato-test-" & Process.GetCurrentProcess().Id)

    ''' <summary>
    ''' Starts the UI thread once, with the registry in a folder of its own and the Dutch language
    ''' loaded as Systeem.Main loads it.
    ''' </summary>
    Public Sub Begin()
        If ui IsNot Nothing Then Return
        Directory.CreateDirectory(Register)
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(Register, "reg"))
        Dim klaar As New ManualResetEvent(False)
        Dim draad As New Thread(Sub()
                                    ui = New Control()
                                    ui.CreateControl()
                                    Dim tijd As New System.Windows.Forms.Timer With {.Interval = 100}
                                    AddHandler tijd.Tick, AddressOf Beantwoord
                                    tijd.Start()
                                    klaar.Set()
                                    Application.Run()
                                End Sub)
        draad.SetApartmentState(ApartmentState.STA)
        draad.IsBackground = True
        draad.Start()
        klaar.WaitOne()
        OpUI(Sub() Systeem.tl = New BeldeRex.Taal.CLSTaal(Path.Combine(Systeem.AppPad(), "Talen", "Nederlands.csv"), Systeem.AppPad()))
    End Sub

    Public Sub OpUI(ByVal actie As Action)
        ui.Invoke(actie)
    End Sub

    Public Function OpUI(Of T)(ByVal f As Func(Of T)) As T
        Return CType(ui.Invoke(f), T)
    End Function

    ''' <summary>
    ''' The next open window whose type is named soort (a form's class, or "MessageBoxForm") gets
    ''' actie, on the UI thread, while the code under test waits for it.
    ''' </summary>
    Public Sub Antwoord(ByVal soort As String, ByVal actie As Action(Of Form))
        SyncLock antwoorden
            antwoorden.Add(New KeyValuePair(Of String, Action(Of Form))(soort, actie))
        End SyncLock
    End Sub

    ''' <summary>
    ''' Answers the next message box with knop, and keeps its text in tekst(0).
    ''' </summary>
    Public Sub Bericht(ByVal knop As DialogResult, Optional ByVal tekst As String() = Nothing)
        Antwoord("MessageBoxForm", Sub(f)
                                       If tekst IsNot Nothing Then tekst(0) = CStr(Veld(f, "msgbox_text"))
                                       f.DialogResult = knop
                                   End Sub)
    End Sub

    Private Sub Beantwoord(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToArray()
            If Not f.Visible Then Continue For
            Dim actie As Action(Of Form) = Nothing
            SyncLock antwoorden
                Dim i As Integer = antwoorden.FindIndex(Function(a) a.Key = f.GetType().Name)
                If i < 0 Then Continue For
                actie = antwoorden(i).Value
                antwoorden.RemoveAt(i)
            End SyncLock
            afgehandeld.Add(f)
            actie(f)
            Return
        Next
    End Sub

    ''' <summary>
    ''' Waits until voorwaarde, read on the UI thread, holds; False after the time is up.
    ''' </summary>
    Public Function Wacht(ByVal voorwaarde As Func(Of Boolean), Optional ByVal seconden As Double = 10) As Boolean
        Dim tot As Date = Date.Now.AddSeconds(seconden)
        Do
            If OpUI(voorwaarde) Then Return True
            Thread.Sleep(50)
        Loop While Date.Now < tot
        Return False
    End Function

    ''' <summary>
    ''' The main window as Systeem.Main makes it: settings read, then the form shown.
    ''' </summary>
    Public Function NieuweSpeler() As FrmPLayer
        Begin()
        Return OpUI(Function()
                        Systeem.frepl = New FrmPLayer
                        Systeem.Laadregister()
                        Systeem.frepl.TopMost = Systeem.ba
                        Systeem.frepl.Show()
                        Return Systeem.frepl
                    End Function)
    End Function

    ''' <summary>
    ''' Wipes the player's stored settings, as on a machine where it never ran.
    ''' </summary>
    Public Sub VerseInstellingen()
        Begin()
        OpUI(Sub()
                 Systeem.reg.type = BeldeRex.Register.regtypes.LocalMachine
                 Systeem.reg.WisInstelling(Systeem.msepl, "", "", False)
             End Sub)
    End Sub

    ''' <summary>
    ''' Throws every window away without the closing question.
    ''' </summary>
    Public Sub Opruimen()
        Begin()
        OpUI(Sub()
                 For Each f As Form In Application.OpenForms.Cast(Of Form)().Concat(afgehandeld).ToArray()
                     f.Dispose()
                 Next
                 afgehandeld.Clear()
                 Systeem.ewb = False
             End Sub)
        SyncLock antwoorden
            antwoorden.Clear()
        End SyncLock
    End Sub

    Public Function Veld(ByVal o As Object, ByVal naam As String) As Object
        ' A WithEvents field is stored as _naam.
        Dim t As Type = o.GetType()
        Do
            Dim v As FieldInfo = If(t.GetField(naam, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public), t.GetField("_" & naam, BindingFlags.Instance Or BindingFlags.NonPublic))
            If v IsNot Nothing Then Return v.GetValue(o)
            t = t.BaseType
        Loop While t IsNot Nothing
        Throw New MissingFieldException(o.GetType().Name, naam)
    End Function

    ''' <summary>
    ''' Calls a private method of the program, as its event wiring would.
    ''' </summary>
    Public Function Roep(ByVal o As Object, ByVal naam As String, ByVal ParamArray args() As Object) As Object
        Dim m As MethodInfo = o.GetType().GetMethod(naam, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        Try
            Return m.Invoke(o, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    Public Function NieuweMap() As String
        Dim map As String = Path.Combine(Register, Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(map)
        Return map
    End Function

    ''' <summary>
    ''' A silent MPEG-1 layer 3 file (128 kbit/s, 44.1 kHz) of about seconden, with ID3 tags.
    ''' </summary>
    Public Function MaakMp3(ByVal map As String, ByVal naam As String, ByVal titel As String, ByVal artiest As String, Optional ByVal seconden As Double = 1) As String
        Dim pad As String = Path.Combine(map, naam)
        Dim frame(416) As Byte
        frame(0) = &HFF : frame(1) = &HFB : frame(2) = &H90 : frame(3) = &H0
        Using s As New FileStream(pad, FileMode.Create)
            For i As Integer = 1 To CInt(seconden * 44100 / 1152)
                s.Write(frame, 0, frame.Length)
            Next
        End Using
        Using f As TagLib.File = TagLib.File.Create(pad)
            f.Tag.Title = titel
            f.Tag.Performers = New String() {artiest}
            f.Tag.Album = "Proefalbum"
            f.Save()
        End Using
        Return pad
    End Function

    ''' <summary>
    ''' The program started as a user starts it, in its own process, with the test's registry and
    ''' lock folder unless extra settings say otherwise.
    ''' </summary>
    Public Function StartProgramma(ByVal args As String, ParamArray instellingen() As String) As Process
        Begin()
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TalsaTo.RENVOBEX.exe") & """ " & args)
        info.UseShellExecute = False
        info.EnvironmentVariables("MONO_REGISTRY_PATH") = Path.Combine(Register, "reg")
        info.EnvironmentVariables("HOME") = Register
        info.EnvironmentVariables("TMPDIR") = NieuweMap()
        For i As Integer = 0 To instellingen.Length - 2 Step 2
            info.EnvironmentVariables(instellingen(i)) = instellingen(i + 1)
        Next
        Return Process.Start(info)
    End Function

    ''' <summary>
    ''' The names of the windows on the screen, child windows (controls) too.
    ''' </summary>
    Public Function Vensters() As String
        Dim info As New ProcessStartInfo("xwininfo", "-root -tree") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(info)
            Return p.StandardOutput.ReadToEnd()
        End Using
    End Function
End Module
