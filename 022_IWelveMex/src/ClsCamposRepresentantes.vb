' Declares the COM-identified field contract for the Pod-prefixed set, again extending
' ClsCamposTextos with named read-only accessors that each return a ClsCampoTextos. The inherited
' lookups, the enumeration and the single settable Boolean behave as in the other field contracts,
' so one generic routine can process this collection alongside them.
Imports System.Runtime.InteropServices
Imports IWelveMex.Objetos

Namespace Textos

    <Guid("5AB879F6-AE32-4698-9BB7-B3BEB91DDBEA")>
    Public Interface ClsCamposRepresentantes
        Inherits ClsCamposTextos

        Function GetEnumerator() As System.Collections.IEnumerator
        Property GuardarCambiosInmediatamente As Boolean
        Default ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos

        ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
        ReadOnly Property NumeroCampos As Integer
        ReadOnly Property ConstanteAsociada As String

        ReadOnly Property PodCaducidad As ClsCampoTextos
        ReadOnly Property PodCargo As ClsCampoTextos
        ''' <summary>
        ''' PodDniRepresentado and PodDniRepresentante are two distinct fields, so reading one never
        ''' yields the other.
        ''' </summary>
        ReadOnly Property PodDniRepresentado As ClsCampoTextos
        ReadOnly Property PodDniRepresentante As ClsCampoTextos
        ReadOnly Property PodDomicilioEspecial As ClsCampoTextos
        ReadOnly Property PodFacultades As ClsCampoTextos
        ''' <summary>
        ''' Each PodFalcultad_ area (Avales, AvalesTerceros, Contratos, Creditos, Letras,
        ''' OperarBancos, Prestamos) has a bare accessor and a _Limite accessor, and the two are
        ''' read separately.
        ''' </summary>
        ReadOnly Property PodFalcultad_Avales As ClsCampoTextos
        ReadOnly Property PodFalcultad_Avales_Limite As ClsCampoTextos
        ReadOnly Property PodFalcultad_AvalesTerceros As ClsCampoTextos
        ReadOnly Property PodFalcultad_AvalesTerceros_Limite As ClsCampoTextos
        ReadOnly Property PodFalcultad_Contratos As ClsCampoTextos
        ReadOnly Property PodFalcultad_Contratos_Limite As ClsCampoTextos
        ReadOnly Property PodFalcultad_Creditos As ClsCampoTextos
        ReadOnly Property PodFalcultad_Creditos_Limite As ClsCampoTextos
        ReadOnly Property PodFalcultad_Letras As ClsCampoTextos
        ReadOnly Property PodFalcultad_Letras_Limite As ClsCampoTextos
        ReadOnly Property PodFalcultad_OperarBancos As ClsCampoTextos
        ReadOnly Property PodFalcultad_OperarBancos_Limite As ClsCampoTextos
        ReadOnly Property PodFalcultad_Prestamos As ClsCampoTextos
        ReadOnly Property PodFalcultad_Prestamos_Limite As ClsCampoTextos
        ReadOnly Property PodFecha As ClsCampoTextos
        ''' <summary>
        ''' PodDomicilioEspecial, PodMunicipioEspecial and PodProvinciaEspecial are not adjacent in
        ''' the list, although their names share a suffix.
        ''' </summary>
        ReadOnly Property PodMunicipioEspecial As ClsCampoTextos
        ReadOnly Property PodNotario As ClsCampoTextos
        ReadOnly Property PodNotas As ClsCampoTextos
        ReadOnly Property PodPoblacion As ClsCampoTextos
        ReadOnly Property PodPoder As ClsCampoTextos
        ReadOnly Property PodProtocolo As ClsCampoTextos
        ReadOnly Property PodProvinciaEspecial As ClsCampoTextos
        ReadOnly Property PodRegistro As ClsCampoTextos
        ''' <summary>
        ''' PodRegMercantil_ groups eight accessors (Fecha, Folio, General, Hoja, Inscripcion,
        ''' Lugar, Seccion, Tomo). PodRegistro above is a separate single field.
        ''' </summary>
        ReadOnly Property PodRegMercantil_Fecha As ClsCampoTextos
        ReadOnly Property PodRegMercantil_Folio As ClsCampoTextos
        ReadOnly Property PodRegMercantil_General As ClsCampoTextos
        ReadOnly Property PodRegMercantil_Hoja As ClsCampoTextos
        ReadOnly Property PodRegMercantil_Inscripcion As ClsCampoTextos
        ReadOnly Property PodRegMercantil_Lugar As ClsCampoTextos
        ReadOnly Property PodRegMercantil_Seccion As ClsCampoTextos
        ReadOnly Property PodRegMercantil_Tomo As ClsCampoTextos


    End Interface

End Namespace
