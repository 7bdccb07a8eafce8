Imports Microsoft.Win32
Namespace Global.BeldeRex.Register
    ''' <summary>
    ''' Welk deel van het register klsSReg gebruikt.
    ''' </summary>
    Public Enum regtypes
        LocalMachine
        CurrentUser
        HklmClasses
    End Enum

    ''' <summary>
    ''' Instellingen, installatie en bestandskoppelingen in het register.
    ''' </summary>
    Public Class klsSReg
        Public type As regtypes = regtypes.LocalMachine

        Private Shared Function Basis(ByVal t As regtypes) As RegistryKey
            Select Case t
                Case regtypes.CurrentUser
                    Return Registry.CurrentUser
                Case regtypes.HklmClasses
                    Return Registry.ClassesRoot
                Case Else
                    Return Registry.LocalMachine
            End Select
        End Function

        ''' <summary>
        ''' De opgeslagen waarde, of standaard als de sleutel of de waarde er niet is.
        ''' </summary>
        Public Function InstellingOpenen(ByVal sleutel As String, ByVal naam As String, ByVal standaard As Object) As Object
            Return InstellingOpenen(type, sleutel, naam, standaard)
        End Function

        Public Function InstellingOpenen(ByVal t As regtypes, ByVal sleutel As String, ByVal naam As String, ByVal standaard As Object) As Object
            Using k As RegistryKey = Basis(t).OpenSubKey(sleutel)
                If k Is Nothing Then Return standaard
                Return k.GetValue(naam, standaard)
            End Using
        End Function

        Public Sub InstellingOpslaan(ByVal sleutel As String, ByVal naam As String, ByVal waarde As Object)
            Using k As RegistryKey = Basis(type).CreateSubKey(sleutel)
                k.SetValue(naam, If(waarde, ""))
            End Using
        End Sub

        ''' <summary>
        ''' Wist de waarde naam onder sleutel\subsleutel; zonder naam de hele sleutel. foutMelden: een
        ''' ontbrekende waarde geeft een fout.
        ''' </summary>
        Public Sub WisInstelling(ByVal sleutel As String, ByVal subsleutel As String, ByVal naam As String, ByVal foutMelden As Boolean)
            If subsleutel <> "" Then sleutel = sleutel & "\" & subsleutel
            If naam = "" Then
                Basis(type).DeleteSubKeyTree(sleutel, foutMelden)
            Else
                Using k As RegistryKey = Basis(type).OpenSubKey(sleutel, True)
                    If k IsNot Nothing Then k.DeleteValue(naam, foutMelden)
                End Using
            End If
        End Sub

        ''' <summary>
        ''' Meldt een product van bedrijf aan onder SOFTWARE\bedrijf\Geïnstalleerd, met zijn pad.
        ''' </summary>
        Public Sub InstalleerNF(ByVal bedrijf As String, ByVal product As String, ByVal pad As String)
            InstellingOpslaan("SOFTWARE\" & bedrijf & "\Geïnstalleerd", product, pad)
        End Sub

        ''' <summary>
        ''' Koppelt extensie ext aan progid, met omschrijving, icoon en opencommando.
        ''' </summary>
        Public Sub bestandstype(ByVal ext As String, ByVal progid As String, ByVal omschrijving As String, ByVal icoon As String, ByVal commando As String)
            Dim klassen As RegistryKey = Basis(regtypes.HklmClasses)
            Using k As RegistryKey = klassen.CreateSubKey(ext)
                k.SetValue("", progid)
            End Using
            Using k As RegistryKey = klassen.CreateSubKey(progid)
                k.SetValue("", omschrijving)
            End Using
            Using k As RegistryKey = klassen.CreateSubKey(progid & "\DefaultIcon")
                k.SetValue("", icoon)
            End Using
            Using k As RegistryKey = klassen.CreateSubKey(progid & "\shell\open\command")
                k.SetValue("", commando)
            End Using
        End Sub

        Public Sub wisbestand(ByVal ext As String, ByVal progid As String)
            Basis(regtypes.HklmClasses).DeleteSubKeyTree(ext, False)
            Basis(regtypes.HklmClasses).DeleteSubKeyTree(progid, False)
        End Sub

        Public Function isgeregistreerd(ByVal ext As String, ByVal progid As String) As Boolean
            Return CStr(InstellingOpenen(regtypes.HklmClasses, ext, "", "")) = progid
        End Function
    End Class
End Namespace
