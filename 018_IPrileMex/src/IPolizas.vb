' Root configuration contract for policies. Read-only accessors reach the files, folders,
' other-settings, notaries and notary-office subtrees, and two factory methods build an
' IDatosPoliza, one from a full number and one from an ini path.
Imports System.Runtime.InteropServices
''' <summary>
''' Raiz de la configuración para acceder a dos jerarquías
''' </summary>
<Guid("B2A3113E-25A6-4dcc-AE9E-67FF6745D237")> _
Public Interface IPolizas

    Property DirectorioRaizConf() As String
    ReadOnly Property Archivos() As IArchivosPolizas
    ReadOnly Property Carpetas() As ICarpetasPolizas
    ReadOnly Property Otros() As IOtrosPolizas
    ReadOnly Property Notarios() As INotarios
    ReadOnly Property Notaria() As INotaria


    Function NewDatosPolizaFromNumeroCompleto(ByVal strNumeroCompleto As String) As IDatosPoliza
    Function NewDatosPolizaFromPath(ByVal strPathIni As String) As IDatosPoliza
End Interface
