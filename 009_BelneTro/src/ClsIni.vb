''' <summary>
''' Exposes INI-file operations to COM clients by handing every call to one private VelraNo.ClsIni
''' instance. Each member of the four implemented interfaces forwards to the public member of the
''' same name, which then forwards to _obj. As a result, all interface views share the same file
''' state and behave the same way. The three GUIDs given to ComClass are, in order, the class,
''' interface and events identifiers, and COM clients bind to them. The file in use is fixed at
''' construction: the parameterless constructor keeps the default inner instance, and the other
''' constructor wraps the given file.
''' </summary>
<ComClass("71FC27A8-4A3F-4080-8A82-1D3966294045", "187FDEDE-8B0F-44CE-9593-E49C10D1CC0F", "447F32E3-4676-4470-BC0C-617CC0286516")>
Public Class ClsIni
'	Version: 2.0.1.250
'
'				Funcionalidad:
'					* El método DeleteKey permite borrar llaves de INI
'
Implements IBelneTro.ClsIni, IVelraNo_3_0_0.IIni, IVelraNo_3_0_1.IIni, IVelraNo_3_0_2.IIni

''' <summary>
''' Single inner instance that does all the INI work. The field initializer creates it, and only the
''' constructor taking a file name reassigns it, so every wrapper call after construction reaches
''' the same object.
''' </summary>
Private _obj As New VelraNo.ClsIni

