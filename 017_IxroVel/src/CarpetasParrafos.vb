''' <summary>
''' Publishes the folder strings of a PelleVan.ClsCarpetasParrafos to COM clients. Raiz is the only
''' property that can be set; every other property is read-only and returns the inner object's
''' current value. Any link between those values and Raiz therefore lives in the inner object, and
''' nothing is cached here.
''' </summary>
<ComClass("ce1f23c5-4182-446d-8ba1-69172add30ee", "4868cc58-8470-4cf3-9b35-141638104179", "c135b919-2ad0-4944-8f13-d89a58482405")>
Public Class CarpetasParrafos

    Public Const ClassId As String = "ce1f23c5-4182-446d-8ba1-69172add30ee"
    Public Const InterfaceId As String = "4868cc58-8470-4cf3-9b35-141638104179"
    Public Const EventsId As String = "c135b919-2ad0-4944-8f13-d89a58482405"

    ''' <summary>
    ''' Assigned only in the constructor with no null check, so passing Nothing defers the failure
    ''' to the first property read.
    ''' </summary>
    Private _obj As PelleVan.ClsCarpetasParrafos

    Public Sub New(ByVal obj As PelleVan.ClsCarpetasParrafos)
        _obj = obj
    End Sub

    Public ReadOnly Property AdvertenciasEspeciales() As String
        Get
            Return _obj.AdvertenciasEspeciales
        End Get
    End Property


    Public ReadOnly Property Campos() As String
        Get
            Return _obj.Campos
        End Get
    End Property


    Public ReadOnly Property Compraventas() As String
        Get
            Return _obj.Compraventas
        End Get
    End Property


    Public ReadOnly Property EncabezamientosyCierres() As String
        Get
            Return _obj.EncabezamientosyCierres
        End Get
    End Property


    Public ReadOnly Property Fincas() As String
        Get
            Return _obj.Fincas
        End Get
    End Property


    Public ReadOnly Property Fiscalidad() As String
        Get
            Return _obj.Fiscalidad
        End Get
    End Property


    Public ReadOnly Property Inmuebles() As String
        Get
            Return _obj.Inmuebles
        End Get
    End Property


    Public ReadOnly Property Partes() As String
        Get
            Return _obj.Partes
        End Get
    End Property


    ''' <summary>
    ''' Writes go straight to the inner Raiz. Read the other properties again after a change rather
    ''' than keeping earlier readings, since this wrapper cannot tell whether they follow Raiz.
    ''' </summary>
    Public Property Raiz() As String
        Get
            Return _obj.Raiz
        End Get
        Set(ByVal value As String)
            _obj.Raiz = value
        End Set
    End Property


    Public ReadOnly Property Respuestas() As String
        Get
            Return _obj.Respuestas
        End Get
    End Property


    Public ReadOnly Property Sociedades() As String
        Get
            Return _obj.Sociedades
        End Get
    End Property


    Public ReadOnly Property Titularidad() As String
        Get
            Return _obj.Titularidad
        End Get
    End Property

End Class
