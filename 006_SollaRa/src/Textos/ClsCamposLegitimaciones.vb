' Exposes to COM the ClsCamposTextos field collection for the text kind identified by
' ClsConstantesCampos.C_TIPOLEG. The link and the ini reader pass straight to the base
' constructor, which holds all state. The generic lookup, count and enumeration members forward to
' the base so the interface can bind to them. Each named property looks up one field by passing
' its own name as the key to CampoPorNombre, which means a fresh lookup on every read.
Imports ISollaRa.Textos
Imports SollaRa.Textos
Imports IBelneTro

Namespace Textos
''' <summary>
''' ComClassAttribute receives the class, interface and events GUIDs in that order; registered COM
''' clients depend on them.
''' </summary>
<ComClass("1A78ECD6-1474-41C1-BC5F-ACDE13856973", "39C1472F-A6A8-4095-A3D4-698D1F536F27", "2E6B521A-095D-4406-8808-4335863DEC17")> _
Public Class ClsCamposLegitimaciones
    Inherits ClsCamposTextos
    Implements ISollaRa.Textos.ClsCamposLegitimaciones

    ''' <summary>
    ''' Stores nothing; both arguments are handed to ClsCamposTextos unchanged.
    ''' </summary>
    Sub New(en As ClsEnlaceLorvivex, ini As ClsIni)
        MyBase.New(en, ini)
    End Sub


#Region "CONSTANTES - PROPIEDADES"

    ''' <summary>
    ''' Delegation that lets ClsCamposLegitimaciones.CampoPorNombre on the interface bind to the
    ''' base lookup; the named properties below all call it.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposLegitimaciones.CampoPorNombre
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    Public Overloads Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposLegitimaciones.CampoPorId
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property

    Public Overloads Overrides ReadOnly Property NumeroCampos() As Integer
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property
    ''' <summary>
    ''' Only the fetched constant, C_TIPOLEG, sets this collection apart from its siblings; a new
    ''' ClsConstantesCampos is created on each read.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada() As String
        Get
            Return New ClsConstantesCampos().C_TIPOLEG
        End Get
    End Property

    ''' <summary>
    ''' The key passed is the property name as written, and renaming the property alone leaves the
    ''' key unchanged.
    ''' </summary>
    Public ReadOnly Property DNIRepresentado1() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposLegitimaciones.DNIRepresentado1
        Get
            Return CampoPorNombre("DNIRepresentado1")
        End Get
    End Property
    Public ReadOnly Property FechaTestimonio() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposLegitimaciones.FechaTestimonio
        Get
            Return CampoPorNombre("FechaTestimonio")
        End Get
    End Property
    ''' <summary>
    ''' The key repeats the property name character for character, so editing the spelling in one
    ''' place and not the other would change which field is looked up.
    ''' </summary>
    Public ReadOnly Property NombreRespesentado1() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposLegitimaciones.NombreRespesentado1
        Get
            Return CampoPorNombre("NombreRespesentado1")
        End Get
    End Property
    Public ReadOnly Property NumeroTestimonio() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposLegitimaciones.NumeroTestimonio
        Get
            Return CampoPorNombre("NumeroTestimonio")
        End Get
    End Property
    Public ReadOnly Property Objeto() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposLegitimaciones.Objeto
        Get
            Return CampoPorNombre("Objeto")
        End Get
    End Property
    Public ReadOnly Property Parte1() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposLegitimaciones.Parte1
        Get
            Return CampoPorNombre("Parte1")
        End Get

    End Property
    ''' <summary>
    ''' The TipoTestimonioFirmas keys (1, Iguales, Plural1, Singular1) are separate fields, and none
    ''' of them is chosen or derived from another.
    ''' </summary>
    Public ReadOnly Property TipoTestimonioFirmas1() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposLegitimaciones.TipoTestimonioFirmas1
        Get
            Return CampoPorNombre("TipoTestimonioFirmas1")
        End Get

    End Property
    Public ReadOnly Property TipoTestimonioFirmasIguales() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposLegitimaciones.TipoTestimonioFirmasIguales
        Get
            Return CampoPorNombre("TipoTestimonioFirmasIguales")
        End Get
    End Property
    Public ReadOnly Property TipoTestimonioFirmasPlural1() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposLegitimaciones.TipoTestimonioFirmasPlural1
        Get
            Return CampoPorNombre("TipoTestimonioFirmasPlural1")
        End Get
    End Property
    Public ReadOnly Property TipoTestimonioFirmasSingular1() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposLegitimaciones.TipoTestimonioFirmasSingular1
        Get
            Return CampoPorNombre("TipoTestimonioFirmasSingular1")
        End Get
    End Property

#End Region

#Region "METODOS"
    ''' <summary>
    ''' Only forwards to the base enumerator so the interface member is backed.
    ''' </summary>
    Public Overloads Overrides Function GetEnumerator() As System.Collections.IEnumerator Implements ISollaRa.Textos.ClsCamposLegitimaciones.GetEnumerator
        Return MyBase.GetEnumerator()
    End Function
#End Region
End Class
End Namespace
