' Stands in for the DriveListBox, DirListBox and FileListBox of Microsoft.VisualBasic.Compatibility.VB6
' (the VB6 file-system controls), with only the members the player's explorer tab uses.
Namespace Microsoft.VisualBasic.Compatibility.VB6

    Friend Module Paden
        ' Full path of an existing folder, without a trailing separator except at a root.
        ' A folder that does not exist throws DirectoryNotFoundException.
        Function Bestaand(ByVal map As String) As String
            Dim vol As String = IO.Path.GetFullPath(map)
            If Not Directory.Exists(vol) Then Throw New DirectoryNotFoundException("Path not found: " & map)
            If vol.Length > IO.Path.GetPathRoot(vol).Length Then vol = vol.TrimEnd(IO.Path.DirectorySeparatorChar)
            Return vol
        End Function

        Function Verborgen(ByVal pad As String) As Boolean
            Return (File.GetAttributes(pad) And FileAttributes.Hidden) = FileAttributes.Hidden
        End Function
    End Module

    ' The files of one folder (Path) whose names match Pattern ("*.mp3;*.wma"), names only, sorted.
    Public Class FileListBox
        Inherits ListBox

        Private mPath As String = Bestaand(Directory.GetCurrentDirectory())
        Private mPattern As String = "*.*"

        Public Sub New()
            Vul()
        End Sub

        Public Property Path() As String
            Get
                Return mPath
            End Get
            Set(ByVal value As String)
                mPath = Bestaand(value)
                Vul()
            End Set
        End Property

        Public Property Pattern() As String
            Get
                Return mPattern
            End Get
            Set(ByVal value As String)
                mPattern = value
                Vul()
            End Set
        End Property

        ' The selected file's name, "" when nothing is selected.
        Public ReadOnly Property FileName() As String
            Get
                If SelectedIndex < 0 Then Return ""
                Return CStr(Items(SelectedIndex))
            End Get
        End Property

        Private Sub Vul()
            ' Matching ignores case, as on Windows; "*.*" matches every name.
            Dim patronen As New List(Of String)
            For Each p As String In mPattern.Split(";"c)
                p = p.Trim().ToLowerInvariant()
                If p = "*.*" Then p = "*"
                If p <> "" Then patronen.Add(p)
            Next
            Dim namen As New List(Of String)
            For Each f As String In Directory.GetFiles(mPath)
                If Verborgen(f) Then Continue For
                Dim naam As String = IO.Path.GetFileName(f)
                For Each p As String In patronen
                    If naam.ToLowerInvariant() Like p Then
                        namen.Add(naam)
                        Exit For
                    End If
                Next
            Next
            namen.Sort(StringComparer.OrdinalIgnoreCase)
            Dim gekozen As Boolean = SelectedIndex >= 0
            BeginUpdate()
            Items.Clear()
            Items.AddRange(namen.ToArray())
            EndUpdate()
            ' A refill drops the selection; the form is told, as a ListBox tells it of a new selection.
            If gekozen Then OnSelectedIndexChanged(EventArgs.Empty)
        End Sub
    End Class

    ' The subfolders of Path, with ".." first to go up. Double-clicking an entry opens it;
    ' every change of Path raises Change.
    Public Class DirListBox
        Inherits ListBox

        Public Event Change As EventHandler

        Private mPath As String

        Public Sub New()
            Dim map As String = Bestaand(Directory.GetCurrentDirectory())
            Vul(map)
            mPath = map
        End Sub

        Public Property Path() As String
            Get
                Return mPath
            End Get
            Set(ByVal value As String)
                Dim map As String = Bestaand(value)
                Vul(map)
                Dim oud As String = mPath
                mPath = map
                If map <> oud Then RaiseEvent Change(Me, EventArgs.Empty)
            End Set
        End Property

        Private Sub Vul(ByVal map As String)
            Dim namen As New List(Of String)
            For Each d As String In Directory.GetDirectories(map)
                If Not Verborgen(d) Then namen.Add(IO.Path.GetFileName(d))
            Next
            namen.Sort(StringComparer.OrdinalIgnoreCase)
            If Directory.GetParent(map) IsNot Nothing Then namen.Insert(0, "..")
            BeginUpdate()
            Items.Clear()
            Items.AddRange(namen.ToArray())
            EndUpdate()
        End Sub

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            MyBase.OnDoubleClick(e)
            If SelectedIndex < 0 Then Return
            Dim naam As String = CStr(Items(SelectedIndex))
            Try
                If naam = ".." Then
                    Path = Directory.GetParent(mPath).FullName
                Else
                    Path = IO.Path.Combine(mPath, naam)
                End If
            Catch ex As UnauthorizedAccessException
                ' A folder that cannot be read is not opened.
            End Try
        End Sub
    End Class

    ' This machine's drives: the drive letters on Windows, the ready fixed, removable, cdrom and
    ' network mounts elsewhere. Drive gives the folder last set on the selected drive, or the
    ' root of a drive the user picked.
    Public Class DriveListBox
        Inherits ComboBox

        Private mMap As String

        Public Sub New()
            DropDownStyle = ComboBoxStyle.DropDownList
            Dim windows As Boolean = (IO.Path.DirectorySeparatorChar = "\"c)
            For Each d As DriveInfo In DriveInfo.GetDrives()
                If windows OrElse (d.IsReady AndAlso (d.DriveType = DriveType.Fixed OrElse d.DriveType = DriveType.Removable OrElse d.DriveType = DriveType.CDRom OrElse d.DriveType = DriveType.Network)) Then
                    Items.Add(d.Name)
                End If
            Next
            ' No form handler is attached yet, so selecting here reaches nobody.
            Drive = Directory.GetCurrentDirectory()
        End Sub

        Public Property Drive() As String
            Get
                If SelectedIndex < 0 Then Return ""
                If mMap IsNot Nothing AndAlso StationVan(mMap) = SelectedIndex Then Return mMap
                Return CStr(Items(SelectedIndex))
            End Get
            Set(ByVal value As String)
                Dim i As Integer = StationVan(value)
                If i < 0 Then Throw New IOException("Device unavailable: " & value)
                mMap = value
                SelectedIndex = i
            End Set
        End Property

        ' Index of the drive whose root is the longest one that holds map, -1 when none does.
        Private Function StationVan(ByVal map As String) As Integer
            Dim sep As Char = IO.Path.DirectorySeparatorChar
            Dim vgl As StringComparison = If(sep = "\"c, StringComparison.OrdinalIgnoreCase, StringComparison.Ordinal)
            Dim beste As Integer = -1
            Dim lengte As Integer = -1
            For i As Integer = 0 To Items.Count - 1
                Dim kern As String = CStr(Items(i)).TrimEnd(sep)
                If (map.Equals(kern, vgl) OrElse map.StartsWith(kern & sep, vgl)) AndAlso kern.Length > lengte Then
                    beste = i
                    lengte = kern.Length
                End If
            Next
            Return beste
        End Function
    End Class

End Namespace
