''' <summary>
''' COM-visible wrapper around the shell file operation. Callers fill the source list, and the
''' destination list unless deleting, then set the option properties and call one of MoveFiles,
''' CopyFiles, DeleteFiles or RenameFiles. The lists persist across calls until they are cleared.
''' </summary>
<ComClass(ClsFileOP.ClassId, ClsFileOP.InterfaceId, ClsFileOP.EventsId)>
Public Class ClsFileOP

#Region "COM GUIDs"
    Public Const ClassId As String = "A9F2D1B3-8745-46CE-96EA-7E53439F8C77"
    Public Const InterfaceId As String = "58EC8A0F-692A-4E05-8411-CFE60A99F860"
    Public Const EventsId As String = "0CED4E76-4737-49DB-8109-4E4575AA38C4"
#End Region

    '- estructuras y declaraciones de API para
    '  copiar, mover, borrar y renombrar archivos
#Region "Estructuras y declaraciones de API"
    ''' <summary>
    ''' Passed by reference to SHFileOperationW, so the field order must match the shell's
    ''' structure. Reordering, adding or removing a field would shift every later field the shell
    ''' reads. The strings go as UTF-16, which keeps every name of a NUL-separated list.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, CharSet:=System.Runtime.InteropServices.CharSet.Unicode, Pack:=1)>
    Private Structure SHFILEOPSTRUCT
        Dim hwnd As Integer
        Dim wFunc As Integer
        Dim pFrom As String
        Dim pTo As String
        Dim fFlags As Short
        Dim fAnyOperationsAborted As Boolean
        Dim hNameMappings As Integer
        Dim lpszProgressTitle As String ' only used if FOF_SIMPLEPROGRESS
    End Structure

    ''' <summary>
    ''' The "W" entry point: pFrom, pTo and lpszProgressTitle are sent as UTF-16 strings.
    ''' </summary>
    Private Declare Unicode Function SHFileOperation Lib "shell32.dll" Alias "SHFileOperationW" (ByRef lpFileOp As SHFILEOPSTRUCT) As Integer

    '- wFunc
    Private Const FO_MOVE As Short = &H1S
    ''' <summary>
    ''' These are the wFunc values chosen by the four public operation methods.
    ''' </summary>
    Private Const FO_COPY As Short = &H2S
    Private Const FO_DELETE As Short = &H3S
    Private Const FO_RENAME As Short = &H4S

    '- fFlags
    Private Const FOF_MULTIDESTFILES As Short = &H1S
    ''' <summary>
    ''' Each flag is a separate bit, so DoOperation can Or them together in any order.
    ''' </summary>
    Private Const FOF_SILENT As Short = &H4S
    Private Const FOF_RENAMEONCOLLISION As Short = &H8S
    Private Const FOF_NOCONFIRMATION As Short = &H10S
    Private Const FOF_WANTMAPPINGHANDLE As Short = &H20S
    Private Const FOF_ALLOWUNDO As Short = &H40S
    Private Const FOF_FILESONLY As Short = &H80S
    Private Const FOF_SIMPLEPROGRESS As Short = &H100S
    Private Const FOF_NOCONFIRMMKDIR As Short = &H200S

#End Region

    '- declaraciones de constantes
    Private Const DEFAULT_ALLOWUNDO As Boolean = False
    ''' <summary>
    ''' Defaults applied by the constructor: confirmations on, directories included, undo, silent
    ''' mode and rename-on-collision off, no owner window.
    ''' </summary>
    Private Const DEFAULT_CONFIRMMAKEDIR As Boolean = True
    Private Const DEFAULT_CONFIRMOPERATION As Boolean = True
    Private Const DEFAULT_CUSTOMTEXT As String = ""
    Private Const DEFAULT_INCLUDEDIRECTORIES As Boolean = True
    Private Const DEFAULT_PARENTWND As Short = 0
    Private Const DEFAULT_RENAMEONCOLLISION As Boolean = False
    Private Const DEFAULT_SILENTMODE As Boolean = False

    '- propiedades privadas (propiedades)
