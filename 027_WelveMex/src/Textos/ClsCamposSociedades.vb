' Gives the company data field set typed properties, each one a call to the overridden
' CampoPorNombre with a fixed name string, and exposes them on a COM interface. The override, the
' id lookup, the count, the enumerator and the save-mode flag all forward to ClsCamposTextos
' without changing arguments or results. ConstanteAsociada returns C_TIPOSOC, and that value is
' the only non-field difference from the other field-set classes. The class holds no fields, so
' the base constructor call is the only setup.
Imports System.Runtime.InteropServices

Namespace Textos
''' <summary>
''' Field set for company incorporation data. It only names fields and forwards to ClsCamposTextos.
''' </summary>
<ComClass(ClsCamposSociedades.ClassId, ClsCamposSociedades.InterfaceId, ClsCamposSociedades.EventsId)> _
Public Class ClsCamposSociedades : Inherits ClsCamposTextos
    Implements IWelveMex.Textos.ClsCamposSociedades

#Region " Guid de COM "
    ''' <summary>
    ''' These GUIDs identify the class, interface and events to COM through the ComClass attribute.
    ''' Changing any of them breaks the binding for clients registered against the current values.
    ''' </summary>
    Public Const ClassId As String = "BCC1DC80-393B-4D98-A5AF-58D040800DBB"
    Public Const InterfaceId As String = "977BBAAD-1DE7-422B-95E5-1767E33CBAE8"
    Public Const EventsId As String = "A019D97A-E234-46C5-8972-07EC5E481432"
#End Region

    ''' <summary>
    ''' Passes en and ini to the base constructor unchanged, without validating them here.
    ''' </summary>
    Public Sub New(ByVal en As ClsEnlaceNotarnet, ByVal ini As IBelneTro.ClsIni)
        MyBase.New(en, ini)
    End Sub

