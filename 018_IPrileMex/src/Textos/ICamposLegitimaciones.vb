' Typed view of the text fields for signature legitimations. The collection members are repeated
' with Shadows for COM, followed by one read-only ICampoTextos per field covering the represented
' party, testimony number and date, object, part and testimony wording.
Imports System.Runtime.InteropServices
Namespace Textos
''' <summary>
''' Interface para entrar al nivel de Campos con colecciones con los datos de cada campo
''' </summary>
<Guid("440E2D60-04FF-42F0-B9C2-0764BC8CDBE0")> _
Public Interface ICamposLegitimaciones
    Inherits ICamposTextos

    Shadows Property GuardarCambiosInmediatamente() As Boolean
    ''' <summary>
    ''' As the Default member it allows indexing by field name, which calls CampoPorNombre without
    ''' naming it.
    ''' </summary>
    Default Shadows ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ICampoTextos
    Shadows ReadOnly Property CampoPorId(ByVal id As Short) As ICampoTextos
    Shadows ReadOnly Property NumeroCampos() As Integer
    Shadows ReadOnly Property ConstanteAsociada() As String
    Shadows Function GetEnumerator() As System.Collections.IEnumerator

#Region "Campo DNIRepresentado1"
    ''' <summary>
    ''' Typed properties exist only for slot 1 of the represented party, part and testimony wording
    ''' fields. TipoTestimonioFirmasIguales is the one unnumbered member of that family.
    ''' </summary>
    ReadOnly Property DNIRepresentado1() As ICampoTextos
#End Region

#Region "Campo FechaTestimonio"
    ReadOnly Property FechaTestimonio() As ICampoTextos
#End Region

#Region "Campo NombreRespesentado1"
    ReadOnly Property NombreRespesentado1() As ICampoTextos
#End Region

#Region "Campo NumeroTestimonio"
    ReadOnly Property NumeroTestimonio() As ICampoTextos
#End Region

#Region "Campo Objeto"
    ReadOnly Property Objeto() As ICampoTextos
#End Region

#Region "Campo Parte1"
    ReadOnly Property Parte1() As ICampoTextos
#End Region

#Region "Campo TipoTestimonioFirmas1"
    ReadOnly Property TipoTestimonioFirmas1() As ICampoTextos
#End Region

#Region "Campo TipoTestimonioFirmasIguales"
    ReadOnly Property TipoTestimonioFirmasIguales() As ICampoTextos
#End Region

#Region "Campo TipoTestimonioFirmasPlural1"
    ReadOnly Property TipoTestimonioFirmasPlural1() As ICampoTextos
#End Region

#Region "Campo TipoTestimonioFirmasSingular1"
    ReadOnly Property TipoTestimonioFirmasSingular1() As ICampoTextos
#End Region

End Interface
End Namespace
