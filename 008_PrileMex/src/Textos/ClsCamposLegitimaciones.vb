Imports PrileMex.Textos

Namespace Textos
''' <summary>
''' The fields of ICamposLegitimaciones: each property is the field of that name in its field file.
''' </summary>
<Microsoft.VisualBasic.ComClass("572B9AE9-B9AD-4B1F-915F-A7243266000C", "67BBD151-9C7A-425B-B58E-6901D9FEBA17", "2C44D0CE-979D-447C-878A-2B3884D7CA9A")> _
Public Class ClsCamposLegitimaciones
    Inherits ClsCamposTextos
    Implements IPrileMex.Textos.ICamposLegitimaciones

    ''' <summary>
    ''' This is mapped to both the generic and the ICamposLegitimaciones member, so either interface
    ''' reaches the same base flag.
    ''' </summary>
    Public Overloads Overrides Property GuardarCambiosInmediatamente() As Boolean Implements IPrileMex.Textos.ICamposTextos.GuardarCambiosInmediatamente, IPrileMex.Textos.ICamposLegitimaciones.GuardarCambiosInmediatamente
        Get
            ' The flag is read from the base. This class stores nothing.
            Return MyBase.GuardarCambiosInmediatamente
        End Get
        Set(ByVal value As Boolean)
            ' Writes go straight to the base, which owns the flag.
            MyBase.GuardarCambiosInmediatamente = value
        End Set
    End Property

    ''' <summary>
    ''' Every named property below goes through Me.CampoPorNombre, so they dispatch here and then to
    ''' the base.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTextos.CampoPorNombre, IPrileMex.Textos.ICamposLegitimaciones.CampoPorNombre
        Get
            ' The name is forwarded untouched. The base decides what a missing name yields.
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    ''' <summary>
    ''' This lookup by Short id is not used by any named property in this class.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorId(ByVal id As Short) As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTextos.CampoPorId, IPrileMex.Textos.ICamposLegitimaciones.CampoPorId
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property

    ''' <summary>
    ''' The count comes from the base and does not depend on the ten named properties here.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property NumeroCampos() As Integer Implements IPrileMex.Textos.ICamposTextos.NumeroCampos, IPrileMex.Textos.ICamposLegitimaciones.NumeroCampos
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property

    ''' <summary>
    ''' This member distinguishes the collection from its siblings by returning C_TIPOLEG.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property ConstanteAsociada() As String Implements IPrileMex.Textos.ICamposTextos.ConstanteAsociada, IPrileMex.Textos.ICamposLegitimaciones.ConstanteAsociada
        Get
            ' A new ClsConstantesCampos instance is created on each read.
            Return New ClsConstantesCampos().C_TIPOLEG
        End Get
    End Property

    ''' <summary>
    ''' This hides the base method by signature and is mapped only to
    ''' ICamposLegitimaciones.GetEnumerator.
    ''' </summary>
    Public Overloads Function GetEnumerator() As System.Collections.IEnumerator Implements IPrileMex.Textos.ICamposLegitimaciones.GetEnumerator
        Return MyBase.GetEnumerator
    End Function

    ''' <summary>
    ''' The key keeps its trailing digit. No other index is formed from it.
    ''' </summary>
    ReadOnly Property DNIRepresentado1() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposLegitimaciones.DNIRepresentado1
        Get
            Return Me.CampoPorNombre("DNIRepresentado1")
        End Get
    End Property

    ''' <summary>
    ''' This returns the field object. The date text is not parsed here.
    ''' </summary>
    ReadOnly Property FechaTestimonio() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposLegitimaciones.FechaTestimonio
        Get
            Return Me.CampoPorNombre("FechaTestimonio")
        End Get
    End Property

    ''' <summary>
    ''' The literal is sent exactly as written, so it must match the stored field name character for
    ''' character.
    ''' </summary>
    ReadOnly Property NombreRespesentado1() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposLegitimaciones.NombreRespesentado1
        Get
            Return Me.CampoPorNombre("NombreRespesentado1")
        End Get
    End Property

    ''' <summary>
    ''' This is an independent lookup from FechaTestimonio above.
    ''' </summary>
    ReadOnly Property NumeroTestimonio() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposLegitimaciones.NumeroTestimonio
        Get
            Return Me.CampoPorNombre("NumeroTestimonio")
        End Get
    End Property

    ''' <summary>
    ''' Each read repeats the search through CampoPorNombre.
    ''' </summary>
    ReadOnly Property Objeto() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposLegitimaciones.Objeto
        Get
            Return Me.CampoPorNombre("Objeto")
        End Get
    End Property

    ''' <summary>
    ''' The digit is part of the key, not an index into a list.
    ''' </summary>
    ReadOnly Property Parte1() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposLegitimaciones.Parte1
        Get
            Return Me.CampoPorNombre("Parte1")
        End Get
    End Property

    ''' <summary>
    ''' The four TipoTestimonioFirmas* keys are separate fields, and none is derived from another
    ''' here.
    ''' </summary>
    ReadOnly Property TipoTestimonioFirmas1() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposLegitimaciones.TipoTestimonioFirmas1
        Get
            Return Me.CampoPorNombre("TipoTestimonioFirmas1")
        End Get
    End Property

    ''' <summary>
    ''' This is looked up on its own. This class does not compare it with the numbered variants.
    ''' </summary>
    ReadOnly Property TipoTestimonioFirmasIguales() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposLegitimaciones.TipoTestimonioFirmasIguales
        Get
            Return Me.CampoPorNombre("TipoTestimonioFirmasIguales")
        End Get
    End Property

    ''' <summary>
    ''' The plural variant has its own key.
    ''' </summary>
    ReadOnly Property TipoTestimonioFirmasPlural1() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposLegitimaciones.TipoTestimonioFirmasPlural1
        Get
            Return Me.CampoPorNombre("TipoTestimonioFirmasPlural1")
        End Get
    End Property

    ''' <summary>
    ''' The singular variant is fetched independently of the plural one.
    ''' </summary>
    ReadOnly Property TipoTestimonioFirmasSingular1() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposLegitimaciones.TipoTestimonioFirmasSingular1
        Get
            Return Me.CampoPorNombre("TipoTestimonioFirmasSingular1")
        End Get
    End Property

    ''' <summary>
    ''' The link and the ini object are passed straight to the base. This class adds no state.
    ''' </summary>
    Public Sub New(ByVal en As PrileMex.ClsEnlaceNotarnet, ByVal ini As IBelneTro.ClsIni)
        MyBase.New(en, ini)
    End Sub
End Class
End Namespace
