' Path-handling operations are exposed to COM and to four interface contracts, and every call is
' forwarded to one inner VelraNo.ClsPath held by each instance. Each contract member, named with
' its contract's number as a suffix, calls the unsuffixed public member of the same name on Me,
' and that member calls the inner object. A behaviour change therefore belongs in the shared
' members or the inner library, never in a suffixed shim. Path-item objects cross layers through
' Converters.AsTargetType, both on the way in (ComponerRuta) and on the way out (DescomponerRuta).
' No state is kept here beyond the inner object, so calls need no particular order.
Imports IBelneTro
''' <summary>
''' ComClassAttribute takes the class ID, the interface ID and the events ID in that order. Changing
''' any of the three breaks COM clients already registered against them.
''' </summary>
<ComClass("BFFAF3C5-53D5-4AD5-ADAF-5710A8B8B1EF", "D5D5B947-5F47-47FB-A2E6-98C4ED61286E", "A52E12D7-D042-4580-80DC-D7753EC526EA")>
Public Class ClsPath
    Implements IBelneTro.ClsPath
    Implements IVelraNo_3_0_0.IPath
    Implements IVelraNo_3_0_1.IPath
    Implements IVelraNo_3_0_2.IPath

    ''' <summary>
    ''' One inner VelraNo.ClsPath is created with each instance, and every operation under every
    ''' contract ends up here. Path behaviour therefore lives in that object, not in this class.
    ''' </summary>
    Private _obj As New VelraNo.ClsPath

    ''' <summary>
    ''' Members ending in _2_0_1 satisfy IBelneTro.ClsPath. Each one only delegates to the
    ''' unsuffixed member of the same name, so this block holds no path logic of its own.
    ''' </summary>
    Public Function Combinar2_2_0_1(strPath1 As String,
                          strPath2 As String) As String _
       Implements IBelneTro.ClsPath.Combinar2
        Return Me.Combinar2(strPath1, strPath2)
    End Function


    Public Function CombinarDirArchExt_2_0_1(strCarpeta As String,
                                   strArchivo As String,
                                   strExtension As String) As String _
       Implements IBelneTro.ClsPath.CombinarDirArchExt
        Return Me.CombinarDirArchExt(strCarpeta, strArchivo, strExtension)
    End Function


    ''' <summary>
    ''' The contract hands over its own item type. Converters.AsTargetType turns it into
    ''' ClsPathItems so the shared ComponerRuta can accept it, and that method converts it once more
    ''' for the inner library.
    ''' </summary>
    Public Function ComponerRuta_2_0_1(partesPath As IBelneTro.ClsPathItems) As String _
       Implements IBelneTro.ClsPath.ComponerRuta
        Return Me.ComponerRuta(Converters.AsTargetType(partesPath))
    End Function

    Public Function Contrabarra_2_0_1(bTerminarConCb As Boolean,
                                    strPath As String) As String _
       Implements IBelneTro.ClsPath.Contrabarra
        Return Me.Contrabarra(bTerminarConCb, strPath)
    End Function

    ''' <summary>
    ''' The ClsPathItems produced by the shared DescomponerRuta is returned as the contract's item
    ''' type, with no explicit conversion call at this layer.
    ''' </summary>
    Public Function DescomponerRuta_2_0_1(FullPath As String) As IBelneTro.ClsPathItems _
       Implements IBelneTro.ClsPath.DescomponerRuta
        Return Me.DescomponerRuta(FullPath)
    End Function

    Public Function GetExtension_2_0_1(strPath As String) As String _
       Implements IBelneTro.ClsPath.GetExtension
        Return Me.GetExtension(strPath)
    End Function

    Public Function GetFileNameWithExtension_2_0_1(strPath As String) As String _
       Implements IBelneTro.ClsPath.GetFileNameWithExtension
        Return Me.GetFileNameWithExtension(strPath)
    End Function

    Public Function GetFileNameWithoutExtension_2_0_1(strPath As String) As String _
       Implements IBelneTro.ClsPath.GetFileNameWithoutExtension
        Return Me.GetFileNameWithoutExtension(strPath)
    End Function

    Public Function GetParentFolder_2_0_1(strPath As String) As String _
       Implements IBelneTro.ClsPath.GetParentFolder
        Return Me.GetParentFolder(strPath)
    End Function

    ''' <summary>
    ''' Evaluated on every access: the getter goes through the shared property to the inner object,
    ''' and nothing is cached in this class.
    ''' </summary>
    Public ReadOnly Property RutaMsAccessExe_2_0_1 As String _
       Implements IBelneTro.ClsPath.RutaMsAccessExe
        Get
            Return Me.RutaMsAccessExe
        End Get
    End Property

    Public ReadOnly Property RutaWinWordExe_2_0_1 As String _
       Implements IBelneTro.ClsPath.RutaWinWordExe
        Get
            Return Me.RutaWinWordExe
        End Get
    End Property

    ''' <summary>
    ''' All five arguments are passed on explicitly, so the optional paths reach the shared
    ''' UnirPaths unchanged. For example, UnirPaths_2_0_1(a, b) called on the class forwards a, b
    ''' and three empty strings.
    ''' </summary>
    Public Function UnirPaths_2_0_1(strPath1 As String,
                                    strPath2 As String,
                                    Optional strPath3 As String = "",
                                    Optional strPath4 As String = "",
                                    Optional strPath5 As String = "") As String _
       Implements IBelneTro.ClsPath.UnirPaths
        Return Me.UnirPaths(strPath1, strPath2, strPath3, strPath4, strPath5)
    End Function

    ''' <summary>
    ''' The _3_0_0 block repeats the same forwarding for IVelraNo_3_0_0.IPath and mirrors the _2_0_1
    ''' members one for one. A member added to any implemented contract needs its own suffixed
    ''' forwarder in that contract's block.
    ''' </summary>
    Public Function Combinar2_3_0_0(strPath1 As String,
                          strPath2 As String) As String _
       Implements IVelraNo_3_0_0.IPath.Combinar2
        Return Me.Combinar2(strPath1, strPath2)
    End Function

    Public Function CombinarDirArchExt_3_0_0(strCarpeta As String,
                                   strArchivo As String,
                                   strExtension As String) As String _
       Implements IVelraNo_3_0_0.IPath.CombinarDirArchExt
        Return Me.CombinarDirArchExt(strCarpeta, strArchivo, strExtension)
    End Function

    ''' <summary>
    ''' This is the same two-step conversion as in ComponerRuta_2_0_1, but it starts from
    ''' IVelraNo_3_0_0.IPathItems, so Converters.AsTargetType is called here with a different source
    ''' type.
    ''' </summary>
    Public Function ComponerRuta_3_0_0(partesPath As IVelraNo_3_0_0.IPathItems) As String _
       Implements IVelraNo_3_0_0.IPath.ComponerRuta
        Return Me.ComponerRuta(Converters.AsTargetType(partesPath))
    End Function

    Public Function Contrabarra_3_0_0(bTerminarConCb As Boolean,
                                    strPath As String) As String _
       Implements IVelraNo_3_0_0.IPath.Contrabarra
        Return Me.Contrabarra(bTerminarConCb, strPath)
    End Function

    ''' <summary>
    ''' As in the other blocks, the shared ClsPathItems is returned directly as this contract's item
    ''' type.
    ''' </summary>
    Public Function DescomponerRuta_3_0_0(FullPath As String) As IVelraNo_3_0_0.IPathItems _
       Implements IVelraNo_3_0_0.IPath.DescomponerRuta
        Return Me.DescomponerRuta(FullPath)
    End Function

    Public Function GetExtension_3_0_0(strPath As String) As String _
       Implements IVelraNo_3_0_0.IPath.GetExtension
        Return Me.GetExtension(strPath)
    End Function

    Public Function GetFileNameWithExtension_3_0_0(strPath As String) As String _
       Implements IVelraNo_3_0_0.IPath.GetFileNameWithExtension
        Return Me.GetFileNameWithExtension(strPath)
    End Function

    Public Function GetFileNameWithoutExtension_3_0_0(strPath As String) As String _
       Implements IVelraNo_3_0_0.IPath.GetFileNameWithoutExtension
        Return Me.GetFileNameWithoutExtension(strPath)
    End Function

    Public Function GetParentFolder_3_0_0(strPath As String) As String _
       Implements IVelraNo_3_0_0.IPath.GetParentFolder
        Return Me.GetParentFolder(strPath)
    End Function

    Public ReadOnly Property RutaMsAccessExe_3_0_0 As String _
       Implements IVelraNo_3_0_0.IPath.RutaMsAccessExe
        Get
            Return Me.RutaMsAccessExe
        End Get
    End Property

    Public ReadOnly Property RutaWinWordExe_3_0_0 As String _
       Implements IVelraNo_3_0_0.IPath.RutaWinWordExe
        Get
            Return Me.RutaWinWordExe
        End Get
    End Property

    ''' <summary>
    ''' The optional parameters keep the same empty-string defaults as every other UnirPaths
    ''' declaration in the class, so a two-path call behaves the same under each contract.
    ''' </summary>
    Public Function UnirPaths_3_0_0(strPath1 As String,
                                    strPath2 As String,
                                    Optional strPath3 As String = "",
                                    Optional strPath4 As String = "",
                                    Optional strPath5 As String = "") As String _
       Implements IVelraNo_3_0_0.IPath.UnirPaths
        Return Me.UnirPaths(strPath1, strPath2, strPath3, strPath4, strPath5)
    End Function


    ''' <summary>
    ''' The _3_0_1 block is the IVelraNo_3_0_1.IPath counterpart, and each of its members forwards
    ''' to Me exactly as the earlier blocks do.
    ''' </summary>
    Public Function Combinar2_3_0_1(strPath1 As String,
                          strPath2 As String) As String _
       Implements IVelraNo_3_0_1.IPath.Combinar2
        Return Me.Combinar2(strPath1, strPath2)
    End Function

    Public Function CombinarDirArchExt_3_0_1(strCarpeta As String,
                                   strArchivo As String,
                                   strExtension As String) As String _
       Implements IVelraNo_3_0_1.IPath.CombinarDirArchExt
        Return Me.CombinarDirArchExt(strCarpeta, strArchivo, strExtension)
    End Function

    ''' <summary>
    ''' The IVelraNo_3_0_1.IPathItems argument takes the same route: it is converted to ClsPathItems
    ''' here and then to the inner type in ComponerRuta.
    ''' </summary>
    Public Function ComponerRuta_3_0_1(partesPath As IVelraNo_3_0_1.IPathItems) As String _
       Implements IVelraNo_3_0_1.IPath.ComponerRuta
        Return Me.ComponerRuta(Converters.AsTargetType(partesPath))
    End Function

    Public Function Contrabarra_3_0_1(bTerminarConCb As Boolean,
                                    strPath As String) As String _
       Implements IVelraNo_3_0_1.IPath.Contrabarra
        Return Me.Contrabarra(bTerminarConCb, strPath)
    End Function

    ''' <summary>
    ''' The returned object is the one built by the shared DescomponerRuta; no item object specific
    ''' to this contract is created.
    ''' </summary>
    Public Function DescomponerRuta_3_0_1(FullPath As String) As IVelraNo_3_0_1.IPathItems _
       Implements IVelraNo_3_0_1.IPath.DescomponerRuta
        Return Me.DescomponerRuta(FullPath)
    End Function

    Public Function GetExtension_3_0_1(strPath As String) As String _
       Implements IVelraNo_3_0_1.IPath.GetExtension
        Return Me.GetExtension(strPath)
    End Function

    Public Function GetFileNameWithExtension_3_0_1(strPath As String) As String _
       Implements IVelraNo_3_0_1.IPath.GetFileNameWithExtension
        Return Me.GetFileNameWithExtension(strPath)
    End Function

    Public Function GetFileNameWithoutExtension_3_0_1(strPath As String) As String _
       Implements IVelraNo_3_0_1.IPath.GetFileNameWithoutExtension
        Return Me.GetFileNameWithoutExtension(strPath)
    End Function

    Public Function GetParentFolder_3_0_1(strPath As String) As String _
       Implements IVelraNo_3_0_1.IPath.GetParentFolder
        Return Me.GetParentFolder(strPath)
    End Function

    Public ReadOnly Property RutaMsAccessExe_3_0_1 As String _
       Implements IVelraNo_3_0_1.IPath.RutaMsAccessExe
        Get
            Return Me.RutaMsAccessExe
        End Get
    End Property

    Public ReadOnly Property RutaWinWordExe_3_0_1 As String _
       Implements IVelraNo_3_0_1.IPath.RutaWinWordExe
        Get
            Return Me.RutaWinWordExe
        End Get
    End Property

    ''' <summary>
    ''' Forwards all five paths, including the defaulted ones, so the inner UnirPaths sees the same
    ''' argument count from every contract.
    ''' </summary>
    Public Function UnirPaths_3_0_1(strPath1 As String,
                                    strPath2 As String,
                                    Optional strPath3 As String = "",
                                    Optional strPath4 As String = "",
                                    Optional strPath5 As String = "") As String _
       Implements IVelraNo_3_0_1.IPath.UnirPaths
        Return Me.UnirPaths(strPath1, strPath2, strPath3, strPath4, strPath5)
    End Function


    ''' <summary>
    ''' Combina dos paths manejando los backslashes.
    ''' Nota: El segundo path debe ser relativo
    ''' </summary>
    ''' <param name="strPath1">Primer path</param>
    ''' <param name="strPath2">Segundo path relativo</param>
    ''' <returns>String path completo resultante de combinar strPath1 y strPath2</returns>
    Public Function Combinar2(strPath1 As String, strPath2 As String) As String
        ' Every contract's Combinar2 arrives here. Whatever the inner object does with a second
        ' path that is not relative is what all callers see, because this layer adds no checks.
        Return _obj.Combinar2(strPath1, strPath2)

    End Function

    ''' <summary>
    ''' Combina las tres partes necesarias para formar un path completo manejando los backslashes
    ''' </summary>
    ''' <param name="strCarpeta">Path de la carpeta (puede terminar o no con \)</param>
    ''' <param name="strArchivo">Nombre del archivo</param>
    ''' <param name="strExtension">Extensión del archivo. Puede incluir o no el punto (ej: BOR o .BOR)</param>
    ''' <returns>String path completo combinado</returns>
    Public Function CombinarDirArchExt(strCarpeta As String, strArchivo As String, strExtension As String) As String
        ' Arguments pass through untouched. Handling an extension with or without its dot, and a
        ' folder with or without its trailing backslash, is left entirely to the inner object.
        Return _obj.CombinarDirArchExt(strCarpeta, strArchivo, strExtension)

    End Function


    ''' <summary>
    ''' Combina o 5 paths o menos manejando los backslashes.
    ''' </summary>
    ''' <param name="strPath1">Primer path</param>
    ''' <param name="strPath2">Segundo path</param>
    ''' <param name="strPath3">Tercer path (opcional)</param>
    ''' <param name="strPath4">Cuarto path (opcional)</param>
    ''' <param name="strPath5">Quinto path (opcional)</param>
    ''' <returns>String path completo resultante de combinar los paths suministrados</returns>
    Public Function UnirPaths(strPath1 As String, strPath2 As String, Optional strPath3 As String = "", Optional strPath4 As String = "", Optional strPath5 As String = "") As String
        ' Empty strings are the defaults for the last three paths. A direct call such as
        ' UnirPaths("a", "b") therefore reaches the inner object as ("a", "b", "", "", ""), and
        ' how empty parts are treated is decided there.
        Return _obj.UnirPaths(strPath1, strPath2, strPath3, strPath4, strPath5)

    End Function


    ''' <summary>
    ''' Agrega o retira una contrabarra al final de un path
    ''' </summary>
    ''' <param name="bTerminarConCb">True = Terminar con contrabarra; False = Terminar sin contrabarra</param>
    ''' <param name="strPath">Path a ajustar</param>
    ''' <returns>El path ajustado</returns>
    Public Function Contrabarra(bTerminarConCb As Boolean, strPath As String) As String
        ' There is no validation at this layer, so a null or empty strPath reaches the inner
        ' object as it is, whichever way bTerminarConCb points.
        Return _obj.Contrabarra(bTerminarConCb, strPath)

    End Function

    ''' <summary>
    ''' Ruta al ejecutable de MsWord (por ahora solo para Word 2000 o superior en Windows)
    ''' </summary>
    Public ReadOnly Property RutaWinWordExe As String
        Get
            ' The inner object resolves the path on each read. The RutaWinWordExe properties of
            ' all four contracts end here.
            Return _obj.RutaWinWordExe

        End Get
    End Property

    ''' <summary>
    ''' Ruta al ejecutable de MsAccess
    ''' </summary>
    Public ReadOnly Property RutaMsAccessExe As String
        Get
            ' Like RutaWinWordExe, it is read from the inner object every time and shared by all
            ' four contracts' RutaMsAccessExe properties.
            Return _obj.RutaMsAccessExe

        End Get
    End Property

    ''' <summary>
    ''' Retorna el nombre del ejecutable de una aplicación recibiendo su Application Class en el registro de Windows
    ''' </summary>
    ''' <param name="applicationClass">Nombre de la aplicación en el registro de Windows</param>
    ''' <returns>Nombre del ejecutable</returns>
    Public Function ExePathFromApplicationClass(applicationClass As String) As String
        ' No Implements clause binds this function, so it is reachable only through the class
        ' itself, including the COM class interface that ComClass builds from public members.
        Return _obj.ExePathFromApplicationClass(applicationClass)

    End Function

    ''' <summary>
    ''' Retorna el nombre del ejecutable de una aplicación recibiendo su nombre de archivo ejecutable
    ''' </summary>
    ''' <param name="exeName">Nombre del archivo ejecutable (ej: "excel.exe")</param>
    ''' <returns>Nombre del ejecutable</returns>
    Public Function ExePathFromExeName(exeName As String) As String
        ' Like ExePathFromApplicationClass, it belongs to no contract and goes straight to the
        ' inner object.
        Return _obj.ExePathFromExeName(exeName)

    End Function

    Public Function DescomponerRuta(FullPath As String) As ClsPathItems
        ' The inner library returns its own item type, and it is converted here. As a result, no
        ' contract's DescomponerRuta hands a VelraNo item object to its caller.
        Return Converters.AsTargetType(_obj.DescomponerRuta(FullPath))

    End Function


    ''' <summary>
    ''' Converts the shared ClsPathItems to the inner library's type before composing. Contract
    ''' overloads reach this point after their own conversion, so a contract item is converted twice
    ''' on the way in.
    ''' </summary>
    Public Function ComponerRuta(partesPath As ClsPathItems) As String
        Return _obj.ComponerRuta(Converters.AsTargetType(partesPath))

    End Function


    ''' <summary>
    ''' This getter and the three that follow are plain pass-throughs. Every contract's
    ''' GetExtension, GetParentFolder, GetFileNameWithExtension and GetFileNameWithoutExtension ends
    ''' in one of them, so their results are identical across contracts.
    ''' </summary>
    Public Function GetExtension(strPath As String) As String
        Return _obj.GetExtension(strPath)

    End Function

    ''' <summary>
    ''' Shared by all four GetParentFolder contract members, with strPath passed on unchanged.
    ''' </summary>
    Public Function GetParentFolder(strPath As String) As String
        Return _obj.GetParentFolder(strPath)

    End Function

    ''' <summary>
    ''' Shared by all four GetFileNameWithExtension contract members.
    ''' </summary>
    Public Function GetFileNameWithExtension(strPath As String) As String
        Return _obj.GetFileNameWithExtension(strPath)

    End Function

    ''' <summary>
    ''' Shared by all four GetFileNameWithoutExtension contract members.
    ''' </summary>
    Public Function GetFileNameWithoutExtension(strPath As String) As String
        Return _obj.GetFileNameWithoutExtension(strPath)

    End Function

    ''' <summary>
    ''' The _3_0_2 forwarders are written one per line, but they behave exactly like the earlier
    ''' blocks and call the shared members on Me.
    ''' </summary>
    Public Function Combinar2_3_0_2(strPath1 As String, strPath2 As String) As String Implements IVelraNo_3_0_2.IPath.Combinar2
        Return Me.Combinar2(strPath1, strPath2)
    End Function

    Public Function CombinarDirArchExt_3_0_2(strCarpeta As String, strArchivo As String, strExtension As String) As String Implements IVelraNo_3_0_2.IPath.CombinarDirArchExt
        Return Me.CombinarDirArchExt(strCarpeta, strArchivo, strExtension)
    End Function

    ''' <summary>
    ''' The IVelraNo_3_0_2.IPathItems argument goes through the same double conversion as in the
    ''' other ComponerRuta forwarders.
    ''' </summary>
    Public Function ComponerRuta_3_0_2(partesPath As IVelraNo_3_0_2.IPathItems) As String Implements IVelraNo_3_0_2.IPath.ComponerRuta
        Return Me.ComponerRuta(Converters.AsTargetType(partesPath))
    End Function

    Public Function Contrabarra_3_0_2(bTerminarConCb As Boolean, strPath As String) As String Implements IVelraNo_3_0_2.IPath.Contrabarra
        Return Me.Contrabarra(bTerminarConCb, strPath)
    End Function

    ''' <summary>
    ''' Returns the shared DescomponerRuta result as IVelraNo_3_0_2.IPathItems, matching the other
    ''' three contracts.
    ''' </summary>
    Public Function DescomponerRuta_3_0_2(FullPath As String) As IVelraNo_3_0_2.IPathItems Implements IVelraNo_3_0_2.IPath.DescomponerRuta
        Return Me.DescomponerRuta(FullPath)
    End Function

    Public Function GetExtension_3_0_2(strPath As String) As String Implements IVelraNo_3_0_2.IPath.GetExtension
        Return Me.GetExtension(strPath)
    End Function

    Public Function GetFileNameWithExtension_3_0_2(strPath As String) As String Implements IVelraNo_3_0_2.IPath.GetFileNameWithExtension
        Return Me.GetFileNameWithExtension(strPath)
    End Function

    Public Function GetFileNameWithoutExtension_3_0_2(strPath As String) As String Implements IVelraNo_3_0_2.IPath.GetFileNameWithoutExtension
        Return Me.GetFileNameWithoutExtension(strPath)
    End Function

    Public Function GetParentFolder_3_0_2(strPath As String) As String Implements IVelraNo_3_0_2.IPath.GetParentFolder
        Return Me.GetParentFolder(strPath)
    End Function

    ''' <summary>
    ''' Like the other contract properties, it is read-only and re-read from the inner object on
    ''' each access.
    ''' </summary>
    Public ReadOnly Property RutaMsAccessExe_3_0_2 As String Implements IVelraNo_3_0_2.IPath.RutaMsAccessExe
        Get
            Return Me.RutaMsAccessExe
        End Get
    End Property

    Public ReadOnly Property RutaWinWordExe_3_0_2 As String Implements IVelraNo_3_0_2.IPath.RutaWinWordExe
        Get
            Return Me.RutaWinWordExe
        End Get
    End Property

    ''' <summary>
    ''' Passes all five paths on explicitly, so contract defaults for the optional ones are
    ''' preserved exactly as in the other blocks.
    ''' </summary>
    Public Function UnirPaths_3_0_2(strPath1 As String, strPath2 As String, Optional strPath3 As String = "", Optional strPath4 As String = "", Optional strPath5 As String = "") As String Implements IVelraNo_3_0_2.IPath.UnirPaths
        Return Me.UnirPaths(strPath1, strPath2, strPath3, strPath4, strPath5)
    End Function

End Class
