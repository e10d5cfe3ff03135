Imports IPrileMex

''' <summary>
'''  Dim db as PrileMex.IPrileMex.IEnlaceLorvivex
'''  db = CreateObject("NotarnetConfig.ClsEnlaceNotarnet")
'''  db.DirectorioRaizConf = El_directorio_raiz_de_notarnet
''' -- Fecha ultima revision del autonumerico
''' -- Fecha de la ultima revision de indices unicos y claves
''' -- fecha de copia de seguridad de los inis del super admin
''' </summary>
<ComClass("A1E1A240-2B60-4476-9E65-DD82FAF3B9F5", "9DA90CEF-9DFE-4BFE-90D0-1FD3BDC9C810", "21EEE476-1385-48F2-9EA3-C3170E0A6FBC")> _
Public Class ClsVerificaciones
    Implements IVerificaciones

    ''' <summary>
    ''' All ini access goes through the parent, so a root folder changed on the parent is picked up
    ''' on the next call.
    ''' </summary>
    Private _parent As ClsEnlaceNotarnet = Nothing

    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        _parent = parent
    End Sub

    ''' <summary>
    ''' Internal and hidden from COM; the date properties below read and write through it.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)>
    Friend ReadOnly Property InisNotarnet() As PrileMex.ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property

    ''' <summary>
    ''' Fecha de la última comprobación del autonumérico
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)>
    Public Property FechaRevisarAutonumericos() As String Implements IVerificaciones.FechaRevisarAutonumericos
        Get
            ' Dates are stored and returned as plain strings, with no parsing or format check. An
            ' empty string means the check was never recorded.
            Return InisNotarnet.ConfGeneral.ReadEntry("Revisar-Autonumericos", "Fecha", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.ConfGeneral.WriteEntry("Revisar-Autonumericos", "Fecha", value)
        End Set
    End Property

    ''' <summary>
    ''' Fecha de la última comprobacion de indices unicos y claves.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)>
    Public Property FechaRevisarClavesIndices() As String Implements IVerificaciones.FechaRevisarClavesIndices
        Get
            Return InisNotarnet.ConfGeneral.ReadEntry("Revisar-claves-indices", "Fecha", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.ConfGeneral.WriteEntry("Revisar-claves-indices", "Fecha", value)
        End Set
    End Property

    ''' <summary>
    ''' Like the other date properties, this one is kept out of the class's own COM interface. It
    ''' uses the same pattern: its own section with "Fecha" as the key.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)>
    Public Property FechaOvcNotarnet() As String Implements IVerificaciones.FechaOvcNotarnet
        Get
            Return InisNotarnet.ConfGeneral.ReadEntry("OVC-Notarnet", "Fecha", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.ConfGeneral.WriteEntry("OVC-Notarnet", "Fecha", value)
        End Set
    End Property

    ''' <summary>
    ''' Fecha de la copia de seguridad de los archivos Ini
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)>
    Public Property FechaCopiaSeguridadInis() As String Implements IVerificaciones.FechaCopiaSeguridadInis
        Get
            ' Unlike the other checks, this date lives in ConfLocal rather than ConfGeneral.
            Return InisNotarnet.ConfLocal.ReadEntry("Copia-Seguridad-Inis", "Fecha", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.ConfLocal.WriteEntry("Copia-Seguridad-Inis", "Fecha", value)
        End Set
    End Property

    ''' <summary>
    ''' Fecha del registro del ActiveX
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)>
    Public Property FechaRegistroActiveX() As String Implements IVerificaciones.FechaRegistroActiveX
        Get
            ' There is no key of its own here. Reads and writes go to the ActiveX object, so both
            ' properties share one value.
            Return _parent.ActiveX.FechaRegistroActiveX
        End Get
        Set(ByVal value As String)
            _parent.ActiveX.FechaRegistroActiveX = value
        End Set
    End Property

    ''' <summary>
    ''' Fecha de última comprobación de la URL de datos de códigos postales
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)>
    Public Property FechaUrlCodigosPostales() As String Implements IVerificaciones.FechaUrlCodigosPostales
        Get
            Return InisNotarnet.ConfGeneral.ReadEntry("comprobacion-url-codigos-postales", "Fecha", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.ConfGeneral.WriteEntry("comprobacion-url-codigos-postales", "Fecha", value)
        End Set
    End Property
End Class
