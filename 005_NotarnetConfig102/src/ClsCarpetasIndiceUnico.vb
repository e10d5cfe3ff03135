' Builds the paths for the IndiceUnico area. Most paths hang off a root under the parent's data
' folder, while Instalacion hangs off the server root and PlantillasPDFSigno sits beside the root
' rather than inside it. Each path is recomputed on every read, so it follows any change in the
' parent's folders. Every public path carries an ImportanciaCarpeta level. Puesto is the only one
' backed by an INI entry, and it has two fallbacks when that entry is empty. Option Compare Text
' makes the string tests in Puesto case-insensitive.
Option Compare Text
Imports System.Runtime.InteropServices
<ComClass(ClsCarpetasIndiceUnico.ClassId, ClsCarpetasIndiceUnico.InterfaceId, ClsCarpetasIndiceUnico.EventsId)> _
Public Class ClsCarpetasIndiceUnico

    Public Const ClassId As String = "fdc72255-fc08-47b6-b847-6f2aa04dd3f0"
    Public Const InterfaceId As String = "2d2346a6-1ab2-454f-a23b-57a1b3c1ce19"
    Public Const EventsId As String = "cdd54e8e-49a8-466a-9537-aaefce0dc4b7"
    Private _Parent As EnlaceNotarnet = Nothing

    Friend Sub New(ByVal parent As EnlaceNotarnet)
        MyBase.New()
        _Parent = parent
    End Sub
    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _Parent.InisNotarnet
        End Get
    End Property
    ''' <summary>
    ''' Every IndiceUnico path except PlantillasPDFSigno, Instalacion and Puesto is built from this
    ''' one.
    ''' </summary>
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public ReadOnly Property Raiz() As String
        Get
            Return IO.Path.Combine(_Parent.Carpetas.Datos, "IndiceUnico")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
    Public ReadOnly Property Individualizado2006() As String
        Get
            Return IO.Path.Combine(Raiz, "Individualizado por Protocolo")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
    Public ReadOnly Property Esquema2007Envio() As String
        Get
            Return IO.Path.Combine(Raiz, "Esquema2007Envio")
        End Get
    End Property
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
    Public ReadOnly Property Esquema2007Recepcion() As String
        Get
            Return IO.Path.Combine(Raiz, "Esquema2007Recepcion")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public ReadOnly Property NIU() As String
        Get
            Return IO.Path.Combine(Raiz, "NIU")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
    Public ReadOnly Property NiuEsquema() As String
        Get
            ' Combine keeps the embedded backslash, so this lands inside the NIU folder as
            ' Raiz\NIU\EsquemaNIU, just as NiuOutPut lands in Raiz\NIU\XMLs.
            Return IO.Path.Combine(Raiz, "NIU\EsquemaNIU")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public ReadOnly Property NiuOutPut() As String
        Get
            Return IO.Path.Combine(Raiz, "NIU\XMLs")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
    Public ReadOnly Property PlantillasPDFSigno() As String
        Get
            ' Built from the data folder rather than from Raiz, so it is a sibling of the
            ' IndiceUnico folder.
            Return IO.Path.Combine(_Parent.Carpetas.Datos, "PlantillasPDF_SIGNO")
        End Get
    End Property
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public ReadOnly Property Instalacion() As String
        Get
            ' The trailing backslash stays in the result, unlike the other paths here, so callers
            ' appending a file name need not add one.
            Return IO.Path.Combine(_Parent.Carpetas.RaizServidor, "Instalar\Notarnet\Gestion\NIU\")
        End Get
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public Property Puesto() As String
        Get
            Dim strVal As String = ""
            ' The INI value in section Parametros, key CarpetaPuesto, takes priority whenever it
            ' is set.
            strVal = InisNotarnet.NiuServidor.ReadEntry("Parametros", "CarpetaPuesto", "")
            If strVal = "" Then
                Try
                    ' This is a late-bound COM call. If the component is not registered or its
                    ' Path call fails, the exception is swallowed and the next fallback applies.
                    strVal = CreateObject("NIU_Notarnet.NIUNotarnet").Path
                Catch ex As Exception

                End Try
            End If
            If strVal = "" Then
                ' The last resort is the parent's Gestion folder, so the getter still returns a
                ' path when neither the INI entry nor the COM object supplies one.
                strVal = _Parent.Carpetas.Gestion
            End If
            Return strVal
        End Get
        Set(ByVal value As String)
            ' Only the INI entry changes. A non-empty value then overrides both fallbacks on the
            ' next read.
            InisNotarnet.NiuServidor.WriteEntry("Parametros", "CarpetaPuesto", value)
        End Set
    End Property
End Class
