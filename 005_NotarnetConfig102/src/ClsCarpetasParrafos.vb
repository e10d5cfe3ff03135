' Gives the layout of a set of folders: one root stored in the Notarhis INI file and a fixed group
' of named subfolders beneath it. The root is the only writable value. Every other property
' combines the root with a constant folder name on each read, so setting Raiz moves all of them at
' once. Each path carries an ImportanciaCarpeta level: GenerarError for the root and GenerarAviso
' for every subfolder.
Imports System.Runtime.InteropServices

<ComClass(ClsCarpetasParrafos.ClassId, ClsCarpetasParrafos.InterfaceId, ClsCarpetasParrafos.EventsId)> _
Public Class ClsCarpetasParrafos

    Public Const ClassId As String = "14d06a36-4beb-4b6d-870b-8dcfe1954c89"
    Public Const InterfaceId As String = "50c9930a-4dcb-4035-abb5-b2df3b6e7175"
    Public Const EventsId As String = "39330a4b-dd08-47f1-bd00-f8181970d7ef"
    Private _Parent As EnlaceNotarnet = Nothing

    ''' <summary>
    ''' Only code in this assembly creates the object, passing the parent whose INI set supplies the
    ''' root. Every member reads through it, so it must not be Nothing.
    ''' </summary>
    Friend Sub New(ByVal parent As EnlaceNotarnet)
        MyBase.New()
        _Parent = parent
    End Sub
    ''' <summary>
    ''' Hidden from COM, this exists only so Raiz can reach the Notarhis INI file.
    ''' </summary>
    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _Parent.InisNotarnet
        End Get
    End Property
    ''' <summary>
    ''' Reads and writes section ruta, key ruta, of the Notarhis INI file. There is no fallback, so
    ''' whatever that entry holds becomes the base for every subfolder below.
    ''' </summary>
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public Property Raiz() As String
        Get
            Return InisNotarnet.Notarhis.ReadEntry("ruta", "ruta", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarhis.WriteEntry("ruta", "ruta", value)
        End Set
    End Property
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public ReadOnly Property AdvertenciasEspeciales() As String
        Get
            ' For example, with Raiz set to X:\Base this yields X:\Base\AdvEsp, and setting Raiz
            ' to X:\Otra changes it to X:\Otra\AdvEsp on the next read.
            Return IO.Path.Combine(Raiz, "AdvEsp")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public ReadOnly Property Campos() As String
        Get
            Return IO.Path.Combine(Raiz, "Campos")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public ReadOnly Property Compraventas() As String
        Get
            ' Several on-disk names are shortened or singular and differ from their property names
            ' (CompraVent, Fiscal, Inmueble, Parte, Sociedad, Titular). Search by the literal
            ' string when tracing a folder.
            Return IO.Path.Combine(Raiz, "CompraVent")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public ReadOnly Property Fincas() As String
        Get
            Return IO.Path.Combine(Raiz, "Fincas")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public ReadOnly Property Fiscalidad() As String
        Get
            Return IO.Path.Combine(Raiz, "Fiscal")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public ReadOnly Property Inmuebles() As String
        Get
            Return IO.Path.Combine(Raiz, "Inmueble")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public ReadOnly Property Respuestas() As String
        Get
            Return IO.Path.Combine(Raiz, "Respuestas")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public ReadOnly Property Partes() As String
        Get
            Return IO.Path.Combine(Raiz, "Parte")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public ReadOnly Property Sociedades() As String
        Get
            Return IO.Path.Combine(Raiz, "Sociedad")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public ReadOnly Property Titularidad() As String
        Get
            Return IO.Path.Combine(Raiz, "Titular")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public ReadOnly Property EncabezamientosyCierres() As String
        Get
            ' Here the folder name matches the property name exactly.
            Return IO.Path.Combine(Raiz, "EncabezamientosyCierres")
        End Get
    End Property
End Class
