
Namespace Textos

''' <summary>
''' This is a fixed COM identifier. It differs from the other Textos interfaces' values and must
''' stay distinct, since COM looks interfaces up by it.
''' </summary>
<System.Runtime.InteropServices.Guid("A82144A8-3C1B-4EC5-8471-A9A695693CE5")> _
Public Interface ClsCamposDecHer
    Inherits ClsCamposTextos

    ''' <summary>
    ''' Members are declared alphabetically. The suffixed date and place fields fall inside that
    ''' order rather than being grouped by suffix.
    ''' </summary>
    ReadOnly Property DHConyuge() As ClsCampoTextos

    ReadOnly Property DHEdad() As ClsCampoTextos

    ReadOnly Property DHEstado() As ClsCampoTextos

    ''' <summary>
    ''' Date, place, municipality, province and country fields share the suffixes Nac, Aut and Fac.
    ''' A new field should follow the same suffix scheme.
    ''' </summary>
    ReadOnly Property DHFechaAut() As ClsCampoTextos

    ReadOnly Property DHFechaFac() As ClsCampoTextos

    ReadOnly Property DHFechaNac() As ClsCampoTextos

    ReadOnly Property DHLugarAut() As ClsCampoTextos

    ReadOnly Property DHLugarFac() As ClsCampoTextos

    ReadOnly Property DHLugarNac() As ClsCampoTextos

    ReadOnly Property DHMadre() As ClsCampoTextos

    ''' <summary>
    ''' Not every group has all three suffixes: Muni has only Aut and Nac, and Pais has only Fac and
    ''' Nac. Code that builds names by suffix must not assume all three exist.
    ''' </summary>
    ReadOnly Property DHMuniAut() As ClsCampoTextos

    ReadOnly Property DHMuniNac() As ClsCampoTextos

    ReadOnly Property DHNumeroPartes() As ClsCampoTextos

    ReadOnly Property DHObservaciones() As ClsCampoTextos

    ReadOnly Property DHPadre() As ClsCampoTextos

    ReadOnly Property DHPaisFac() As ClsCampoTextos

    ReadOnly Property DHPaisNac() As ClsCampoTextos

    ReadOnly Property DHProvAut() As ClsCampoTextos

    ReadOnly Property DHProvFac() As ClsCampoTextos

    ReadOnly Property DHProvNac() As ClsCampoTextos

    ReadOnly Property DHSexo() As ClsCampoTextos

    ReadOnly Property DHUltimoDomicilio() As ClsCampoTextos

    ReadOnly Property DHUltimoDomicilioPais() As ClsCampoTextos

    ReadOnly Property DHUltimoDomicilioProv() As ClsCampoTextos

End Interface

End Namespace
