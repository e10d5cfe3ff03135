''' <summary>
''' Gives COM clients a creatable entry point over a PelleVan.ClsPolizas instance it owns. The
''' nested objects and the two factory results come back through CastCacheHelper.CastCache as the
''' wrapper types declared here, while DirectorioRaizConf is forwarded directly.
''' </summary>
<ComClass(Polizas.ClassId, Polizas.InterfaceId, Polizas.EventsId)> _
Public Class Polizas

    Public Const ClassId As String = "f1faa81e-5b57-4e16-a115-0d36ecab1769"
    Public Const InterfaceId As String = "0b1cfad9-5264-4c64-bb85-6cd9dea26333"
    Public Const EventsId As String = "a0343841-cd58-4bfa-a424-355c385dcaa8"

    ''' <summary>
    ''' The instance is created when the field is initialised, which gives this class an implicit
    ''' parameterless constructor. Each Polizas therefore owns its own wrapped object, unlike the
    ''' wrappers that receive one.
    ''' </summary>
    Private _obj As New PelleVan.ClsPolizas

    ''' <summary>
    ''' Archivos, Carpetas, Notaria, Notarios and Otros each pass the wrapped object's child through
    ''' CastCacheHelper.CastCache. The result is returned as the type declared on each property.
    ''' </summary>
    Public ReadOnly Property Archivos As ArchivosPolizas
        Get
            Return CastCacheHelper.CastCache(_obj.Archivos)
        End Get
    End Property
    Public ReadOnly Property Carpetas As CarpetasPolizas
        Get
            Return CastCacheHelper.CastCache(_obj.Carpetas)
        End Get
    End Property
    Public Property DirectorioRaizConf As String
        Get
            Return _obj.DirectorioRaizConf
        End Get
        Set(value As String)
            _obj.DirectorioRaizConf = value
        End Set
    End Property
    ''' <summary>
    ''' Both factory methods forward their string unchanged and return the result through the same
    ''' CastCache step. Interpreting the number or the path, and reporting any failure, is left to
    ''' the wrapped object.
    ''' </summary>
    Public Function NewDatosPolizaFromNumeroCompleto(strNumeroCompleto As String) As DatosPoliza
        Return CastCacheHelper.CastCache(_obj.NewDatosPolizaFromNumeroCompleto(strNumeroCompleto))
    End Function
    Public Function NewDatosPolizaFromPath(strPathIni As String) As DatosPoliza
        Return CastCacheHelper.CastCache(_obj.NewDatosPolizaFromPath(strPathIni))
    End Function
    Public ReadOnly Property Notaria As Notaria
        Get
            Return CastCacheHelper.CastCache(_obj.Notaria)
        End Get
    End Property
    Public ReadOnly Property Notarios As Notarios
        Get
            Return CastCacheHelper.CastCache(_obj.Notarios)
        End Get
    End Property
    Public ReadOnly Property Otros As OtrosPolizas
        Get
            Return CastCacheHelper.CastCache(_obj.Otros)
        End Get
    End Property
End Class
