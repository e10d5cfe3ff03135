' Keeps, for each CUV string, a per-document-type value in the ConfGeneral ini, with the CUV as
' the section name and the document type deciding the key. The getter turns an unloaded ini or a
' missing section into "". The setter refuses to write when ConfGeneral is not loaded. Both throw
' on a document type outside the three handled ones before touching the ini.
Imports System.Runtime.InteropServices
Imports IWelveMex

<ComClass()> _
Public Class ClsImpExp
    Implements IWelveMex.ClsImpExp
    Private _parent As ClsEnlaceNotarnet = Nothing

    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        _parent = parent
    End Sub
    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property

    ''' <summary>
    ''' Maps the type to a key. Escritura becomes "Escrituras", Expediente becomes "MSysEscrituras"
    ''' and Poliza becomes "Polizas". Getter and setter repeat the same mapping, so a change to one
    ''' must be copied to the other.
    ''' </summary>
    Public Property CorrespondenciaIdNotario(ByVal strCUV As String, ByVal tipodoc As IWelveMex.TipoDocImpExp) As String Implements IWelveMex.ClsImpExp.CorrespondenciaIdNotario
        Get
            Dim strRet As String

            Dim svalor As String = ""
            Select Case tipodoc
                Case IWelveMex.TipoDocImpExp.Escritura
                    svalor = "Escrituras"
                Case IWelveMex.TipoDocImpExp.Expediente
                    svalor = "MSysEscrituras"
                Case IWelveMex.TipoDocImpExp.Poliza
                    svalor = "Polizas"
                Case Else
                    Throw New Exception("Tipo de documento no válido: " + tipodoc.ToString)
            End Select

            If InisNotarnet.ConfGeneral Is Nothing Then
                strRet = ""
            Else
                ' A missing section reads as "" without a lookup. A present section with no such
                ' key also gives "" through the default.
                If Not InisNotarnet.ConfGeneral.ExisteSeccion(strCUV) Then
                    strRet = ""
                Else
                    strRet = InisNotarnet.ConfGeneral.ReadEntry(strCUV, svalor, "")
                End If
            End If

            Return strRet
        End Get
        Set(ByVal value As String)
            Dim strValor As String = ""
            Select Case tipodoc
                Case IWelveMex.TipoDocImpExp.Escritura
                    strValor = "Escrituras"
                Case IWelveMex.TipoDocImpExp.Expediente
                    strValor = "MSysEscrituras"
                Case IWelveMex.TipoDocImpExp.Poliza
                    strValor = "Polizas"
                Case Else
                    Throw New Exception("Tipo de documento no válido: " + tipodoc.ToString)
            End Select
            ' The write fails rather than being dropped silently. Passing an unknown CUV creates a
            ' new section in the ini.
            If InisNotarnet.ConfGeneral Is Nothing Then
                Throw New Exception("El archivo de configuracion 'ConfiguracionGeneral' no ha sido inicializado")
            End If
            InisNotarnet.ConfGeneral.WriteEntry(strCUV, strValor, value)
        End Set
    End Property
End Class
