' Exposes a ClsLorvivexIni to COM clients as NotarnetIni. It offers general INI operations, such
' as reading, writing and deleting entries and sections and checking the file path and whether the
' file exists, plus the Otros section object. The INI operations go through a CType conversion to
' ClsIni, while Otros is read from the inner object's own member and passed through
' CastCacheHelper.CastCache.
Imports PelleVan

<ComClass(NotarnetIni.ClassId, NotarnetIni.InterfaceId, NotarnetIni.EventsId)> _
Public Class NotarnetIni

#Region "COM GUIDs"
    Public Const ClassId As String = "2dc86329-8f2b-480e-a34b-1bbf890b36c5"
    Public Const InterfaceId As String = "34d1f88f-853c-4fff-b080-00469a671da5"
    Public Const EventsId As String = "3dfb7558-6462-46c3-b6bf-d2e48f67dc6f"
#End Region

    ''' <summary>
    ''' The member calls below convert this object with CType. If it is Nothing, that conversion
    ''' yields Nothing, and the member call then throws a NullReferenceException.
    ''' </summary>
    Private _obj As ClsLorvivexIni

    Public Sub New(ByVal obj As ClsLorvivexIni)
        _obj = obj
    End Sub

    Public Function AppPath(Optional ByVal backSlash As Boolean = False) As String
        ' Each INI member calls through ClsIni, so ClsLorvivexIni has to convert to ClsIni.
        ' Results and errors come from there unchanged.
        AppPath = CType(_obj, ClsIni).AppPath(backSlash)
    End Function

    Public Function BoolFromStr(ByVal strValor As String) As Boolean
        BoolFromStr = CType(_obj, ClsIni).BoolFromStr(strValor)
    End Function

    ''' <summary>
    ''' The optional key defaults to an empty string, which is forwarded as is. What an empty key
    ''' deletes is decided by ClsIni.
    ''' </summary>
    Public Sub DeleteKey(ByVal sSection As String, Optional ByVal sKey As String = "")
        CType(_obj, ClsIni).DeleteKey(sSection, sKey)
    End Sub

    Public Sub DeleteSection(ByVal sSection As String)
        CType(_obj, ClsIni).DeleteSection(sSection)
    End Sub

    Public Function ExisteEntrada(ByVal sSection As String, ByVal sEntry As String) As Boolean
        ExisteEntrada = CType(_obj, ClsIni).ExisteEntrada(sSection, sEntry)
    End Function

    Public Function ExisteSeccion(ByVal sSection As String) As Boolean
        ExisteSeccion = CType(_obj, ClsIni).ExisteSeccion(sSection)
    End Function

    Public ReadOnly Property Exists() As Boolean
        Get
            Exists = CType(_obj, ClsIni).Exists
        End Get
    End Property

    Public ReadOnly Property Path() As String
        Get
            Path = CType(_obj, ClsIni).Path
        End Get
    End Property

    ''' <summary>
    ''' The caller's default, or an empty string if none is given, goes straight to
    ''' ClsIni.ReadEntry. This wrapper does not decide what is returned for a missing entry.
    ''' </summary>
    Public Function ReadEntry(ByVal sSection As String, ByVal sKeyName As String, Optional ByVal sDefault As String = "") As String
        ReadEntry = CType(_obj, ClsIni).ReadEntry(sSection, sKeyName, sDefault)
    End Function

    Public Function ReadSection(ByVal sSection As String) As String()
        ReadSection = CType(_obj, ClsIni).ReadSection(sSection)
    End Function

    Public Function ReadSections() As String()
        ReadSections = CType(_obj, ClsIni).ReadSections()
    End Function

    Public Function StrFromBool(ByVal bValor As Boolean) As String
        StrFromBool = CType(_obj, ClsIni).StrFromBool(bValor)
    End Function

    Public Sub WriteEntry(ByVal sSection As String, ByVal sKeyName As String, ByVal sValue As String)
        CType(_obj, ClsIni).WriteEntry(sSection, sKeyName, sValue)
    End Sub

    Public ReadOnly Property Otros() As SeccionOtros
        Get
            ' Otros is read from ClsLorvivexIni itself rather than through ClsIni, and it is
            ' wrapped with CastCacheHelper.CastCache in the same way as the properties of
            ' InisNotarnet.
            Otros = CastCacheHelper.CastCache(_obj.Otros)
        End Get
    End Property

End Class
