''' <summary>
''' Sends a now-playing line to the first top-level window of class MsnMsgrUIManager as a
''' WM_COPYDATA message, or clears it. Both public methods go through StuurInfo. StuurInfo joins a
''' show flag, a format pattern, artist, title and a content id into one string. It pins that string
''' and the COPYDATASTRUCT with VarPtr so their addresses stay fixed while the message is sent.
''' </summary>
Public Class MSNMuziekInfo
    Private Const WM_COPYDATA As Short = &H4A
    Private Structure COPYDATASTRUCT
        Dim dwData As IntPtr
        Dim cbData As Integer
        Dim lpData As IntPtr
    End Structure
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal Hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (<MarshalAs(UnmanagedType.LPStr)> ByVal lpClassName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpWindowName As String) As IntPtr
    Private Declare Function FindWindowEx Lib "user32" Alias "FindWindowExA" (ByVal hWnd1 As IntPtr, ByVal hWnd2 As IntPtr, <MarshalAs(UnmanagedType.LPStr)> ByVal lpsz1 As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpsz2 As String) As IntPtr
    ''' <summary>
    ''' o stays pinned, and so at this address, until the caller frees h.
    ''' </summary>
    Public Function VarPtr(ByVal o As Object, ByRef h As System.Runtime.InteropServices.GCHandle) As IntPtr
        h = System.Runtime.InteropServices.GCHandle.Alloc(o, Runtime.InteropServices.GCHandleType.Pinned)
        Return h.AddrOfPinnedObject
    End Function
    Public Sub wisMuziekInfo()
        StuurInfo("", "", "", Nothing, "{0} - {1}", False)
    End Sub
    Public Sub ZetMuziekInfo(ByRef artiest As String, ByRef titel As String)
        StuurInfo(artiest, titel, "")
    End Sub
    Private Sub StuurInfo(ByRef r_sArtiest As String, ByRef r_sTitel As String, ByRef r_sAlbum As String, Optional ByRef r_sWMContentID As String = Nothing, Optional ByRef r_sFormat As String = "{0} - {1}", Optional ByRef r_bShow As Boolean = True)
        Dim hwndMsgrUIManager As IntPtr
        Dim cds As COPYDATASTRUCT
        Dim str As String
        Dim hStr, hCds As System.Runtime.InteropServices.GCHandle


        ' CInt(True) is -1 in Visual Basic, so Math.Abs gives 1 for a shown entry and 0 for the
        ' False that wisMuziekInfo passes. A Nothing content id joins as an empty piece.
        str = "\0Music\0" & Math.Abs(CInt(r_bShow)) & "\0" & r_sFormat & "\0" & r_sArtiest & "\0" & r_sTitel & "\0\0" & r_sWMContentID & "\0" & vbNullChar

        cds.dwData = New IntPtr(&H547)
        cds.lpData = VarPtr(str, hStr)
        ' NumChars * 2 
        cds.cbData = Len(str) * 2

        ' The search starts after hwndMsgrUIManager, which is zero on entry, so only the first
        ' window of the class is reached before Exit Do. If no window is found, nothing is sent
        ' and hCds is never allocated, which is why it is freed only inside the If.
        Do
            hwndMsgrUIManager = FindWindowEx(IntPtr.Zero, hwndMsgrUIManager, "MsnMsgrUIManager", vbNullString)

            If hwndMsgrUIManager <> IntPtr.Zero Then
                ' SendMessage returns only after the receiver has handled the message, so the
                ' structure can be unpinned straight after it.
                SendMessage(hwndMsgrUIManager, WM_COPYDATA, IntPtr.Zero, VarPtr(cds, hCds))
                hCds.Free()
                Exit Do
            End If
        Loop While hwndMsgrUIManager <> IntPtr.Zero
        ' The text is let go only now, after Messenger has read it.
        hStr.Free()
    End Sub
End Class