#Region "Propiedades privadas"
    '- valor de la propiedad AllowUndo
    Private m_bAllowUndo As Boolean

    '- valor de la propiedad ConfirmMakeDir
    Private m_bConfirmMakeDir As Boolean

    '- valor de la propiedad ConfirmOperation
    Private m_bConfirmOperation As Boolean

    '- valor de la propiedad CustomText
    Private m_sCustomText As String

    '- valor de la propiedad IncludeDirectories
    Private m_bIncludeDirectories As Boolean

    '- valor de la propiedad ParentWnd
    Private m_hParentWnd As Integer

    '- valor de la propiedad RenameOnCollision
    Private m_bRenameOnCollision As Boolean

    '- valor de la propiedad SilentMode
    Private m_bSilentMode As Boolean

#End Region

    '- propiedades privadas (no-propiedades)
#Region "Propiedades privadas (no-propiedades)"
    '- coleccion de archivos de origen
    Private m_SourceFiles As Collection

    '- coleccion de archivos de destino
    Private m_DestFiles As Collection

#End Region

    '- propiedades publicas (propiedades)
#Region "Propiedades publicas (propiedades)"
    '+ ref: MSDN SHFILEOPSTRUCT.fFlags FOF_ALLOWUNDO
    Public Property AllowUndo() As Boolean
        Get
            AllowUndo = m_bAllowUndo
        End Get
        Set(ByVal bAllowUndo As Boolean)
            m_bAllowUndo = bAllowUndo
        End Set
    End Property

    '+ ref: MSDN SHFILEOPSTRUCT.fFlags FOF_NOCONFIRMMKDIR
    Public Property ConfirmMakeDir() As Boolean
        Get
            ConfirmMakeDir = m_bConfirmMakeDir
        End Get
        Set(ByVal bConfirmMakeDir As Boolean)
            m_bConfirmMakeDir = bConfirmMakeDir
        End Set
    End Property

    '+ describe: si debemos pedir confirmacion de la operacion
    '+ ref: MSDN SHFILEOPSTRUCT.fFlags FOF_NOCONFIRMATION
    Public Property ConfirmOperation() As Boolean
        Get
            ConfirmOperation = m_bConfirmOperation
        End Get
        Set(ByVal bConfirmOperation As Boolean)
            m_bConfirmOperation = bConfirmOperation
        End Set
    End Property

    '+ ref: MSDN SHFILEOPSTRUCT.lpszProgressTitle
    '+ ref: MSDN SHFILEOPSTRUCT.fFlags FOF_SIMPLEPROGRESS
    Public Property CustomText() As String
        Get
            CustomText = m_sCustomText
        End Get
        Set(ByVal sCustomText As String)
            m_sCustomText = sCustomText
        End Set
    End Property

    '+ ref: MSDN SHFILEOPSTRUCT.fFlags FOF_FILESONLY
    Public Property IncludeDirectories() As Boolean
        Get
            IncludeDirectories = m_bIncludeDirectories
        End Get
        Set(ByVal bIncludeDirs As Boolean)
            m_bIncludeDirectories = bIncludeDirs
        End Set
    End Property

    '+ describe: HWND de la ventana del programa
    '+            las notificaciones de progreso seran hechas teniendo esta
    '+            propiedad como padre
    '+ ref: MSDN SHFILEOPSTRUCT.hwnd
    Public Property ParentWnd() As Integer
        Get
            ParentWnd = m_hParentWnd
        End Get
        Set(ByVal hParentWnd As Integer)
            m_hParentWnd = hParentWnd
        End Set
    End Property

    '+ ref: MSDN SHFILEOPSTRUCT.fFlags FOF_RENAMEONCOLLISION
    Public Property RenameOnCollision() As Boolean
        Get
            RenameOnCollision = m_bRenameOnCollision
        End Get
        Set(ByVal bRenameOnCollision As Boolean)
            m_bRenameOnCollision = bRenameOnCollision
        End Set
    End Property

    '+ ref: MSDN SHFILEOPSTRUCT.fFlags FOF_SILENT
    Public Property SilentMode() As Boolean
        Get
            SilentMode = m_bSilentMode
        End Get
        Set(ByVal bSilentMode As Boolean)
            m_bSilentMode = bSilentMode
        End Set
    End Property

