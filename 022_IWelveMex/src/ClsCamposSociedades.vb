' Declares the COM-identified field contract for the Soc_ set, extending ClsCamposTextos with
' named read-only ClsCampoTextos accessors. Callers can reach each field by property, by name, by
' Short id or by enumeration, and can assign only GuardarCambiosInmediatamente.
Imports System.Runtime.InteropServices
Imports IWelveMex.Objetos

Namespace Textos

    <Guid("01E54928-B286-424B-A088-BC5E37F43FE3")>
    Public Interface ClsCamposSociedades
        Inherits ClsCamposTextos

        Function GetEnumerator() As System.Collections.IEnumerator
        Property GuardarCambiosInmediatamente As Boolean
        Default ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos

        ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
        ReadOnly Property NumeroCampos As Integer
        ReadOnly Property ConstanteAsociada As String

        ReadOnly Property Soc_CapitalSocial As ClsCampoTextos
        ''' <summary>
        ''' CNAE appears as a Codigo and Texto pair at two levels, Soc_CNAE_Categoria and Soc_CNAE.
        ''' SistemaAdministracion and TipoAportacion add a _Notas accessor to the same pair.
        ''' </summary>
        ReadOnly Property Soc_CNAE_Categoria_Codigo As ClsCampoTextos
        ReadOnly Property Soc_CNAE_Categoria_Texto As ClsCampoTextos
        ReadOnly Property Soc_CNAE_Codigo As ClsCampoTextos
        ReadOnly Property Soc_CNAE_Texto As ClsCampoTextos
        ''' <summary>
        ''' Soc_Desembolso_ groups eight accessors, three of which (CIF, Codigo, Nombre) sit under
        ''' Entidad.
        ''' </summary>
        ReadOnly Property Soc_Desembolso_CCC As ClsCampoTextos
        ReadOnly Property Soc_Desembolso_Certificador As ClsCampoTextos
        ReadOnly Property Soc_Desembolso_Dinero As ClsCampoTextos
        ReadOnly Property Soc_Desembolso_Entidad_CIF As ClsCampoTextos
        ReadOnly Property Soc_Desembolso_Entidad_Codigo As ClsCampoTextos
        ReadOnly Property Soc_Desembolso_Entidad_Nombre As ClsCampoTextos
        ReadOnly Property Soc_Desembolso_FechaEjecucion As ClsCampoTextos
        ReadOnly Property Soc_Desembolso_OtrosBienes As ClsCampoTextos
        ReadOnly Property Soc_FechaInicioOpSociales As ClsCampoTextos
        ReadOnly Property Soc_Participaciones_Numero As ClsCampoTextos
        ReadOnly Property Soc_Participaciones_NumFinal As ClsCampoTextos
        ReadOnly Property Soc_Participaciones_NumInicial As ClsCampoTextos
        ReadOnly Property Soc_SistemaAdministracion_Codigo As ClsCampoTextos
        ReadOnly Property Soc_SistemaAdministracion_Notas As ClsCampoTextos
        ReadOnly Property Soc_SistemaAdministracion_Texto As ClsCampoTextos
        ReadOnly Property Soc_TipoAportacion_Codigo As ClsCampoTextos
        ReadOnly Property Soc_TipoAportacion_Notas As ClsCampoTextos
        ReadOnly Property Soc_TipoAportacion_Texto As ClsCampoTextos

    End Interface

End Namespace
