''' <summary>
''' The three GUIDs are, in order, the class ID, the class interface ID and the events interface ID
''' that ComClass writes into the type library. Registered clients bind to these values, so changing
''' any of them breaks existing callers until they are rebuilt against the new IDs.
''' </summary>
<Global.Microsoft.VisualBasic.ComClass("80DED975-5182-47EC-BB7D-23089F8223AF", "97384641-8EA8-4620-B0E8-242F1298345A", "D10FE18B-B1FB-4BB5-A7BA-9A448D4024A3")> _
Public Class ClsFileOP
    Implements IBelneTro.ClsFileOP
    Implements IVelraNo_3_0_0.IFileOP
    Implements IVelraNo_3_0_1.IFileOP
    Implements IVelraNo_3_0_2.IFileOP

    ''' <summary>
    ''' One inner instance holds all state for this object. A setting or file list written through
    ''' one interface version is therefore seen by every other version and by the unversioned
    ''' members, so a caller may mix interfaces on the same object.
    ''' </summary>
    Private _obj As New VelraNo.ClsFileOP

    ' Segundo Requerimiento
#Region "IFileOP 2_0_1"

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad AllowUndo
    ''' </summary>
    ''' <value>True or False</value>
    Public Property AllowUndo_2_0_1() As Boolean Implements IBelneTro.ClsFileOP.AllowUndo
        Get
            ' Each member in this region explicitly implements the IBelneTro.ClsFileOP member
            ' named after Implements and forwards to the unversioned member of the same name.
            ' Behaviour is defined once, in the FileOP region, so every interface version stays
            ' identical. Because these members are Public, they also appear under their suffixed
            ' names on the class interface that ComClass generates.
            Return AllowUndo
        End Get
        Set(ByVal Value As Boolean)
            AllowUndo = Value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad ConfirmMakeDir
    ''' </summary>
    ''' <value>True o False</value>
    Public Property ConfirmMakeDir_2_0_1() As Boolean Implements IBelneTro.ClsFileOP.ConfirmMakeDir
        Get
            Return ConfirmMakeDir
        End Get
        Set(ByVal Value As Boolean)
            ConfirmMakeDir = Value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad ConfirmOperation
    ''' </summary>
    ''' <value>True or False</value>
    Public Property ConfirmOperation_2_0_1() As Boolean Implements IBelneTro.ClsFileOP.ConfirmOperation
        Get
            Return ConfirmOperation
        End Get
        Set(ByVal Value As Boolean)
            ConfirmOperation = Value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad CustomText
    ''' </summary>
    ''' <value>All files.*</value>
    Public Property CustomText_2_0_1() As String Implements IBelneTro.ClsFileOP.CustomText
        Get
            Return CustomText
        End Get
        Set(ByVal Value As String)
            CustomText = Value
        End Set
    End Property


    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad IncludeDirectories
    ''' </summary>
    ''' <value>True o False</value>
    Public Property IncludeDirectories_2_0_1() As Boolean Implements IBelneTro.ClsFileOP.IncludeDirectories
        Get
            Return IncludeDirectories
        End Get
        Set(ByVal Value As Boolean)
            IncludeDirectories = Value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad ParentWnd
    ''' </summary>
    ''' <value>Handle de la ventana</value>
    Public Property ParentWnd_2_0_1() As Integer Implements IBelneTro.ClsFileOP.ParentWnd
        Get
            Return ParentWnd
        End Get
        Set(ByVal Value As Integer)
            ParentWnd = Value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad RenameOnCollision
    ''' </summary>
    ''' <value>True o False</value>
    Public Property RenameOnCollision_2_0_1() As Boolean Implements IBelneTro.ClsFileOP.RenameOnCollision
        Get
            Return RenameOnCollision
        End Get
        Set(ByVal Value As Boolean)
            RenameOnCollision = Value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad SilentMode
    ''' </summary>
    ''' <value>True o False</value>
    Public Property SilentMode_2_0_1() As Boolean Implements IBelneTro.ClsFileOP.SilentMode
        Get
            Return SilentMode
        End Get
        Set(ByVal Value As Boolean)
            SilentMode = Value
        End Set
    End Property

    ''' <summary>
    ''' Mueve los archivos enlistados en la propiedad SourceFiles a la carpeta indicada en la propiedad CustomText
    ''' </summary>
    ''' <returns>True o False</returns>
    Public Function MoveFiles_2_0_1() As Boolean Implements IBelneTro.ClsFileOP.MoveFiles
        ' Returns whatever the inner MoveFiles returns. Exceptions are not caught anywhere in this
        ' class, so a failure reaches a COM caller as an error HRESULT rather than as False.
        Return MoveFiles()
    End Function

    ''' <summary>
    ''' Copia los archivos enlistados en la propiedad SourceFiles a la carpeta indicada en la propiedad CustomText
    ''' </summary>
    ''' <returns>True o False</returns>
    Public Function CopyFiles_2_0_1() As Boolean Implements IBelneTro.ClsFileOP.CopyFiles
        Return CopyFiles()
    End Function

    ''' <summary>
    ''' Elimina los archivos indicados en la propiedad SourceFiles drecta o recursivamente
    ''' </summary>
    ''' <returns>True o False</returns>
    Public Function DeleteFiles_2_0_1() As Boolean Implements IBelneTro.ClsFileOP.DeleteFiles
        Return DeleteFiles()
    End Function

    ''' <summary>
    ''' Renombra los archivos indicados en la propiedad SourceFiles de acuerdo a la regla indicada en la propiedad CustomText
    ''' </summary>
    ''' <returns>True o False</returns>
    Public Function RenameFiles_2_0_1() As Boolean Implements IBelneTro.ClsFileOP.RenameFiles
        Return RenameFiles()
    End Function

    ''' <summary>
    ''' Elimina todos los archivos a partir del indice del lista de arhivos al final del arreglo SourceFiles
    ''' </summary>

    Public Sub ClearSourceFiles_2_0_1() Implements IBelneTro.ClsFileOP.ClearSourceFiles
        ClearSourceFiles()
    End Sub

    ''' <summary>
    ''' Incrementa en uno el arreglo SourceFiles y hace ingresar un elemento a la lista de archivos de origen
    ''' </summary>

    Public Sub AddSourceFile_2_0_1(ByRef sFilename As String) Implements IBelneTro.ClsFileOP.AddSourceFile
        ' ByRef has to stay because the interface member declares it. Implements requires the
        ' passing mode to match, and changing it would alter the COM signature that older callers
        ' were built against.
        AddSourceFile(sFilename)
    End Sub

    ''' <summary>
    ''' Elimina todos los archivos a partir del indice del lista de arhivos al final del arreglo DestFiles
    ''' </summary>
    Public Sub ClearDestFiles_2_0_1() Implements IBelneTro.ClsFileOP.ClearDestFiles
        ClearDestFiles()
    End Sub

    ''' <summary>
    ''' Incrementa en uno el arreglo DestFiles y hace ingresar un elemento a la lista de archivos destino
    ''' </summary>

    Public Sub AddDestFile_2_0_1(ByRef sFilename As String) Implements IBelneTro.ClsFileOP.AddDestFile
        AddDestFile(sFilename)
    End Sub


    ''' <summary>
    ''' Elimina todos los archivos a partir del indice del lista de archivos origen y destino incrementa en uno los arreglos SourceFiles y DestFiles 
    ''' y asigna un valor inicial a los mismos
    ''' </summary>
    Public Sub ClearFiles_2_0_1() Implements IBelneTro.ClsFileOP.ClearFiles
        ClearFiles()
    End Sub

    ''' <summary>
    ''' Incrementa en uno los arreglos SourceFiles y DestFiles y hace ingresar elementos origen y destino conjuntamente
    ''' </summary>

    Public Sub AddFiles_2_0_1(ByVal sOrigin As String, ByVal sDestination As String) Implements IBelneTro.ClsFileOP.AddFiles
        ' Unlike the single-file adders, this one takes both paths ByVal, which matches its
        ' interface declaration.
        AddFiles(sOrigin, sDestination)
    End Sub
#End Region

    ' Tercer Requerimiento

#Region "IFileOP 3_0_0"

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad AllowUndo
    ''' </summary>
    ''' <value>True or False</value>
    Public Property AllowUndo_3_0_0() As Boolean Implements IVelraNo_3_0_0.IFileOP.AllowUndo
        Get
            ' This region uses the same forwarding for IVelraNo_3_0_0.IFileOP. A class that
            ' implements an interface must supply every member of it, so this list has to match
            ' that interface exactly.
            Return AllowUndo
        End Get
        Set(ByVal Value As Boolean)
            AllowUndo = Value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad ConfirmMakeDir
    ''' </summary>
    ''' <value>True o False</value>
    Public Property ConfirmMakeDir_3_0_0() As Boolean Implements IVelraNo_3_0_0.IFileOP.ConfirmMakeDir
        Get
            Return ConfirmMakeDir
        End Get
        Set(ByVal Value As Boolean)
            ConfirmMakeDir = Value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad ConfirmOperation
    ''' </summary>
    ''' <value>True or False</value>
    Public Property ConfirmOperation_3_0_0() As Boolean Implements IVelraNo_3_0_0.IFileOP.ConfirmOperation
        Get
            Return ConfirmOperation
        End Get
        Set(ByVal Value As Boolean)
            ConfirmOperation = Value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad CustomText
    ''' </summary>
    ''' <value>All files.*</value>
    Public Property CustomText_3_0_0() As String Implements IVelraNo_3_0_0.IFileOP.CustomText
        Get
            Return CustomText
        End Get
        Set(ByVal Value As String)
            CustomText = Value
        End Set
    End Property


    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad IncludeDirectories
    ''' </summary>
    ''' <value>True o False</value>
    Public Property IncludeDirectories_3_0_0() As Boolean Implements IVelraNo_3_0_0.IFileOP.IncludeDirectories
        Get
            Return IncludeDirectories
        End Get
        Set(ByVal Value As Boolean)
            IncludeDirectories = Value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad ParentWnd
    ''' </summary>
    ''' <value>Handle de la ventana</value>
    Public Property ParentWnd_3_0_0() As Integer Implements IVelraNo_3_0_0.IFileOP.ParentWnd
        Get
            Return ParentWnd
        End Get
        Set(ByVal Value As Integer)
            ParentWnd = Value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad RenameOnCollision
    ''' </summary>
    ''' <value>True o False</value>
    Public Property RenameOnCollision_3_0_0() As Boolean Implements IVelraNo_3_0_0.IFileOP.RenameOnCollision
        Get
            Return RenameOnCollision
        End Get
        Set(ByVal Value As Boolean)
            RenameOnCollision = Value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad SilentMode
    ''' </summary>
    ''' <value>True o False</value>
    Public Property SilentMode_3_0_0() As Boolean Implements IVelraNo_3_0_0.IFileOP.SilentMode
        Get
            Return SilentMode
        End Get
        Set(ByVal Value As Boolean)
            SilentMode = Value
        End Set
    End Property

    ''' <summary>
    ''' Mueve los archivos enlistados en la propiedad SourceFiles a la carpeta indicada en la propiedad CustomText
    ''' </summary>
    ''' <returns>True o False</returns>
    Public Function MoveFiles_3_0_0() As Boolean Implements IVelraNo_3_0_0.IFileOP.MoveFiles
        Return MoveFiles()
    End Function

    ''' <summary>
    ''' Copia los archivos enlistados en la propiedad SourceFiles a la carpeta indicada en la propiedad CustomText
    ''' </summary>
    ''' <returns>True o False</returns>
    Public Function CopyFiles_3_0_0() As Boolean Implements IVelraNo_3_0_0.IFileOP.CopyFiles
        Return CopyFiles()
    End Function

    ''' <summary>
    ''' Elimina los archivos indicados en la propiedad SourceFiles drecta o recursivamente
    ''' </summary>
    ''' <returns>True o False</returns>
    Public Function DeleteFiles_3_0_0() As Boolean Implements IVelraNo_3_0_0.IFileOP.DeleteFiles
        Return DeleteFiles()
    End Function

    ''' <summary>
    ''' Renombra los archivos indicados en la propiedad SourceFiles de acuerdo a la regla indicada en la propiedad CustomText
    ''' </summary>
    ''' <returns>True o False</returns>
    Public Function RenameFiles_3_0_0() As Boolean Implements IVelraNo_3_0_0.IFileOP.RenameFiles
        Return RenameFiles()
    End Function

    ''' <summary>
    ''' Elimina todos los archivos a partir del indice del lista de arhivos al final del arreglo SourceFiles
    ''' </summary>

    Public Sub ClearSourceFiles_3_0_0() Implements IVelraNo_3_0_0.IFileOP.ClearSourceFiles
        ClearSourceFiles()
    End Sub

    ''' <summary>
    ''' Incrementa en uno el arreglo SourceFiles y hace ingresar un elemento a la lista de archivos de origen
    ''' </summary>

    Public Sub AddSourceFile_3_0_0(ByRef sFilename As String) Implements IVelraNo_3_0_0.IFileOP.AddSourceFile
        ' This stays ByRef for the same signature-matching reason as in the 2_0_1 region.
        AddSourceFile(sFilename)
    End Sub

    ''' <summary>
    ''' Elimina todos los archivos a partir del indice del lista de arhivos al final del arreglo DestFiles
    ''' </summary>
    Public Sub ClearDestFiles_3_0_0() Implements IVelraNo_3_0_0.IFileOP.ClearDestFiles
        ClearDestFiles()
    End Sub

    ''' <summary>
    ''' Incrementa en uno el arreglo DestFiles y hace ingresar un elemento a la lista de archivos destino
    ''' </summary>

    Public Sub AddDestFile_3_0_0(ByRef sFilename As String) Implements IVelraNo_3_0_0.IFileOP.AddDestFile
        AddDestFile(sFilename)
    End Sub

    ''' <summary>
    ''' Elimina todos los archivos a partir del indice del lista de archivos origen y destino incrementa en uno los arreglos SourceFiles y DestFiles 
    ''' y asigna un valor inicial a los mismos
    ''' </summary>
    Public Sub ClearFiles_3_0_0() Implements IVelraNo_3_0_0.IFileOP.ClearFiles
        ClearFiles()
    End Sub

    ''' <summary>
    ''' Incrementa en uno los arreglos SourceFiles y DestFiles y hace ingresar elementos origen y destino conjuntamente
    ''' </summary>

    Public Sub AddFiles_3_0_0(ByVal sOrigin As String, ByVal sDestination As String) Implements IVelraNo_3_0_0.IFileOP.AddFiles
        AddFiles(sOrigin, sDestination)
    End Sub
