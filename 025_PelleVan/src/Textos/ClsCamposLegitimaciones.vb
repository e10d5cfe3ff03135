' Gives named access to the fields of the C_TIPOLEG collection. Each property hands its literal
' name to the overridden default CampoPorNombre, which forwards to ClsCamposTextos, and the count,
' position lookup and save flag forward the same way. GetEnumerator is the one member that reads
' the inherited _Campos collection directly instead of going through the base method.
Imports NotarnetConfig.NotarnetConfig

Namespace Textos
Public Class ClsCamposLegitimaciones
    Inherits ClsCamposTextos

    ''' <summary>
    ''' Only the names shown here are wrapped, several of them ending in 1 or in Singular, Plural or
    ''' Iguales. Keys are taken exactly as written, NombreRespesentado1 included, and any other name
    ''' must be read through the default property.
    ''' </summary>
    Public ReadOnly Property DNIRepresentado1 As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DNIRepresentado1")
        End Get
    End Property

    Public ReadOnly Property FechaTestimonio As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("FechaTestimonio")
        End Get
    End Property

    Public ReadOnly Property NombreRespesentado1 As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NombreRespesentado1")
        End Get
    End Property

    Public ReadOnly Property NumeroTestimonio As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumeroTestimonio")
        End Get
    End Property

    Public ReadOnly Property Objeto As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Objeto")
        End Get
    End Property

    Public ReadOnly Property Parte1 As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Parte1")
        End Get
    End Property

    Public ReadOnly Property TipoTestimonioFirmas1 As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("TipoTestimonioFirmas1")
        End Get
    End Property

    Public ReadOnly Property TipoTestimonioFirmasIguales As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("TipoTestimonioFirmasIguales")
        End Get
    End Property

    Public ReadOnly Property TipoTestimonioFirmasPlural1 As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("TipoTestimonioFirmasPlural1")
        End Get
    End Property

    Public ReadOnly Property TipoTestimonioFirmasSingular1 As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("TipoTestimonioFirmasSingular1")
        End Get
    End Property


    Public Sub New(ByVal en As ClsEnlaceNotarnet, ByVal ini As ClsIni)
        MyBase.New(en, ini)
    End Sub

    Default Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    Public Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property

    Public Overrides ReadOnly Property NumeroCampos As Integer
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property

    Public Overrides ReadOnly Property ConstanteAsociada As String
        Get
            Return New ClsConstantesCampos().C_TIPOLEG
        End Get
    End Property

    ''' <summary>
    ''' This enumerates the inherited _Campos field itself rather than calling MyBase.GetEnumerator,
    ''' so any behaviour added to the base enumerator does not apply here. Because it is declared
    ''' Shadows, base-typed callers still get the base version.
    ''' </summary>
    Public Shadows Function GetEnumerator() As IEnumerator
        Return Me._Campos.GetEnumerator()
    End Function

    ''' <summary>
    ''' This property overrides rather than shadows, so the forwarder also runs when the flag is set
    ''' through a ClsCamposTextos reference.
    ''' </summary>
    Public Overrides Property GuardarCambiosInmediatamente As Boolean
        Get
            Return MyBase.GuardarCambiosInmediatamente
        End Get
        Set(ByVal value As Boolean)
            MyBase.GuardarCambiosInmediatamente = value
        End Set
    End Property

End Class
End Namespace
