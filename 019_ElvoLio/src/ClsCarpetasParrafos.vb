' Exposes the paragraph-library folders as one root path kept in the Notarhis ini file plus fixed
' subfolder names joined onto it. Every subfolder is computed from Raiz on each read, with nothing
' cached, so setting Raiz redirects all of them immediately. Each property carries an
' ImportanciaCarpeta level: GenerarError for the root and GenerarAviso for the rest.
Imports DalneRel

<ComClass("f08682fb-6ecc-441a-8612-129e6ae38f05", "d21f0865-b834-4918-a2ea-bf22b2c7f15c", "946c173d-0469-449a-b13b-416f67276da2")> _
Public Class ClsCarpetasParrafos

Public Const ClassId As String = "f08682fb-6ecc-441a-8612-129e6ae38f05"
Public Const InterfaceId As String = "d21f0865-b834-4918-a2ea-bf22b2c7f15c"
Public Const EventsId As String = "946c173d-0469-449a-b13b-416f67276da2"

''' <summary>
''' Used only to reach the ini wrappers through InisNotarnet.
''' </summary>
Private _Parent As EnlaceNotarnet = Nothing
Friend Sub New(ByVal parent As EnlaceNotarnet)
    _Parent = parent
End Sub

#Region "Ini Notarnet"
<System.Runtime.InteropServices.ComVisible(False)> Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
    Get
        Return _Parent.InisNotarnet
    End Get
End Property
#End Region

#Region "Elementos de localNotarnet"
''' <summary>
''' Stored under the "ruta"/"ruta" entry of Notarhis. The setter persists the value as given, with
''' no check that the folder exists.
''' </summary>
<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> Public Property Raiz() As String
    Get
        Return InisNotarnet.Notarhis.ReadEntry("ruta", "ruta", "")
    End Get
    Set(ByVal value As String)
        InisNotarnet.Notarhis.WriteEntry("ruta", "ruta", value)
    End Set
End Property
<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> Public ReadOnly Property AdvertenciasEspeciales() As String
    Get
        ' With Raiz at X:\Parrafos this yields X:\Parrafos\AdvEsp, and a trailing backslash in
        ' Raiz is not doubled by Path.Combine. If Raiz is empty, Path.Combine returns just
        ' "AdvEsp", a relative path, and the same holds for every subfolder below.
        Return System.IO.Path.Combine(Me.Raiz, "AdvEsp")
    End Get
End Property
<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> Public ReadOnly Property Campos() As String
    Get
        Return System.IO.Path.Combine(Me.Raiz, "Campos")
    End Get
End Property
<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> Public ReadOnly Property Compraventas() As String
    Get
        Return System.IO.Path.Combine(Me.Raiz, "CompraVent")
    End Get
End Property
<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> Public ReadOnly Property Fincas() As String
    Get
        Return System.IO.Path.Combine(Me.Raiz, "Fincas")
    End Get
End Property
<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> Public ReadOnly Property Fiscalidad() As String
    Get
        Return System.IO.Path.Combine(Me.Raiz, "Fiscal")
    End Get
End Property
<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> Public ReadOnly Property Inmuebles() As String
    Get
        Return System.IO.Path.Combine(Me.Raiz, "Inmueble")
    End Get
End Property
<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> Public ReadOnly Property Respuestas() As String
    Get
        Return System.IO.Path.Combine(Me.Raiz, "Respuestas")
    End Get
End Property
<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> Public ReadOnly Property Partes() As String
    Get
        ' Several on-disk names differ from the property names (Parte, Titular, CompraVent,
        ' Inmueble, Sociedad, Fiscal), so match folders by the string literal, not the property
        ' name.
        Return System.IO.Path.Combine(Me.Raiz, "Parte")
    End Get
End Property
<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> Public ReadOnly Property Sociedades() As String
    Get
        Return System.IO.Path.Combine(Me.Raiz, "Sociedad")
    End Get
End Property
<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> Public ReadOnly Property Titularidad() As String
    Get
        Return System.IO.Path.Combine(Me.Raiz, "Titular")
    End Get
End Property
<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> Public ReadOnly Property EncabezamientosyCierres() As String
    Get
        Return System.IO.Path.Combine(Me.Raiz, "EncabezamientosyCierres")
    End Get
End Property
#End Region


End Class
