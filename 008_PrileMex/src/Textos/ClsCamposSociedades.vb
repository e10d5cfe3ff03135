Imports PrileMex.Textos

Namespace Textos
''' <summary>
''' The fields of ICamposSociedades: each property is the field of that name in its field file.
''' </summary>
<Microsoft.VisualBasic.ComClass("DA98694F-0786-4B6E-ACDA-B2DB5A9FEBDB", "ABB2823A-0A4D-4427-B17F-459EA978D747", "659D7296-7DF8-4654-AD50-9CAE25269ACE")> _
Public Class ClsCamposSociedades
    Inherits ClsCamposTextos
    Implements IPrileMex.Textos.ICamposSociedades

    ''' <summary>
    ''' Gives named access to the fields of ICamposSociedades on top of ClsCamposTextos, which
    ''' performs every lookup. Each general member overrides the base and forwards to MyBase
    ''' unchanged, so its only job is to carry the Implements clause that maps both ICamposTextos
    ''' and ICamposSociedades onto one body. ConstanteAsociada is the exception: it returns
    ''' C_TIPOSOC from a new ClsConstantesCampos instead of the base value. Each named property
    ''' calls CampoPorNombre with a literal string, so it reaches the base lookup through this
    ''' class's override. The class keeps no state of its own.
    ''' </summary>
    Public Overloads Overrides Property GuardarCambiosInmediatamente() As Boolean Implements IPrileMex.Textos.ICamposTextos.GuardarCambiosInmediatamente, IPrileMex.Textos.ICamposSociedades.GuardarCambiosInmediatamente
        Get
            Return MyBase.GuardarCambiosInmediatamente
        End Get
        Set(ByVal value As Boolean)
            MyBase.GuardarCambiosInmediatamente = value
        End Set
    End Property

    ''' <summary>
    ''' Every named property below ends here, because Me.CampoPorNombre dispatches to this override.
    ''' A change to name lookup for this class belongs here, and it then applies to all of those
    ''' properties at once.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTextos.CampoPorNombre, IPrileMex.Textos.ICamposSociedades.CampoPorNombre
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    ''' <summary>
    ''' Lookup by a Short id goes straight to the base and does not pass through CampoPorNombre, so
    ''' a change made only in the name override does not reach id lookups.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorId(ByVal id As Short) As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTextos.CampoPorId, IPrileMex.Textos.ICamposSociedades.CampoPorId
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property

    ''' <summary>
    ''' The count comes from the base as it is, and is not derived from the named properties
    ''' declared below.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property NumeroCampos() As Integer Implements IPrileMex.Textos.ICamposTextos.NumeroCampos, IPrileMex.Textos.ICamposSociedades.NumeroCampos
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property

    Public Overloads Overrides ReadOnly Property ConstanteAsociada() As String Implements IPrileMex.Textos.ICamposTextos.ConstanteAsociada, IPrileMex.Textos.ICamposSociedades.ConstanteAsociada
        Get
            ' A new ClsConstantesCampos is built on every read, and only its C_TIPOSOC value is
            ' kept. Of the general members, this is the only one that replaces the base result
            ' rather than passing it through.
            Return New ClsConstantesCampos().C_TIPOSOC
        End Get
    End Property

    ''' <summary>
    ''' It is declared Overloads without Overrides, so it only adds the ICamposSociedades mapping. A
    ''' caller holding a ClsCamposTextos reference reaches the base method directly, and both paths
    ''' return the base enumerator.
    ''' </summary>
    Public Overloads Function GetEnumerator() As System.Collections.IEnumerator Implements IPrileMex.Textos.ICamposSociedades.GetEnumerator
        Return MyBase.GetEnumerator
    End Function

    ReadOnly Property Soc_CapitalSocial() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposSociedades.Soc_CapitalSocial
        Get
            ' The literal must match the stored field name exactly, and the compiler does not
            ' check it. Renaming the property or its interface member leaves the string untouched,
            ' and a mismatch only shows when the lookup runs.
            Return Me.CampoPorNombre("Soc_CapitalSocial")
        End Get
    End Property

    ReadOnly Property Soc_CNAE_Categoria_Codigo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposSociedades.Soc_CNAE_Categoria_Codigo
        Get
            Return Me.CampoPorNombre("Soc_CNAE_Categoria_Codigo")
        End Get
    End Property

    ReadOnly Property Soc_CNAE_Categoria_Texto() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposSociedades.Soc_CNAE_Categoria_Texto
        Get
            Return Me.CampoPorNombre("Soc_CNAE_Categoria_Texto")
        End Get
    End Property

    ReadOnly Property Soc_CNAE_Codigo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposSociedades.Soc_CNAE_Codigo
        Get
            Return Me.CampoPorNombre("Soc_CNAE_Codigo")
        End Get
    End Property

    ReadOnly Property Soc_CNAE_Texto() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposSociedades.Soc_CNAE_Texto
        Get
            Return Me.CampoPorNombre("Soc_CNAE_Texto")
        End Get
    End Property

    ''' <summary>
    ''' The Soc_Desembolso_ properties that follow share a prefix, but each does its own name lookup
    ''' and none reuses or caches another's result.
    ''' </summary>
    ReadOnly Property Soc_Desembolso_CCC() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposSociedades.Soc_Desembolso_CCC
        Get
            Return Me.CampoPorNombre("Soc_Desembolso_CCC")
        End Get
    End Property

    ReadOnly Property Soc_Desembolso_Certificador() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposSociedades.Soc_Desembolso_Certificador
        Get
            Return Me.CampoPorNombre("Soc_Desembolso_Certificador")
        End Get
    End Property

    ReadOnly Property Soc_Desembolso_Dinero() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposSociedades.Soc_Desembolso_Dinero
        Get
            Return Me.CampoPorNombre("Soc_Desembolso_Dinero")
        End Get
    End Property

    ReadOnly Property Soc_Desembolso_Entidad_CIF() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposSociedades.Soc_Desembolso_Entidad_CIF
        Get
            Return Me.CampoPorNombre("Soc_Desembolso_Entidad_CIF")
        End Get
    End Property

    ReadOnly Property Soc_Desembolso_Entidad_Codigo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposSociedades.Soc_Desembolso_Entidad_Codigo
        Get
            Return Me.CampoPorNombre("Soc_Desembolso_Entidad_Codigo")
        End Get
    End Property

    ReadOnly Property Soc_Desembolso_Entidad_Nombre() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposSociedades.Soc_Desembolso_Entidad_Nombre
        Get
            Return Me.CampoPorNombre("Soc_Desembolso_Entidad_Nombre")
        End Get
    End Property

    ReadOnly Property Soc_Desembolso_FechaEjecucion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposSociedades.Soc_Desembolso_FechaEjecucion
        Get
            Return Me.CampoPorNombre("Soc_Desembolso_FechaEjecucion")
        End Get
    End Property

    ReadOnly Property Soc_Desembolso_OtrosBienes() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposSociedades.Soc_Desembolso_OtrosBienes
        Get
            Return Me.CampoPorNombre("Soc_Desembolso_OtrosBienes")
        End Get
    End Property

    ReadOnly Property Soc_FechaInicioOpSociales() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposSociedades.Soc_FechaInicioOpSociales
        Get
            Return Me.CampoPorNombre("Soc_FechaInicioOpSociales")
        End Get
    End Property

    ''' <summary>
    ''' Each read performs a fresh lookup, so two reads of the same property return whatever the
    ''' base lookup gives at each moment.
    ''' </summary>
    ReadOnly Property Soc_Participaciones_Numero() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposSociedades.Soc_Participaciones_Numero
        Get
            Return Me.CampoPorNombre("Soc_Participaciones_Numero")
        End Get
    End Property

    ReadOnly Property Soc_Participaciones_NumFinal() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposSociedades.Soc_Participaciones_NumFinal
        Get
            Return Me.CampoPorNombre("Soc_Participaciones_NumFinal")
        End Get
    End Property

    ReadOnly Property Soc_Participaciones_NumInicial() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposSociedades.Soc_Participaciones_NumInicial
        Get
            Return Me.CampoPorNombre("Soc_Participaciones_NumInicial")
        End Get
    End Property

    ''' <summary>
    ''' The _Codigo, _Texto and _Notas members here and under TipoAportacion are separate fields.
    ''' This class does not derive one from another or keep them in step.
    ''' </summary>
    ReadOnly Property Soc_SistemaAdministracion_Codigo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposSociedades.Soc_SistemaAdministracion_Codigo
        Get
            Return Me.CampoPorNombre("Soc_SistemaAdministracion_Codigo")
        End Get
    End Property

    ReadOnly Property Soc_SistemaAdministracion_Notas() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposSociedades.Soc_SistemaAdministracion_Notas
        Get
            Return Me.CampoPorNombre("Soc_SistemaAdministracion_Notas")
        End Get
    End Property

    ReadOnly Property Soc_SistemaAdministracion_Texto() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposSociedades.Soc_SistemaAdministracion_Texto
        Get
            Return Me.CampoPorNombre("Soc_SistemaAdministracion_Texto")
        End Get
    End Property

    ReadOnly Property Soc_TipoAportacion_Codigo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposSociedades.Soc_TipoAportacion_Codigo
        Get
            Return Me.CampoPorNombre("Soc_TipoAportacion_Codigo")
        End Get
    End Property

    ReadOnly Property Soc_TipoAportacion_Notas() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposSociedades.Soc_TipoAportacion_Notas
        Get
            Return Me.CampoPorNombre("Soc_TipoAportacion_Notas")
        End Get
    End Property

    ReadOnly Property Soc_TipoAportacion_Texto() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposSociedades.Soc_TipoAportacion_Texto
        Get
            Return Me.CampoPorNombre("Soc_TipoAportacion_Texto")
        End Get
    End Property

    ''' <summary>
    ''' Both arguments go to the base constructor unchanged and nothing else is set up, so the
    ''' instance's state is built entirely by ClsCamposTextos.
    ''' </summary>
    Public Sub New(ByVal en As PrileMex.ClsEnlaceNotarnet, ByVal ini As IBelneTro.ClsIni)
        MyBase.New(en, ini)
    End Sub
End Class
End Namespace
