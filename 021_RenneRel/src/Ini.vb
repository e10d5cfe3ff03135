''' <summary>
''' Wraps one VelraNo.ClsIni instance held in _obj and forwards every call to it, offering the same
''' operations twice. The _2_0_1 members implement the IBelneTro.ClsIni interface, and the
''' unsuffixed members serve callers of the class itself. Neither set adds logic, so results,
''' defaults and failures are those of VelraNo.ClsIni. Both constructors create _obj before any
''' member can run. Setting Path swaps in a fresh instance, so all later calls, through either set,
''' act on the new file.
''' </summary>
<ComClass("340a8541-cc1b-4737-9727-4fb238acc03c", "89cc90e9-48b6-476a-9ee6-53a583048d33", "1f3079e5-79b1-44f3-b78c-8be6471e09c0")>
Public Class Ini
    Implements IBelneTro.ClsIni

    ''' <summary>
    ''' The _2_0_1 suffix keeps these names apart from the unsuffixed members below. Implements maps
    ''' each one to the interface member it names, and that is how callers holding IBelneTro.ClsIni
    ''' reach them.
    ''' </summary>
    Public Function AppPath_2_0_1(Optional backSlash As Boolean = False) As String Implements IBelneTro.ClsIni.AppPath
        Return _obj.AppPath(backSlash)
    End Function

    Public Function BoolFromStr_2_0_1(ByVal strValor As String) As Boolean Implements IBelneTro.ClsIni.BoolFromStr
        Return _obj.BoolFromStr(strValor)
    End Function

    Public Sub DeleteKey_2_0_1(sSection As String, Optional sKey As String = "") Implements IBelneTro.ClsIni.DeleteKey
        _obj.DeleteKey(sSection, sKey)
    End Sub

    Public Sub DeleteSection_2_0_1(sSection As String) Implements IBelneTro.ClsIni.DeleteSection
        _obj.DeleteSection(sSection)
    End Sub

    Public Function ExisteEntrada_2_0_1(sSection As String, sEntry As String) As Boolean Implements IBelneTro.ClsIni.ExisteEntrada
        Return _obj.ExisteEntrada(sSection, sEntry)
    End Function

    Public Function ExisteSeccion_2_0_1(sSection As String) As Boolean Implements IBelneTro.ClsIni.ExisteSeccion
        Return _obj.ExisteSeccion(sSection)
    End Function

    ''' <summary>
    ''' This is read-only on the interface, so a caller holding IBelneTro.ClsIni cannot change the
    ''' file. Only the class's own Path property can.
    ''' </summary>
    Public ReadOnly Property Exists_2_0_1() As Boolean Implements IBelneTro.ClsIni.Exists
        Get
            Return _obj.Exists
        End Get
    End Property

    Public ReadOnly Property Path_2_0_1() As String Implements IBelneTro.ClsIni.Path
        Get
            Return _obj.Path
        End Get
    End Property

    Public Function ReadEntry_2_0_1(sSection As String, sKeyName As String, Optional sDefault As String = "") As String Implements IBelneTro.ClsIni.ReadEntry
        Return _obj.ReadEntry(sSection, sKeyName, sDefault)
    End Function

    Public Function ReadSection_2_0_1(sSection As String) As String() Implements IBelneTro.ClsIni.ReadSection
        Return _obj.ReadSection(sSection)
    End Function

    Public Function ReadSections_2_0_1() As String() Implements IBelneTro.ClsIni.ReadSections
        Return _obj.ReadSections()
    End Function

    Public Function StrFromBool_2_0_1(ByVal bValor As Boolean) As String Implements IBelneTro.ClsIni.StrFromBool
        Return _obj.StrFromBool(bValor)
    End Function

    Public Sub WriteEntry_2_0_1(sSection As String, sKeyName As String, sValue As String) Implements IBelneTro.ClsIni.WriteEntry
        _obj.WriteEntry(sSection, sKeyName, sValue)
    End Sub

    ''' <summary>
    ''' The file is chosen once here. Afterwards only the Path setter rebinds it.
    ''' </summary>
    Public Sub New(ByVal strIniFilePath As String)
        _obj = New VelraNo.ClsIni
        ' Only this second instance is kept, and it is bound to strIniFilePath.
        _obj = New VelraNo.ClsIni(strIniFilePath)
    End Sub

    ''' <summary>
    ''' No path is given, so the file used is whatever VelraNo.ClsIni chooses by default. Set Path
    ''' to pick a file.
    ''' </summary>
    Public Sub New()
        _obj = New VelraNo.ClsIni
    End Sub

    ''' <summary>
    ''' This is set by both constructors and replaced only by the Path setter. In the shown code it
    ''' is never left as Nothing after construction.
    ''' </summary>
    Private _obj As VelraNo.ClsIni

    Public Function BoolFromStr(ByVal strValor As String) As Boolean
        Return _obj.BoolFromStr(strValor)
    End Function

    Public Function StrFromBool(ByVal bValor As Boolean) As String
        Return _obj.StrFromBool(bValor)
    End Function

    Public Property Path() As String
        Get
            Return _obj.Path
        End Get

        Set(ByVal value As String)
            ' This builds a new instance instead of changing the old one, so state held by the
            ' previous instance is not carried over. Exists and every later read or write refer to
            ' the new value.
            _obj = New VelraNo.ClsIni(strIniFilePath:=value)
        End Set
    End Property

    Public ReadOnly Property Exists() As Boolean
        Get
            Return _obj.Exists
        End Get
    End Property

    Public Function ExisteEntrada(sSection As String, sEntry As String) As Boolean
        Return _obj.ExisteEntrada(sSection, sEntry)
    End Function

    Public Function ExisteSeccion(sSection As String) As Boolean
        Return _obj.ExisteSeccion(sSection)
    End Function

    Public Sub DeleteKey(sSection As String, Optional sKey As String = "")
        _obj.DeleteKey(sSection, sKey)
    End Sub

    Public Sub DeleteSection(sSection As String)
        _obj.DeleteSection(sSection)
    End Sub

    ''' <summary>
    ''' sDefault is passed through unchanged, so what comes back for a missing entry is decided by
    ''' VelraNo.ClsIni.
    ''' </summary>
    Public Function ReadEntry(sSection As String, sKeyName As String, Optional sDefault As String = "") As String
        Return _obj.ReadEntry(sSection, sKeyName, sDefault)
    End Function

    Public Sub WriteEntry(sSection As String, sKeyName As String, sValue As String)
        _obj.WriteEntry(sSection, sKeyName, sValue)
    End Sub

    Public Function ReadSection(sSection As String) As String()
        Return _obj.ReadSection(sSection)
    End Function

    Public Function ReadSections() As String()
        Return _obj.ReadSections()
    End Function

    ''' <summary>
    ''' backSlash defaults to False and is passed straight through.
    ''' </summary>
    Public Function AppPath(Optional backSlash As Boolean = False) As String
        Return _obj.AppPath(backSlash)
    End Function

End Class