#End Region

    '- metodos publicos
#Region "Metodos publicos"
    '+ ref: MSDN SHFILEOPSTRUCT.wFunc = FO_MOVE
    '+ describe: mueve los archivos de una lista de origen a otra
    '+           de destino
    '+ devuelve: true si se movieron todos los archivos; false si no
    Public Function MoveFiles() As Boolean
        MoveFiles = DoOperation(FO_MOVE)
    End Function

    '+ ref: MSDN SHFILEOPSTRUCT.wFunc = FO_COPY
    '+ describe: copia los archivos de una lista de origen en otra
    '+           de destino
    '+ devuelve: true si se copiaron todos los archivos; false si no
    Public Function CopyFiles() As Boolean
        CopyFiles = DoOperation(FO_COPY)
    End Function

    '+ ref: MSDN SHFILEOPSTRUCT.wFunc = FO_DELETE
    '+ describe: borra los archivos de una lista de origen
    '+ devuelve: true si se borraron todos los archivos; false no
    Public Function DeleteFiles() As Boolean
        DeleteFiles = DoOperation(FO_DELETE)
    End Function

    '+ ref: MSDN SHFILEOPSTRUCT.wFunc = FO_RENAME
    '+ describe: renombra los archivos de una lista de origen y los
    '+           mueve el nombre que tiene en su correspondiente lista
    '+           de destino
    '+ devuelve: true si se renombraron todos los archivos; false no
    Public Function RenameFiles() As Boolean
        RenameFiles = DoOperation(FO_RENAME)
    End Function

    '+ describe: limpia la lista de archivos de origen
    Public Sub ClearSourceFiles()
        ' The Collection is replaced rather than emptied, so every name added earlier is dropped.
        m_SourceFiles = New Collection
    End Sub

    '+ describe: agrega un archivo nuevo a la lista de origen
    Public Sub AddSourceFile(ByRef sFilename As String)
        ' Collection indices start at 1 and duplicates are kept. Names reach the shell in the
        ' order they were added.
        m_SourceFiles.Add(sFilename)
    End Sub

    '+ describe: limpia la lista de archivos de destino
    Public Sub ClearDestFiles()
        m_DestFiles = New Collection
    End Sub

    '+ describe: agrega un archivo nuevo a la lista de destino
    Public Sub AddDestFile(ByRef sFilename As String)
        m_DestFiles.Add(sFilename)
    End Sub

    '+ describe: vacía las colecciones de archivos origen y destino
    Public Sub ClearFiles()
        ' Clears both lists together so that source and destination positions stay paired.
        ClearSourceFiles()
        ClearDestFiles()
    End Sub

    '+ describe: agrega la tupla (origen-destino) a las colecciones
    Public Sub AddFiles(ByVal sOrigin As String, _
                        ByVal sDestination As String)
        ' Adding to both lists keeps the nth source matched with the nth destination, which is
        ' what the shell uses when there is more than one destination.
        AddSourceFile(sOrigin)
        AddDestFile(sDestination)
    End Sub
#End Region

    '+ describe: inicializa las propiedades con valores por defecto
#Region "Inicializacion"
    ''' <summary>
    ''' Resets only the option properties, not the file lists. It is called from New.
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
#End Region

    '- constructor, destructor y metodos de instancia
#Region "Constructor, destructor y metodos de instancia"
    ''' <summary>
    ''' The lists are created here, so the Add methods work right after construction without a Clear
    ''' call.
    ''' </summary>
    Public Sub New()
        '- inicializamos por si solo
        m_SourceFiles = New Collection
        m_DestFiles = New Collection

        Class_Initialize_Renamed()
    End Sub