#Region "Implementación de la Interface"
''' <summary>
''' Members for the IBelneTro.ClsIni contract. Like the three later groups, each one only calls the
''' public member of the same name, so a change in behavior belongs in those public members, not
''' here.
''' </summary>
Public Function AppPath_2_0_1(Optional ByVal backSlash As Boolean = False) As String Implements IBelneTro.ClsIni.AppPath
Return AppPath(backSlash)
End Function
Public Function BoolFromStr_2_0_1(ByVal strValor As String) As Boolean Implements IBelneTro.ClsIni.BoolFromStr
Return BoolFromStr(strValor)
End Function
Public Sub DeleteKey_2_0_1(ByVal sSection As String, Optional ByVal sKey As String = "") Implements IBelneTro.ClsIni.DeleteKey
Call DeleteKey(sSection, sKey)
End Sub
Public Sub DeleteSection_2_0_1(ByVal sSection As String) Implements IBelneTro.ClsIni.DeleteSection
Call DeleteSection(sSection)
End Sub
Public Function ExisteEntrada_2_0_1(ByVal sSection As String, ByVal sEntry As String) As Boolean Implements IBelneTro.ClsIni.ExisteEntrada
Return ExisteEntrada(sSection, sEntry)
End Function
Public Function ExisteSeccion_2_0_1(ByVal sSection As String) As Boolean Implements IBelneTro.ClsIni.ExisteSeccion
Return ExisteSeccion(sSection)
End Function
Public ReadOnly Property Exists_2_0_1() As Boolean Implements IBelneTro.ClsIni.Exists
Get
Return Exists
End Get
End Property
Public ReadOnly Property Path_2_0_1() As String Implements IBelneTro.ClsIni.Path
Get
Return Path
End Get
End Property
Public Function ReadEntry_2_0_1(ByVal sSection As String, ByVal sKeyName As String, Optional ByVal sDefault As String = "") As String Implements IBelneTro.ClsIni.ReadEntry
Return ReadEntry(sSection, sKeyName, sDefault)
End Function
Public Function ReadSection_2_0_1(ByVal sSection As String) As String() Implements IBelneTro.ClsIni.ReadSection
Return ReadSection(sSection)
End Function
Public Function ReadSections_2_0_1() As String() Implements IBelneTro.ClsIni.ReadSections
Return ReadSections()
End Function
Public Function StrFromBool_2_0_1(ByVal bValor As Boolean) As String Implements IBelneTro.ClsIni.StrFromBool
Return StrFromBool(bValor)
End Function
Public Sub WriteEntry_2_0_1(ByVal sSection As String, ByVal sKeyName As String, ByVal sValue As String) Implements IBelneTro.ClsIni.WriteEntry
Call WriteEntry(sSection, sKeyName, sValue)
End Sub

''' <summary>
''' Same forwarding for IVelraNo_3_0_0.IIni. The version suffix on each name only keeps the explicit
''' implementations distinct, because one class cannot hold two members with the same name and
''' signature.
''' </summary>
Public Function AppPath_3_0_0(Optional ByVal backSlash As Boolean = False) As String Implements IVelraNo_3_0_0.IIni.AppPath
Return AppPath(backSlash)
End Function
Public Function BoolFromStr_3_0_0(ByVal strValor As String) As Boolean Implements IVelraNo_3_0_0.IIni.BoolFromStr
Return BoolFromStr(strValor)
End Function
Public Sub DeleteKey_3_0_0(ByVal sSection As String, Optional ByVal sKey As String = "") Implements IVelraNo_3_0_0.IIni.DeleteKey
Call DeleteKey(sSection, sKey)
End Sub
Public Sub DeleteSection_3_0_0(ByVal sSection As String) Implements IVelraNo_3_0_0.IIni.DeleteSection
Call DeleteSection(sSection)
End Sub
Public Function ExisteEntrada_3_0_0(ByVal sSection As String, ByVal sEntry As String) As Boolean Implements IVelraNo_3_0_0.IIni.ExisteEntrada
Return ExisteEntrada(sSection, sEntry)
End Function
Public Function ExisteSeccion_3_0_0(ByVal sSection As String) As Boolean Implements IVelraNo_3_0_0.IIni.ExisteSeccion
Return ExisteSeccion(sSection)
End Function
Public ReadOnly Property Exists_3_0_0() As Boolean Implements IVelraNo_3_0_0.IIni.Exists
Get
Return Exists
End Get
End Property
Public ReadOnly Property Path_3_0_0() As String Implements IVelraNo_3_0_0.IIni.Path
Get
Return Path
End Get
End Property
Public Function ReadEntry_3_0_0(ByVal sSection As String, ByVal sKeyName As String, Optional ByVal sDefault As String = "") As String Implements IVelraNo_3_0_0.IIni.ReadEntry
Return ReadEntry(sSection, sKeyName, sDefault)
End Function
Public Function ReadSection_3_0_0(ByVal sSection As String) As String() Implements IVelraNo_3_0_0.IIni.ReadSection
Return ReadSection(sSection)
End Function
Public Function ReadSections_3_0_0() As String() Implements IVelraNo_3_0_0.IIni.ReadSections
Return ReadSections()
End Function
Public Function StrFromBool_3_0_0(ByVal bValor As Boolean) As String Implements IVelraNo_3_0_0.IIni.StrFromBool
Return StrFromBool(bValor)
End Function
Public Sub WriteEntry_3_0_0(ByVal sSection As String, ByVal sKeyName As String, ByVal sValue As String) Implements IVelraNo_3_0_0.IIni.WriteEntry
Call WriteEntry(sSection, sKeyName, sValue)
End Sub

