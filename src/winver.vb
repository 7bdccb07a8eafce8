''' <summary>
''' Builds a readable Windows name from Environment.OSVersion by choosing first on platform and then
''' on the major.minor text, and can append the build number or return only the version.
''' </summary>
Module winver
    Public Function WindowsVersie(Optional ByVal buildnummer As Boolean = False, Optional ByVal alleenversie As Boolean = False) As String
        Dim win As String
        ' Major and minor only, e.g. "5.1" on XP or "4.10" on 98 (its minor number is 10).
        ' alleenversie returns just this.
        Dim versie As String = Environment.OSVersion.Version.Major & "." & Environment.OSVersion.Version.Minor
        Dim build As String = Environment.OSVersion.Version.Build
        If alleenversie Then
            Return versie
        End If
        Select Case Environment.OSVersion.Platform
            Case PlatformID.Win32Windows
                ' The version is matched as text, so minor 10 must appear as "4.10".
                Select Case versie
                    Case "4.0"
                        win = "Windows 95"
                    Case "4.10"
                        ' On 4.10, build 2222 names the SE edition; any other build gives plain
                        ' Windows 98.
                        If build = "2222" Then
                            win = "Windows 98 SE"
                        Else
                            win = "Windows 98"
                        End If
                    Case "4.90"
                        win = "Windows ME"
                    Case Else
                        win = "Windows 9x (" & versie & ")"
                End Select
            ' NT versions other than 5.0–5.2 are named by their number, like unknown 9x versions.
            Case PlatformID.Win32NT
                Select Case versie
                    Case "5.0"
                        win = "Windows 2000"
                    Case "5.1"
                        win = "Windows XP"
                    Case "5.2"
                        win = "Windows 2003"
                    Case Else
                        win = "Windows NT (" & versie & ")"
                End Select
        End Select
        ' The build is joined after one space, e.g. 4.10 with build 2222 gives "Windows 98 SE
        ' 2222".
        If buildnummer Then
            Return win & " " & build
        Else
            Return win
        End If
    End Function
End Module
