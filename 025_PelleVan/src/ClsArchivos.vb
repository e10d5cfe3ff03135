' Builds the full paths of the program's databases and data files from the folders held by the
' parent ClsEnlaceNotarnet, plus a few paths kept in the INI files. Most properties combine a
' folder from _parent.Carpetas with a fixed file name each time they are read, so they follow any
' change to those folders. The two NIU paths are computed once and then cached. The workgroup file
' is located by ClsMdwLocator from the server root. The Construir functions place .pet and .rem
' files and preparation documents in their own folders.
Option Compare Text

Imports IVelraNo_3_0_2
Imports System.Diagnostics

Imports System.Xml
Imports System.Globalization

Imports System.Runtime.InteropServices

Imports System.IO


Public Class ClsArchivos
Private _parent As ClsEnlaceNotarnet = Nothing
    ''' <summary>
    ''' Created once in the constructor; Mdw queries it on every read.
    ''' </summary>
    Protected _mdbLocator As ClsMdwLocator

Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
_parent = parent
        _mdbLocator = New ClsMdwLocator
End Sub

<System.Runtime.InteropServices.ComVisible(False)> _
Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
Get
Return _parent.InisNotarnet
End Get
End Property

<System.Runtime.InteropServices.ComVisible(False)> _
Public ReadOnly Property NtnLibFactory() As ClsFactory
Get
Return _parent.NtnLibFactory
End Get
End Property


Public ReadOnly Property Estacion() As String
Get
            Return Path.Combine(_parent.Carpetas.Gestion, "Estacion.2000.mdb")
        End Get
End Property

Public ReadOnly Property NotarioMdb() As String
Get
            Return Path.Combine(_parent.Carpetas.Datos, "Notario.mdb")
End Get
End Property

Public ReadOnly Property ContabilidadMdb() As String
Get
            Return Path.Combine(_parent.Carpetas.Datos, "Contabilidad.mdb")
End Get
End Property

Public ReadOnly Property NotarnetConfigMdb() As String
Get
            Return Path.Combine(_parent.Carpetas.Datos, "NotarnetConfig.mdb")
End Get
End Property

Public ReadOnly Property BuzonMdb() As String
Get
            Return Path.Combine(_parent.Carpetas.Datos, "Buzon.mdb")
End Get
End Property

Public ReadOnly Property ExpedientesMdb() As String
Get
            Return Path.Combine(_parent.Carpetas.Gestion, "Expedien.mdb")
End Get
End Property

Public ReadOnly Property CvMdb() As String
Get
            Return Path.Combine(_parent.Carpetas.Instalar.CV, "cv.mdb")
End Get
End Property

Public ReadOnly Property BasesDatosNotarnetMdb() As String
Get
            Return Path.Combine(_parent.Carpetas.Instalar.CV, "BasesDatosNotarnet.mdb")
End Get
End Property

''' <summary>
''' Reads and writes go to the Otros part of the Notarnet INI wrapper, not to a field of this class.
''' </summary>
Public Property RutaWinWordIni() As String
Get
            Return InisNotarnet.Notarnet.Otros.RutaWord
End Get

Set(ByVal Value As String)
            InisNotarnet.Notarnet.Otros.RutaWord = Value
End Set
End Property


''' <summary>
''' Kept in the general configuration INI under section Datos Externos, key RutaConsultas-BdExterna.
''' Reads back empty when unset.
''' </summary>
Public Property BdControlIntervenciones() As String
Get
Return InisNotarnet.ConfGeneral.ReadEntry("Datos Externos", "RutaConsultas-BdExterna", "")
End Get

Set(ByVal Value As String)
InisNotarnet.ConfGeneral.WriteEntry("Datos Externos", "RutaConsultas-BdExterna", Value)
End Set
    End Property

    Public ReadOnly Property Mdw() As String
        Get
            Return _mdbLocator.GetMdwLocation(_parent.Carpetas.RaizServidor)
        End Get
    End Property


    ''' <summary>
    ''' An empty value means the path has not been computed yet, and the getter then fills it from
    ''' IndiceUnico's folders. Setting it to an empty string makes the next read rebuild that
    ''' default.
    ''' </summary>
    Private _NiuXmlOutPut As String = ""

Public Property NiuXmlOutPut() As String
Get
If _NiuXmlOutPut = "" Then
                _NiuXmlOutPut = Path.Combine(_parent.IndiceUnico.Carpetas.NiuOutPut, "EnvioNIU.xml")
End If
            Return _NiuXmlOutPut
End Get
Set(ByVal Value As String)
            _NiuXmlOutPut = Value
End Set
    End Property

    Private _NiuXsd As String = ""

Public Property NiuXsd() As String
Get
If _NiuXsd = "" Then
                _NiuXsd = Path.Combine(_parent.IndiceUnico.Carpetas.NiuEsquema, "documentos_notariales.xsd")
End If
            Return _NiuXsd
End Get
Set(ByVal Value As String)
            _NiuXsd = Value
End Set
End Property


    Public Function ConstruirNombrePeticion(ByVal strNombreArchivo As String) As String
        Dim strNombre As String = strNombreArchivo
        ' Adds .pet unless the name already ends with it in any letter case. data.PET stays as it
        ' is, while data becomes data.pet.
        If strNombre.ToLower(CultureInfo.CurrentCulture).EndsWith(".pet") = False Then strNombre &= ".pet"
        Return NtnLibFactory.NewClsPath.Combinar2(_parent.Carpetas.Peticiones, strNombre)
    End Function


    Public Function ConstruirNombreRemision(ByVal strNombreArchivo As String) As String
        Dim strNombre As String = strNombreArchivo
        If strNombre.ToLower(CultureInfo.CurrentCulture).EndsWith(".rem") = False Then strNombre &= ".rem"
        Return NtnLibFactory.NewClsPath.Combinar2(_parent.Carpetas.Remisiones, strNombre)
    End Function

    Public Function ConstruirNombreDocPrep(ByVal strNombreArchivo As String) As String
        ' Unlike the two functions above, this one adds no extension.
        Return NtnLibFactory.NewClsPath.Combinar2(_parent.Carpetas.DocumentosPreparacion, strNombreArchivo)
    End Function

End Class
