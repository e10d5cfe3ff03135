' Exposes the models folder settings to COM clients. Each property getter reads, and each setter
' writes, an entry of the Otros section through the Notarnet object of the parent's InisNotarnet,
' so every access goes to that store and nothing is cached here. Each folder property carries an
' ImportanciaCarpeta level: GenerarError for Raiz and Ignorar for Polizas.
Imports System.Runtime.InteropServices

<ComClass(ClsCarpetasModelos.ClassId, ClsCarpetasModelos.InterfaceId, ClsCarpetasModelos.EventsId)> _
Public Class ClsCarpetasModelos
    Public Const ClassId As String = "35eb54e5-4ce5-4f32-83e3-ad020609449f"
    Public Const InterfaceId As String = "22c83d66-c989-4d2f-ae84-6430d89668d2"
    Public Const EventsId As String = "3f2c1789-6c12-4048-975b-f5828873059a"

    Private _Parent As EnlaceNotarnet = Nothing

    ''' <summary>
    ''' The constructor is Friend, so instances are only built inside this assembly; a Nothing
    ''' parent fails later, on the first property access.
    ''' </summary>
    Friend Sub New(ByVal parent As EnlaceNotarnet)
        _Parent = parent
    End Sub

    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _Parent.InisNotarnet
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public Property Raiz() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "RutaModelos", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "RutaModelos", Value)
        End Set
    End Property


    '**** Otras Carpetas mas

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
    Public Property Polizas() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "RutaPolizasModelos", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "RutaPolizasModelos", Value)
        End Set
    End Property


End Class