#End Region

    ' Cuarto Requerimiento

#Region "IFileOP 3_0_1"

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad AllowUndo
    ''' </summary>
    ''' <value>True or False</value>
    Public Property AllowUndo_3_0_1() As Boolean Implements IVelraNo_3_0_1.IFileOP.AllowUndo
        Get
            ' This region uses the same forwarding for IVelraNo_3_0_1.IFileOP. The member
            ' names repeat the other versions, and only the Implements target tells the regions
            ' apart.
            Return AllowUndo
        End Get
        Set(ByVal Value As Boolean)
            AllowUndo = Value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad ConfirmMakeDir
    ''' </summary>
    ''' <value>True o False</value>
    Public Property ConfirmMakeDir_3_0_1() As Boolean Implements IVelraNo_3_0_1.IFileOP.ConfirmMakeDir
        Get
            Return ConfirmMakeDir
        End Get
        Set(ByVal Value As Boolean)
            ConfirmMakeDir = Value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad ConfirmOperation
    ''' </summary>
    ''' <value>True or False</value>
    Public Property ConfirmOperation_3_0_1() As Boolean Implements IVelraNo_3_0_1.IFileOP.ConfirmOperation
        Get
            Return ConfirmOperation
        End Get
        Set(ByVal Value As Boolean)
            ConfirmOperation = Value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad CustomText
    ''' </summary>
    ''' <value>All files.*</value>
    Public Property CustomText_3_0_1() As String Implements IVelraNo_3_0_1.IFileOP.CustomText
        Get
            Return CustomText
        End Get
        Set(ByVal Value As String)
            CustomText = Value
        End Set
    End Property


    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad IncludeDirectories
    ''' </summary>
    ''' <value>True o False</value>
    Public Property IncludeDirectories_3_0_1() As Boolean Implements IVelraNo_3_0_1.IFileOP.IncludeDirectories
        Get
            Return IncludeDirectories
        End Get
        Set(ByVal Value As Boolean)
            IncludeDirectories = Value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad ParentWnd
    ''' </summary>
    ''' <value>Handle de la ventana</value>
    Public Property ParentWnd_3_0_1() As Integer Implements IVelraNo_3_0_1.IFileOP.ParentWnd
        Get
            Return ParentWnd
        End Get
        Set(ByVal Value As Integer)
            ParentWnd = Value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad RenameOnCollision
    ''' </summary>
    ''' <value>True o False</value>
    Public Property RenameOnCollision_3_0_1() As Boolean Implements IVelraNo_3_0_1.IFileOP.RenameOnCollision
        Get
            Return RenameOnCollision
        End Get
        Set(ByVal Value As Boolean)
            RenameOnCollision = Value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad SilentMode
    ''' </summary>
    ''' <value>True o False</value>
    Public Property SilentMode_3_0_1() As Boolean Implements IVelraNo_3_0_1.IFileOP.SilentMode
        Get
            Return SilentMode
        End Get
        Set(ByVal Value As Boolean)
            SilentMode = Value
        End Set
    End Property

    ''' <summary>
    ''' Mueve los archivos enlistados en la propiedad SourceFiles a la carpeta indicada en la propiedad CustomText
    ''' </summary>
    ''' <returns>True o False</returns>
    Public Function MoveFiles_3_0_1() As Boolean Implements IVelraNo_3_0_1.IFileOP.MoveFiles
        Return MoveFiles()
    End Function

    ''' <summary>
    ''' Copia los archivos enlistados en la propiedad SourceFiles a la carpeta indicada en la propiedad CustomText
    ''' </summary>
    ''' <returns>True o False</returns>
    Public Function CopyFiles_3_0_1() As Boolean Implements IVelraNo_3_0_1.IFileOP.CopyFiles
        Return CopyFiles()
    End Function

    ''' <summary>
    ''' Elimina los archivos indicados en la propiedad SourceFiles drecta o recursivamente
    ''' </summary>
    ''' <returns>True o False</returns>
    Public Function DeleteFiles_3_0_1() As Boolean Implements IVelraNo_3_0_1.IFileOP.DeleteFiles
        Return DeleteFiles()
    End Function

    ''' <summary>
    ''' Renombra los archivos indicados en la propiedad SourceFiles de acuerdo a la regla indicada en la propiedad CustomText
    ''' </summary>
    ''' <returns>True o False</returns>
    Public Function RenameFiles_3_0_1() As Boolean Implements IVelraNo_3_0_1.IFileOP.RenameFiles
        Return RenameFiles()
    End Function

    ''' <summary>
    ''' Elimina todos los archivos a partir del indice del lista de arhivos al final del arreglo SourceFiles
    ''' </summary>

    Public Sub ClearSourceFiles_3_0_1() Implements IVelraNo_3_0_1.IFileOP.ClearSourceFiles
        ClearSourceFiles()
    End Sub

    ''' <summary>
    ''' Incrementa en uno el arreglo SourceFiles y hace ingresar un elemento a la lista de archivos de origen
    ''' </summary>

    Public Sub AddSourceFile_3_0_1(ByRef sFilename As String) Implements IVelraNo_3_0_1.IFileOP.AddSourceFile
        AddSourceFile(sFilename)
    End Sub

    ''' <summary>
    ''' Elimina todos los archivos a partir del indice del lista de arhivos al final del arreglo DestFiles
    ''' </summary>
    Public Sub ClearDestFiles_3_0_1() Implements IVelraNo_3_0_1.IFileOP.ClearDestFiles
        ClearDestFiles()
    End Sub

    ''' <summary>
    ''' Incrementa en uno el arreglo DestFiles y hace ingresar un elemento a la lista de archivos destino
    ''' </summary>

    Public Sub AddDestFile_3_0_1(ByRef sFilename As String) Implements IVelraNo_3_0_1.IFileOP.AddDestFile
        AddDestFile(sFilename)
    End Sub

    ''' <summary>
    ''' Elimina todos los archivos a partir del indice del lista de archivos origen y destino incrementa en uno los arreglos SourceFiles y DestFiles 
    ''' y asigna un valor inicial a los mismos
    ''' </summary>
    Public Sub ClearFiles_3_0_1() Implements IVelraNo_3_0_1.IFileOP.ClearFiles
        ClearFiles()
    End Sub

    ''' <summary>
    ''' Incrementa en uno los arreglos SourceFiles y DestFiles y hace ingresar elementos origen y destino conjuntamente
    ''' </summary>

    Public Sub AddFiles_3_0_1(ByVal sOrigin As String, ByVal sDestination As String) Implements IVelraNo_3_0_1.IFileOP.AddFiles
        AddFiles(sOrigin, sDestination)
    End Sub
#End Region


    ' proceso
#Region "IFileOP 3_0_2"

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad AllowUndo
    ''' </summary>
    ''' <value>True or False</value>
    Public Property AllowUndo_3_0_2() As Boolean Implements IVelraNo_3_0_2.IFileOP.AllowUndo
        Get
            ' This region uses the same forwarding for IVelraNo_3_0_2.IFileOP. Another
            ' interface version would need its own region of forwarders like this one, and the
            ' unversioned members below would need no change.
            Return AllowUndo
        End Get
        Set(ByVal Value As Boolean)
            AllowUndo = Value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad ConfirmMakeDir
    ''' </summary>
    ''' <value>True o False</value>
    Public Property ConfirmMakeDir_3_0_2() As Boolean Implements IVelraNo_3_0_2.IFileOP.ConfirmMakeDir
        Get
            Return ConfirmMakeDir
        End Get
        Set(ByVal Value As Boolean)
            ConfirmMakeDir = Value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad ConfirmOperation
    ''' </summary>
    ''' <value>True or False</value>
    Public Property ConfirmOperation_3_0_2() As Boolean Implements IVelraNo_3_0_2.IFileOP.ConfirmOperation
        Get
            Return ConfirmOperation
        End Get
        Set(ByVal Value As Boolean)
            ConfirmOperation = Value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad CustomText
    ''' </summary>
    ''' <value>All files.*</value>
    Public Property CustomText_3_0_2() As String Implements IVelraNo_3_0_2.IFileOP.CustomText
        Get
            Return CustomText
        End Get
        Set(ByVal Value As String)
            CustomText = Value
        End Set
    End Property


    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad IncludeDirectories
    ''' </summary>
    ''' <value>True o False</value>
    Public Property IncludeDirectories_3_0_2() As Boolean Implements IVelraNo_3_0_2.IFileOP.IncludeDirectories
        Get
            Return IncludeDirectories
        End Get
        Set(ByVal Value As Boolean)
            IncludeDirectories = Value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad ParentWnd
    ''' </summary>
    ''' <value>Handle de la ventana</value>
    Public Property ParentWnd_3_0_2() As Integer Implements IVelraNo_3_0_2.IFileOP.ParentWnd
        Get
            Return ParentWnd
        End Get
        Set(ByVal Value As Integer)
            ParentWnd = Value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad RenameOnCollision
    ''' </summary>
    ''' <value>True o False</value>
    Public Property RenameOnCollision_3_0_2() As Boolean Implements IVelraNo_3_0_2.IFileOP.RenameOnCollision
        Get
            Return RenameOnCollision
        End Get
        Set(ByVal Value As Boolean)
            RenameOnCollision = Value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad SilentMode
    ''' </summary>
    ''' <value>True o False</value>
    Public Property SilentMode_3_0_2() As Boolean Implements IVelraNo_3_0_2.IFileOP.SilentMode
        Get
            Return SilentMode
        End Get
        Set(ByVal Value As Boolean)
            SilentMode = Value
        End Set
    End Property

    ''' <summary>
    ''' Mueve los archivos enlistados en la propiedad SourceFiles a la carpeta indicada en la propiedad CustomText
    ''' </summary>
    ''' <returns>True o False</returns>
    Public Function MoveFiles_3_0_2() As Boolean Implements IVelraNo_3_0_2.IFileOP.MoveFiles
        Return MoveFiles()
    End Function

    ''' <summary>
    ''' Copia los archivos enlistados en la propiedad SourceFiles a la carpeta indicada en la propiedad CustomText
    ''' </summary>
    ''' <returns>True o False</returns>
    Public Function CopyFiles_3_0_2() As Boolean Implements IVelraNo_3_0_2.IFileOP.CopyFiles
        Return CopyFiles()
    End Function

    ''' <summary>
    ''' Elimina los archivos indicados en la propiedad SourceFiles drecta o recursivamente
    ''' </summary>
    ''' <returns>True o False</returns>
    Public Function DeleteFiles_3_0_2() As Boolean Implements IVelraNo_3_0_2.IFileOP.DeleteFiles
        Return DeleteFiles()
    End Function

    ''' <summary>
    ''' Renombra los archivos indicados en la propiedad SourceFiles de acuerdo a la regla indicada en la propiedad CustomText
    ''' </summary>
    ''' <returns>True o False</returns>
    Public Function RenameFiles_3_0_2() As Boolean Implements IVelraNo_3_0_2.IFileOP.RenameFiles
        Return RenameFiles()
    End Function

    ''' <summary>
    ''' Elimina todos los archivos a partir del indice del lista de arhivos al final del arreglo SourceFiles
    ''' </summary>

    Public Sub ClearSourceFiles_3_0_2() Implements IVelraNo_3_0_2.IFileOP.ClearSourceFiles
        ClearSourceFiles()
    End Sub

    ''' <summary>
    ''' Incrementa en uno el arreglo SourceFiles y hace ingresar un elemento a la lista de archivos de origen
    ''' </summary>

    Public Sub AddSourceFile_3_0_2(ByRef sFilename As String) Implements IVelraNo_3_0_2.IFileOP.AddSourceFile
        AddSourceFile(sFilename)
    End Sub

    ''' <summary>
    ''' Elimina todos los archivos a partir del indice del lista de arhivos al final del arreglo DestFiles
    ''' </summary>
    Public Sub ClearDestFiles_3_0_2() Implements IVelraNo_3_0_2.IFileOP.ClearDestFiles
        ClearDestFiles()
    End Sub

    ''' <summary>
    ''' Incrementa en uno el arreglo DestFiles y hace ingresar un elemento a la lista de archivos destino
    ''' </summary>

    Public Sub AddDestFile_3_0_2(ByRef sFilename As String) Implements IVelraNo_3_0_2.IFileOP.AddDestFile
        AddDestFile(sFilename)
    End Sub

    ''' <summary>
    ''' Elimina todos los archivos a partir del indice del lista de archivos origen y destino incrementa en uno los arreglos SourceFiles y DestFiles 
    ''' y asigna un valor inicial a los mismos
    ''' </summary>
    Public Sub ClearFiles_3_0_2() Implements IVelraNo_3_0_2.IFileOP.ClearFiles
        ClearFiles()
    End Sub

    ''' <summary>
    ''' Incrementa en uno los arreglos SourceFiles y DestFiles y hace ingresar elementos origen y destino conjuntamente
    ''' </summary>

    Public Sub AddFiles_3_0_2(ByVal sOrigin As String, ByVal sDestination As String) Implements IVelraNo_3_0_2.IFileOP.AddFiles
        AddFiles(sOrigin, sDestination)
    End Sub
