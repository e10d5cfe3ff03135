' Declares the ICamposTextos extension for the Pod-prefixed field set. It re-declares the shared
' members with Shadows and adds read-only properties that each return one ICampoTextos. The
' properties fall into three groups: a general group, a set of Falcultad members each paired with
' a _Limite member, and a registry group.
Imports IBelneTro
Imports IBelneTro.config.datacarga

Namespace Textos
<System.Runtime.InteropServices.Guid("06AE1284-D6E0-4175-92A5-2664988E4A25")> _
Public Interface ICamposRepresentantes
    Inherits ICamposTextos

    Shadows Property GuardarCambiosInmediatamente() As Boolean
    Shadows Default ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ICampoTextos
    Shadows ReadOnly Property CampoPorId(ByVal id As Short) As ICampoTextos
    Shadows ReadOnly Property NumeroCampos() As Integer
    Shadows ReadOnly Property ConstanteAsociada() As String
    Shadows Function GetEnumerator() As System.Collections.IEnumerator

#Region "TextosRepresentantes"

    ReadOnly Property PodCaducidad() As ICampoTextos
    ReadOnly Property PodCargo() As ICampoTextos
    ReadOnly Property PodDniRepresentado() As ICampoTextos
    ReadOnly Property PodDniRepresentante() As ICampoTextos
    ReadOnly Property PodDomicilioEspecial() As ICampoTextos
    ReadOnly Property PodFacultades() As ICampoTextos

    '=== LIMITES ===

    ReadOnly Property PodFalcultad_Avales() As ICampoTextos
    ''' <summary>
    ''' Every PodFalcultad_ member has a _Limite companion declared right after it, seven pairs in
    ''' all. The two halves are separate field objects, so a new entry keeps the pattern only if
    ''' both are declared.
    ''' </summary>
    ReadOnly Property PodFalcultad_Avales_Limite() As ICampoTextos
    ReadOnly Property PodFalcultad_AvalesTerceros() As ICampoTextos
    ReadOnly Property PodFalcultad_AvalesTerceros_Limite() As ICampoTextos
    ReadOnly Property PodFalcultad_Contratos() As ICampoTextos
    ReadOnly Property PodFalcultad_Contratos_Limite() As ICampoTextos
    ReadOnly Property PodFalcultad_Creditos() As ICampoTextos
    ReadOnly Property PodFalcultad_Creditos_Limite() As ICampoTextos
    ReadOnly Property PodFalcultad_Letras() As ICampoTextos
    ReadOnly Property PodFalcultad_Letras_Limite() As ICampoTextos
    ReadOnly Property PodFalcultad_OperarBancos() As ICampoTextos
    ReadOnly Property PodFalcultad_OperarBancos_Limite() As ICampoTextos
    ReadOnly Property PodFalcultad_Prestamos() As ICampoTextos
    ReadOnly Property PodFalcultad_Prestamos_Limite() As ICampoTextos

    ReadOnly Property PodFecha() As ICampoTextos
    ReadOnly Property PodMunicipioEspecial() As ICampoTextos
    ReadOnly Property PodNotario() As ICampoTextos
    ReadOnly Property PodNotas() As ICampoTextos
    ReadOnly Property PodPoblacion() As ICampoTextos
    ReadOnly Property PodPoder() As ICampoTextos
    ReadOnly Property PodProtocolo() As ICampoTextos
    ReadOnly Property PodProvinciaEspecial() As ICampoTextos

    ' REGISTRO
    ReadOnly Property PodRegistro() As ICampoTextos
    ''' <summary>
    ''' Eight PodRegMercantil_ members sit beside the single PodRegistro member above them. Nothing
    ''' here links the two groups, so each field object is handled on its own.
    ''' </summary>
    ReadOnly Property PodRegMercantil_Fecha() As ICampoTextos
    ReadOnly Property PodRegMercantil_Folio() As ICampoTextos
    ReadOnly Property PodRegMercantil_General() As ICampoTextos
    ReadOnly Property PodRegMercantil_Hoja() As ICampoTextos
    ReadOnly Property PodRegMercantil_Inscripcion() As ICampoTextos
    ReadOnly Property PodRegMercantil_Lugar() As ICampoTextos
    ReadOnly Property PodRegMercantil_Seccion() As ICampoTextos
    ReadOnly Property PodRegMercantil_Tomo() As ICampoTextos
#End Region
End Interface
End Namespace
