Namespace Global.BeldeRex.Controls

    ''' <summary>
    ''' Gewone knop onder de naam van de bibliotheek.
    ''' </summary>
    Public Class Button
        Inherits System.Windows.Forms.Button
    End Class

    ''' <summary>
    ''' Gewone keuzelijst onder de naam van de bibliotheek.
    ''' </summary>
    Public Class Combobox
        Inherits System.Windows.Forms.ComboBox
    End Class

    ''' <summary>
    ''' Scheidingslijn met een titel: eerst de titel, daarna een lijn in Kleur tot de rechterrand.
    ''' Met een taalobject en een TaalWaarde komt de titel uit het taalbestand.
    ''' </summary>
    Public Class Scheidingslijn
        Inherits System.Windows.Forms.Control

#Region " Variabelen "
        ''' <summary>
        ''' Pen color for the line, redrawn through Invalidate whenever the Kleur setter runs, so a
        ''' change shows on the next paint.
        ''' </summary>
        Private _kleur As System.Drawing.Color = System.Drawing.SystemColors.ActiveCaption
        Private _titel As String = ""
        ''' <summary>
        ''' Only used when _taal is also set; together they replace _titel as the drawn text.
        ''' </summary>
        Private _taalwaarde As String
        ''' <summary>
        ''' WithEvents lets _taal_NieuwBestand repaint when another language file is loaded into the
        ''' same object.
        ''' </summary>
        Private WithEvents _taal As Global.BeldeRex.Taal.CLSTaal
#End Region

        Public Sub New()
            MyBase.New()
            ' UserPaint with AllPaintingInWmPaint puts all drawing in OnPaint, and ResizeRedraw
            ' repaints on every resize because the line runs to the current Width.
            SetStyle(System.Windows.Forms.ControlStyles.ResizeRedraw Or System.Windows.Forms.ControlStyles.DoubleBuffer Or _
                     System.Windows.Forms.ControlStyles.AllPaintingInWmPaint Or System.Windows.Forms.ControlStyles.UserPaint, True)
            ' The control cannot be selected, so it does not take focus when tabbing.
            SetStyle(System.Windows.Forms.ControlStyles.Selectable, False)
        End Sub

#Region " Eigenschappen "
        Public Property Kleur() As System.Drawing.Color
            Get
                Return _kleur
            End Get
            Set(ByVal Value As System.Drawing.Color)
                _kleur = Value
                Invalidate()
            End Set
        End Property

        Public Property Titel() As String
            Get
                Return _titel
            End Get
            Set(ByVal Value As String)
                _titel = Value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Sleutel in het taalbestand; leeg of Nothing betekent: Titel tonen.
        ''' </summary>
        Public Property TaalWaarde() As String
            Get
                Return _taalwaarde
            End Get
            Set(ByVal Value As String)
                _taalwaarde = Value
                Invalidate()
            End Set
        End Property

        Public Property Taal() As Global.BeldeRex.Taal.CLSTaal
            Get
                Return _taal
            End Get
            Set(ByVal Value As Global.BeldeRex.Taal.CLSTaal)
                _taal = Value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' De titel zoals hij getekend wordt.
        ''' </summary>
        Private ReadOnly Property ToonTitel() As String
            Get
                ' With a language object and a key, the file's text wins even when it is empty: a
                ' key missing from the file makes Waarde return "", so no title is drawn and the
                ' line starts at 0 instead of falling back to Titel.
                If _taal IsNot Nothing AndAlso _taalwaarde <> "" Then Return _taal.Waarde(_taalwaarde)
                Return _titel
            End Get
        End Property
#End Region

#Region " Procedures en Functies "
        Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
            MyBase.OnPaint(e)
            ' x is where the line starts: 0 without a title, otherwise just past the text.
            Dim t As String = ToonTitel()
            Dim x As Single = 0
            Dim midden As Single = Height / 2.0F
            If t <> "" Then
                Dim maat As System.Drawing.SizeF = e.Graphics.MeasureString(t, Font)
                Using kwast As New System.Drawing.SolidBrush(ForeColor)
                    ' The text is centered vertically, for example Height 20 and text height 13
                    ' give a top of 10 - 6.5 = 3.5.
                    e.Graphics.DrawString(t, Font, kwast, 0, midden - maat.Height / 2)
                End Using
                ' A 4-pixel gap separates title and line, so a title 60 wide starts the line at
                ' 64.
                x = maat.Width + 4
            End If
            ' When the title is as wide as the control or wider, no line is drawn at all.
            If x < Width Then
                ' The 2-pixel pen is centered on midden, so the line straddles the middle row.
                Using pen As New System.Drawing.Pen(_kleur, 2)
                    e.Graphics.DrawLine(pen, x, midden, Width, midden)
                End Using
            End If
        End Sub

        ''' <summary>
        ''' Een ander taalbestand is geladen: de titel opnieuw tekenen.
        ''' </summary>
        Private Sub _taal_NieuwBestand(ByVal sender As Object, ByVal e As System.EventArgs) Handles _taal.NieuwBestand
            Invalidate()
        End Sub
