Option Strict On

Imports System.Runtime.InteropServices

''' <summary>
''' Esta clase está pensada para ser enviada por COM a Visual Basic 6 desde VB 2008.
''' Proviene de ClsCOMIdentidad.vb con el que básicamente está unido de forma indisoluble.
'''
''' Fue creada porque se necesitaba pasar parámetros y devolver valores en una llamada
''' a métodos.
''' </summary>
<ComClass(DatosTestimonio.ClassId, DatosTestimonio.InterfaceId, DatosTestimonio.EventsId)> _
Public Class DatosTestimonio

#Region "COM GUIDs"
    ''' <summary>
    ''' These GUIDs are this class's COM identity. Clients registered against them stop working if
    ''' they change.
    ''' </summary>
    Public Const ClassId As String = "e7856cd4-8373-48dd-b575-b2bf206613fe"
    Public Const InterfaceId As String = "e6180858-9550-44f9-9aea-0cdc7ae8da31"
    Public Const EventsId As String = "d1e9f41f-b954-4d97-b570-8bce9fd76c1d"
#End Region

    ''' <summary>
    ''' Nothing is cached here: every read and write goes straight to this object, and a Nothing
    ''' reference throws on first access.
    ''' </summary>
    Private _obj As PelleVan.ClsDatosTestimonio


    Public Sub New(ByVal obj As PelleVan.ClsDatosTestimonio)
        _obj = obj
    End Sub

    ''' <summary>
    ''' Ciertas firmas convierte notas en literales, y eso hay que recordarlo para marcarlo en DT.INI
    '''
    ''' Puede valer "BorrarFirmas" "NoBorrarFirmas" o "" (vacío)
    ''' </summary>
    Property BorrarFirmas() As String
        Get
            Return _obj.BorrarFirmas
        End Get
        Set(ByVal value As String)
            ' No check is made that the value is one of the allowed ones. Any string reaches the
            ' library as given.
            _obj.BorrarFirmas = value
        End Set
    End Property

    ''' <summary>
    ''' Cuando la Nota de Advertencia es puesta en un Libro
    ''' Puede valer True o False(y es mernos eficiente en espacio que "si" y "no")
    ''' </summary>
    Property BorrarNota() As String
        Get
            Return _obj.BorrarNota
        End Get
        Set(ByVal value As String)
            _obj.BorrarNota = value
        End Set
    End Property

    ''' <summary>
    ''' Dates and counts in this class are all strings. No parsing or validation happens here, so
    ''' empty or non-numeric text goes through to the library unchanged.
    ''' </summary>
    Property FechaExpedicion() As String
        Get
            Return _obj.FechaExpedicion
        End Get
        Set(ByVal value As String)
            _obj.FechaExpedicion = value
        End Set
    End Property

    Property InstanciasdeEjecutivo() As String
        Get
            Return _obj.InstanciasdeEjecutivo
        End Get
        Set(ByVal value As String)
            _obj.InstanciasdeEjecutivo = value
        End Set
    End Property

    Property InstanciasdeNoEjecutivo() As String
        Get
            Return _obj.InstanciasdeNoEjecutivo
        End Get
        Set(ByVal value As String)
            _obj.InstanciasdeNoEjecutivo = value
        End Set
    End Property

    Property InstanciasdeSimples() As String
        Get
            Return _obj.InstanciasdeSimples
        End Get
        Set(ByVal value As String)
            _obj.InstanciasdeSimples = value
        End Set
    End Property

    ''' <summary>
    ''' Guarda parte de la ruta de BD. Lo hará también con más de un notario? Pues NO sé qué campo
    ''' determina al notario que firma cada testimonio o póliza... quizá sea el de NºRegistro Mercantil.
    ''' Pero no está en BD.NOTARIO.
    ''' Así que se guardará aquí.
    ''' OjO CON LAS SUSTITUCIONES. Los testimonios que firma el notario sustituto le pertenece al titular
    ''' entonces a la hora de determinar la ruta de BD, se usará SIEMPRE NotarioSustituto y NO NotarioFirma.
    ''' Aunque este último nombre me gusta más.
    ''' </summary>
    Property NotarioSustituo() As String
        Get
            ' The member name is part of the COM interface. Renaming it breaks late-bound callers
            ' that use it by name.
            Return _obj.NotarioSustituo
        End Get
        Set(ByVal value As String)
            _obj.NotarioSustituo = value
        End Set
    End Property


    Property NumHoja() As String
        Get
            Return _obj.NumHoja
        End Get
        Set(ByVal value As String)
            _obj.NumHoja = value
        End Set
    End Property

    Property NumHojasFirmas() As String
        Get
            Return _obj.NumHojasFirmas
        End Get
        Set(ByVal value As String)
            _obj.NumHojasFirmas = value
        End Set
    End Property

    Property NumSimples() As String
        Get
            Return _obj.NumSimples
        End Get
        Set(ByVal value As String)
            _obj.NumSimples = value
        End Set
    End Property

    Property NumTestEjecutivo() As String
        Get
            Return _obj.NumTestEjecutivo
        End Get
        Set(ByVal value As String)
            _obj.NumTestEjecutivo = value
        End Set
    End Property

    Property NumTestNoEjecutivo() As String
        Get
            Return _obj.NumTestNoEjecutivo
        End Get
        Set(ByVal value As String)
            _obj.NumTestNoEjecutivo = value
        End Set
    End Property

    ReadOnly Property Parent() As DatosPoliza
        Get
            ' Returns the owning DatosPoliza. DatosPoliza.DatosTestimonio goes the other way, so
            ' COM callers can move between both records.
            Return CastCacheHelper.CastCache(_obj.Parent)
        End Get
    End Property

End Class
