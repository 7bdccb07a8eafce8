Imports System.Threading

''' <summary>
''' The start, the command line and the language file.
''' </summary>
Public Class StartTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Opruimen()
    End Sub

    <Fact>
    Public Sub Start_toont_de_teksten_van_het_taalbestand_en_weigert_een_tweede_kopie()
        Begin()
        ' Systeem.Main runs on its own STA thread, as Windows Forms requires, so this thread stays
        ' free to poll the form and later to wait for Main with Join.
        Dim main As New Thread(AddressOf Systeem.Main)
        main.SetApartmentState(ApartmentState.STA)
        main.Start()
        Assert.True(Wacht(Function() Systeem.frepl IsNot Nothing AndAlso Systeem.frepl.Visible))
        Assert.Equal("&" & Systeem.tl.Waarde("best"), Systeem.frepl.mnBestand.Text)
        Assert.Equal("&Bestand", Systeem.frepl.mnBestand.Text)
        Assert.Equal("Station:", Systeem.frepl.lblSt.Text)

        ' A second copy runs as a separate process; the test waits up to 20 seconds for a window
        ' whose listing contains the quoted title, then kills that process either way.
        Dim tweede As Process = StartProgramma("", "TMPDIR", Path.GetTempPath())
        Try
            Assert.True(SpinWait.SpinUntil(Function() Vensters().Contains("""BeldeRex Player.RENVOBEX"""), 20000))
        Finally
            tweede.Kill()
        End Try

        Dim vraag(0) As String
        ' Bericht gets Yes as the answer and the one-element array; after Main ends, vraag(0) must
        ' equal the "wafs" text with %p replaced by the title.
        Bericht(DialogResult.Yes, vraag)
        Systeem.frepl.BeginInvoke(New Action(AddressOf Systeem.frepl.Close))
        Assert.True(main.Join(20000))
        Assert.Equal(Systeem.tl.Waarde("wafs", "%p", "BeldeRex Player.RENVOBEX"), vraag(0))
        ' The private shared field slot holds a FileStream; its first byte is unlocked once Main
        ' has ended.
        CType(GetType(Systeem).GetField("slot", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), FileStream).Unlock(0, 1)
    End Sub
End Class
