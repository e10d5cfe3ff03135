' Gives named access to one set of text fields. Each detail property fetches its field by a fixed
' key through CampoPorNombre, which only forwards to the inherited ClsCamposTextos lookup. The
' constructor passes its ClsIni to the base class, and counting, lookup by id and enumeration all
' run on what the base holds. ConstanteAsociada links the set to the C_TIPOLEG member of a newly
' built ClsConstantesCampos.
Option Explicit On

Imports System.Collections
Imports DalneRel

Namespace Textos
''' <summary>
''' The attribute takes its COM identity from the three constants below. Changing any of them makes
''' this a new COM type for clients built against the old values.
''' </summary>
<ComClass(ClsCamposLegitimaciones.ClassId, ClsCamposLegitimaciones.InterfaceId, ClsCamposLegitimaciones.EventsId)> _
Public Class ClsCamposLegitimaciones
    Inherits ClsCamposTextos

#Region "Interfase COM"
    'No use los mismos números de GUID aquí.
    Public Const ClassId As String = "333a8bd6-91ed-41b2-89b8-2869cf59ba95"
    Public Const InterfaceId As String = "7672544c-8c4e-4841-a857-b39d05d94e92"
    Public Const EventsId As String = "f965554a-492f-4020-8838-a8d22abdda39"

#End Region

    ''' <summary>
    ''' Nothing is initialised here, so every property depends on what the base constructor sets up
    ''' from ini.
    ''' </summary>
    Public Sub New(ByVal ini As ClsIni)
        MyBase.New(ini)
    End Sub

#Region "Propiedades"
    ''' <summary>
    ''' This only forwards to the base lookup. Every detail property below calls it through Me, so a
    ''' change here alters all of them at once.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    Public Overrides ReadOnly Property CampoPorId(ByVal id As Int16) As ClsCampoTextos
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property

    Public Overrides ReadOnly Property NumeroCampos() As Integer
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property


    ''' <summary>
    ''' A new ClsConstantesCampos is built on each read and nothing is cached, so the value comes
    ''' from that class at call time.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada() As String
        Get
            Dim constantescampos1 As New ClsConstantesCampos
            Return constantescampos1.C_TIPOLEG
        End Get

    End Property
#End Region

#Region "Detalle campos"
    Public ReadOnly Property DNIRepresentado1() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DNIRepresentado1")
        End Get
    End Property

    Public ReadOnly Property FechaTestimonio() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("FechaTestimonio")
        End Get
    End Property

    ''' <summary>
    ''' The key is passed verbatim, so it must match the stored field name character for character,
    ''' spelling included.
    ''' </summary>
    Public ReadOnly Property NombreRespesentado1() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NombreRespesentado1")
        End Get
    End Property

    Public ReadOnly Property NumeroTestimonio() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumeroTestimonio")
        End Get
    End Property

    Public ReadOnly Property Objeto() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Objeto")
        End Get
    End Property

    Public ReadOnly Property Parte1() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Parte1")
        End Get
    End Property

    Public ReadOnly Property TipoTestimonioFirmas1() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("TipoTestimonioFirmas1")
        End Get
    End Property

    Public ReadOnly Property TipoTestimonioFirmasIguales() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("TipoTestimonioFirmasIguales")
        End Get
    End Property

    Public ReadOnly Property TipoTestimonioFirmasPlural1() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("TipoTestimonioFirmasPlural1")
        End Get
    End Property

    Public ReadOnly Property TipoTestimonioFirmasSingular1() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("TipoTestimonioFirmasSingular1")
        End Get
    End Property

#End Region
    ''' <summary>
    ''' For Each over this set gets the base enumerator unchanged; the named properties above play
    ''' no part in iteration.
    ''' </summary>
    Public Overrides Function GetEnumerator() As System.Collections.IEnumerator
        Return MyBase.GetEnumerator()
    End Function

End Class
End Namespace
