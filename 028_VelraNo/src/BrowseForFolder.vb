Imports System.Security.Permissions
Imports System.Runtime.InteropServices

''' <summary>
''' Wraps the shell's SHBrowseForFolder so the dialog opens with a chosen folder already
''' selected. It returns a file-system path, or String.Empty when none is picked.
''' </summary>
Friend Class BrowseForFolder

    Sub New()
    End Sub

    'following used to prevent .Net from using code links
    <SecurityPermission(SecurityAction.LinkDemand, Flags:=SecurityPermissionFlag.UnmanagedCode)> _
    Public Function SelectFolder(ByVal caption As String, ByVal initialPath As String, ByVal parentHandle As IntPtr) As String

        'pidlRet holds the pointer returned by SHBrowseForFolder as it allocates the ITEMIDLIST object returned when the user selects a directory.
        'pszPath is used to receive the output of SHGetPathFromIDList() to translate the pidl to an actual path
        Dim pidlRet As IntPtr = IntPtr.Zero, pszPath As IntPtr = Marshal.AllocHGlobal(260 * Marshal.SystemDefaultCharSize)

        ' pszPath holds 260 characters (MAX_PATH). With a 2-byte system char size that is 520
        ' bytes, which fits the Unicode SHGetPathFromIDList declared below.
        Dim bi As New BROWSEINFO
        With bi
            .hwndOwner = parentHandle
            .pidlRoot = IntPtr.Zero
            .lpszTitle = caption
            .ulFlags = BIF_RETURNONLYFSDIRS
            ' bi keeps the delegate referenced for the whole blocking call, so it cannot be
            ' collected while the dialog still calls back.
            .lpfn = AddressOf OnBrowseEvent
            ' The initial path is copied to unmanaged memory and reaches the callback as
            ' lpData. It must stay allocated until SHBrowseForFolder returns, so it is freed
            ' only in Finally.
            .lParam = Marshal.StringToHGlobalAuto(initialPath)
        End With

        Try
            ' Blocks until the dialog closes. On cancel the result is IntPtr.Zero, so the path
            ' lookup fails and String.Empty is returned. A selection with no file-system path
            ' also gives String.Empty.
            pidlRet = SHBrowseForFolder(bi)
            If SHGetPathFromIDList(pidlRet, pszPath) Then ' true on success, false otherwise - check should be performed
                Return Marshal.PtrToStringAuto(pszPath)
            Else
                Return String.Empty
            End If
        Finally
            ' The shell allocates the returned pidl with the COM task allocator, so it is
            ' released with FreeCoTaskMem. Freeing IntPtr.Zero after a cancel does nothing.
            Marshal.FreeCoTaskMem(pidlRet)
            Marshal.FreeHGlobal(bi.lParam)
            Marshal.FreeHGlobal(pszPath)
        End Try
    End Function

    'declarations for SHBrowseForFolder() callback ability
    Private Delegate Function BrowseCallBackProc(ByVal hwnd As IntPtr, ByVal msg As Integer, ByVal lp As IntPtr,
        ByVal wp As IntPtr) As Integer
    Private Const WM_USER As Integer = &H400 'not to be confused with &HFFFF
    ''' <summary>
    ''' Worked values: BFFM_SETSELECTIONW is &amp;H400 + 103 = &amp;H467, and
    ''' BFFM_SETSTATUSTEXTW is &amp;H400 + 104 = &amp;H468.
    ''' </summary>
    Private Const BFFM_INITIALIZED As Integer = 1, BFFM_SELCHANGED As Integer = 2, BFFM_VALIDATEFAILEDA As Integer = 3,
        BFFM_VALIDATEFAILEDW As Integer = 4, BFFM_IUNKNOWN As Integer = 5, BFFM_SETSTATUSTEXTA As Integer = WM_USER + 100,
        BFFM_ENABLEOK As Integer = WM_USER + 101, BFFM_SETSELECTIONA As Integer = WM_USER + 102, BFFM_SETSELECTIONW As Integer = WM_USER + 103,
        BFFM_SETSTATUSTEXTW As Integer = WM_USER + 104, BFFM_SETOKTEXT As Integer = WM_USER + 105, BFFM_SETEXPANDED As Integer = WM_USER + 106

    ' Browsing for directory.
    Private BIF_RETURNONLYFSDIRS As UInt32 = &H1 ' For finding a folder to start document searching
    Private BIF_DONTGOBELOWDOMAIN As UInt32 = &H2 'For starting the Find Computer
    Private BIF_STATUSTEXT As UInt32 = &H4
    Private BIF_RETURNFSANCESTORS As UInt32 = &H8
    Private BIF_EDITBOX As UInt32 = &H10 ' not documented yet...
    Private BIF_VALIDATE As UInt32 = &H20 ' insist on valid result (or CANCEL)
    Private BIF_NEWDIALOGSTYLE As UInt32 = &H40 ' Use the new vista folder dialog
    Private BIF_USENEWUI As UInt32 = (&H40 + &H10) ' not documented yet...
    Private BIF_BROWSEINCLUDEURLS As UInt32 = &H80 ' not documented yet...
    Private BIF_UAHINT As UInt32 = &H100 ' not documented yet...
    Private BIF_NONEWFOLDERBUTTON As UInt32 = &H200 ' Do not add the "New Folder" button to the dialog. Only applicable with BIF_NEWDIALOGSTYLE.
    Private BIF_NOTRANSLATETARGETS As UInt32 = &H400 ' not documented yet...
    Private BIF_BROWSEFORCOMPUTER As UInt32 = &H1000 ' Browsing for Computers.
    Private BIF_BROWSEFORPRINTER As UInt32 = &H2000 ' Browsing for Printers
    Private BIF_BROWSEINCLUDEFILES As UInt32 = &H4000 ' Browsing for Everything
    Private BIF_SHAREABLE As UInt32 = &H8000 ' sharable resources (remote shares)

    ''' <summary>
    ''' Field order and types mirror the Win32 BROWSEINFO layout that SHBrowseForFolder reads.
    ''' Reordering or retyping a field shifts every later one.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Private Structure BROWSEINFO
        Public hwndOwner As IntPtr
        Public pidlRoot As IntPtr
        Public pszDisplayName As String 'this has to be a String instead of an IntPtr because of implicit marshaling of CalBack messages
        Public lpszTitle As String 'this has to be a String because of ... see above
        Public ulFlags As UInt32
        Public lpfn As BrowseCallBackProc
        Public lParam As IntPtr 'apparently can be a String, but marshaling must be set up manually
        Public iImage As Integer
    End Structure

    ' returns the pidl of the selected directory, if any... pidl types must be used to access the returned folder
    <DllImport("shell32.dll")> _
     Private Shared Function SHBrowseForFolder(ByRef lpbi As BROWSEINFO) As IntPtr
    End Function

    ' Translates a pidl (Pointer to an Item IDentifier List) to an actual readable path.
    <DllImport("shell32.dll", CharSet:=CharSet.Unicode)> _
    Private Shared Function SHGetPathFromIDList(ByVal pidl As IntPtr, ByVal pszPath As IntPtr) As Boolean
    End Function

    <DllImport("user32.dll")> _
    Private Shared Function SendMessage(ByVal hWnd As HandleRef, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As IntPtr
    End Function

    <DllImport("user32.dll", CharSet:=CharSet.Auto)> _
    Private Shared Function SendMessage(ByVal hWnd As HandleRef, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As String) As IntPtr
    End Function

    ''' <summary>
    ''' Runs on the dialog's thread for each notification. lpData is bi.lParam, and lp carries
    ''' the message's own data, such as the new selection's pidl on BFFM_SELCHANGED. Always
    ''' returns 0.
    ''' </summary>
    Private Function OnBrowseEvent(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal lp As IntPtr, ByVal lpData As IntPtr) As Integer
        Select Case msg
            ' wParam 1 tells the dialog that lpData is a path string rather than a pidl. The W
            ' message reads it as Unicode, which StringToHGlobalAuto produces on Windows
            ' NT-based systems.
            Case BrowseForFolder.BFFM_INITIALIZED
                'set the initial selected folder (parameter lParam in SHBrowsefolder is the initial path)
                SendMessage(New HandleRef(Nothing, hWnd), BrowseForFolder.BFFM_SETSELECTIONW, 1, lpData)
            Case BrowseForFolder.BFFM_SELCHANGED
                ' to monitor the changing of the selected folder
                Dim path As IntPtr = Marshal.AllocHGlobal(260 * Marshal.SystemDefaultCharSize)
                ' Translated the folder from an ITEMIDLIST to an actual path.
                If (SHGetPathFromIDList(lp, path)) Then
                    'Sends the corresponding message to the dialog's window.
                    SendMessage(New HandleRef(Nothing, hWnd), BrowseForFolder.BFFM_SETSTATUSTEXTW, 0, path)
                End If
                ' A fresh buffer is allocated per selection change, so it is freed here to
                ' keep repeated changes from accumulating memory.
                Marshal.FreeHGlobal(path)
        End Select
        Return 0
    End Function
End Class
