''' <summary>
''' The command line (/instal, /delete, /taal, files and lists, /cd) run as the
''' program's own process, each with a registry folder of its own, and the Messenger text.
''' </summary>
Public Class OpdrachtregelTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance starts from the settings VerseInstellingen sets.
    ''' </summary>
    Public Sub New()
        VerseInstellingen()
    End Sub

    ''' <summary>
    ''' Visual Basic strings have no escapes, so each "\0" is a backslash and a zero, and "{0} -
    ''' {1}" stays literal. Expected lines add the artist, the title and three more "\0" to this
    ''' prefix.
    ''' </summary>
    Private Const Muziek As String = "\0Music\01\0{0} - {1}\0"
    ''' <summary>
    ''' The line expected when the Messenger text is cleared.
    ''' </summary>
    Private Const Gewist As String = "\0Music\00\0{0} - {1}\0\0\0\0\0"

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The Messenger test sets this variable in the test process itself, so it is cleared here
        ' to keep it from reaching later tests.
        Environment.SetEnvironmentVariable("TALSATO_MSN_LOG", Nothing)
        Opruimen()
    End Sub

    ''' <summary>
    ''' Covers /instal: it registers the player and stores the language, and the other settings keep
    ''' the values a start would read.
    ''' </summary>
    <Fact>
    Public Sub Instal_meldt_de_speler_aan_en_bewaart_de_taal_zonder_de_instellingen_te_wissen()
        Dim r As String = NieuweMap()
        ' Draai waits for the process to end by itself. r holds both its registry folder and its
        ' HOME.
        Draai(r, "/instal Nederlands")
        Dim w As String() = Waarden(r)
        ' CurrentUser ends up under HOME's .mono/registry, while LocalMachine and ClassesRoot are
        ' under MONO_REGISTRY_PATH, as Eigen sets them.
        Assert.Contains(".mono/registry/CurrentUser/software/belderex/geïnstalleerd|Player.RENVOBEX=" & Programma(), w)
        Assert.Contains("reg/LocalMachine/software/belderex/player.renvobex|tl=" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Talen", "Nederlands.csv"), w)
        ' The other settings keep the values the next start would read (explorer and tray icon on).
        Assert.Contains("reg/LocalMachine/software/belderex/player.renvobex|vw=True", w)
        Assert.Contains("reg/LocalMachine/software/belderex/player.renvobex|si=True", w)
    End Sub

    <Fact>
    Public Sub Delete_na_instal_laat_het_register_zoals_het_was()
        Dim r As String = NieuweMap()
        Dim oud As String = "oud.exe /play ""%1"""
        Sleutel(r, "reg/ClassesRoot/audiocd/shell/play/command", "", oud)
        ' A sorted snapshot of every value, compared whole after /delete.
        Dim voor As String() = Waarden(r)

        ' Installed, then .MSEPL, the AudioCD play command and the loader linked as FrmInstel does.
        Draai(r, "/instal")
        Dim cmd As String = """" & Programma() & """"
        ' Writes by hand what the settings dialog writes when linking: this program's CD command,
        ' with the old command saved in renvobex_back.
        Sleutel(r, "reg/ClassesRoot/audiocd/shell/play/command", "", cmd & " /cd ""%1""", "renvobex_back", oud)
        Sleutel(r, "reg/ClassesRoot/.msepl", "", "BeldeRex.Playlist")
        Sleutel(r, "reg/ClassesRoot/belderex.playlist", "", "BeldeRex Playlist Bestand")
        Sleutel(r, "reg/ClassesRoot/belderex.playlist/shell/open/command", "", cmd & " ""%1""")
        Sleutel(r, "reg/LocalMachine/software/belderex/lader.renvobex/software", "PlayerRENVOBEX", Programma())
        Assert.NotEqual(voor, Waarden(r))
        Draai(r, "/delete")
        Assert.Equal(voor, Waarden(r))

        ' Nothing linked: no saved AudioCD command, so the current one stays.
        Draai(r, "/instal")
        Assert.NotEqual(voor, Waarden(r))
        Draai(r, "/delete")
        Assert.Equal(voor, Waarden(r))

        ' Linked where there was no AudioCD command: the empty command saved is put back.
        Sleutel(r, "reg/ClassesRoot/audiocd/shell/play/command", "", cmd & " /cd ""%1""", "renvobex_back", "")
        Draai(r, "/delete")
        Assert.Contains("reg/ClassesRoot/audiocd/shell/play/command|=", Waarden(r))
        Assert.DoesNotContain(Waarden(r), Function(w) w.Contains("renvobex_back") OrElse w.Contains(Programma()))
    End Sub

    <Fact>
    Public Sub Taal_start_in_het_gegeven_taalbestand_en_bewaart_het()
        Dim r As String = NieuweMap()
        Dim taal As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Talen", "Proef.csv")
        ' A minimal language file: a comment line and one key.
        File.WriteAllLines(taal, {"# Proeftaal", "bes;Proefbesturing"})
        Dim p As Process = StartProgramma("/taal Proef", Eigen(r))
        Try
            ' Waits until the test text shows among what Vensters returns, which proves the
            ' language was loaded.
            Assert.True(Wacht(Function() Vensters().Contains("""&Proefbesturing"""), 30))
            Dim instelling As String = "reg/LocalMachine/software/belderex/player.renvobex|"
            Assert.True(Wacht(Function() Waarden(r).Contains(instelling & "tl=" & taal), 30))
            Assert.Contains(instelling & "vw=True", Waarden(r))
        Finally
            p.Kill()
            p.WaitForExit()
            File.Delete(taal)
        End Try
        ' With the stored language file gone, the next start loads Nederlands.csv.
        p = StartProgramma("", Eigen(r))
        Try
            Assert.True(Wacht(Function() Vensters().Contains("""&Besturing"""), 30))
        Finally
            p.Kill()
            p.WaitForExit()
        End Try
    End Sub

    <Fact>
    Public Sub Bestanden_en_lijst_op_de_opdrachtregel_spelen_als_playlist()
        Dim map As String = NieuweMap()
        Dim a As String = MaakMp3(map, "a.mp3", "Titel A", "Artiest A")
        Dim b As String = MaakMp3(map, "b.mp3", "Titel B", "Artiest B")

        ' Two files: the first plays, then the next entry follows in playlist mode.
        Dim log As String = Path.Combine(map, "msn1.txt")
        ' Each path is quoted. TALSATO_MSN_LOG sends the Messenger text to the log file so the
        ' test can read it.
        Dim p As Process = StartProgramma("""" & a & """ """ & b & """", Eigen(NieuweMap(), "TALSATO_MSN_LOG", log))
        Try
            ' The test waits for B's line and then checks that A's line came first, so the two
            ' files play in the order given.
            Assert.True(Wacht(Function() Regels(log).Contains(Muziek & "Artiest B\0Titel B\0\0\0"), 30))
            Assert.Equal(Muziek & "Artiest A\0Titel A\0\0\0", Regels(log)(0))
            Assert.Contains("""BeldeRex Player.RENVOBEX - Playlist""", Vensters())
        Finally
            p.Kill()
            p.WaitForExit()
        End Try

        ' A .msepl list: its entries in its order.
        Dim lijst As String = Path.Combine(map, "lijst.msepl")
        ' The list holds B before A, and the log must follow that order.
        File.WriteAllLines(lijst, {b, a})
        log = Path.Combine(map, "msn2.txt")
        p = StartProgramma("""" & lijst & """", Eigen(NieuweMap(), "TALSATO_MSN_LOG", log))
        Try
            Assert.True(Wacht(Function() Regels(log).Contains(Muziek & "Artiest A\0Titel A\0\0\0"), 30))
            Assert.Equal(Muziek & "Artiest B\0Titel B\0\0\0", Regels(log)(0))
        Finally
            p.Kill()
            p.WaitForExit()
        End Try

        ' A .wav alone (one second of silence, 8 kHz mono) plays the same way.
        Dim wav As String = Path.Combine(map, "geluid.wav")
        ' A standard PCM WAV file. The RIFF size is 36 plus 16000, the file length minus 8. The
        ' fmt chunk is 16 bytes: format 1, one channel, 8000 Hz, 16000 bytes per second, block 2,
        ' 16 bits. Then come 16000 zero bytes, one second at 8000 samples of 2 bytes.
        Using w As New BinaryWriter(File.Create(wav))
            w.Write(Text.Encoding.ASCII.GetBytes("RIFF")) : w.Write(36 + 16000) : w.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt ")) : w.Write(16)
            w.Write(CShort(1)) : w.Write(CShort(1)) : w.Write(8000) : w.Write(16000) : w.Write(CShort(2)) : w.Write(CShort(16))
            w.Write(Text.Encoding.ASCII.GetBytes("data")) : w.Write(16000) : w.Write(New Byte(15999) {})
        End Using
        p = StartProgramma("""" & wav & """", Eigen(NieuweMap()))
        Try
            ' The window title begins with the file name without its extension, then the text the
            ' language gives for "obkd".
            Assert.True(Wacht(Function() Vensters().Contains("""geluid - " & Systeem.tl.Waarde("obkd") & " ("), 30))
            Assert.Contains("""BeldeRex Player.RENVOBEX - Playlist""", Vensters())
        Finally
            p.Kill()
            p.WaitForExit()
        End Try
    End Sub

    <Fact>
    Public Sub Cd_speelt_de_gegeven_cd()
        Dim leeg As String = NieuweMap()
        Dim cd As String = NieuweMap()
        MaakMp3(cd, "01.mp3", "Spoor 1", "CD Artiest")
        MaakMp3(cd, "02.mp3", "Spoor 2", "CD Artiest")
        Dim log As String = Path.Combine(cd, "msn.txt")
        ' TALSATO_CDROM lists an empty folder first and the given one second, separated by the
        ' platform's path separator. The first track logged must come from the given folder.
        Dim p As Process = StartProgramma("/cd """ & cd & """", Eigen(NieuweMap(), "TALSATO_MSN_LOG", log, "TALSATO_CDROM", leeg & Path.PathSeparator & cd))
        Try
            Assert.True(Wacht(Function() Regels(log).Length > 0, 30))
            Assert.Equal(Muziek & "CD Artiest\0Spoor 1\0\0\0", Regels(log)(0))
            Assert.True(Wacht(Function() Vensters().Contains("""BeldeRex Player.RENVOBEX - CD""")))
        Finally
            p.Kill()
            p.WaitForExit()
        End Try
    End Sub

    <Fact>
    Public Sub Messenger_krijgt_artiest_en_titel_en_wordt_gewist_bij_stop_en_sluiten()
        Dim map As String = NieuweMap()
        Dim log As String = Path.Combine(map, "msn.txt")
        ' The player runs in this process, so the variable is set here. Dispose clears it again.
        Environment.SetEnvironmentVariable("TALSATO_MSN_LOG", log)
        Dim speler As FrmPLayer = NieuweSpeler()
        Dim a As String = MaakMp3(map, "a.mp3", "Titel", "Artiest", 5)
        Dim nummer As String = Muziek & "Artiest\0Titel\0\0\0"
        Open(speler, a)
        Assert.True(Wacht(Function() Regels(log).LastOrDefault() = nummer))
        OpUI(Sub() Roep(speler, "TB_ButtonClick", speler.TB, New ToolBarButtonClickEventArgs(speler.TBBStop)))
        ' Stopping sends the cleared text.
        Assert.True(Wacht(Function() Regels(log).LastOrDefault() = Gewist))

        ' Without an artist the text is cleared, not sent half.
        Open(speler, MaakMp3(map, "b.mp3", "Alleen titel", "", 5))
        Assert.True(Wacht(Function() speler.wmp.playState = WMPLib.WMPPlayState.wmppsPlaying))
        Assert.Equal(Gewist, Regels(log).Last())
        Assert.DoesNotContain(Regels(log), Function(s) s.Contains("Alleen titel"))

        Open(speler, a)
        Assert.True(Wacht(Function() Regels(log).LastOrDefault() = nummer))
        Bericht(DialogResult.Yes)
        ' BeginInvoke posts Close to the UI thread. There the closing question gets the Yes set up
        ' just before, and the wait accepts either a disposed or a hidden window.
        speler.BeginInvoke(New Action(AddressOf speler.Close))
        Assert.True(Wacht(Function() speler.IsDisposed OrElse Not speler.Visible))
        Assert.Equal(Gewist, Regels(log).Last())
    End Sub

    ''' <summary>Opens a file as the user does: its path in the box, then Openen.</summary>
    Private Shared Sub Open(ByVal speler As FrmPLayer, ByVal pad As String)
        ' PerformClick goes through the button's Click event, the same path as a user's click.
        OpUI(Sub()
                 speler.TxtOpen.Text = pad
                 speler.knpOpen.PerformClick()
             End Sub)
    End Sub

    ''' <summary>Runs a command line that ends the program by itself.</summary>
    Private Shared Sub Draai(ByVal r As String, ByVal args As String)
        Using p As Process = StartProgramma(args, Eigen(r))
            ' The process gets 30 seconds to end and is then killed. An exit code of 0 is
            ' required.
            If Not p.WaitForExit(30000) Then p.Kill()
            Assert.Equal(0, p.ExitCode)
        End Using
    End Sub

    ''' <summary>Settings for StartProgramma: the registry (LocalMachine, ClassesRoot and CurrentUser) in r.</summary>
    Private Shared Function Eigen(ByVal r As String, ParamArray meer() As String) As String()
        ' Pairs of variable name and value, with any extra pairs in meer appended after the
        ' registry path and HOME.
        Return {"MONO_REGISTRY_PATH", Path.Combine(r, "reg"), "HOME", r}.Concat(meer).ToArray()
    End Function

    Private Shared Function Programma() As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TalsaTo.RENVOBEX.exe")
    End Function

    ''' <summary>Writes a registry key the way Mono keeps it: a folder with values.xml.</summary>
    Private Shared Sub Sleutel(ByVal r As String, ByVal sleutel As String, ParamArray paren() As String)
        Dim xml As New Xml.Linq.XElement("values")
        ' Walks paren in pairs of name and value. The bound of Length - 2 ignores a trailing name
        ' with no value. Four strings give two values, at i = 0 and i = 2.
        For i As Integer = 0 To paren.Length - 2 Step 2
            xml.Add(New Xml.Linq.XElement("value", New Xml.Linq.XAttribute("name", paren(i)), New Xml.Linq.XAttribute("type", "string"), paren(i + 1)))
        Next
        Directory.CreateDirectory(Path.Combine(r, sleutel))
        ' Overwrites values.xml, so the key ends up holding only the pairs given here.
        File.WriteAllText(Path.Combine(r, sleutel, "values.xml"), xml.ToString())
    End Sub

    ''' <summary>Every registry value under r as "key|name=value", sorted.</summary>
    Private Shared Function Waarden(ByVal r As String) As String()
        Dim w As New List(Of String)
        For Each f As String In Directory.GetFiles(r, "values.xml", SearchOption.AllDirectories)
            ' The key is the folder's path relative to r. The + 1 skips the separator after r.
            Dim sleutel As String = Path.GetDirectoryName(f).Substring(r.Length + 1)
            For Each v As Xml.Linq.XElement In Xml.Linq.XElement.Load(f).Elements("value")
                w.Add(sleutel & "|" & v.Attribute("name").Value & "=" & v.Value)
            Next
        Next
        ' An ordinal sort gives a stable order, so snapshots compare equal whatever order the
        ' files are found in.
        w.Sort(StringComparer.Ordinal)
        Return w.ToArray()
    End Function

    ''' <summary>The lines the Messenger stand-in wrote so far.</summary>
    Private Shared Function Regels(ByVal log As String) As String()
        If Not File.Exists(log) Then Return New String() {}
        ' FileShare.ReadWrite lets the log be read while the program still has it open for
        ' writing. Splitting on LF drops the empty piece after the last line.
        Using s As New FileStream(log, FileMode.Open, FileAccess.Read, FileShare.ReadWrite), t As New StreamReader(s)
            Return t.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        End Using
    End Function
End Class