#End Region

    '+ describe: realiza la operacion de copiar,mover,borrar o renombrar
    '+ params.wFunc: FO_COPY/FO_MOVE/FO_DELETE/FO_RENAME
    Private Function DoOperation(ByRef wFunc As Short) As Boolean
        '+ API
        Dim lRet As Integer
        Dim uSHFileOpStruct As SHFILEOPSTRUCT
        Dim lIdx As Integer

        '+ inicializo la estructura
        uSHFileOpStruct = New SHFILEOPSTRUCT
        ' The default of 0 gives the shell no owner window for its dialogs.
        uSHFileOpStruct.hwnd = m_hParentWnd
        uSHFileOpStruct.wFunc = wFunc
        uSHFileOpStruct.fFlags = 0

        If m_bAllowUndo = True Then
            uSHFileOpStruct.fFlags = uSHFileOpStruct.fFlags Or FOF_ALLOWUNDO
        End If

        If m_bSilentMode = True Then
            uSHFileOpStruct.fFlags = uSHFileOpStruct.fFlags Or FOF_SILENT
        End If

        If m_bRenameOnCollision = True Then
            uSHFileOpStruct.fFlags = uSHFileOpStruct.fFlags Or FOF_RENAMEONCOLLISION
        End If

        ' The Confirm properties are inverted: True leaves the "no confirmation" bit off. Example:
        ' AllowUndo True with ConfirmOperation False gives &H40 Or &H10 = &H50.
        If m_bConfirmOperation = False Then
            uSHFileOpStruct.fFlags = uSHFileOpStruct.fFlags Or FOF_NOCONFIRMATION
        End If

        If m_bConfirmMakeDir = False Then
            uSHFileOpStruct.fFlags = uSHFileOpStruct.fFlags Or FOF_NOCONFIRMMKDIR
        End If

        If m_bIncludeDirectories = False Then
            uSHFileOpStruct.fFlags = uSHFileOpStruct.fFlags Or FOF_FILESONLY
        End If

        ' An empty CustomText leaves both the title and the simple-progress flag unset.
        If Len(m_sCustomText) > 0 Then
            uSHFileOpStruct.lpszProgressTitle = m_sCustomText
            uSHFileOpStruct.fFlags = uSHFileOpStruct.fFlags Or FOF_SIMPLEPROGRESS
        End If

        ' Only the source list is required; the destination list may be empty, as for delete.
        If m_SourceFiles.Count = 0 Then
            Err.Raise(vbObjectError + 1000, , "No source files specified file operation")
        End If


        uSHFileOpStruct.pFrom = ""
        For lIdx = 1 To m_SourceFiles.Count
            ' Each name is followed by a null character, and marshaling adds one more. The shell
            ' needs this double-null-terminated list. Example: "a.txt" and "b.txt" become
            ' "a.txt\0b.txt\0\0".
            uSHFileOpStruct.pFrom = uSHFileOpStruct.pFrom & m_SourceFiles(lIdx) & vbNullChar
        Next

        uSHFileOpStruct.pTo = ""
        For lIdx = 1 To m_DestFiles.Count
            uSHFileOpStruct.pTo = uSHFileOpStruct.pTo & m_DestFiles(lIdx) & vbNullChar
        Next

        ' With several destinations, each source goes to the destination at the same position.
        ' With one destination, every source targets that single path.
        If m_DestFiles.Count > 1 Then
            uSHFileOpStruct.fFlags = uSHFileOpStruct.fFlags Or FOF_MULTIDESTFILES
        End If

        '- operacion
        lRet = SHFileOperation(uSHFileOpStruct)

        ' Success needs both a zero return code and no aborted operation. Or-ing the Boolean turns
        ' True into -1, so either a nonzero code or an abort makes the result False. Example: 0 Or
        ' False = 0, giving True.
        DoOperation = Not CBool(lRet Or uSHFileOpStruct.fAnyOperationsAborted)

    End Function
End Class
