' Builds the folder paths for the Indice Unico data and the NIU work-station folder, each tagged
' with an ImportanciaCarpeta level. Most paths hang off Raiz, which sits under the parent's Datos
' folder. They are recomputed on every read, so a change to Datos moves them all at once. Puesto
' instead resolves through a fallback chain: a NiuServidor ini entry, then a COM object's Path,
' then the Gestion folder. Option Compare Text makes the = string tests case-insensitive.
Option Compare Text
Imports DalneRel

<ComClass("e0f2eee3-29c4-4d84-b584-101f812fa3ed", "6c5b6833-2c57-4f4c-8721-41c3be62bb58", "5c6849a6-e624-40c4-8869-098777e074a0")> _
Public Class ClsCarpetasIndiceUnico
Public Const ClassId As String = "e0f2eee3-29c4-4d84-b584-101f812fa3ed"
Public Const InterfaceId As String = "6c5b6833-2c57-4f4c-8721-41c3be62bb58"
Public Const EventsId As String = "5c6849a6-e624-40c4-8869-098777e074a0"
''' <summary>
''' Supplies the Carpetas roots and the ini wrappers; every property below dereferences it.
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
#Region "Funciones de identificación Indice Único"
<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> Public ReadOnly Property Raiz() As String
    Get
        ' With Datos at X:\Datos this gives X:\Datos\IndiceUnico, and NiuOutPut then gives
        ' X:\Datos\IndiceUnico\NIU\XMLs.
        Return System.IO.Path.Combine(_Parent.Carpetas.Datos, "IndiceUnico")
    End Get
End Property
<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> Public ReadOnly Property Individualizado2006() As String
    Get
        Return System.IO.Path.Combine(Me.Raiz, "Individualizado por Protocolo")
    End Get
End Property
<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> Public ReadOnly Property Esquema2007Envio() As String
    Get
        Return System.IO.Path.Combine(Me.Raiz, "Esquema2007Envio")
    End Get
End Property
<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> Public ReadOnly Property Esquema2007Recepcion() As String
    Get
        Return System.IO.Path.Combine(Me.Raiz, "Esquema2007Recepcion")
    End Get
End Property
<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> Public ReadOnly Property NIU() As String
    Get
        Return System.IO.Path.Combine(Me.Raiz, "NIU")
    End Get
End Property
<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> Public ReadOnly Property NiuEsquema() As String
    Get
        Return System.IO.Path.Combine(Me.Raiz, "NIU\EsquemaNIU")
    End Get
End Property
<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> Public ReadOnly Property NiuOutPut() As String
    Get
        Return System.IO.Path.Combine(Me.Raiz, "NIU\XMLs")
    End Get
End Property
<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> Public ReadOnly Property PlantillasPDFSigno() As String
    Get
        ' Sits beside IndiceUnico under Datos, not inside Raiz.
        Return System.IO.Path.Combine(_Parent.Carpetas.Datos, "PlantillasPDF_SIGNO")
    End Get
End Property
<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> Public ReadOnly Property Instalacion() As String
    Get
        ' The trailing backslash makes this path end in a separator, unlike the other properties.
        Return System.IO.Path.Combine(_Parent.Carpetas.RaizServidor, "Instalar\Notarnet\Gestion\NIU\")
    End Get
End Property
#End Region
#Region "Elementos de LocalNotarnet"
<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> Public Property Puesto() As String
    Get
        Dim res As String = ""
        res = Me.InisNotarnet.NiuServidor.ReadEntry("Parametros", "CarpetaPuesto", "")
        ' In VB a Nothing string also compares equal to "", so an unset entry moves on to the COM
        ' lookup.
        If res = "" Then
            Try
                ' Late-bound creation of the registered NIU_Notarnet.NIUNotarnet object. If it is
                ' not registered or has no Path member, the exception is discarded and res stays
                ' empty.
                res = CreateObject("NIU_Notarnet.NIUNotarnet", "").Path
            Catch ex As Exception
                'Descartar el error.
            End Try
        End If
        If res = "" Then
            res = Me._Parent.Carpetas.Gestion
        End If
        Return res
    End Get
    Set(ByVal value As String)
        ' Only the ini entry is written, so a non-empty value set here takes precedence over both
        ' fallbacks on the next read, and writing "" brings them back.
        Me.InisNotarnet.NiuServidor.WriteEntry("Parametros", "CarpetaPuesto", value)
    End Set
End Property
#End Region
End Class
