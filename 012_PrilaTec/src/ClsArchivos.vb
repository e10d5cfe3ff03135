' Exposes file operations to COM clients and to four versioned interfaces by forwarding every call
' to one wrapped VelraNo.ClsArchivos instance. The operations are existence checks, copy, move,
' temporary path generation, opening a document and file selection. The constructor creates the
' wrapped instance, and every member shares it for the object's lifetime. Each suffixed member,
' such as CopiarArchivo_3_0_1, calls the matching unsuffixed member, which calls the wrapped
' object, so all interface versions behave identically. Option Strict means every forwarded
' argument and return value must convert without narrowing.
Option Strict On
Option Explicit On


''' <summary>
''' ComClass builds the COM interface from the public members using the three GUID constants, and
''' ClassInterfaceType.None stops the runtime from also generating an automatic class interface.
''' </summary>
<Microsoft.VisualBasic.ComClass(ClsArchivos.ClassId, ClsArchivos.InterfaceId, ClsArchivos.EventsId),
 System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)>
 Public Class ClsArchivos
    Implements IBelneTro.ClsArchivos, IVelraNo_3_0_0.IArchivos, IVelraNo_3_0_1.IArchivos, IVelraNo_3_0_2.IArchivos

#Region "COM GUIDs"
    ' These  GUIDs provide the COM identity for this class 
    ' and its COM interfaces. If you change them, existing 
    ' clients will no longer be able to access the class.
    Public Const ClassId As String = "2aa4178f-1dc1-464b-ab94-15a7157e8f29"
    Public Const InterfaceId As String = "5a8a10ca-b80e-41e1-b4b3-438f32c64708"
    Public Const EventsId As String = "a51303f8-3289-4963-9be1-c0e7a65de7b1"
