' Builds folder paths for two areas from configuration: no folder is created or checked, and each
' read recomputes its path, so changes to the underlying values show up at once.
' ClsCarpetasIndiceUnico derives its paths from the parent's data folder and server root. Its
' Puesto is the only member with a lookup chain: ini entry, then a COM object, then the management
' folder. ClsCarpetasParrafos takes one root from the Notarhis ini and returns fixed subfolders of
' it. Every path property carries an ImportanciaCarpeta attribute with one of GenerarError,
' GenerarAviso or Ignorar.
Option Compare Text

Imports System
Imports System.IO

''' <summary>
''' Every path here comes from _Parent.Carpetas (Datos, RaizServidor or Gestion) or from the NIU
''' server ini.
''' </summary>
Public Class ClsCarpetasIndiceUnico
    Private _Parent As ClsEnlaceNotarnet = Nothing


    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        _Parent = parent
    End Sub

    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _Parent.InisNotarnet
        End Get
    End Property


    ''' <summary>
    ''' Base for most members below: with Datos at D:\Datos this is D:\Datos\IndiceUnico, and
    ''' NiuOutPut then becomes D:\Datos\IndiceUnico\NIU\XMLs.
    ''' </summary>
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public ReadOnly Property Raiz() As String
        Get
            Return Path.Combine(_Parent.Carpetas.Datos, "IndiceUnico")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
    Public ReadOnly Property Individualizado2006() As String
        Get
            Return Path.Combine(Raiz, "Individualizado por Protocolo")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
    Public ReadOnly Property Esquema2007Envio() As String
        Get
            Return Path.Combine(Raiz, "Esquema2007Envio")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
    Public ReadOnly Property Esquema2007Recepcion() As String
        Get
            Return Path.Combine(Raiz, "Esquema2007Recepcion")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public ReadOnly Property NIU() As String
        Get
            Return Path.Combine(Raiz, "NIU")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
    Public ReadOnly Property NiuEsquema() As String
        Get
            ' The backslash inside the second argument is kept, so this folder sits inside the NIU
            ' folder, not beside it.
            Return Path.Combine(Raiz, "NIU\EsquemaNIU")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public ReadOnly Property NiuOutPut() As String
        Get
            Return Path.Combine(Raiz, "NIU\XMLs")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
    Public ReadOnly Property PlantillasPDFSigno() As String
        Get
            ' A sibling of IndiceUnico under Datos, not a subfolder of Raiz.
            Return Path.Combine(_Parent.Carpetas.Datos, "PlantillasPDF_SIGNO")
        End Get
    End Property


    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public ReadOnly Property Instalacion() As String
        Get
            ' The trailing backslash is kept, so unlike the other paths this one ends with a
            ' separator and a file name can be appended directly.
            Return Path.Combine(_Parent.Carpetas.RaizServidor, "Instalar\Notarnet\Gestion\NIU\")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public Property Puesto() As String
        Get
            ' Resolved in three steps, each used only when the previous one yields an empty
            ' string.
            Dim strPuesto As String = ""

            strPuesto = InisNotarnet.NiuServidor.ReadEntry("Parametros", "CarpetaPuesto", "")

            'Si no se encuentra, viene de una versión para el tipo de archivo antiguo
            If strPuesto = "" Then
                Try
                    ' Created by late binding from its ProgID. If the class isn't registered or
                    ' Path fails, the exception is swallowed and the empty value passes on to the
                    ' next step. A Path of Nothing also compares equal to "" in VB, so that falls
                    ' through too.
                    Dim objNiu As Object = CreateObject("NIU_Notarnet.NIUNotarnet")
                    strPuesto = objNiu.Path

                Catch ex As Exception

                End Try
            End If

            'Si no se ha podido encontrar ningún puesto, se aplica la carpeta de gestión
            If strPuesto = "" Then
                strPuesto = _Parent.Carpetas.Gestion
            End If

            Return strPuesto

        End Get

        Set(ByVal Value As String)
            ' Writes only the ini entry. Setting an empty string makes the getter fall back to the
            ' COM object and then to Gestion again.
            InisNotarnet.NiuServidor.WriteEntry("Parametros", "CarpetaPuesto", Value)
        End Set
    End Property
End Class

''' <summary>
''' Paragraph folders: all members except Raiz are fixed subfolders of the root stored in the
''' Notarhis ini.
''' </summary>
Public Class ClsCarpetasParrafos
    Private _carpetasENotarnet As ClsCarpetasENotarnet = Nothing
    ''' <summary>
    ''' Reaches the ini files through the folders object it is given rather than through the link
    ''' object.
    ''' </summary>
    Friend Sub New(ByVal carpetasENotarnet As ClsCarpetasENotarnet)
        _carpetasENotarnet = carpetasENotarnet
    End Sub


    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _carpetasENotarnet.InisNotarnet
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public Property Raiz() As String
        Get
            ' Empty when section "ruta", key "ruta" is missing. Path.Combine("", "AdvEsp") then
            ' returns the relative "AdvEsp", which resolves against the process's current
            ' directory.
            Return InisNotarnet.Notarhis.ReadEntry("ruta", "ruta", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarhis.WriteEntry("ruta", "ruta", value)
        End Set
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public ReadOnly Property AdvertenciasEspeciales() As String
        Get
            Return Path.Combine(Raiz, "AdvEsp")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public ReadOnly Property Campos() As String
        Get
            Return Path.Combine(Raiz, "Campos")
        End Get
    End Property


    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public ReadOnly Property Compraventas() As String
        Get
            ' The folder names on disk are short forms that differ from the property names, as
            ' with CompraVent here, so change them only together with the existing folders.
            Return Path.Combine(Raiz, "CompraVent")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public ReadOnly Property Fincas() As String
        Get
            Return Path.Combine(Raiz, "Fincas")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public ReadOnly Property Fiscalidad() As String
        Get
            Return Path.Combine(Raiz, "Fiscal")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public ReadOnly Property Inmuebles() As String
        Get
            Return Path.Combine(Raiz, "Inmueble")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public ReadOnly Property Respuestas() As String
        Get
            Return Path.Combine(Raiz, "Respuestas")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public ReadOnly Property Partes() As String
        Get
            Return Path.Combine(Raiz, "Parte")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public ReadOnly Property Sociedades() As String
        Get
            Return Path.Combine(Raiz, "Sociedad")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public ReadOnly Property Titularidad() As String
        Get
            Return Path.Combine(Raiz, "Titular")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public ReadOnly Property EncabezamientosyCierres() As String
        Get
            Return Path.Combine(Raiz, "EncabezamientosyCierres")
        End Get
    End Property
End Class
