' Holds the startup path and the settings shared by the rest of the player. Main first lets LC act
' on the command line: /instal and /delete end the process, and /taal loads a language. It then
' allows one copy per user through a file lock, unless a debugger is attached. Laadregister loads
' the settings into the public fields before the main form runs. RegisterOpslaan writes the same
' fields back, including the file of the loaded language, so it needs tl to be set first.
Imports BeldeRex.Register
Module Systeem
    Public Const Prog = "BeldeRex Player.RENVOBEX"
    Public Const Instel = "Instellingen"
    Public Const RENVOBEX = "BeldeRex"
    Public Const fout = "BeldeRex Player.RENVOBEX"
    Public vw As Boolean
    Public tl As BeldeRex.Taal.CLSTaal
    Public reg As New BeldeRex.Register.klsSReg
    Private mser As String = "SOFTWARE\BeldeRex"
    Public mserg As String = mser & "\Geïnstalleerd"
    Public mserl As String = mser & "\Lader.RENVOBEX\Software"
    Public msepl As String = mser & "\Player.RENVOBEX"
    Public mserk As String = mser & "\RENVOBEXKlok"
    Public si As Boolean
    Public msi As Boolean
    Public ba As Boolean
    Public ewb As Boolean = False
    Public frewb As FrmKPlayer
    Public hp As String
    Public wmpversie As String
    Public msepversie As String
    Public locatie As String
    Public informatie As String
    Public info2 As String
    Public frepl As FrmPLayer
    Public _balkje As Boolean = True
    Public ld As Boolean
    Public wg As Boolean
    Public bboxwt As Integer
    Public bboxpd As String
    ''' <summary>
    ''' File shared by every copy of one user (a named mutex is local to one process under Mono).
    ''' Main locks it with EersteKopie, and this module field keeps it for the life of the process, so
    ''' a second copy finds it already locked. Another user's file can't be opened, so each user has one.
    ''' </summary>
    Private slot As New IO.FileStream(IO.Path.Combine(IO.Path.GetTempPath(), "TalsaTo-" & Environment.UserName), IO.FileMode.OpenOrCreate, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite)
    Private Function EersteKopie() As Boolean
        Try
            slot.Lock(0, 1)
            Return True
        Catch ex As IO.IOException
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns True only for /taal with a language name. For /instal and /delete, the End in each
    ''' Finally stops the process whether the work succeeds or throws, so LC never returns. Argument
    ''' 0 is the executable. With no arguments, reading index 1 throws, the outer Catch takes it,
    ''' and the result is False. An unset i compares equal to "" in Visual Basic, so a missing
    ''' second argument skips the language step.
    ''' </summary>
    Public Function LC() As Boolean
        Dim i As String
        Try
            Dim LArg As String = LCase(Environment.GetCommandLineArgs()(1))
            Try
                i = Environment.GetCommandLineArgs()(2).ToString
            Catch
            End Try
            Select Case LArg
                Case "/instal"
                    Try
                        reg.type = regtypes.CurrentUser
                        reg.InstalleerNF(RENVOBEX, "Player.RENVOBEX", Application.ExecutablePath)
                        ' For example, "/instal English" loads AppPad\Talen\English.csv. It then
                        ' loads the settings and saves them, so the chosen language is stored.
                        If i <> "" Then
                            tl = New BeldeRex.Taal.CLSTaal(IO.Path.Combine(AppPad(), "Talen", i & ".csv"), AppPad())
                            Laadregister()
                            RegisterOpslaan()
                        End If
                    Finally
                        End
                    End Try
                Case "/delete"
                    Dim InstelPad As String = "AudioCD\shell\play\command"
                    Try
                        reg.type = regtypes.CurrentUser
                        reg.WisInstelling(mserg, "", "Player.RENVOBEX", False)
                        reg.type = regtypes.LocalMachine
                        reg.WisInstelling(mserl, "", "PlayerRENVOBEX", False)
                        reg.WisInstelling(msepl, "", "", False)
                        reg.wisbestand(".MSEPL", "BeldeRex.Playlist")
                        ' Put back the AudioCD play command saved under renvobex_back, an empty one
                        ' too, then remove that backup. The read must come before the delete.
                        reg.type = regtypes.HklmClasses
                        Dim InName As String = reg.InstellingOpenen(InstelPad, "renvobex_back", Nothing)
                        If InName IsNot Nothing Then reg.InstellingOpslaan(InstelPad, "", InName)
                        reg.WisInstelling(InstelPad, "", "renvobex_back", False)
                    Finally
                        End
                    End Try
                Case "/taal"
                    If i <> "" Then
                        tl = New BeldeRex.Taal.CLSTaal(IO.Path.Combine(AppPad(), "Talen", i & ".csv"), AppPad())
                        Laadregister()
                        RegisterOpslaan()
                        Return True
                    End If
            End Select
        Catch
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Returns False for /instal, /delete, a bare /cd and no arguments at all. With no arguments,
    ''' the index error is caught and the function ends without Return, which gives the default
    ''' False. It returns True for /cd followed by a second argument and for any other first
    ''' argument.
    ''' </summary>
    Public Function LCAnders() As Boolean
        Dim anders As Boolean = False
        Try
            Dim cmd As String = LCase(Environment.GetCommandLineArgs()(1))
            Dim tw As String
            Select Case cmd
                Case "/instal", "/delete"
                Case "/cd"
                    Try
                        tw = LCase(Environment.GetCommandLineArgs()(2).ToString)
                    Catch
                        tw = ""
                    Finally
                        ' Finally runs after the Catch, so when the second argument is missing, tw
                        ' is already "" and anders stays False.
                        If tw <> "" Then
                            anders = True
                        End If
                    End Try
                Case Else
                    anders = True
            End Select
            Return anders
        Catch
        End Try
    End Function
    Public Function AppPad() As String
        Dim pad As String = Application.ExecutablePath
        ' Assumes the executable is named exactly TalsaTo.RENVOBEX.exe. The extra 1 drops the
        ' backslash, so C:\Apps\TalsaTo.RENVOBEX.exe gives C:\Apps.
        pad = Left(pad, pad.Length - "TalsaTo.RENVOBEX.exe".Length - 1)
        Return pad
    End Function
    ''' <summary>
    ''' Every value comes from the LocalMachine hive under msepl, with the default given as the last
    ''' argument. si must be read before msi, because msi falls back to the si just read.
    ''' </summary>
    Public Sub Laadregister()
        reg.type = regtypes.LocalMachine
        vw = reg.InstellingOpenen(msepl, "vw", "True")
        si = reg.InstellingOpenen(msepl, "si", "True")
        msi = reg.InstellingOpenen(msepl, "msi", CStr(si))
        ba = reg.InstellingOpenen(msepl, "ba", "False")
        hp = reg.InstellingOpenen(msepl, "hp", Nothing)
        _balkje = reg.InstellingOpenen(msepl, "bw", "True")
        bboxpd = reg.InstellingOpenen(msepl & "\bbox", "pd", Environment.GetFolderPath(Environment.SpecialFolder.MyMusic))
        bboxwt = reg.InstellingOpenen(msepl & "\bbox", "wt", 0)
    End Sub

    ''' <summary>
    ''' Writes the same keys that Laadregister reads, plus tl. tl.Bestand throws if no language has
    ''' been loaded.
    ''' </summary>
    Public Sub RegisterOpslaan()
        reg.type = regtypes.LocalMachine
        reg.InstellingOpslaan(msepl, "vw", CStr(vw))
        reg.InstellingOpslaan(msepl, "si", CStr(si))
        reg.InstellingOpslaan(msepl, "msi", CStr(msi))
        reg.InstellingOpslaan(msepl, "ba", CStr(ba))
        reg.InstellingOpslaan(msepl, "bw", CStr(_balkje))
        reg.InstellingOpslaan(msepl, "tl", tl.Bestand)
        reg.InstellingOpslaan(msepl & "\bbox", "pd", bboxpd)
        reg.InstellingOpslaan(msepl & "\bbox", "wt", CStr(bboxwt))
    End Sub
    Public Sub Surf(ByVal Naar As String)
        ' "renvobex" in any case is shorthand for the home page. A failed launch is ignored.
        If LCase(Naar) = "renvobex" Then Naar = "http://www.player-home.example"
        Try
            System.Diagnostics.Process.Start(Naar)
        Catch
        End Try
    End Sub
    Sub Main()
        ' The stored language, or Nederlands.csv, is loaded only when LC has not already loaded
        ' one. A stored language file that is gone, say after the program moved, counts as none.
        If Not (LC()) Then
            Dim taal As String = reg.InstellingOpenen(regtypes.LocalMachine, msepl, "tl", Nothing)
            If Not IO.File.Exists(taal) Then taal = IO.Path.Combine(AppPad(), "Talen", "Nederlands.csv")
            tl = New BeldeRex.Taal.CLSTaal(taal, AppPad())
        End If
        ' With no debugger, a second copy shows the prgstrt message and quits. Under a debugger,
        ' the single-copy check is skipped. The dialog then repeats until Cancel is pressed, which
        ' exits, or until OK is pressed after the debugger has detached.
        If Not System.Diagnostics.Debugger.IsAttached Then
            If Not EersteKopie() Then
                MessageBox.Show(tl.Waarde("prgstrt", "%p", Prog), Prog, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Else
            While System.Diagnostics.Debugger.IsAttached
                If MessageBox.Show(tl.Waarde("odbg"), Prog, MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End While
        End If
        ' The form is created before Laadregister runs. During its construction, the setting
        ' fields hold their initial values, unless the /taal branch of LC has already loaded them.
        frepl = New FrmPLayer
        Laadregister()
        frepl.TopMost = ba
        Application.Run(frepl)
    End Sub
    ''' <summary>
    ''' Returns the remaining time as mm:ss. For example, a duration of 200.4 and a position of 10
    ''' leave 190.4 seconds. CLng makes that 190, and 190 \ 60 gives 3 minutes. 190.4 - 180 leaves
    ''' 10.4 seconds, which rounds to 10, so the result is "03:10". currentMedia must be set, or the
    ''' call throws.
    ''' </summary>
    Public Function TijdOver(ByVal wmp As AxWMPLib.AxWindowsMediaPlayer) As String
        Dim tijd As Double = wmp.currentMedia.duration - wmp.Ctlcontrols.currentPosition
        Dim minuten As Double = CLng(tijd) \ 60
        Dim secs As Double = tijd - (minuten * 60)
        secs = Math.Round(secs, 0)
        Return Format(minuten, "00") & ":" & Format(secs, "00")
    End Function
End Module