''' <summary>
''' Forwarding for IVelraNo_3_0_1.IIni, identical to the other groups. A member added to this
''' interface needs its own forwarding method here.
''' </summary>
Public Function AppPath_3_0_1(Optional ByVal backSlash As Boolean = False) As String Implements IVelraNo_3_0_1.IIni.AppPath
Return AppPath(backSlash)
End Function
Public Function BoolFromStr_3_0_1(ByVal strValor As String) As Boolean Implements IVelraNo_3_0_1.IIni.BoolFromStr
Return BoolFromStr(strValor)
End Function
Public Sub DeleteKey_3_0_1(ByVal sSection As String, Optional ByVal sKey As String = "") Implements IVelraNo_3_0_1.IIni.DeleteKey
Call DeleteKey(sSection, sKey)
End Sub
Public Sub DeleteSection_3_0_1(ByVal sSection As String) Implements IVelraNo_3_0_1.IIni.DeleteSection
Call DeleteSection(sSection)
End Sub
Public Function ExisteEntrada_3_0_1(ByVal sSection As String, ByVal sEntry As String) As Boolean Implements IVelraNo_3_0_1.IIni.ExisteEntrada
Return ExisteEntrada(sSection, sEntry)
End Function
Public Function ExisteSeccion_3_0_1(ByVal sSection As String) As Boolean Implements IVelraNo_3_0_1.IIni.ExisteSeccion
Return ExisteSeccion(sSection)
End Function
Public ReadOnly Property Exists_3_0_1() As Boolean Implements IVelraNo_3_0_1.IIni.Exists
Get
Return Exists
End Get
End Property
Public ReadOnly Property Path_3_0_1() As String Implements IVelraNo_3_0_1.IIni.Path
Get
Return Path
End Get
End Property
Public Function ReadEntry_3_0_1(ByVal sSection As String, ByVal sKeyName As String, Optional ByVal sDefault As String = "") As String Implements IVelraNo_3_0_1.IIni.ReadEntry
Return ReadEntry(sSection, sKeyName, sDefault)
End Function
Public Function ReadSection_3_0_1(ByVal sSection As String) As String() Implements IVelraNo_3_0_1.IIni.ReadSection
Return ReadSection(sSection)
End Function
Public Function ReadSections_3_0_1() As String() Implements IVelraNo_3_0_1.IIni.ReadSections
Return ReadSections()
End Function
Public Function StrFromBool_3_0_1(ByVal bValor As Boolean) As String Implements IVelraNo_3_0_1.IIni.StrFromBool
Return StrFromBool(bValor)
End Function
Public Sub WriteEntry_3_0_1(ByVal sSection As String, ByVal sKeyName As String, ByVal sValue As String) Implements IVelraNo_3_0_1.IIni.WriteEntry
Call WriteEntry(sSection, sKeyName, sValue)
End Sub

''' <summary>
''' Forwarding for IVelraNo_3_0_2.IIni. It reaches the same _obj as the other groups, so an entry
''' written through one interface can be read back through any other.
''' </summary>
Public Function AppPath_3_0_2(Optional ByVal backSlash As Boolean = False) As String Implements IVelraNo_3_0_2.IIni.AppPath
Return AppPath(backSlash)
End Function
Public Function BoolFromStr_3_0_2(ByVal strValor As String) As Boolean Implements IVelraNo_3_0_2.IIni.BoolFromStr
Return BoolFromStr(strValor)
End Function
Public Sub DeleteKey_3_0_2(ByVal sSection As String, Optional ByVal sKey As String = "") Implements IVelraNo_3_0_2.IIni.DeleteKey
Call DeleteKey(sSection, sKey)
End Sub
Public Sub DeleteSection_3_0_2(ByVal sSection As String) Implements IVelraNo_3_0_2.IIni.DeleteSection
Call DeleteSection(sSection)
End Sub
Public Function ExisteEntrada_3_0_2(ByVal sSection As String, ByVal sEntry As String) As Boolean Implements IVelraNo_3_0_2.IIni.ExisteEntrada
Return ExisteEntrada(sSection, sEntry)
End Function
Public Function ExisteSeccion_3_0_2(ByVal sSection As String) As Boolean Implements IVelraNo_3_0_2.IIni.ExisteSeccion
Return ExisteSeccion(sSection)
End Function
Public ReadOnly Property Exists_3_0_2() As Boolean Implements IVelraNo_3_0_2.IIni.Exists
Get
Return Exists
End Get
End Property
Public ReadOnly Property Path_3_0_2() As String Implements IVelraNo_3_0_2.IIni.Path
Get
Return Path
End Get
End Property
Public Function ReadEntry_3_0_2(ByVal sSection As String, ByVal sKeyName As String, Optional ByVal sDefault As String = "") As String Implements IVelraNo_3_0_2.IIni.ReadEntry
Return ReadEntry(sSection, sKeyName, sDefault)
End Function
Public Function ReadSection_3_0_2(ByVal sSection As String) As String() Implements IVelraNo_3_0_2.IIni.ReadSection
Return ReadSection(sSection)
End Function
Public Function ReadSections_3_0_2() As String() Implements IVelraNo_3_0_2.IIni.ReadSections
Return ReadSections()
End Function
Public Function StrFromBool_3_0_2(ByVal bValor As Boolean) As String Implements IVelraNo_3_0_2.IIni.StrFromBool
Return StrFromBool(bValor)
End Function
Public Sub WriteEntry_3_0_2(ByVal sSection As String, ByVal sKeyName As String, ByVal sValue As String) Implements IVelraNo_3_0_2.IIni.WriteEntry
Call WriteEntry(sSection, sKeyName, sValue)
End Sub

