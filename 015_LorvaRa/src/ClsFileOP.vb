' Wraps the Windows shell SHFileOperation call so that groups of files can be moved, copied,
' deleted or renamed as one operation. Callers set the option properties and fill the source and
' destination lists, then call MoveFiles, CopyFiles, DeleteFiles or RenameFiles. Each of these
' passes its operation code to DoOperation. DoOperation turns the options into flag bits, joins
' the lists into null-separated strings and calls the shell. The lists persist between calls until
' they are cleared, so the same set of files can be reused for several operations.
Imports Microsoft.VisualBasic.ErrObject
Imports System.Runtime.InteropServices
<ComClass(ClsFileOP.ClassId, ClsFileOP.InterfaceId, ClsFileOP.EventsId)> _
Public Class ClsFileOP

#Region "COM GUIDs"
    ''' <summary>
    ''' These are fixed COM identifiers for the ComClass registration; clients that bound to them
    ''' stop working if they change.
    ''' </summary>
    Public Const ClassId As String = "210f1d7e-f4f1-44b5-b539-217b693b115a"
    Public Const InterfaceId As String = "f3f9547a-66fb-49fe-8886-879a01056209"
    Public Const EventsId As String = "571e7bed-b229-4e8e-9c88-e2a559cdb2ac"
#End Region

    ' These are "redefined" to save some typing (and to comply with VB-style!)
    Private Const DEFAULT_ALLOWUNDO As Boolean = False
    Private Const DEFAULT_CONFIRMMAKEDIR As Boolean = True
    Private Const DEFAULT_CONFIRMOPERATION As Boolean = True
    Private Const DEFAULT_CUSTOMTEXT As String = ""
    Private Const DEFAULT_INCLUDEDIRECTORIES As Boolean = True
    Private Const DEFAULT_PARENTWND As Short = 0
    Private Const DEFAULT_RENAMEONCOLLISION As Boolean = False
    Private Const DEFAULT_SILENTMODE As Boolean = False

    ''' <summary>
    ''' Operation codes passed in wFunc; each public action method selects exactly one of them.
    ''' </summary>
    Private Const FO_MOVE As Short = &H1
    Private Const FO_COPY As Short = &H2
    Private Const FO_DELETE As Short = &H3
    Private Const FO_RENAME As Short = &H4

    ''' <summary>
    ''' Bit flags for fFlags, which DoOperation ORs together; for example, SilentMode set with
    ''' ConfirmOperation False gives &amp;H4 Or &amp;H10 = &amp;H14.
    ''' </summary>
    Private Const FOF_MULTIDESTFILES As Short = &H1
    Private Const FOF_SILENT As Short = &H4
    Private Const FOF_RENAMEONCOLLISION As Short = &H8
    Private Const FOF_NOCONFIRMATION As Short = &H10
    Private Const FOF_WANTMAPPINGHANDLE As Short = &H20
    Private Const FOF_ALLOWUNDO As Short = &H40
    Private Const FOF_FILESONLY As Short = &H80
    Private Const FOF_SIMPLEPROGRESS As Short = &H100
    Private Const FOF_NOCONFIRMMKDIR As Short = &H200

    Private m_bAllowUndo As Boolean
    Private m_bConfirmMakeDir As Boolean
    Private m_bConfirmOperation As Boolean
    Private m_sCustomText As String
    Private m_bIncludeDirectories As Boolean
    Private m_hParentWnd As Integer 'Long Integer
    Private m_bRenameOnCollision As Boolean
    Private m_bSilentMode As Boolean

    ''' <summary>
    ''' Filenames are kept in the order they were added, and Collection indexes start at 1; the
    ''' Clear methods replace each list with a new empty collection.
    ''' </summary>
    Private m_SourceFiles As New Collection
    Private m_DestFiles As New Collection

    ''' <summary>
    ''' Managed layout of the shell's operation descriptor, marshalled as ANSI with byte packing.
    ''' pFrom and pTo carry the null-separated lists built in DoOperation, and fAnyOperationsAborted
    ''' reports back whether any part was aborted.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1, CharSet:=CharSet.Ansi)> _
    Private Structure SHFILEOPSTRUCT
        Public hwnd As Integer  ' Long Integer
        Public wFunc As Integer 'Long Integer
        Public pFrom As String
        Public pTo As String
        Public fFlags As Short
        Public fAnyOperationsAborted As Boolean
        Public hNameMappings As Integer      'Long Integer
        Public lpszProgressTitle As String
    End Structure

    ''' <summary>
    ''' Binds to the ANSI export SHFileOperationA; passing the structure ByRef lets the shell write
    ''' fAnyOperationsAborted back, and a return value of zero means success.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("shell32.dll", _
            EntryPoint:="SHFileOperationA", _
            ExactSpelling:=True, _
            CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
            SetLastError:=True)> _
    Private Shared Function SHFileOperation(ByRef lpFileOp As SHFILEOPSTRUCT) As Integer
    End Function

    Public Property AllowUndo() As Boolean
        Get
            AllowUndo = m_bAllowUndo
        End Get
        Set(ByVal Value As Boolean)
            m_bAllowUndo = Value
        End Set
    End Property

    Public Property ConfirmMakeDir() As Boolean
        Get
            ConfirmMakeDir = m_bConfirmMakeDir
        End Get
        Set(ByVal Value As Boolean)
            m_bConfirmMakeDir = Value
        End Set
    End Property

    Public Property ConfirmOperation() As Boolean
        Get
            ConfirmOperation = m_bConfirmOperation
        End Get
        Set(ByVal Value As Boolean)
            m_bConfirmOperation = Value
        End Set
    End Property

    Public Property CustomText() As String
        Get
            CustomText = m_sCustomText
        End Get
        Set(ByVal Value As String)
            m_sCustomText = Value
        End Set
    End Property

    Public Property IncludeDirectories() As Boolean
        Get
            IncludeDirectories = m_bIncludeDirectories
        End Get
        Set(ByVal Value As Boolean)
            m_bIncludeDirectories = Value
        End Set
    End Property

    ''' <summary>
    ''' Window handle used as owner of any dialog or progress window the shell shows; it defaults to
    ''' 0, which means no owner.
    ''' </summary>
    Public Property ParentWnd() As Integer  ' Long Integer
        Get
            ParentWnd = m_hParentWnd
        End Get
        Set(ByVal Value As Integer)
            m_hParentWnd = Value
        End Set
    End Property

    Public Property RenameOnCollision() As Boolean
        Get
            RenameOnCollision = m_bRenameOnCollision
        End Get
        Set(ByVal Value As Boolean)
            m_bRenameOnCollision = Value
        End Set
    End Property

    Public Property SilentMode() As Boolean
        Get
            SilentMode = m_bSilentMode
        End Get
        Set(ByVal Value As Boolean)
            m_bSilentMode = Value
        End Set
    End Property

    Public Function MoveFiles() As Boolean
        Dim wFunc As Short
        wFunc = FO_MOVE
        MoveFiles = DoOperation(wFunc)
    End Function

    Public Function CopyFiles() As Boolean
        Dim wFunc As Short
        wFunc = FO_COPY
        CopyFiles = DoOperation(wFunc)
    End Function

    Public Function DeleteFiles() As Boolean
        Dim wFunc As Short
        wFunc = FO_DELETE
        DeleteFiles = DoOperation(wFunc)
    End Function

    Public Function RenameFiles() As Boolean
        Dim wFunc As Short
        wFunc = FO_RENAME
        RenameFiles = DoOperation(wFunc)
    End Function

    Public Sub ClearSourceFiles()
        m_SourceFiles = New Collection
    End Sub
    Public Sub AddSourceFile(ByRef sFilename As String)
        Call m_SourceFiles.Add(sFilename)
    End Sub

    Public Sub ClearDestFiles()
        m_DestFiles = New Collection
    End Sub
    Public Sub AddDestFile(ByRef sFilename As String)
        Call m_DestFiles.Add(sFilename)
    End Sub

    Public Sub ClearFiles()
        Call ClearSourceFiles()
        Call ClearDestFiles()
    End Sub
    ''' <summary>
    ''' Adds one source and one destination together, so both lists stay the same length; when there
    ''' are several destinations, each source pairs with the destination at the same position.
    ''' </summary>
    Public Sub AddFiles(ByVal sOrigin As String, ByVal sDestination As String)
        Call AddSourceFile(sOrigin)
        Call AddDestFile(sDestination)

    End Sub

    ''' <summary>
    ''' Called from New to set every option to its DEFAULT_ constant: confirmations on, directories
    ''' included, and undo, silent mode and rename-on-collision off, with no custom text. With these
    ''' values DoOperation produces fFlags 0.
    ''' </summary>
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

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' Builds the SHFILEOPSTRUCT from the current options and file lists and runs it. Returns True
    ''' only when the shell returns zero and reports nothing aborted.
    ''' </summary>
    Private Function DoOperation(ByRef wFunc As Short) As Boolean
        Dim [uLong] As Integer            ' Long Integer
        Dim structOp As SHFILEOPSTRUCT

        structOp = New SHFILEOPSTRUCT
        structOp.hwnd = m_hParentWnd
        structOp.wFunc = wFunc

        structOp.fFlags = 0

        If m_bAllowUndo Then
            structOp.fFlags = structOp.fFlags Or FOF_ALLOWUNDO
        End If
        If m_bSilentMode Then
            structOp.fFlags = structOp.fFlags Or FOF_SILENT
        End If
        If m_bRenameOnCollision Then
            structOp.fFlags = structOp.fFlags Or FOF_RENAMEONCOLLISION
        End If
        ' The confirm and include options work inversely: True leaves the bit off, while False
        ' adds the matching NOCONFIRMATION, NOCONFIRMMKDIR or FILESONLY bit.
        If Not m_bConfirmOperation Then
            structOp.fFlags = structOp.fFlags Or FOF_NOCONFIRMATION
        End If
        If Not m_bConfirmMakeDir Then
            structOp.fFlags = structOp.fFlags Or FOF_NOCONFIRMMKDIR
        End If
        If Not m_bIncludeDirectories Then
            structOp.fFlags = structOp.fFlags Or FOF_FILESONLY
        End If
        ' A non-empty CustomText becomes the progress title and also turns on the simple progress
        ' display.
        If Len(m_sCustomText) > 0 Then
            structOp.lpszProgressTitle = m_sCustomText
            structOp.fFlags = structOp.fFlags Or FOF_SIMPLEPROGRESS
        End If

        ' With no sources, the error is raised before the shell is called, so the caller gets an
        ' exception rather than False.
        If m_SourceFiles.Count = 0 Then
            Call Err.Raise(vbObjectError + 1000, , "No source files specified file operation")
        End If

        ' Each name ends in vbNullChar, and the marshaller adds one more null after the last one;
        ' this gives the double-null-terminated list the shell reads, for example a.txt, null,
        ' b.txt, null, null.
        structOp.pFrom = ""
        Dim i As Integer
        For i = 1 To m_SourceFiles.Count
            structOp.pFrom = structOp.pFrom & _
                             m_SourceFiles(i) & _
                             vbNullChar
        Next

        ' With an empty destination list, pTo stays an empty string, as in a delete that needs no
        ' target.
        structOp.pTo = ""
        For i = 1 To m_DestFiles.Count
            structOp.pTo = structOp.pTo & _
                           m_DestFiles(i) & _
                           vbNullChar
        Next

        ' More than one destination tells the shell that pTo lists one target per source, in the
        ' same order, instead of one folder for all sources.
        If m_DestFiles.Count > 1 Then
            structOp.fFlags = structOp.fFlags Or FOF_MULTIDESTFILES
        End If

        [uLong] = SHFileOperation(structOp)
        ' A zero return alone is not enough: the result is also False when the shell reports that
        ' any part was aborted.
        DoOperation = ([uLong] = 0) And (Not structOp.fAnyOperationsAborted)
    End Function

End Class