#End Region

    End Class

    ''' <summary>
    ''' Bladerlijst van één map: eerst de submappen, daarna de bestanden die op Filter passen.
    ''' Een map activeren opent die map, een bestand activeren geeft ActiveerBestand.
    ''' </summary>
    Public Class Bladerbox
        Inherits System.Windows.Forms.ListView

        ''' <summary>
        ''' De waarden worden als getal in het register bewaard (bboxwt).
        ''' </summary>
        Public Enum WeergaveType
            Kleinikonen = 0
            GrooteIconen = 1
            Lijststijl = 2
        End Enum

        Public Enum ItemActivering
            MuisDubbelClick = 0
            MuisEnkelClick = 1
        End Enum

        Public Event PadVeranderd(ByVal pad As String)
        Public Event GeselecteerdItem(ByVal item As String)
        Public Event ActiveerBestand(ByVal bestand As String)

#Region " Variabelen "
        ''' <summary>
        ''' Only the folder icon is ever put in the image lists, so it is always at index 0; files
        ''' get no image index.
        ''' </summary>
        Private Const MapIndex As Integer = 0
        Private _pad As String = ""
        ''' <summary>
        ''' "*" matches every file name through Like, so all files show until Filter is set.
        ''' </summary>
        Private _filter() As String = New String() {"*"}
        Private _mapgroot As System.Drawing.Image
        Private _mapklein As System.Drawing.Image
        Private _weergave As WeergaveType = WeergaveType.Kleinikonen
        Private _activering As ItemActivering = ItemActivering.MuisDubbelClick
        Private _omhoogknop As Boolean = True
        Private ilKlein As New System.Windows.Forms.ImageList
        Private ilGroot As New System.Windows.Forms.ImageList
#End Region

        Public Sub New()
            MyBase.New()
            MultiSelect = False
            HideSelection = False
            ilKlein.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
            ilKlein.ImageSize = New System.Drawing.Size(16, 16)
            ilGroot.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
            ilGroot.ImageSize = New System.Drawing.Size(32, 32)
            ' Both icon properties are still Nothing here, so both image lists start empty.
            VulIconen()
            SmallImageList = ilKlein
            LargeImageList = ilGroot
            ' Set directly on the base so the initial View and Activation agree with the defaults
            ' of _weergave and _activering.
            MyBase.View = System.Windows.Forms.View.SmallIcon
            MyBase.Activation = System.Windows.Forms.ItemActivation.Standard
        End Sub

