' Exposes to COM a short list of named text fields for another document kind, built on
' ClsCamposTextos. Its general members re-declare the base's under the same names and forward each
' one to MyBase. The field properties pass literal names to CampoPorNombre, which binds to the
' re-declared member here. ConstanteAsociada returns C_TIPOLEG from a new ClsConstantesCampos, and
' all state stays in the base.
Imports System.Runtime.InteropServices
Imports IBelneTro
Imports IWelveMex

Namespace Textos
''' <summary>
''' COM-visible field set. Unlike the other three classes, its general members use Shadows with
''' direct Implements clauses instead of Overrides. Through a ClsCamposTextos reference, the base
''' members run instead of these.
''' </summary>
<ComClass(ClsCamposLegitimaciones.ClassId, ClsCamposLegitimaciones.InterfaceId, ClsCamposLegitimaciones.EventsId)>Public Class ClsCamposLegitimaciones
    Inherits ClsCamposTextos
    Implements IWelveMex.Textos.ClsCamposLegitimaciones

#Region "COM GUIDs"
    ''' <summary>
    ''' ComClass uses these as the COM class, interface and events GUIDs. Changing one gives the
    ''' class a new COM identity that existing clients do not know.
    ''' </summary>
    Public Const ClassId As String = "2EFAA0D3-541D-48DC-BD29-F5EF1A74CB73"
    Public Const InterfaceId As String = "E6734CFE-5E06-4FC8-AECF-055D8784A396"
    Public Const EventsId As String = "7B02C5DD-B326-402E-BBAF-0F9C0256A97E"

#End Region
    ''' =====================================================================================================================================================
    ''' PROPIEDADES PUBLICAS
    ''' =====================================================================================================================================================

    Public Sub New(ByVal en As ClsEnlaceNotarnet, ByVal ini As ClsIni)
        MyBase.New(en, ini)
    End Sub

    ''' <summary>
    ''' Unlike its siblings, this keeps the base name, so .NET and COM callers both see
    ''' GuardarCambiosInmediatamente. Either way, the read or write lands on the base property.
    ''' </summary>
    Public Shadows Property GuardarCambiosInmediatamente() As Boolean Implements IWelveMex.Textos.ClsCamposLegitimaciones.GuardarCambiosInmediatamente
        Get
            Return MyBase.GuardarCambiosInmediatamente
        End Get
        Set(ByVal Value As Boolean)
            MyBase.GuardarCambiosInmediatamente = Value
        End Set
    End Property

    ''' <summary>
    ''' Unqualified CampoPorNombre calls in the field properties below bind to this Shadows member,
    ''' which hands the name to MyBase, so the result is the base lookup.
    ''' </summary>
    Public Shadows ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposLegitimaciones.CampoPorNombre
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property
    ''' <summary>
    ''' CampoPorId and NumeroCampos forward unchanged, so ids and counts match what the base reports
    ''' through any reference type.
    ''' </summary>
    Public Shadows ReadOnly Property CampoPorId(ByVal id As Short) As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposLegitimaciones.CampoPorId
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property
    Public Shadows ReadOnly Property NumeroCampos() As Integer Implements IWelveMex.Textos.ClsCamposLegitimaciones.NumeroCampos
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property
    Public Shadows ReadOnly Property ConstanteAsociada() As String Implements IWelveMex.Textos.ClsCamposLegitimaciones.ConstanteAsociada
        Get
            ' Only callers holding a ClsCamposLegitimaciones or its interface receive C_TIPOLEG,
            ' and a new ClsConstantesCampos is made on each read.
            Return New ClsConstantesCampos().C_TIPOLEG
        End Get
    End Property

#Region "PROPIEDADES CAMPO"
    ''' <summary>
    ''' The strings DNIRepresentado1 and NombreRespesentado1 must match the names the base uses.
    ''' Changing the spelling of either string changes which field is asked for.
    ''' </summary>
    Public ReadOnly Property DNIRepresentado1() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposLegitimaciones.DNIRepresentado1
        Get
            Return CampoPorNombre("DNIRepresentado1")
        End Get
    End Property
    Public ReadOnly Property FechaTestimonio() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposLegitimaciones.FechaTestimonio
        Get
            Return CampoPorNombre("FechaTestimonio")
        End Get
    End Property
    Public ReadOnly Property NombreRespesentado1() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposLegitimaciones.NombreRespesentado1
        Get
            Return CampoPorNombre("NombreRespesentado1")
        End Get
    End Property

    Public ReadOnly Property NumeroTestimonio() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposLegitimaciones.NumeroTestimonio
        Get
            Return CampoPorNombre("NumeroTestimonio")
        End Get
    End Property

    Public ReadOnly Property Objeto() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposLegitimaciones.Objeto
        Get
            Return CampoPorNombre("Objeto")
        End Get
    End Property

    Public ReadOnly Property Parte1() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposLegitimaciones.Parte1
        Get
            Return CampoPorNombre("Parte1")
        End Get
    End Property

    ''' <summary>
    ''' The four TipoTestimonioFirmas properties are separate lookups; the class does not choose
    ''' between the singular, plural or equal forms.
    ''' </summary>
    Public ReadOnly Property TipoTestimonioFirmas1() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposLegitimaciones.TipoTestimonioFirmas1
        Get
            Return CampoPorNombre("TipoTestimonioFirmas1")
        End Get
    End Property

    Public ReadOnly Property TipoTestimonioFirmasIguales() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposLegitimaciones.TipoTestimonioFirmasIguales
        Get
            Return CampoPorNombre("TipoTestimonioFirmasIguales")
        End Get
    End Property

    Public ReadOnly Property TipoTestimonioFirmasPlural1() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposLegitimaciones.TipoTestimonioFirmasPlural1
        Get
            Return CampoPorNombre("TipoTestimonioFirmasPlural1")
        End Get
    End Property

    Public ReadOnly Property TipoTestimonioFirmasSingular1() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposLegitimaciones.TipoTestimonioFirmasSingular1
        Get
            Return CampoPorNombre("TipoTestimonioFirmasSingular1")
        End Get
    End Property
#End Region
    ''' =====================================================================================================================================================
    ''' FUNCIONES PUBLICAS
    ''' =====================================================================================================================================================

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements IWelveMex.Textos.ClsCamposLegitimaciones.GetEnumerator
        ' Declared without a modifier over the base's GetEnumerator, so VB treats it as shadowing.
        ' Through either reference, the same base enumerator comes back.
        Return MyBase.GetEnumerator
    End Function

End Class
End Namespace
