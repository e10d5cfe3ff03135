' Exposes the paragraph library folders as paths under one root, which is kept in the Notarhis
' configuration file. Raiz reads and writes that file's ruta entry. Every other property combines
' the root with a fixed subfolder name on each read, so setting Raiz moves all of them at once.
' Each path carries an ImportanciaCarpeta level: the root is marked GenerarError and the
' subfolders GenerarAviso.
Imports System.IO
Imports LorvaRa.Enumerados
<Microsoft.VisualBasic.ComClass(ClsCarpetasParrafos.ClassId, ClsCarpetasParrafos.InterfaceId, ClsCarpetasParrafos.EventsId)> _
Public Class ClsCarpetasParrafos

#Region "Setup Externo"
''' <summary>
''' These GUIDs identify the class to COM clients and must stay fixed once registered.
''' </summary>
Public Const ClassId As String = "6D571F35-EC29-4CBC-8165-60A298226802"
    Public Const InterfaceId As String = "EAF30519-3C1C-4D9A-9313-108F2DB6C6BE"
    Public Const EventsId As String = "E4700D24-5348-4C54-AAA4-FF931CACC8CD"

#End Region

#Region "Constructor"
    Private _Parent As EnlaceNotarnet = Nothing
    ''' <summary>
    ''' Friend constructor: instances are created through the parent, which owns the configuration
    ''' files read here.
    ''' </summary>
    Friend Sub New(ByVal parent As EnlaceNotarnet)
        _Parent = parent
    End Sub
#End Region
#Region "Interfaz"

    <System.Runtime.InteropServices.ComVisibleAttribute(False)>
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _Parent.InisNotarnet
        End Get
    End Property
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)>
    Public Property Raiz() As String
        Get
            ' Returns the empty string when the entry is missing; the folder's existence is not
            ' checked here.
            Return InisNotarnet.Notarhis.ReadEntry("ruta", "ruta", "")
        End Get
        Set(ByVal value As String)
            ' The value is written straight to the file, and the next read of any subfolder
            ' property sees the new root.
            InisNotarnet.Notarhis.WriteEntry("ruta", "ruta", value)
        End Set
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)>
    Public ReadOnly Property AdvertenciasEspeciales() As String
        Get
            ' If Raiz is empty, Path.Combine returns just AdvEsp, a relative path that resolves
            ' against the process's current directory. The same holds for every subfolder below.
            Return Path.Combine(Raiz, "AdvEsp")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)>
    Public ReadOnly Property Campos() As String
        Get
            Return Path.Combine(Raiz, "Campos")
        End Get
    End Property
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)>
    Public ReadOnly Property Compraventas() As String
        Get
            ' Disk folder names are abbreviated and differ from the property names, e.g.
            ' Compraventas maps to CompraVent, so renaming a property does not move the folder.
            Return Path.Combine(Raiz, "CompraVent")
        End Get
    End Property
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)>
    Public ReadOnly Property Fincas() As String
        Get
            Return Path.Combine(Raiz, "Fincas")
        End Get
    End Property
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)>
    Public ReadOnly Property Fiscalidad() As String
        Get
            Return Path.Combine(Raiz, "Fiscal")
        End Get
    End Property
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)>
    Public ReadOnly Property Inmuebles() As String
        Get
            Return Path.Combine(Raiz, "Inmueble")
        End Get
    End Property
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)>
    Public ReadOnly Property Respuestas() As String
        Get
            Return Path.Combine(Raiz, "Respuestas")
        End Get
    End Property
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)>
    Public ReadOnly Property Partes() As String
        Get
            Return Path.Combine(Raiz, "Parte")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)>
    Public ReadOnly Property Sociedades() As String
        Get
            Return Path.Combine(Raiz, "Sociedad")
        End Get
    End Property
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)>
    Public ReadOnly Property Titularidad() As String
        Get
            Return Path.Combine(Raiz, "Titular")
        End Get
    End Property
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)>
    Public ReadOnly Property EncabezamientosyCierres() As String
        Get
            ' With a root of C:\Parrafos this gives C:\Parrafos\EncabezamientosyCierres.
            ' Path.Combine supplies the separator whether or not the root ends in one.
            Return Path.Combine(Raiz, "EncabezamientosyCierres")
        End Get
    End Property

#End Region

   
End Class
