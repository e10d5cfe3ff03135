' Declares a read-only set of text fields, each returned as a ClsCampoTextos, on top of the
' generic ClsCamposTextos collection. Callers can use these typed properties or the inherited
' lookup by name, by Int16 id and by enumeration. The Guid attribute fixes the interface identity
' seen through COM interop, so changing it breaks COM clients bound to the old identity.
' Reordering or inserting properties changes the COM method layout that early-bound clients depend
' on.
Imports System.Runtime.InteropServices

Namespace Textos
''' <summary>
''' Interfaz de Campos de constantes de la escritura
''' </summary>
<Guid("975997A2-CF5E-44D7-921C-BEB99F60CDA5")>
Public Interface ClsCamposRepresentantes
    Inherits ClsCamposTextos

    ''' <summary>
    ''' Every property here is read-only and typed as ClsCampoTextos, so implementers decide how
    ''' each field is built and stored.
    ''' </summary>
    ReadOnly Property PodCaducidad() As ClsCampoTextos
    ReadOnly Property PodCargo() As ClsCampoTextos
    ReadOnly Property PodDniRepresentado() As ClsCampoTextos
    ReadOnly Property PodDniRepresentante() As ClsCampoTextos
    ReadOnly Property PodDomicilioEspecial() As ClsCampoTextos
    ReadOnly Property PodFacultades() As ClsCampoTextos
    ''' <summary>
    ''' The PodFalcultad_ properties come in pairs, each followed by a matching _Limite property.
    ''' Keep that pairing when adding another.
    ''' </summary>
    ReadOnly Property PodFalcultad_Avales() As ClsCampoTextos
    ReadOnly Property PodFalcultad_Avales_Limite() As ClsCampoTextos
    ReadOnly Property PodFalcultad_AvalesTerceros() As ClsCampoTextos
    ReadOnly Property PodFalcultad_AvalesTerceros_Limite() As ClsCampoTextos
    ReadOnly Property PodFalcultad_Contratos() As ClsCampoTextos
    ReadOnly Property PodFalcultad_Contratos_Limite() As ClsCampoTextos
    ReadOnly Property PodFalcultad_Creditos() As ClsCampoTextos
    ReadOnly Property PodFalcultad_Creditos_Limite() As ClsCampoTextos
    ReadOnly Property PodFalcultad_Letras() As ClsCampoTextos
    ReadOnly Property PodFalcultad_Letras_Limite() As ClsCampoTextos
    ReadOnly Property PodFalcultad_OperarBancos() As ClsCampoTextos
    ReadOnly Property PodFalcultad_OperarBancos_Limite() As ClsCampoTextos
    ReadOnly Property PodFalcultad_Prestamos() As ClsCampoTextos
    ReadOnly Property PodFalcultad_Prestamos_Limite() As ClsCampoTextos
    ReadOnly Property PodFecha() As ClsCampoTextos
    ReadOnly Property PodMunicipioEspecial() As ClsCampoTextos
    ReadOnly Property PodNotario() As ClsCampoTextos
    ReadOnly Property PodNotas() As ClsCampoTextos
    ReadOnly Property PodPoblacion() As ClsCampoTextos
    ReadOnly Property PodPoder() As ClsCampoTextos
    ReadOnly Property PodProtocolo() As ClsCampoTextos
    ReadOnly Property PodProvinciaEspecial() As ClsCampoTextos
    ReadOnly Property PodRegistro() As ClsCampoTextos
    ''' <summary>
    ''' The PodRegMercantil_ properties form one group by shared prefix. New members belong at the
    ''' end of the interface, not inside this group, to keep the existing COM order.
    ''' </summary>
    ReadOnly Property PodRegMercantil_Fecha() As ClsCampoTextos
    ReadOnly Property PodRegMercantil_Folio() As ClsCampoTextos
    ReadOnly Property PodRegMercantil_General() As ClsCampoTextos
    ReadOnly Property PodRegMercantil_Hoja() As ClsCampoTextos
    ReadOnly Property PodRegMercantil_Inscripcion() As ClsCampoTextos
    ReadOnly Property PodRegMercantil_Lugar() As ClsCampoTextos
    ReadOnly Property PodRegMercantil_Seccion() As ClsCampoTextos
    ReadOnly Property PodRegMercantil_Tomo() As ClsCampoTextos


End Interface
End Namespace
