Imports System.Runtime.InteropServices

''' <summary>
''' Shares INotarios and INotaria with IEnlaceLorvivex, but uses its own Archivos, Carpetas and
''' Otros types.
''' </summary>
<Guid("E33AC6B8-716A-4034-8CA2-70F0B4D06E3D")> _
Public Interface IIdentidad
    Property DirectorioRaizConf As String
    ReadOnly Property Archivos As IArchivosIdentidad
    ReadOnly Property Carpetas As ICarpetasIdentidad
    ReadOnly Property Otros As IOtrosIdentidad
    ReadOnly Property Notarios As INotarios
    ReadOnly Property Notaria As INotaria
End Interface
