' Declares typed, read-only access to a set of text fields, each a ClsCampoTextos, layered on
' ClsCamposTextos. Callers can also reach fields through the inherited lookup by name, by Int16 id
' or by enumeration. The Guid attribute gives the interface a fixed COM identity, and the declared
' member order forms its COM layout. Append new properties at the end rather than inserting them.
Imports System.Runtime.InteropServices

Namespace Textos
''' <summary>
''' Interfaz de Campos de constantes de la escritura
''' </summary>
<Guid("908D11AA-C7D4-4D77-88FE-DA9CB32EA482")>
Public Interface ClsCamposSociedades
    Inherits ClsCamposTextos

    ''' <summary>
    ''' Several groups here pair a _Codigo field with a _Texto field: CNAE, CNAE category,
    ''' administration system and contribution type. The last two also carry _Notas.
    ''' Soc_Participaciones_NumInicial and _NumFinal bound a numbered range, alongside the _Numero
    ''' count.
    ''' </summary>
    ReadOnly Property Soc_CapitalSocial() As ClsCampoTextos
    'Soc_CNAE_Categoria_Codigo
    ReadOnly Property Soc_CNAE_Categoria_Codigo() As ClsCampoTextos
    'Soc_CNAE_Categoria_Texto
    ReadOnly Property Soc_CNAE_Categoria_Texto() As ClsCampoTextos
    'Soc_CNAE_Codigo
    ReadOnly Property Soc_CNAE_Codigo() As ClsCampoTextos
    'Soc_CNAE_Texto
    ReadOnly Property Soc_CNAE_Texto() As ClsCampoTextos
    'Soc_Desembolso_CCC
    ReadOnly Property Soc_Desembolso_CCC() As ClsCampoTextos
    'Soc_Desembolso_Certificador
    ReadOnly Property Soc_Desembolso_Certificador() As ClsCampoTextos
    'Soc_Desembolso_Dinero
    ReadOnly Property Soc_Desembolso_Dinero() As ClsCampoTextos
    'Soc_Desembolso_Entidad_CIF
    ReadOnly Property Soc_Desembolso_Entidad_CIF() As ClsCampoTextos
    'Soc_Desembolso_Entidad_Codigo
    ReadOnly Property Soc_Desembolso_Entidad_Codigo() As ClsCampoTextos
    'Soc_Desembolso_Entidad_Nombre
    ReadOnly Property Soc_Desembolso_Entidad_Nombre() As ClsCampoTextos
    'Soc_Desembolso_FechaEjecucion
    ReadOnly Property Soc_Desembolso_FechaEjecucion() As ClsCampoTextos
    'Soc_Desembolso_OtrosBienes
    ReadOnly Property Soc_Desembolso_OtrosBienes() As ClsCampoTextos
    'Soc_FechaInicioOpSociales
    ReadOnly Property Soc_FechaInicioOpSociales() As ClsCampoTextos
    'Soc_Participaciones_Numero
    ReadOnly Property Soc_Participaciones_Numero() As ClsCampoTextos
    'Soc_Participaciones_NumFinal
    ReadOnly Property Soc_Participaciones_NumFinal() As ClsCampoTextos
    'Soc_Participaciones_NumInicial
    ReadOnly Property Soc_Participaciones_NumInicial() As ClsCampoTextos
    'Soc_SistemaAdministracion_Codigo
    ReadOnly Property Soc_SistemaAdministracion_Codigo() As ClsCampoTextos
    'Soc_SistemaAdministracion_Notas
    ReadOnly Property Soc_SistemaAdministracion_Notas() As ClsCampoTextos
    'Soc_SistemaAdministracion_Texto
    ReadOnly Property Soc_SistemaAdministracion_Texto() As ClsCampoTextos
    'Soc_TipoAportacion_Codigo
    ReadOnly Property Soc_TipoAportacion_Codigo() As ClsCampoTextos
    'Soc_TipoAportacion_Notas
    ReadOnly Property Soc_TipoAportacion_Notas() As ClsCampoTextos
    'Soc_TipoAportacion_Texto
    ReadOnly Property Soc_TipoAportacion_Texto() As ClsCampoTextos

End Interface
End Namespace