#End Region

''' <summary>
''' Parameterless constructor, which COM needs to create the object. It leaves _obj as the default
''' VelraNo.ClsIni built by the field initializer, so the file reported by Path and Exists is
''' whatever that class uses by default.
''' </summary>
Public Sub New()
MyBase.New()
End Sub

''' <summary>
''' Text-to-Boolean conversion is passed on unchanged. The accepted spellings and the result for
''' unrecognized text are defined by _obj, and StrFromBool below uses the same instance for the
''' reverse mapping.
''' </summary>
Public Function BoolFromStr(ByVal strValor As String) As Boolean
Return _obj.BoolFromStr(strValor)
End Function

Public Function StrFromBool(ByVal bValor As Boolean) As String
Return _obj.StrFromBool(bValor)
End Function

''' <summary>
''' Field initializers run before this body, so a default VelraNo.ClsIni is built first and then
''' replaced here by one bound to sIniFile. sIniFile is not checked before it is passed on.
''' </summary>
Public Sub New(ByVal sIniFile As String)
_obj = New VelraNo.ClsIni(sIniFile)
End Sub

''' <summary>
''' Path and Exists are read-only views of the inner instance, so the file can only be chosen
''' through the constructor.
''' </summary>
Public ReadOnly Property Path() As String
Get
Return _obj.Path
End Get
End Property

Public ReadOnly Property Exists() As Boolean
Get
Return _obj.Exists
End Get
End Property

''' <summary>
''' ExisteEntrada and ExisteSeccion return _obj's answer unchanged. Callers can use them to test for
''' a key or section before calling ReadEntry or DeleteSection.
''' </summary>
Public Function ExisteEntrada(ByVal sSection As String, ByVal sEntry As String) As Boolean
Return _obj.ExisteEntrada(sSection, sEntry)
End Function

Public Function ExisteSeccion(ByVal sSection As String) As Boolean
Return _obj.ExisteSeccion(sSection)
End Function

''' <summary>
''' sKey defaults to an empty string and is passed through as is. How an empty key is handled is
''' left entirely to _obj.
''' </summary>
Public Sub DeleteKey(ByVal sSection As String, Optional ByVal sKey As String = "")
Call _obj.DeleteKey(sSection, sKey)
End Sub

Public Sub DeleteSection(ByVal sSection As String)
Call _obj.DeleteSection(sSection)
End Sub

''' <summary>
''' sDefault, which is empty when omitted, is handed to _obj, so the caller's fallback decides what
''' a missing entry returns; nothing is resolved in this class.
''' </summary>
Public Function ReadEntry(ByVal sSection As String, ByVal sKeyName As String, Optional ByVal sDefault As String = "") As String
Return _obj.ReadEntry(sSection, sKeyName, sDefault)
End Function

''' <summary>
''' Writes go straight to _obj, and this class keeps no buffer or cache of its own, so there is
''' nothing to flush afterward.
''' </summary>
Public Sub WriteEntry(ByVal sSection As String, ByVal sKeyName As String, ByVal sValue As String)
Call _obj.WriteEntry(sSection, sKeyName, sValue)
End Sub

''' <summary>
''' ReadSection and ReadSections return the arrays that _obj builds; this wrapper neither filters
''' nor rebuilds them.
''' </summary>
Public Function ReadSection(ByVal sSection As String) As String()
Return _obj.ReadSection(sSection)
End Function

Public Function ReadSections() As String()
Return _obj.ReadSections()
End Function

''' <summary>
''' backSlash is forwarded unchanged. Each interface member repeats the same False default, so
''' omitting the argument gives the same result through every contract.
''' </summary>
Public Function AppPath(Optional ByVal backSlash As Boolean = False) As String
Return _obj.AppPath(backSlash)
End Function

End Class