#End Region

#Region "FileOP"

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad AllowUndo
    ''' </summary>
    ''' <value>True or False</value>
    Public Property AllowUndo() As Boolean
        Get
            ' Only the unversioned members touch _obj. All four versioned regions call them, so a
            ' change made here takes effect through every interface at once.
            Return _obj.AllowUndo
        End Get
        Set(ByVal Value As Boolean)
            _obj.AllowUndo = Value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad ConfirmMakeDir
    ''' </summary>
    ''' <value>True o False</value>
    Public Property ConfirmMakeDir() As Boolean
        Get
            Return _obj.ConfirmMakeDir
        End Get
        Set(ByVal Value As Boolean)
            _obj.ConfirmMakeDir = Value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad ConfirmOperation
    ''' </summary>
    ''' <value>True or False</value>
    Public Property ConfirmOperation() As Boolean
        Get
            Return _obj.ConfirmOperation
        End Get
        Set(ByVal Value As Boolean)
            _obj.ConfirmOperation = Value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad CustomText
    ''' </summary>
    ''' <value>All files.*</value>
    Public Property CustomText() As String
        Get
            Return _obj.CustomText
        End Get
        Set(ByVal Value As String)
            ' The value, including Nothing, goes to the inner object unchanged, and no default is
            ' applied at this level.
            _obj.CustomText = Value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad IncludeDirectories
    ''' </summary>
    ''' <value>True o False</value>
    Public Property IncludeDirectories() As Boolean
        Get
            Return _obj.IncludeDirectories
        End Get
        Set(ByVal Value As Boolean)
            _obj.IncludeDirectories = Value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad ParentWnd
    ''' </summary>
    ''' <value>Handle de la ventana</value>
    Public Property ParentWnd() As Integer
        Get
            ' The inner handle is an IntPtr, while every interface exposes Integer. In a 64-bit
            ' process, CInt throws OverflowException when the handle value lies outside the Int32
            ' range.
            Return CInt(_obj.ParentWnd)
        End Get
        Set(ByVal Value As Integer)
            ' Converting Integer to IntPtr always succeeds. In a 64-bit process the value is
            ' sign-extended, so -1 becomes an IntPtr of -1.
            _obj.ParentWnd = CType(Value, IntPtr)
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad RenameOnCollision
    ''' </summary>
    ''' <value>True o False</value>
    Public Property RenameOnCollision() As Boolean
        Get
            Return _obj.RenameOnCollision
        End Get
        Set(ByVal Value As Boolean)
            _obj.RenameOnCollision = Value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene o establece el valor para la propiedad SilentMode
    ''' </summary>
    ''' <value>True o False</value>
    Public Property SilentMode() As Boolean
        Get
            Return _obj.SilentMode
        End Get
        Set(ByVal Value As Boolean)
            _obj.SilentMode = Value
        End Set
    End Property

    ''' <summary>
    ''' Mueve los archivos enlistados en la propiedad SourceFiles a la carpeta indicada en la propiedad CustomText
    ''' </summary>
    ''' <returns>True o False</returns>
    Public Function MoveFiles() As Boolean
        ' The operations act on the lists built with AddSourceFile, AddDestFile and AddFiles, and
        ' on the option properties set before the call. No check on those lists or options is made
        ' at this level.
        Return _obj.MoveFiles()
    End Function

    ''' <summary>
    ''' Copia los archivos enlistados en la propiedad SourceFiles a la carpeta indicada en la propiedad CustomText
    ''' </summary>
    ''' <returns>True o False</returns>
    Public Function CopyFiles() As Boolean
        Return _obj.CopyFiles()
    End Function

    ''' <summary>
    ''' Elimina los archivos indicados en la propiedad SourceFiles drecta o recursivamente
    ''' </summary>
    ''' <returns>True o False</returns>
    Public Function DeleteFiles() As Boolean
        Return _obj.DeleteFiles()
    End Function

    ''' <summary>
    ''' Renombra los archivos indicados en la propiedad SourceFiles de acuerdo a la regla indicada en la propiedad CustomText
    ''' </summary>
    ''' <returns>True o False</returns>
    Public Function RenameFiles() As Boolean
        Return _obj.RenameFiles()
    End Function

    ''' <summary>
    ''' Elimina todos los archivos a partir del indice del lista de arhivos al final del arreglo SourceFiles
    ''' </summary>
    Public Sub ClearSourceFiles()
        ' Each list method is a single call on the inner object, and the Boolean options are not
        ' consulted here.
        _obj.ClearSourceFiles()
    End Sub

    ''' <summary>
    ''' Incrementa en uno el arreglo SourceFiles y hace ingresar un elemento a la lista de archivos de origen
    ''' </summary>
    Public Sub AddSourceFile(ByRef sFilename As String)
        _obj.AddSourceFile(sFilename)
    End Sub

    ''' <summary>
    ''' Elimina todos los archivos a partir del indice del lista de arhivos al final del arreglo DestFiles
    ''' </summary>
    Public Sub ClearDestFiles()
        _obj.ClearDestFiles()
    End Sub

    ''' <summary>
    ''' Incrementa en uno el arreglo DestFiles y hace ingresar un elemento a la lista de archivos destino
    ''' </summary>
    Public Sub AddDestFile(ByRef sFilename As String)
        _obj.AddDestFile(sFilename)
    End Sub

    ''' <summary>
    ''' Elimina todos los archivos a partir del indice del lista de archivos origen y destino incrementa en uno los arreglos SourceFiles y DestFiles 
    ''' y asigna un valor inicial a los mismos
    ''' </summary>
    Public Sub ClearFiles()
        _obj.ClearFiles()
    End Sub

    ''' <summary>
    ''' Incrementa en uno los arreglos SourceFiles y DestFiles y hace ingresar elementos origen y destino conjuntamente
    ''' </summary>
    Public Sub AddFiles(ByVal sOrigin As String, ByVal sDestination As String)
        _obj.AddFiles(sOrigin, sDestination)
    End Sub
#End Region

End Class
