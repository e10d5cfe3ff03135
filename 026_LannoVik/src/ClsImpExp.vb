' Reads and writes, per document type, a mapping value kept in ConfiguracionGeneral through the
' parent object's INI set. The one public indexed property turns the document type into a fixed
' key name. It then uses the CUV string as the section, the same argument order ReadEntry and
' WriteEntry take in the other classes. Reading is lenient: it returns an empty string when the
' file object or the section is absent. Writing throws when the file object is absent.
Imports System.Runtime.InteropServices
Imports LorvaRa


<ComClass(ClsImpExp.ClassId, ClsImpExp.InterfaceId, ClsImpExp.EventsId)> _
Public Class ClsImpExp

#Region "Fundamentos del componente COM"
    Public Const ClassId As String = "F281CD51-7E00-4E4B-AF85-A3FA660BCBEF"
    Public Const InterfaceId As String = "03A53C23-530A-4900-A180-79469FE5D872"
    Public Const EventsId As String = "1448F87C-01E1-42AE-A7B9-3FBBB01B7298"
#End Region

#Region "Constructores de la clase"
    ''' <summary>
    ''' Every INI access goes through this parent, so the instance is only usable with a non-null
    ''' parent.
    ''' </summary>
    Private _parent As EnlaceNotarnet = Nothing
    ''' <summary>
    ''' Declared Friend, so only code in this assembly can create instances and hand them the
    ''' parent.
    ''' </summary>
    Friend Sub New(ByVal parent As EnlaceNotarnet)
        _parent = parent
    End Sub
#End Region


#Region "Propiedades"
    ''' <summary>
    ''' Hidden from COM and re-read from the parent on every call, so it always reflects the
    ''' parent's current INI set.
    ''' </summary>
    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property

#End Region

#Region "Propiedades de ConfiguracionLocal.ini"
    ' Respecto a este archivo no usaremos ninguna propiedad específica
#End Region

#Region "Propiedades de ConfiguracionGeneral.ini"
    Public Property CorrespondenciaIdNotario(ByVal strCUV As String, ByVal tipodoc As TipoDocImpExp) As String
        Get
            Dim strSeccion As String = ""

            ' Maps the type to a key name, for example Poliza with strCUV "X" reads key "Polizas"
            ' in section "X"; any other enum value throws before the file is touched.
            Select Case tipodoc
                Case TipoDocImpExp.Escritura
                    strSeccion = "Escrituras"
                Case TipoDocImpExp.Expediente
                    strSeccion = "MSysEscrituras"
                Case TipoDocImpExp.Poliza
                    strSeccion = "Polizas"
                Case Else
                    Throw New Exception("Tipo de documento no válido: " & tipodoc.ToString())
            End Select

            If InisNotarnet.ConfGeneral Is Nothing Then
                Return ""
            Else
                ' The section is checked before reading, while the setter below has no such check.
                If Not InisNotarnet.ConfGeneral.ExisteSeccion(strCUV) Then
                    ' Si no hay correspondencia, no se debe de crear la sección
                    Return ""
                Else
                    Return InisNotarnet.ConfGeneral.ReadEntry(strCUV, strSeccion, "")
                End If
            End If
        End Get
        Set(ByVal value As String)
            Dim strSeccion As String = ""

            Select Case tipodoc
                Case TipoDocImpExp.Escritura
                    strSeccion = "Escrituras"
                Case TipoDocImpExp.Expediente
                    strSeccion = "MSysEscrituras"
                Case TipoDocImpExp.Poliza
                    strSeccion = "Polizas"
                Case Else
                    Throw New Exception("Tipo de documento no válido: " & tipodoc.ToString())
            End Select

            ' Unlike the getter, a missing file object is an error here, because there is nowhere
            ' to store the value.
            If InisNotarnet.ConfGeneral Is Nothing Then
                Throw New Exception("El archivo de configuracion 'ConfiguracionGeneral' no ha sido inicializado")
            Else
                InisNotarnet.ConfGeneral.WriteEntry(strCUV, strSeccion, value)
            End If
        End Set
    End Property
#End Region

End Class
