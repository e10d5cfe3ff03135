''' <summary>
''' Exposes one PelleVan.ArchivosSegundasCopias object to COM under fixed identifiers. Its error
''' text and its path lookup are forwarded unchanged, so every result and failure comes from that
''' object.
''' </summary>
<ComClass(ArchivosSegundasCopias.ClassId, ArchivosSegundasCopias.InterfaceId, ArchivosSegundasCopias.EventsId)> _
Public Class ArchivosSegundasCopias

    ''' <summary>
    ''' These three GUIDs feed the ComClass attribute as the class, interface and events
    ''' identifiers, and COM clients bind to them.
    ''' </summary>
    Public Const ClassId As String = "492f3a32-7ccb-411d-adaa-30e7d6883dd2"
    Public Const InterfaceId As String = "aba4b2d1-ba4b-4cff-b3ec-4f781c1df722"
    Public Const EventsId As String = "1fe6eeae-db7f-4b9a-8b1e-40c2a072ac24"

    Private _obj As PelleVan.ArchivosSegundasCopias

    Public Sub New(obj As PelleVan.ArchivosSegundasCopias)
        _obj = obj
    End Sub

    Public Property LastError As String
        Get
            Return _obj.LastError
        End Get
        Set(value As String)
            _obj.LastError = value
        End Set
    End Property
    ''' <summary>
    ''' Arguments reach the wrapped method in the same order, with no validation added. Digit
    ''' counts, the effect of crearRutaSiNoExiste and the returned path are all decided by the
    ''' wrapped object.
    ''' </summary>
    Public Function cRutaSegundaCopia(numeroCompleto As String, numDigitosNotario As Integer, numDigitosAño As Integer, numDigitosEscritura As Integer, crearRutaSiNoExiste As Boolean) As String
        Return _obj.cRutaSegundaCopia(numeroCompleto, numDigitosNotario, numDigitosAño, numDigitosEscritura, crearRutaSiNoExiste)
    End Function
End Class
