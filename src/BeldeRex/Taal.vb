Namespace Global.BeldeRex.Taal
    ''' <summary>
    ''' De teksten van één taalbestand (Talen\Naam.csv): per regel "sleutel;tekst". Lege regels en
    ''' regels die met # beginnen tellen niet. Sleutels zijn niet hoofdlettergevoelig.
    ''' </summary>
    Public Class CLSTaal
        Public Event NieuwBestand(ByVal sender As Object, ByVal e As EventArgs)

        Private _bestand As String
        Private _appPad As String
        Private teksten As Dictionary(Of String, String)

        Public Sub New(ByVal bestand As String, ByVal appPad As String)
            _appPad = appPad
            Laad(bestand)
        End Sub

        ''' <summary>
        ''' Het geladen taalbestand. Een nieuw bestand wordt meteen geladen, daarna volgt NieuwBestand.
        ''' </summary>
        Public Property Bestand() As String
            Get
                Return _bestand
            End Get
            Set(ByVal Waarde As String)
                Laad(Waarde)
                RaiseEvent NieuwBestand(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>
        ''' De naam van de huidige taal: de bestandsnaam zonder .csv.
        ''' </summary>
        Public ReadOnly Property Huidig() As String
            Get
                Return Path.GetFileNameWithoutExtension(_bestand)
            End Get
        End Property

        Private Sub Laad(ByVal bestand As String)
            Dim nieuw As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each regel As String In File.ReadAllLines(bestand, Text.Encoding.UTF8)
                Dim scheiding As Integer = regel.IndexOf(";"c)
                If regel.StartsWith("#") OrElse scheiding < 1 Then Continue For
                nieuw(regel.Substring(0, scheiding).Trim()) = regel.Substring(scheiding + 1)
            Next
            teksten = nieuw
            _bestand = bestand
        End Sub

        ''' <summary>
        ''' De tekst van een sleutel, met de paren (plaatshouder, waarde) erin vervangen; "" voor een
        ''' sleutel die het bestand niet heeft.
        ''' </summary>
        Public Function Waarde(ByVal sleutel As String, ByVal ParamArray paren() As String) As String
            Dim tekst As String = ""
            If Not teksten.TryGetValue(sleutel, tekst) Then Return ""
            For i As Integer = 0 To paren.Length - 2 Step 2
                tekst = tekst.Replace(paren(i), paren(i + 1))
            Next
            Return tekst
        End Function

        ''' <summary>
        ''' De namen van de talen in de map Talen naast het programma.
        ''' </summary>
        Public Function zoekTalen() As String()
            Dim talen As New List(Of String)
            For Each csv As String In Directory.GetFiles(Path.Combine(_appPad, "Talen"), "*.csv")
                talen.Add(Path.GetFileNameWithoutExtension(csv))
            Next
            talen.Sort()
            Return talen.ToArray()
        End Function
    End Class
End Namespace
