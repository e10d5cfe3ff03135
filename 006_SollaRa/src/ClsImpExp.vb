' Maps a CUV code and a document type to a notary identifier stored in the general configuration,
' which is reached through the parent link's InisLorvivex object. The CUV names the configuration
' section, and the document type picks the key inside it: Escritura uses Escrituras, Expediente
' uses MSysEscrituras and Poliza uses Polizas. Reading is lenient and returns an empty string when
' the configuration or the section is absent. Writing requires the configuration to be loaded.
Imports System.Runtime.InteropServices
Imports ISollaRa

<ComClass("C01B2A8A-A869-4B0C-931C-EB7F1B527A8F", "0920BB34-E2FB-4D50-8065-C8F7FD5B8B01", "BC373E63-CF3B-4A82-B8E7-B5EE0C6C1271")> _
Public Class ClsImpExp
    Implements ISollaRa.ClsImpExp
    ''' <summary>
    ''' Set only by the Friend constructor, and every configuration access goes through it, so a
    ''' Nothing parent makes each member fail.
    ''' </summary>
    Private _parent As ClsEnlaceLorvivex = Nothing

    Friend Sub New(ByVal parent As ClsEnlaceLorvivex)
        _parent = parent
    End Sub
    <ComVisible(False)> _
    Friend ReadOnly Property InisLorvivex() As ClsInisNotarnet
        Get
            Return _parent.InisLorvivex
        End Get
    End Property

    Public Property CorrespondenciaIdNotario(ByVal strCUV As String, ByVal tipodoc As ISollaRa.TipoDocImpExp) As String Implements ISollaRa.ClsImpExp.CorrespondenciaIdNotario
        Get
            Dim strRet As String

            Dim svalor As String = ""
            ' The setter repeats this key selection, so the two lists must stay in step or a value
            ' written under one key will be read back from another.
            Select Case tipodoc
                Case ISollaRa.TipoDocImpExp.Escritura
                    svalor = "Escrituras"
                Case ISollaRa.TipoDocImpExp.Expediente
                    svalor = "MSysEscrituras"
                Case ISollaRa.TipoDocImpExp.Poliza
                    svalor = "Polizas"
                Case Else
                    Throw New Exception("Tipo de documento no válido: " + tipodoc.ToString)
            End Select

            ' A missing configuration and a missing section both yield "" rather than an error, so
            ' callers cannot tell an unset mapping from an absent section.
            If InisLorvivex.ConfGeneral Is Nothing Then
                strRet = ""
            Else
                If Not InisLorvivex.ConfGeneral.ExisteSeccion(strCUV) Then
                    strRet = ""
                Else
                    strRet = InisLorvivex.ConfGeneral.ReadEntry(strCUV, svalor, "")
                End If
            End If

            Return strRet
        End Get
        Set(ByVal value As String)
            Dim strValor As String = ""
            Select Case tipodoc
                Case ISollaRa.TipoDocImpExp.Escritura
                    strValor = "Escrituras"
                Case ISollaRa.TipoDocImpExp.Expediente
                    strValor = "MSysEscrituras"
                Case ISollaRa.TipoDocImpExp.Poliza
                    strValor = "Polizas"
                Case Else
                    Throw New Exception("Tipo de documento no válido: " + tipodoc.ToString)
            End Select
            ' Unlike the getter, the setter throws without the configuration instead of quietly
            ' dropping the value.
            If InisLorvivex.ConfGeneral Is Nothing Then
                Throw New Exception("El archivo de configuracion 'ConfiguracionGeneral' no ha sido inicializado")
            End If
            InisLorvivex.ConfGeneral.WriteEntry(strCUV, strValor, value)
        End Set
    End Property
End Class
