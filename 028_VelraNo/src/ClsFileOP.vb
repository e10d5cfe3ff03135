' Drives the Windows shell's SHFileOperationW to move, copy, delete or rename files. A caller
' fills parallel source and destination lists, sets the option properties, and then calls one of
' the operation methods. Each of those methods goes through DoOperation, which turns the options
' into shell flags, joins each list into one NUL-separated string and makes the native call. The
' lists and options stay on the instance after the call, so reusing it needs ClearFiles first, or
' the old entries are processed again.
Option Strict On
Option Explicit On
' Encapsulates file operations to the shell
''' <summary>
''' Builds source and destination lists and runs one shell operation over them. Options start at the
''' defaults set in Class_Initialize_Renamed.
''' </summary>
Public Class ClsFileOP

    ''' <summary>
    ''' Field order and sizes mirror the native structure that SHFileOperationW reads. Reordering or
    ''' resizing a field shifts every field after it. The strings go as UTF-16, which keeps every
    ''' name of a NUL-separated list.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, CharSet:=System.Runtime.InteropServices.CharSet.Unicode)>
    Private Structure SHFILEOPSTRUCT

        Dim hwnd As IntPtr
        Dim wFunc As Integer
        Dim pFrom As String
        Dim pTo As String
        Dim fFlags As Short
        ''' <summary>
        ''' Set by the shell when the user cancels part of the operation; DoOperation reads it after
        ''' the call.
        ''' </summary>
        Dim fAnyOperationsAborted As Boolean
        Dim hNameMappings As Integer
        Dim lpszProgressTitle As String

    End Structure

    ' Function Code constants
    Private Const FO_MOVE As Short = &H1S
    Private Const FO_COPY As Short = &H2S
    Private Const FO_DELETE As Short = &H3S
    Private Const FO_RENAME As Short = &H4S

    ' Control flags for shell file operation
    Private Const FOF_MULTIDESTFILES As Short = &H1S
    Private Const FOF_SILENT As Short = &H4S
    Private Const FOF_RENAMEONCOLLISION As Short = &H8S
    Private Const FOF_NOCONFIRMATION As Short = &H10S
    Private Const FOF_WANTMAPPINGHANDLE As Short = &H20S
    Private Const FOF_ALLOWUNDO As Short = &H40S
    Private Const FOF_FILESONLY As Short = &H80S
    Private Const FOF_SIMPLEPROGRESS As Short = &H100S
    Private Const FOF_NOCONFIRMMKDIR As Short = &H200S

    ' Default class option values
    Private Const DEFAULT_ALLOWUNDO As Boolean = False
    Private Const DEFAULT_CONFIRMMAKEDIR As Boolean = True
    Private Const DEFAULT_CONFIRMOPERATION As Boolean = True
    Private Const DEFAULT_CUSTOMTEXT As String = ""
    Private Const DEFAULT_INCLUDEDIRECTORIES As Boolean = True
    ''' <summary>
    ''' A field rather than a Const because an IntPtr cannot be a constant; zero means the shell
    ''' dialogs have no owner window.
    ''' </summary>
    Private DEFAULT_PARENTWND As System.IntPtr = System.IntPtr.Zero
    Private Const DEFAULT_RENAMEONCOLLISION As Boolean = False
    Private Const DEFAULT_SILENTMODE As Boolean = False

    ' Class options
    Private m_bAllowUndo As Boolean
    Private m_bConfirmMakeDir As Boolean
    Private m_bConfirmOperation As Boolean
    Private m_sCustomText As String
    Private m_bIncludeDirectories As Boolean
    Private m_hParentWnd As System.IntPtr
    Private m_bRenameOnCollision As Boolean
    Private m_bSilentMode As Boolean

    ' File list storage items
    Private m_SourceFiles As New List(Of String)
    ''' <summary>
    ''' Entry n here pairs with entry n of m_SourceFiles when there are two or more destinations;
    ''' AddFiles keeps both lists the same length.
    ''' </summary>
    Private m_DestFiles As New List(Of String)

    ' Shell API definition
    Private Declare Unicode Function SHFileOperation Lib "shell32.dll" Alias _
