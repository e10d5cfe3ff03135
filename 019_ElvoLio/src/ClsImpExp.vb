' Reads and writes a per-document-type value for a given CUV in the parent's general configuration
' INI. The single indexed property maps the document type to a fixed entry name and passes the CUV
' as the section. It reaches the configuration through the parent's InisNotarnet on every access,
' so it always uses whatever configuration the parent currently holds.
Imports System.Runtime.InteropServices
<ComClass(ClsImpExp.ClassId, ClsImpExp.InterfaceId, ClsImpExp.EventsId)> _
Public Class ClsImpExp

    ''' <summary>
    ''' These GUIDs fix the COM identity of the class, so changing them breaks clients already
    ''' registered against it.
    ''' </summary>
    Public Const ClassId As String = "55863984-4d4e-44f5-bffe-c29fdf680858"
    Public Const InterfaceId As String = "68e2dc3e-9b28-4434-bf60-9606f8d32aed"
    Public Const EventsId As String = "f2955138-b262-4ed2-8381-6022ba4197b2"

    ''' <summary>
    ''' All configuration access goes through this parent, so a Nothing parent makes every member
    ''' fail with a null reference.
    ''' </summary>
    Private _parent As EnlaceNotarnet = Nothing

    Friend Sub New(ByVal parent As EnlaceNotarnet)
        _parent = parent
    End Sub

    <ComVisible(False)> Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property

    Public Property CorrespondenciaIdNotario(ByVal strCUV As String, ByVal tipodoc As TipoDocImpExp) As String
        Get
            Dim strID As String = ""
            Dim strSeccion As String = ""

            ' Expediente is stored under "MSysEscrituras" rather than a name of its own. An
            ' out-of-range enum value, which a COM caller can pass as a plain integer, throws
            ' before the configuration is touched.
            Select Case tipodoc
                Case TipoDocImpExp.Escritura
                    strSeccion = "Escrituras"
                Case TipoDocImpExp.Expediente
                    strSeccion = "MSysEscrituras"
                Case TipoDocImpExp.Poliza
                    strSeccion = "Polizas"
                Case Else
                    Throw New Exception("Tipo de documento no válido: " & tipodoc.ToString)
            End Select

            ' The getter returns an empty string both when the configuration is not loaded and
            ' when the CUV has no section, so callers cannot tell these cases apart.
            If InisNotarnet.ConfGeneral Is Nothing Then
                strID = ""
            ElseIf Not InisNotarnet.ConfGeneral.ExisteSeccion(strCUV) Then
                strID = ""
            Else
                strID = InisNotarnet.ConfGeneral.ReadEntry(strCUV, strSeccion)
            End If

            Return strID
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
                    Throw New Exception("Tipo de documento no válido: " & tipodoc.ToString)
            End Select

            ' Unlike the getter, the setter throws when the configuration is not loaded, and it
            ' does not check ExisteSeccion before writing.
            If Me.InisNotarnet.ConfGeneral Is Nothing Then
                Throw New Exception("El archivo de configuracion 'ConfiguracionGeneral' no ha sido inicializado")
            Else
                Me.InisNotarnet.ConfGeneral.WriteEntry(strCUV, strSeccion, value)
            End If
        End Set
    End Property
End Class
