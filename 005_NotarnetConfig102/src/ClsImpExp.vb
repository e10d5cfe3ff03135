' Exposes, through COM, a per-CUV mapping from document type to a notary identifier, stored in the
' general configuration INI reached through the parent link object. The CUV names the INI section,
' and the document type picks the entry name inside it. Reads degrade to an empty string when the
' configuration or section is absent, while writes fail if the configuration is not loaded.
Imports System.Runtime.InteropServices
Imports LorvaRa

<ComClass(ClsImpExp.ClassId, ClsImpExp.InterfaceId, ClsImpExp.EventsId)>
Public Class ClsImpExp

#Region "Id's COM"
    ' Claves de los GUID de los diversos tipos de interfaz de la clase:
    Public Const ClassId As String = "4a17f695-2781-4f12-b559-06e74fa335c4"
    Public Const InterfaceId As String = "76ec5a12-3765-4da3-a4b7-af6913dc4791"
    Public Const EventsId As String = "8b724152-bfa0-4a37-b9c7-a36f91645139"
#End Region

    Private _parent As EnlaceNotarnet = Nothing
    Friend Sub New(ByVal parent As EnlaceNotarnet)
        _parent = parent
    End Sub
    <ComVisible(False)> Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property


    ''' <summary>
    ''' Indexed property: strCUV selects the INI section and tipodoc selects the entry key, so get
    ''' and set address the same value for the same argument pair.
    ''' </summary>
    Public Property CorrespondenciaIdNotario(strCUV As String, tipodoc As TipoDocImpExp) As String
        Get
            Dim strSeccion As String = ""
            ' Despite its name, strSeccion holds the entry key: for example, Expediente reads or
            ' writes the "MSysEscrituras" entry. Any other enum value throws before the
            ' configuration is touched.
            Select Case tipodoc
                Case TipoDocImpExp.Escritura : strSeccion = "Escrituras"
                Case TipoDocImpExp.Expediente : strSeccion = "MSysEscrituras"
                Case TipoDocImpExp.Poliza : strSeccion = "Polizas"
                Case Else : Throw New Exception("Tipo de documento no válido: " & tipodoc.ToString)
            End Select

            ' Reading never fails for a missing configuration or CUV section, and returns ""
            ' instead.
            If InisNotarnet.ConfGeneral Is Nothing Then Return ""
            If Not InisNotarnet.ConfGeneral.ExisteSeccion(strCUV) Then Return ""
            Return InisNotarnet.ConfGeneral.ReadEntry(strCUV, strSeccion)
        End Get
        Set(ByVal value As String)
            Dim strSeccion As String = ""
            Select Case tipodoc
                Case TipoDocImpExp.Escritura : strSeccion = "Escrituras"
                Case TipoDocImpExp.Expediente : strSeccion = "MSysEscrituras"
                Case TipoDocImpExp.Poliza : strSeccion = "Polizas"
                Case Else : Throw New Exception("Tipo de documento no válido: " & tipodoc.ToString)
            End Select

            ' Writing is stricter than reading: it throws instead of silently discarding the
            ' value.
            If InisNotarnet.ConfGeneral Is Nothing Then
                Throw New Exception("El archivo de configuracion '" & "ConfiguracionGeneral" & "' no ha sido inicializado")
            End If
            InisNotarnet.ConfGeneral.WriteEntry(strCUV, strSeccion, value)
        End Set
    End Property
End Class
