''' <summary>
''' The scanner settings (IConfig): the chosen scanner's name and its flatbed flag are the user
''' settings Digitalizar.NombreEscaner and EscanerLampara; choosing a scanner and its driver's setup go
''' through ntnTwainIdentidad. The list holds the TWAIN sources and the ScanSnaps online, these as
''' "ScanSnap_" and their model, the name that ScanSnapDigitalizar reads.
''' </summary>
<Runtime.InteropServices.Guid("0B892BC2-B079-4CD3-91D2-92AF7D76ABA2")>
Public Class Config
    Implements IConfig

    Public Property EscanerNombre As String Implements IConfig.EscanerNombre
        Get
            Return Digitalizar.Default.NombreEscaner
        End Get
        Set(value As String)
            Digitalizar.Default.NombreEscaner = value
        End Set
    End Property

    Public Property EscanerConCamaPlana As Integer Implements IConfig.EscanerConCamaPlana
        Get
            Return Digitalizar.Default.EscanerLampara
        End Get
        Set(value As Integer)
            Digitalizar.Default.EscanerLampara = value
        End Set
    End Property

    Public Property HandlerVentana As IntPtr Implements IConfig.HandlerVentana
        Get
            Return gHandlerVentana
        End Get
        Set(value As IntPtr)
            gHandlerVentana = value
        End Set
    End Property

    Public Function EscanerSeleccionar() As IResultado Implements IConfig.EscanerSeleccionar
        Return New ntnTwainIdentidad(HandlerVentana).SeleccionarEscanerTwain()
    End Function

    Public Function EscanerSeleccionarPorNombre(Nombre As String) As IResultado Implements IConfig.EscanerSeleccionarPorNombre
        Return New ntnTwainIdentidad(HandlerVentana).SeleccionarEscanerTwainNombre(Nombre)
    End Function

    Public Function EscanerAbrirConfigurador() As IResultado Implements IConfig.EscanerAbrirConfigurador
        Return New ntnTwainIdentidad(HandlerVentana).AbrirConfiguracionEscaner()
    End Function

    Public Function ObtenerListaEscaneres() As IList(Of String) Implements IConfig.ObtenerListaEscaneres
        Dim lista As New List(Of String)
        For i As Integer = 1 To oGdPictureImaging.TwainGetSourceCount(HandlerVentana)
            lista.Add(oGdPictureImaging.TwainGetSourceName(HandlerVentana, i))
        Next
        lista.AddRange(New ScanSnapDigitalizar().DetectarListaScanSnapEnLinea().Select(Function(modelo) "ScanSnap_" & modelo))
        Return lista
    End Function

    Public Function ObtenerListaEscaneresCOM() As String() Implements IConfig.ObtenerListaEscaneresCOM
        Return ObtenerListaEscaneres().ToArray()
    End Function

    Public Sub GuardarCambiosDeConfiguracion() Implements IConfig.GuardarCambiosDeConfiguracion
        Digitalizar.Default.Save()
    End Sub

End Class