#Region " Eigenschappen "
        ''' <summary>
        ''' Bestandspatronen zoals "*.mp3"; instellen leest de open map opnieuw in.
        ''' </summary>
        Public Property Filter() As String()
            Get
                Return _filter
            End Get
            Set(ByVal Value As String())
                _filter = Value
                ' Only re-reads when a folder is open; before openmap, _pad is "" and reading it
                ' would fail.
                If _pad <> "" Then Vernieuw()
            End Set
        End Property

        Public Property MapIcoonGroot() As System.Drawing.Image
            Get
                Return _mapgroot
            End Get
            Set(ByVal Value As System.Drawing.Image)
                _mapgroot = Value
                ' Rebuilds both lists; folder items keep index 0, so they show the new image.
                VulIconen()
            End Set
        End Property

        Public Property MapIcoonKlein() As System.Drawing.Image
            Get
                Return _mapklein
            End Get
            Set(ByVal Value As System.Drawing.Image)
                _mapklein = Value
                VulIconen()
            End Set
        End Property

        Public Property Weergave() As WeergaveType
            Get
                Return _weergave
            End Get
            Set(ByVal Value As WeergaveType)
                _weergave = Value
                ' Any value besides the two named ones, including an out-of-range number from the
                ' registry, shows small icons while _weergave keeps the raw value.
                Select Case Value
                    Case WeergaveType.GrooteIconen : MyBase.View = System.Windows.Forms.View.LargeIcon
                    Case WeergaveType.Lijststijl : MyBase.View = System.Windows.Forms.View.List
                    Case Else : MyBase.View = System.Windows.Forms.View.SmallIcon
                End Select
            End Set
        End Property

        Public Property Activering() As ItemActivering
            Get
                Return _activering
            End Get
            Set(ByVal Value As ItemActivering)
                _activering = Value
                If Value = ItemActivering.MuisEnkelClick Then
                    ' OneClick makes a single click raise OnItemActivate, which opens the folder
                    ' or raises ActiveerBestand.
                    MyBase.Activation = System.Windows.Forms.ItemActivation.OneClick
                Else
                    MyBase.Activation = System.Windows.Forms.ItemActivation.Standard
                End If
            End Set
        End Property

        ''' <summary>
        ''' Toont bovenaan een ".."-item naar de bovenliggende map.
        ''' </summary>
        Public Property OmhoogKnop() As Boolean
            Get
                Return _omhoogknop
            End Get
            Set(ByVal Value As Boolean)
                _omhoogknop = Value
                If _pad <> "" Then Vernieuw()
            End Set
        End Property

        ''' <summary>
        ''' Het item onder de muis wordt geselecteerd.
        ''' </summary>
        Public Property SelecteerAaangewezen() As Boolean
            Get
                Return HoverSelection
            End Get
            Set(ByVal Value As Boolean)
                HoverSelection = Value
            End Set
        End Property

        ''' <summary>
        ''' De open map.
        ''' </summary>
        Public ReadOnly Property pad() As String
            Get
                Return _pad
            End Get
        End Property

        ''' <summary>
        ''' True in de hoofdmap van het bestandssysteem of station: omhoog kan niet verder.
        ''' </summary>
        Public ReadOnly Property HoogsteNiveau() As Boolean
            Get
                ' No open folder counts as the top, so omhoog does nothing and Vernieuw adds no
                ' ".." item.
                If _pad = "" Then Return True
                ' GetParent gives Nothing only for a root such as "C:\" or "/".
                Return IO.Directory.GetParent(_pad) Is Nothing
            End Get
        End Property

        Public ReadOnly Property selectie() As Boolean
            Get
                Return SelectedItems.Count > 0
            End Get
        End Property
#End Region

#Region " Procedures en Functies "
        ''' <summary>
        ''' Opent een map; een pad dat geen bestaande map is wordt genegeerd.
        ''' </summary>
        Public Sub openmap(ByVal pad As String)
            ' A missing or empty path changes nothing and raises no event.
            If pad = "" OrElse Not IO.Directory.Exists(pad) Then Exit Sub
            ' A relative path is made absolute against the current directory.
            Dim p As String = IO.Path.GetFullPath(pad)
            ' Afsluitend scheidingsteken weg, behalve bij de hoofdmap ("/" of "C:\").
            Dim wortel As String = IO.Path.GetPathRoot(p)
            ' For example "C:\muziek\" becomes "C:\muziek" while "C:\" stays; with the trailing
            ' separator, GetParent would return the same folder, and omhoog and ".." would not go
            ' up.
            If p.Length > wortel.Length Then p = p.TrimEnd(IO.Path.DirectorySeparatorChar, IO.Path.AltDirectorySeparatorChar)
            _pad = p
            Vernieuw()
            ' Raised after the list is refilled, so handlers already see the new items.
            RaiseEvent PadVeranderd(_pad)
        End Sub

        ''' <summary>
        ''' Naar de bovenliggende map.
        ''' </summary>
        Public Sub omhoog()
            If HoogsteNiveau Then Exit Sub
            ' Goes through openmap so the parent is normalized and PadVeranderd is raised.
            openmap(IO.Directory.GetParent(_pad).FullName)
        End Sub

        Public Sub ActiveerGeselecteerd()
            ' MultiSelect is False, so index 0 is the only selected item.
            If SelectedItems.Count > 0 Then Activeer(SelectedItems(0))
        End Sub

        Private Sub Activeer(ByVal item As System.Windows.Forms.ListViewItem)
            ' Tag holds the full path set in Vernieuw; for ".." it is the parent folder.
            Dim volledig As String = CStr(item.Tag)
            ' The check runs against the file system at activation time, so anything that is not
            ' an existing folder at that moment is reported as a file.
            If IO.Directory.Exists(volledig) Then
                openmap(volledig)
            Else
                RaiseEvent ActiveerBestand(volledig)
            End If
        End Sub

        ''' <summary>
        ''' Leest de open map opnieuw in: ".." (als OmhoogKnop), de submappen, dan de bestanden die
        ''' op een van de patronen passen. Patronen gelden zonder hoofdlettergevoeligheid, zoals op
        ''' Windows.
        ''' </summary>
        Private Sub Vernieuw()
            Dim mappen() As String
            Dim bestanden() As String
            Try
                ' Only a denied folder is caught and then listed as empty, still with ".."; other
                ' exceptions pass to the caller with the old items untouched.
                mappen = IO.Directory.GetDirectories(_pad)
                bestanden = IO.Directory.GetFiles(_pad)
            Catch ex As UnauthorizedAccessException
                mappen = New String() {}
                bestanden = New String() {}
            End Try
            ' Case is ignored with the current culture, so "b.mp3" and "B.mp3" sort next to each
            ' other.
            Array.Sort(mappen, StringComparer.CurrentCultureIgnoreCase)
            Array.Sort(bestanden, StringComparer.CurrentCultureIgnoreCase)

            ' Redraw is held back while the list is cleared and filled.
            BeginUpdate()
            Items.Clear()
            If _omhoogknop AndAlso Not HoogsteNiveau Then
                ' ".." gets the folder icon and a directory Tag, so activating it opens the parent
                ' like any folder.
                Dim op As New System.Windows.Forms.ListViewItem("..", MapIndex)
                op.Tag = IO.Directory.GetParent(_pad).FullName
                Items.Add(op)
            End If
            For Each m As String In mappen
                Dim naam As String = IO.Path.GetFileName(m)
                Dim it As New System.Windows.Forms.ListViewItem(naam, MapIndex)
                ' Combining with _pad instead of using m keeps the normalized form of the open
                ' folder.
                it.Tag = IO.Path.Combine(_pad, naam)
                Items.Add(it)
            Next
            For Each b As String In bestanden
                Dim naam As String = IO.Path.GetFileName(b)
                If PastOpFilter(naam) Then
                    ' No image index, so files show without an icon.
                    Dim it As New System.Windows.Forms.ListViewItem(naam)
                    it.Tag = IO.Path.Combine(_pad, naam)
                    Items.Add(it)
                End If
            Next
            EndUpdate()
        End Sub

        Private Function PastOpFilter(ByVal naam As String) As Boolean
            ' A Nothing filter, like an empty array, hides every file while folders are still
            ' listed.
            If _filter Is Nothing Then Return False
            For Each f As String In _filter
                ' Both sides are lowered, so "Song.Mp3" matches "*.MP3"; Like also treats ?, # and
                ' [ ] as patterns.
                If LCase(naam) Like LCase(f) Then Return True
            Next
            Return False
        End Function

        ''' <summary>
        ''' Vult de beeldlijsten met het mapicoon; bestanden krijgen geen icoon.
        ''' </summary>
        Private Sub VulIconen()
            ' Cleared first so a new image replaces the old one at index 0 instead of being
            ' appended.
            ilKlein.Images.Clear()
            ilGroot.Images.Clear()
            If _mapklein IsNot Nothing Then ilKlein.Images.Add(_mapklein)
            If _mapgroot IsNot Nothing Then ilGroot.Images.Add(_mapgroot)
        End Sub

        Protected Overrides Sub OnItemActivate(ByVal e As System.EventArgs)
            MyBase.OnItemActivate(e)
            ' Fires on a double or a single click depending on Activation, and acts on the
            ' selected item.
            ActiveerGeselecteerd()
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As System.EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            ' The full path from Tag is sent, also for ".."; clearing the selection raises nothing
            ' because the count is 0.
            If SelectedItems.Count > 0 Then RaiseEvent GeselecteerdItem(CStr(SelectedItems(0).Tag))
        End Sub
#End Region

    End Class

End Namespace
