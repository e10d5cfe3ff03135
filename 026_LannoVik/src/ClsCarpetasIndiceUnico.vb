' Builds the paths of the Indice Unico and NIU folders as strings, each tagged with an
' ImportanciaCarpeta level of error, warning or ignore. Most paths hang off Raiz, which sits under
' the parent's data folder. They are recomputed on every read, so a change to the parent's folders
' shows through at once. Puesto differs: it resolves the workstation folder from the NIU server
' configuration, then a late-bound COM object, then the management folder, in that order. Option
' Compare Text makes string comparisons here case-insensitive.
Option Compare Text
Imports System.IO
Imports LorvaRa.Enumerados
<Microsoft.VisualBasic.ComClass(ClsCarpetasIndiceUnico.ClassId, ClsCarpetasIndiceUnico.InterfaceId, ClsCarpetasIndiceUnico.EventsId)> _
Public Class ClsCarpetasIndiceUnico

#Region "Setup Externo"
    Public Const ClassId As String = "3DA36022-6AA6-49BE-8411-AD30DC8A8762"
    Public Const InterfaceId As String = "78C875B2-2451-4FDD-A2F8-172C2E237DA6"
    Public Const EventsId As String = "B37B87DD-6BB1-489B-8661-5D5C69863C6D"

#End Region

#Region "Constructor"
    Private _Parent As EnlaceNotarnet = Nothing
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
    Public ReadOnly Property Raiz() As String
        Get
            ' With a data folder of D:\Datos this yields D:\Datos\IndiceUnico; the subfolders
            ' below build on this value.
            Return Path.Combine(_Parent.Carpetas.Datos, "IndiceUnico")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)>
    Public ReadOnly Property Individualizado2006() As String
        Get
            Return Path.Combine(Raiz, "Individualizado por Protocolo")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)>
    Public ReadOnly Property Esquema2007Envio() As String
        Get
            Return Path.Combine(Raiz, "Esquema2007Envio")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)>
    Public ReadOnly Property Esquema2007Recepcion() As String
        Get
            Return Path.Combine(Raiz, "Esquema2007Recepcion")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)>
    Public ReadOnly Property NIU() As String
        Get
            Return Path.Combine(Raiz, "NIU")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)>
    Public ReadOnly Property NiuEsquema() As String
        Get
            ' The embedded separator nests this under the NIU folder, so with the example root it
            ' becomes D:\Datos\IndiceUnico\NIU\EsquemaNIU.
            Return Path.Combine(Raiz, "NIU\EsquemaNIU")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)>
    Public ReadOnly Property NiuOutPut() As String
        Get
            Return Path.Combine(Raiz, "NIU\XMLs")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)>
    Public ReadOnly Property PlantillasPDFSigno() As String
        Get
            ' Sits beside IndiceUnico in the data folder, not under Raiz.
            Return Path.Combine(_Parent.Carpetas.Datos, "PlantillasPDF_SIGNO")
        End Get
    End Property
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)>
    Public ReadOnly Property Instalacion() As String
        Get
            ' The trailing backslash survives Path.Combine, so callers get a path that ends in a
            ' separator and can append a file name directly.
            Return Path.Combine(_Parent.Carpetas.RaizServidor, "Instalar\Notarnet\Gestion\NIU\")
        End Get
    End Property
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)>
    Public Property Puesto() As String
        Get
            Dim RutaPuesto As String = ""
            ' First source: the configured folder. An absent entry gives the empty default and
            ' moves on to the next source.
            RutaPuesto = InisNotarnet.NiuServidor.ReadEntry("Parametros", "CarpetaPuesto", "")


            If RutaPuesto = "" Then
                Try
                    ' Late-bound: creating the object and reading Path both happen at run time.
                    ' Any failure, such as the class not being registered, is swallowed so the
                    ' fallback below still runs.
                    RutaPuesto = CreateObject("NIU_Notarnet.NIUNotarnet").Path
                Catch ex As Exception


                End Try
            End If

            ' A Nothing returned by the COM object also compares equal to the empty string in
            ' Visual Basic, so it reaches this fallback too.
            If RutaPuesto = "" Then
                RutaPuesto = _Parent.Carpetas.Gestion
            End If

            Return RutaPuesto

        End Get
        Set(ByVal value As String)
            ' Only the configuration entry is stored; writing an empty string brings the COM and
            ' management-folder fallbacks back into play.
            InisNotarnet.NiuServidor.WriteEntry("Parametros", "CarpetaPuesto", value)
        End Set
    End Property
#End Region

End Class