#End Region

    ''' <summary>
    ''' Assigned only in New and never reassigned here, so every forwarding call after construction
    ''' reaches the same instance.
    ''' </summary>
    Private _obj As VelraNo.ClsArchivos

    ''' <summary>
    ''' The suffixes give each implementation a distinct name, which lets one class implement the
    ''' same-named members of all four interfaces without clashing.
    ''' </summary>
    Public Function CopiarArchivo_2_0_1(strPathOrigen As String, strPathDestino As String, Optional bConfirmarOperacion As Boolean = True) As Boolean Implements IBelneTro.ClsArchivos.CopiarArchivo
        Return CopiarArchivo(strPathOrigen, strPathDestino, bConfirmarOperacion)
    End Function

    Public Function Existe_2_0_1(strPath As String) As Boolean Implements IBelneTro.ClsArchivos.Existe
        Return Existe(strPath)
    End Function

    Public Function GenerarRutaTemp_2_0_1(Optional strCarpeta As String = Nothing) As String Implements IBelneTro.ClsArchivos.GenerarRutaTemp
        Return GenerarRutaTemp(strCarpeta)
    End Function

    Public Function MoverArchivo_2_0_1(strPathOrigen As String, strPathDestino As String, Optional bConfirmarOperacion As Boolean = True) As Boolean Implements IBelneTro.ClsArchivos.MoverArchivo
        Return MoverArchivo(strPathOrigen, strPathDestino, bConfirmarOperacion)
    End Function

    ''' <summary>
    ''' The message is passed on ByRef, so text the wrapped object writes into it comes back to this
    ''' caller; when omitted, Visual Basic supplies a temporary and the text is discarded.
    ''' </summary>
    Public Function IniciarAplicacionDocumento_2_0_1(strRutaDoc As String, Optional ByRef strMensajeError As String = Nothing) As Boolean
        Return IniciarAplicacionDocumento(strRutaDoc, strMensajeError)
    End Function

    ''' <summary>
    ''' Creating the wrapped instance here means every member can use it without a Nothing check,
    ''' since COM clients construct the class through this parameterless constructor.
    ''' </summary>
    Public Sub New()
        _obj = New VelraNo.ClsArchivos()
    End Sub

    ''' <summary>
    ''' The unsuffixed members form the only forwarding layer into the wrapped object, so changing
    ''' one of them changes that operation for every interface version at once.
    ''' </summary>
    Public Function Existe(strPath As String) As Boolean
        Return _obj.Existe(strPath)
    End Function

    Public Function GenerarRutaTemp(Optional strCarpeta As String = Nothing) As String
        Return _obj.GenerarRutaTemp(strCarpeta)
    End Function

    ''' <summary>
    ''' bConfirmarOperacion defaults to True here and in every suffixed signature, and it is passed
    ''' through unchanged at each step.
    ''' </summary>
    Public Function MoverArchivo(strPathOrigen As String, strPathDestino As String, Optional bConfirmarOperacion As Boolean = True) As Boolean
        Return _obj.MoverArchivo(strPathOrigen, strPathDestino, bConfirmarOperacion)
    End Function

    Public Function CopiarArchivo(strPathOrigen As String, strPathDestino As String, Optional bConfirmarOperacion As Boolean = True) As Boolean
        Return _obj.CopiarArchivo(strPathOrigen, strPathDestino, bConfirmarOperacion)
    End Function

    ''' <summary>
    ''' Passes the caller's ByRef variable straight on, so the wrapped object's error text lands
    ''' directly in the caller's variable.
    ''' </summary>
    Public Function IniciarAplicacionDocumento(strRutaDoc As String, Optional ByRef strMensajeError As String = Nothing) As Boolean
        Return _obj.IniciarAplicacionDocumento(strRutaDoc, strMensajeError)
    End Function

    ''' <summary>
    ''' Callers supply only two arguments, and a fixed empty string is passed as the third; no
    ''' suffixed member forwards to this method.
    ''' </summary>
    Public Function SeleccionarArchivo(strDirectorioInicial As String, fileTypeFilter As String) As String
        Return _obj.SeleccionarArchivo(strDirectorioInicial, fileTypeFilter, "")
    End Function

    ''' <summary>
    ''' The IVelraNo_3_0_0 members follow, each reaching the shared wrapped instance through the
    ''' unsuffixed member of the same name.
    ''' </summary>
    Public Function CopiarArchivo_3_0_0(strPathOrigen As String, strPathDestino As String, Optional bConfirmarOperacion As Boolean = True) As Boolean Implements IVelraNo_3_0_0.IArchivos.CopiarArchivo
        Return CopiarArchivo(strPathOrigen, strPathDestino, bConfirmarOperacion)
    End Function

    Public Function Existe_3_0_0(strPath As String) As Boolean Implements IVelraNo_3_0_0.IArchivos.Existe
        Return Existe(strPath)
    End Function

    Public Function GenerarRutaTemp_3_0_0(Optional strCarpeta As String = Nothing) As String Implements IVelraNo_3_0_0.IArchivos.GenerarRutaTemp
        Return GenerarRutaTemp(strCarpeta)
    End Function

    Public Function IniciarAplicacionDocumento_3_0_0(strRutaDoc As String, Optional ByRef strMensajeError As String = Nothing) As Boolean
        Return IniciarAplicacionDocumento(strRutaDoc, strMensajeError)
    End Function

    Public Function MoverArchivo_3_0_0(strPathOrigen As String, strPathDestino As String, Optional bConfirmarOperacion As Boolean = True) As Boolean Implements IVelraNo_3_0_0.IArchivos.MoverArchivo
        Return MoverArchivo(strPathOrigen, strPathDestino, bConfirmarOperacion)
    End Function

    ''' <summary>
    ''' The IVelraNo_3_0_1 members follow, with signatures and defaults identical to the 3_0_0 set.
    ''' </summary>
    Public Function CopiarArchivo_3_0_1(strPathOrigen As String, strPathDestino As String, Optional bConfirmarOperacion As Boolean = True) As Boolean Implements IVelraNo_3_0_1.IArchivos.CopiarArchivo
        Return CopiarArchivo(strPathOrigen, strPathDestino, bConfirmarOperacion)
    End Function

    Public Function Existe_3_0_1(strPath As String) As Boolean Implements IVelraNo_3_0_1.IArchivos.Existe
        Return Existe(strPath)
    End Function

    Public Function GenerarRutaTemp_3_0_1(Optional strCarpeta As String = Nothing) As String Implements IVelraNo_3_0_1.IArchivos.GenerarRutaTemp
        Return GenerarRutaTemp(strCarpeta)
    End Function

    Public Function IniciarAplicacionDocumento_3_0_1(strRutaDoc As String, Optional ByRef strMensajeError As String = Nothing) As Boolean
        Return IniciarAplicacionDocumento(strRutaDoc, strMensajeError)
    End Function

    Public Function MoverArchivo_3_0_1(strPathOrigen As String, strPathDestino As String, Optional bConfirmarOperacion As Boolean = True) As Boolean Implements IVelraNo_3_0_1.IArchivos.MoverArchivo
        Return MoverArchivo(strPathOrigen, strPathDestino, bConfirmarOperacion)
    End Function

    ''' <summary>
    ''' The IVelraNo_3_0_2 members follow; any new interface version is added the same way, by
    ''' forwarding to the unsuffixed member.
    ''' </summary>
    Public Function CopiarArchivo_3_0_2(strPathOrigen As String, strPathDestino As String, Optional bConfirmarOperacion As Boolean = True) As Boolean Implements IVelraNo_3_0_2.IArchivos.CopiarArchivo
        Return CopiarArchivo(strPathOrigen, strPathDestino, bConfirmarOperacion)
    End Function

    Public Function Existe_3_0_2(strPath As String) As Boolean Implements IVelraNo_3_0_2.IArchivos.Existe
        Return Existe(strPath)
    End Function

    Public Function GenerarRutaTemp_3_0_2(Optional strCarpeta As String = Nothing) As String Implements IVelraNo_3_0_2.IArchivos.GenerarRutaTemp
        Return GenerarRutaTemp(strCarpeta)
    End Function

    Public Function IniciarAplicacionDocumento_3_0_2(strRutaDoc As String, Optional ByRef strMensajeError As String = Nothing) As Boolean
        Return IniciarAplicacionDocumento(strRutaDoc, strMensajeError)
    End Function

    Public Function MoverArchivo_3_0_2(strPathOrigen As String, strPathDestino As String, Optional bConfirmarOperacion As Boolean = True) As Boolean Implements IVelraNo_3_0_2.IArchivos.MoverArchivo
        Return MoverArchivo(strPathOrigen, strPathDestino, bConfirmarOperacion)
    End Function
End Class