"SHFileOperationW" (ByRef lpFileOp As SHFILEOPSTRUCT) As Integer

    ''' <summary>
    ''' Loads the defaults. With them DoOperation sends no option flags, so the shell shows its
    ''' usual confirmations and progress.
    ''' </summary>
    Public Sub New()

        Class_Initialize_Renamed()

    End Sub

    ''' <summary>
    ''' True adds FOF_ALLOWUNDO, which keeps undo information, for example sending deleted items to
    ''' the Recycle Bin.
    ''' </summary>
    Public Property AllowUndo() As Boolean
        Get
            AllowUndo = m_bAllowUndo
        End Get

        Set(ByVal Value As Boolean)
            m_bAllowUndo = Value
        End Set
    End Property

    ''' <summary>
    ''' False adds FOF_NOCONFIRMMKDIR, so folders the operation needs are created without asking.
    ''' </summary>
    Public Property ConfirmMakeDir() As Boolean
        Get
            ConfirmMakeDir = m_bConfirmMakeDir
        End Get

        Set(ByVal Value As Boolean)
            m_bConfirmMakeDir = Value
        End Set
    End Property

    ''' <summary>
    ''' False adds FOF_NOCONFIRMATION, so the shell answers its own prompts with yes to all.
    ''' </summary>
    Public Property ConfirmOperation() As Boolean
        Get
            ConfirmOperation = m_bConfirmOperation
        End Get

        Set(ByVal Value As Boolean)
            m_bConfirmOperation = Value
        End Set
    End Property

    ''' <summary>
    ''' A non-empty value becomes the progress title and also turns on FOF_SIMPLEPROGRESS.
    ''' </summary>
    Public Property CustomText() As String
        Get
            CustomText = m_sCustomText
        End Get

        Set(ByVal Value As String)
            m_sCustomText = Value
        End Set
    End Property

    ''' <summary>
    ''' False adds FOF_FILESONLY, which limits wildcard matches to files.
    ''' </summary>
    Public Property IncludeDirectories() As Boolean
        Get
            IncludeDirectories = m_bIncludeDirectories
        End Get

        Set(ByVal Value As Boolean)
            m_bIncludeDirectories = Value
        End Set
    End Property

    ''' <summary>
    ''' Window handle that owns the shell's dialogs.
    ''' </summary>
    Public Property ParentWnd() As System.IntPtr
        Get
            ParentWnd = m_hParentWnd
        End Get

        Set(ByVal Value As IntPtr)
            m_hParentWnd = Value
        End Set
    End Property

    ''' <summary>
    ''' True adds FOF_RENAMEONCOLLISION, which gives a new name to an item whose destination name is
    ''' already taken.
    ''' </summary>
    Public Property RenameOnCollision() As Boolean
        Get
            RenameOnCollision = m_bRenameOnCollision
        End Get

        Set(ByVal Value As Boolean)
            m_bRenameOnCollision = Value
        End Set
    End Property

    ''' <summary>
    ''' True adds FOF_SILENT, which hides the progress dialog.
    ''' </summary>
    Public Property SilentMode() As Boolean
        Get
            SilentMode = m_bSilentMode
        End Get

        Set(ByVal Value As Boolean)
            m_bSilentMode = Value
        End Set
    End Property

    Public Function MoveFiles() As Boolean
        Dim eFuncCode As Short
        eFuncCode = FO_MOVE
        MoveFiles = DoOperation(eFuncCode)
    End Function

    Public Function CopyFiles() As Boolean
        Dim eFuncCode As Short
        eFuncCode = FO_COPY
        CopyFiles = DoOperation(eFuncCode)
    End Function

    Public Function DeleteFiles() As Boolean
        Dim eFuncCode As Short
        eFuncCode = FO_DELETE
        DeleteFiles = DoOperation(eFuncCode)
    End Function

    Public Function RenameFiles() As Boolean
        Dim eFuncCode As Short
        eFuncCode = FO_RENAME
        RenameFiles = DoOperation(eFuncCode)
    End Function

    ''' <summary>
    ''' Assigning a new list drops every source queued so far.
    ''' </summary>
    Public Sub ClearSourceFiles()
        m_SourceFiles = New List(Of String)
    End Sub

    Public Sub AddSourceFile(ByRef sFilename As String)
        m_SourceFiles.Add(sFilename)
    End Sub

    Public Sub ClearDestFiles()
        m_DestFiles = New List(Of String)
    End Sub

    Public Sub AddDestFile(ByRef sFilename As String)
        m_DestFiles.Add(sFilename)
    End Sub

    ''' <summary>
    ''' Empties both lists; needed before reusing an instance, since DoOperation leaves them filled.
    ''' </summary>
    Public Sub ClearFiles()

        ClearSourceFiles()
        ClearDestFiles()

    End Sub
    ''' <summary>
    ''' Adds a source and its destination together so the lists stay aligned. A blank or
    ''' whitespace-only path throws ArgumentException before either list changes.
    ''' </summary>
    Public Sub AddFiles(ByVal sOrigin As String, ByVal sDestination As String)

        If String.IsNullOrWhiteSpace(sOrigin) Then Throw New ArgumentException("El origen no puede ser una cadena vacía")
        If String.IsNullOrWhiteSpace(sDestination) Then Throw New ArgumentException("El destino no puede ser una cadena vacía")

        AddSourceFile(sOrigin)
        AddDestFile(sDestination)

    End Sub

    Private Sub Class_Initialize_Renamed()
        m_bAllowUndo = DEFAULT_ALLOWUNDO
        m_bConfirmMakeDir = DEFAULT_CONFIRMMAKEDIR
        m_bConfirmOperation = DEFAULT_CONFIRMOPERATION
        m_sCustomText = DEFAULT_CUSTOMTEXT
        m_bIncludeDirectories = DEFAULT_INCLUDEDIRECTORIES
        m_hParentWnd = DEFAULT_PARENTWND
        m_bRenameOnCollision = DEFAULT_RENAMEONCOLLISION
        m_bSilentMode = DEFAULT_SILENTMODE
    End Sub

    ''' <summary>
    ''' With the default options and ConfirmOperation False, fFlags is &amp;H10; adding the
    ''' CustomText "Copiando" makes it &amp;H110. For the result, CInt(True) is -1, so an aborted
    ''' run gives 0 Or -1 = -1 and therefore False even when the shell returned 0. A nonzero shell
    ''' return also gives False.
    ''' </summary>
    Private Function DoOperation(ByRef wFunc As Short) As Boolean
        Dim tSHFOS As SHFILEOPSTRUCT

        ' Set Shell API structure parent
        tSHFOS.hwnd = m_hParentWnd

        ' Set file function
        tSHFOS.wFunc = wFunc ' FO_COPY, FO_RENAME, etc

        ' Set file operation control flags
        tSHFOS.fFlags = 0
        If m_bAllowUndo Then tSHFOS.fFlags = tSHFOS.fFlags Or FOF_ALLOWUNDO
        If m_bSilentMode Then tSHFOS.fFlags = tSHFOS.fFlags Or FOF_SILENT
        If m_bRenameOnCollision Then tSHFOS.fFlags = tSHFOS.fFlags Or FOF_RENAMEONCOLLISION
        If Not m_bConfirmOperation Then tSHFOS.fFlags = tSHFOS.fFlags Or FOF_NOCONFIRMATION
        If Not m_bConfirmMakeDir Then tSHFOS.fFlags = tSHFOS.fFlags Or FOF_NOCONFIRMMKDIR
        If Not m_bIncludeDirectories Then tSHFOS.fFlags = tSHFOS.fFlags Or FOF_FILESONLY
        If Len(m_sCustomText) > 0 Then
            ' Set custom progress dialog title
            tSHFOS.lpszProgressTitle = m_sCustomText
            ' Must have FOF_SIMPLEPROGRESS flag set or won't show custom
            ' text.
            tSHFOS.fFlags = tSHFOS.fFlags Or FOF_SIMPLEPROGRESS
        End If

        'Set file list items

        If m_SourceFiles.Count = 0 Then
            ' With no sources the call stops here with the raised error, which surfaces as an
            ' exception before the shell is reached.
            Err.Raise(vbObjectError + 1000, , "No source files specified file operation")
        End If

        ' Each name is followed by a NUL, so a.txt and b.txt give a.txt NUL b.txt NUL. The
        ' marshaller appends one more, forming the double-NUL ending the shell uses to find the
        ' end of the list.
        tSHFOS.pFrom = ""

        For Each sFile As String In m_SourceFiles
            tSHFOS.pFrom = tSHFOS.pFrom & sFile & vbNullChar
        Next

        ' With no destinations pTo stays empty, as a delete needs no destination; with exactly
        ' one, every source goes to that single target.
        tSHFOS.pTo = ""
        For Each dfile As String In m_DestFiles
            tSHFOS.pTo = tSHFOS.pTo & dfile & vbNullChar
        Next

        'If destination is a file list with file names for each file to be copied
        'the set FOF_MULTIDESTFILES flag
        If m_DestFiles.Count > 1 Then
            ' Two or more destinations tell the shell to pair each source with the destination at
            ' the same position.
            tSHFOS.fFlags = tSHFOS.fFlags Or FOF_MULTIDESTFILES
        End If

        ' Do it Shell!
        DoOperation = (0 = (SHFileOperation(tSHFOS) Or CInt(tSHFOS.fAnyOperationsAborted = True)))
    End Function
End Class
