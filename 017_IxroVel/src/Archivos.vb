''' <summary>
''' Gives COM clients access to a PelleVan.ClsArchivos object: every property read or write and
''' every call passes straight to the instance stored in _obj, and the result comes back unchanged.
''' Most properties are read-only. BdControlIntervenciones, NiuXmlOutPut, NiuXsd and RutaWinWordIni
''' also accept writes, which go to the inner object without checks. Nothing is cached, so each read
''' reflects the inner object's current value.
''' </summary>
<ComClass("08fad130-daa9-464b-a92c-526a563459f4", "9e45e1dd-2ba1-43dd-8726-19b12bd7cb41", "3a1fd5f5-d90f-439b-ba18-98b3033ca1eb")>
Public Class Archivos

    ''' <summary>
    ''' These constants repeat the GUIDs given in the ComClass attribute above, so change both
    ''' places together to keep them identical.
    ''' </summary>
    Public Const ClassId As String = "08fad130-daa9-464b-a92c-526a563459f4"
    Public Const InterfaceId As String = "9e45e1dd-2ba1-43dd-8726-19b12bd7cb41"
    Public Const EventsId As String = "3a1fd5f5-d90f-439b-ba18-98b3033ca1eb"

    ''' <summary>
    ''' Set once by the constructor and never reassigned here. Every member dereferences it, so a
    ''' Nothing argument makes the first member access throw a NullReferenceException.
    ''' </summary>
    Private _obj As PelleVan.ClsArchivos

    Public Sub New(ByVal obj As PelleVan.ClsArchivos)
        _obj = obj
    End Sub

    Public ReadOnly Property BasesDatosNotarnetMdb() As String
        Get
            Return _obj.BasesDatosNotarnetMdb
        End Get
    End Property

    ''' <summary>
    '''  Propiedad que devuelve el parámetro de la sección "ARCHIVOS".
    ''' </summary>
    Public Property BdControlIntervenciones() As String
        Get
            Return _obj.BdControlIntervenciones
        End Get
        Set(ByVal value As String)
            _obj.BdControlIntervenciones = value
        End Set
    End Property

    Public ReadOnly Property BuzonMdb() As String
        Get
            Return _obj.BuzonMdb
        End Get
    End Property

    ''' <summary>
    ''' Each of the three Construir methods passes strNombreArchivo to the matching inner method and
    ''' returns its string as is. The wrapper adds no path or extension handling of its own.
    ''' </summary>
    Public Function ConstruirNombreDocPrep(ByVal strNombreArchivo As String) As String
        Return _obj.ConstruirNombreDocPrep(strNombreArchivo)
    End Function


    Public Function ConstruirNombrePeticion(ByVal strNombreArchivo As String) As String
        Return _obj.ConstruirNombrePeticion(strNombreArchivo)
    End Function


    Public Function ConstruirNombreRemision(ByVal strNombreArchivo As String) As String
        Return _obj.ConstruirNombreRemision(strNombreArchivo)
    End Function

    Public ReadOnly Property ContabilidadMdb() As String
        Get
            Return _obj.ContabilidadMdb
        End Get
    End Property

    Public ReadOnly Property CvMdb() As String
        Get
            Return _obj.CvMdb
        End Get
    End Property

    Public ReadOnly Property Estacion() As String
        Get
            Return _obj.Estacion
        End Get
    End Property

    Public ReadOnly Property ExpedientesMdb() As String
        Get
            Return _obj.ExpedientesMdb
        End Get
    End Property

    Public ReadOnly Property Mdw() As String
        Get
            Return _obj.Mdw
        End Get
    End Property

    ''' <summary>
    ''' The setter forwards the value directly, so a read straight after a write returns whatever
    ''' the inner object keeps.
    ''' </summary>
    Public Property NiuXmlOutPut() As String
        Get
            Return _obj.NiuXmlOutPut
        End Get
        Set(ByVal value As String)
            _obj.NiuXmlOutPut = value
        End Set
    End Property

    Public Property NiuXsd() As String
        Get
            Return _obj.NiuXsd
        End Get
        Set(ByVal value As String)
            _obj.NiuXsd = value
        End Set
    End Property

    Public ReadOnly Property NotarioMdb() As String
        Get
            Return _obj.NotarioMdb
        End Get
    End Property

    Public ReadOnly Property NotarnetConfigMdb() As String
        Get
            Return _obj.NotarnetConfigMdb
        End Get
    End Property

    Public Property RutaWinWordIni() As String
        Get
            Return _obj.RutaWinWordIni
        End Get
        Set(ByVal value As String)
            _obj.RutaWinWordIni = value
        End Set
    End Property

End Class
