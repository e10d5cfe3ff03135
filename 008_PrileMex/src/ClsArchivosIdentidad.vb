''' <summary>
''' Exposes a COM-visible object for the identity component's archive files; it keeps the owning
''' identity object passed at construction and offers one read-only property that always returns an
''' empty string.
''' </summary>
<ComClass("ee2eff0d-fefa-4e10-9cb0-c1f1dc140015", "080565e3-3cb3-4223-abc5-782f55df0151", "0e237a3b-0f34-4166-88a9-bef87e5d7dde")> _
Public Class ClsArchivosIdentidad
    Implements IPrileMex.IArchivosIdentidad

#Region "Declaraciones variables internas"

    Private _parent As IPrileMex.IIdentidad

#End Region


#Region "Inicializacion"

    Friend Sub New(ByVal parent As IPrileMex.IIdentidad)
        _parent = parent
    End Sub

#End Region


#Region "Miembros de la interfaz"


    Public ReadOnly Property dummy() As String Implements IPrileMex.IArchivosIdentidad.dummy
        Get
            Return ""
        End Get
    End Property

#End Region

End Class