#Region " Properties "

    ''' <summary>
    ''' Shadows lets this property carry the Implements clause for this interface, and both
    ''' accessors go to the base value. Setting it through this interface or through a base
    ''' reference therefore changes the same flag.
    ''' </summary>
    Public Shadows Property GuardarCambiosInmediatamente() As Boolean Implements IWelveMex.Textos.ClsCamposSociedades.GuardarCambiosInmediatamente
        Get
            Return MyBase.GuardarCambiosInmediatamente
        End Get
        Set(ByVal Value As Boolean)
            MyBase.GuardarCambiosInmediatamente = Value
        End Set
    End Property

    ''' <summary>
    ''' This override exists so the interface member has an implementation, and it only calls the
    ''' base lookup. Because every field property below calls Me.CampoPorNombre, changing this
    ''' method changes all of them.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposSociedades.CampoPorNombre
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    ''' <summary>
    ''' The id is limited to the Short range, -32768 to 32767. Whether that id exists is left
    ''' entirely to the base lookup.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorId(ByVal id As Short) As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposSociedades.CampoPorId
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property
    ''' <summary>
    ''' Returns the base count as is. The properties declared in this class add nothing to the
    ''' count, because they only read entries that the base already holds.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property NumeroCampos() As Integer Implements IWelveMex.Textos.ClsCamposSociedades.NumeroCampos
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property

    ''' <summary>
    ''' Creates a fresh ClsConstantesCampos on each read just to return C_TIPOSOC.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada() As String Implements IWelveMex.Textos.ClsCamposSociedades.ConstanteAsociada
        Get
            Return New ClsConstantesCampos().C_TIPOSOC
        End Get
    End Property

#Region " Campos "
    ''' <summary>
    ''' The name strings in these properties must stay identical to the names the base lookup knows.
    ''' Each read fetches the field again, with no caching in this class.
    ''' </summary>
    Public ReadOnly Property Soc_CapitalSocial() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposSociedades.Soc_CapitalSocial
        Get
            Return Me.CampoPorNombre("Soc_CapitalSocial")
        End Get
    End Property
    ''' <summary>
    ''' The _Codigo and _Texto entries are separate fields under different names. This class does
    ''' not derive one from the other or keep them in step.
    ''' </summary>
    Public ReadOnly Property Soc_CNAE_Categoria_Codigo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposSociedades.Soc_CNAE_Categoria_Codigo
        Get
            Return Me.CampoPorNombre("Soc_CNAE_Categoria_Codigo")
        End Get
    End Property
    Public ReadOnly Property Soc_CNAE_Categoria_Texto() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposSociedades.Soc_CNAE_Categoria_Texto
        Get
            Return Me.CampoPorNombre("Soc_CNAE_Categoria_Texto")
        End Get
    End Property
    Public ReadOnly Property Soc_CNAE_Codigo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposSociedades.Soc_CNAE_Codigo
        Get
            Return Me.CampoPorNombre("Soc_CNAE_Codigo")
        End Get
    End Property
    Public ReadOnly Property Soc_CNAE_Texto() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposSociedades.Soc_CNAE_Texto
        Get
            Return Me.CampoPorNombre("Soc_CNAE_Texto")
        End Get
    End Property
    ''' <summary>
    ''' The Soc_Desembolso_ properties are independent lookups that only share a prefix. Filling in
    ''' one does not affect the others.
    ''' </summary>
    Public ReadOnly Property Soc_Desembolso_CCC() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposSociedades.Soc_Desembolso_CCC
        Get
            Return Me.CampoPorNombre("Soc_Desembolso_CCC")
        End Get
    End Property
    Public ReadOnly Property Soc_Desembolso_Certificador() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposSociedades.Soc_Desembolso_Certificador
        Get
            Return Me.CampoPorNombre("Soc_Desembolso_Certificador")
        End Get
    End Property
    Public ReadOnly Property Soc_Desembolso_Dinero() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposSociedades.Soc_Desembolso_Dinero
        Get
            Return Me.CampoPorNombre("Soc_Desembolso_Dinero")
        End Get
    End Property
    Public ReadOnly Property Soc_Desembolso_Entidad_CIF() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposSociedades.Soc_Desembolso_Entidad_CIF
        Get
            Return Me.CampoPorNombre("Soc_Desembolso_Entidad_CIF")
        End Get
    End Property
    Public ReadOnly Property Soc_Desembolso_Entidad_Codigo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposSociedades.Soc_Desembolso_Entidad_Codigo
        Get
            Return Me.CampoPorNombre("Soc_Desembolso_Entidad_Codigo")
        End Get
    End Property
    Public ReadOnly Property Soc_Desembolso_Entidad_Nombre() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposSociedades.Soc_Desembolso_Entidad_Nombre
        Get
            Return Me.CampoPorNombre("Soc_Desembolso_Entidad_Nombre")
        End Get
    End Property
    Public ReadOnly Property Soc_Desembolso_FechaEjecucion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposSociedades.Soc_Desembolso_FechaEjecucion
        Get
            Return Me.CampoPorNombre("Soc_Desembolso_FechaEjecucion")
        End Get
    End Property
    Public ReadOnly Property Soc_Desembolso_OtrosBienes() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposSociedades.Soc_Desembolso_OtrosBienes
        Get
            Return Me.CampoPorNombre("Soc_Desembolso_OtrosBienes")
        End Get
    End Property
    Public ReadOnly Property Soc_FechaInicioOpSociales() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposSociedades.Soc_FechaInicioOpSociales
        Get
            Return Me.CampoPorNombre("Soc_FechaInicioOpSociales")
        End Get
    End Property
    ''' <summary>
    ''' Numero, NumInicial and NumFinal are three separate fields. Nothing here computes one from
    ''' the other two, so any consistency between them has to be kept by whoever writes the values.
    ''' </summary>
    Public ReadOnly Property Soc_Participaciones_Numero() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposSociedades.Soc_Participaciones_Numero
        Get
            Return Me.CampoPorNombre("Soc_Participaciones_Numero")
        End Get
    End Property
    Public ReadOnly Property Soc_Participaciones_NumFinal() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposSociedades.Soc_Participaciones_NumFinal
        Get
            Return Me.CampoPorNombre("Soc_Participaciones_NumFinal")
        End Get
    End Property
    Public ReadOnly Property Soc_Participaciones_NumInicial() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposSociedades.Soc_Participaciones_NumInicial
        Get
            Return Me.CampoPorNombre("Soc_Participaciones_NumInicial")
        End Get
    End Property
    ''' <summary>
    ''' The SistemaAdministracion and TipoAportacion groups each split into Codigo, Notas and Texto
    ''' fields. Each of those is looked up on its own.
    ''' </summary>
    Public ReadOnly Property Soc_SistemaAdministracion_Codigo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposSociedades.Soc_SistemaAdministracion_Codigo
        Get
            Return Me.CampoPorNombre("Soc_SistemaAdministracion_Codigo")
        End Get
    End Property
    Public ReadOnly Property Soc_SistemaAdministracion_Notas() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposSociedades.Soc_SistemaAdministracion_Notas
        Get
            Return Me.CampoPorNombre("Soc_SistemaAdministracion_Notas")
        End Get
    End Property
    Public ReadOnly Property Soc_SistemaAdministracion_Texto() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposSociedades.Soc_SistemaAdministracion_Texto
        Get
            Return Me.CampoPorNombre("Soc_SistemaAdministracion_Texto")
        End Get
    End Property
    Public ReadOnly Property Soc_TipoAportacion_Codigo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposSociedades.Soc_TipoAportacion_Codigo
        Get
            Return Me.CampoPorNombre("Soc_TipoAportacion_Codigo")
        End Get
    End Property
    Public ReadOnly Property Soc_TipoAportacion_Notas() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposSociedades.Soc_TipoAportacion_Notas
        Get
            Return Me.CampoPorNombre("Soc_TipoAportacion_Notas")
        End Get
    End Property
    Public ReadOnly Property Soc_TipoAportacion_Texto() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposSociedades.Soc_TipoAportacion_Texto
        Get
            Return Me.CampoPorNombre("Soc_TipoAportacion_Texto")
        End Get
    End Property
#End Region

#End Region

#Region " Metodos "
    ''' <summary>
    ''' Shadows re-declares the base enumerator so the interface's GetEnumerator has a member to map
    ''' to. The enumerator it returns is the base one.
    ''' </summary>
    Public Shadows Function GetEnumerator() As System.Collections.IEnumerator Implements IWelveMex.Textos.ClsCamposSociedades.GetEnumerator
        Return MyBase.GetEnumerator()
    End Function

#End Region

End Class
End Namespace
