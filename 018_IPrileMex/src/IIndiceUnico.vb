' Declares index update tracking plus its folders. IgnorarActualizacionServidor is the only
' Boolean; the date and version values are Strings.
Imports System.Runtime.InteropServices

<Guid("15A270EC-0FDD-48FB-BD9F-646969269A0E")> _
Public Interface IIndiceUnico
    Property FechaActualizarNIU() As String
    Property IgnorarActualizacionServidor() As Boolean

    Property IntentoActualizar_FechaHora() As String
    Property IntentoActualizar_Version() As String

    ReadOnly Property Carpetas() As ICarpetasIndiceUnico
    ReadOnly Property PathUtlRegistroNIU() As String
End Interface
