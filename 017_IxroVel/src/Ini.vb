' Lets COM clients read and write a section-and-key settings store through a ClsIni object. Unlike
' the other wrappers, it has a public parameterless constructor that creates its own ClsIni, so
' COM clients can create it directly. .NET code can pass an existing ClsIni instead, so both sides
' work on the same object. Every member forwards to that inner object with no added logic.
Imports PelleVan

<ComClass("c3005857-469f-40b9-a73b-57b35d614332", "64263b3a-1d7b-473b-895d-32dd097010d9", "2df28b19-9e7a-46bc-9ccb-c815f4d7d27c")> _
Public Class Ini

#Region "GUIDs COM"

    ' Estos GUIDs proporcionan la identidad COM de esta clase 
    ' y de sus interfaces COM. Si los cambia, los clientes existentes ya 
    ' no serán capaces de tener acceso a la clase.
    Public Const ClassId As String = "c3005857-469f-40b9-a73b-57b35d614332"
    Public Const InterfaceId As String = "64263b3a-1d7b-473b-895d-32dd097010d9"
    Public Const EventsId As String = "2df28b19-9e7a-46bc-9ccb-c815f4d7d27c"

#End Region

    Private _obj As ClsIni
    ''' <summary>
    ''' A ComClass type can be created by COM clients only if it has a public constructor without
    ''' arguments.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        _obj = New ClsIni
    End Sub

    Sub New(ByVal obj As ClsIni)
        _obj = obj
    End Sub

#Region "Miembros expuestos de ClsIni"

    Public Function AppPath(Optional backSlash As Boolean = False) As String
        Return _obj.AppPath(backSlash)
    End Function

    Public Function BoolFromStr(strValor As String) As Boolean
        Return _obj.BoolFromStr(strValor)
    End Function

    Public Sub DeleteKey(sSection As String, Optional sKey As String = "")
        _obj.DeleteKey(sSection, sKey)
    End Sub

    ''' <summary>
    ''' This calls DeleteKey with an empty key, the same call DeleteKey makes when sKey is omitted,
    ''' so DeleteSection(s) and DeleteKey(s) end in the identical inner call.
    ''' </summary>
    Public Sub DeleteSection(sSection As String)
        _obj.DeleteKey(sSection, "")
    End Sub

    Public Function ExisteEntrada(sSection As String, sEntry As String) As Boolean
        Return _obj.ExisteEntrada(sSection, sEntry)
    End Function

    Public Function ExisteSeccion(sSection As String) As Boolean
        Return _obj.ExisteSeccion(sSection)
    End Function

    Public ReadOnly Property Exists() As Boolean
        Get
            Return _obj.Exists
        End Get
    End Property

    Public ReadOnly Property Path() As String
        Get
            Return _obj.Path
        End Get
    End Property

    ''' <summary>
    ''' When sDefault is omitted, the inner ReadEntry receives an empty string as the default.
    ''' </summary>
    Public Function ReadEntry(sSection As String, sKeyName As String, Optional sDefault As String = "") As String
        Return _obj.ReadEntry(sSection, sKeyName, sDefault)
    End Function

    Public Function ReadSection(sSection As String) As String()
        Return _obj.ReadSection(sSection)
    End Function

    Public Function ReadSections() As String()
        Return _obj.ReadSections()
    End Function

    ''' <summary>
    ''' StrFromBool and BoolFromStr both forward to ClsIni, so the text form of booleans is decided
    ''' in that one class for writing and reading alike.
    ''' </summary>
    Public Function StrFromBool(bValor As Boolean) As String
        Return _obj.StrFromBool(bValor)
    End Function

    Public Sub WriteEntry(sSection As String, sKeyName As String, sValue As String)
        _obj.WriteEntry(sSection, sKeyName, sValue)
    End Sub
#End Region

End Class
