Imports System.Runtime.InteropServices
Imports IPrileMex

''' <summary>
''' COM clients locate this class and its interfaces through the three identifiers below.
''' </summary>
<Microsoft.VisualBasic.ComClass(ClsImpExp.ClassId, ClsImpExp.InterfaceId, ClsImpExp.EventsId)> _
Public Class ClsImpExp
    Implements IPrileMex.IImpExp

#Region "Interface"
    Public Const ClassId As String = "C08E70A9-A644-43B8-B8A2-FB106322BE1E"
    Public Const InterfaceId As String = "5D97DA6A-6F79-4809-8A0A-9AA8B323E27D"
    Public Const EventsId As String = "EBE35D40-7611-4251-A0C1-43AF11754727"
#End Region 'COMClass GUID

#Region "Privado"
    ''' <summary>
    ''' Hidden from COM. It returns the same object as _parent.InisNotarnet, so the accessors below
    ''' reach one settings instance through either name.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)>
    Friend ReadOnly Property InisLorvivex As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property


    ''' <summary>
    ''' Set once by the Friend constructor. All settings access in this class goes through it.
    ''' </summary>
    Dim _parent As ClsEnlaceNotarnet = Nothing
#End Region 'Declaraciones privadas

#Region "Constructores"
    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        MyBase.New()
        _parent = parent
    End Sub
#End Region 'Constructores

#Region "Interface pública"

    ''' <summary>
    ''' Indexed by a section name and a document type, where the type selects the key: Escritura
    ''' uses "Escrituras", Contrato uses "MSysEscrituras" and Poliza uses "Polizas". Any other type
    ''' throws before any settings are touched.
    ''' </summary>
    Public Property CorrespondenciaIdNotario(strCUV As String, tipodoc As IPrileMex.TipoDocImpExp) As String Implements IPrileMex.IImpExp.CorrespondenciaIdNotario
        Get
            Dim strAux As String = ""
            Select Case tipodoc
                Case TipoDocImpExp.Escritura : strAux = "Escrituras"
                Case TipoDocImpExp.Contrato : strAux = "MSysEscrituras"
                Case TipoDocImpExp.Poliza : strAux = "Polizas"
                Case Else : Throw New Exception("Tipo de documento no válido: " & tipodoc.ToString)
            End Select
            ' Reading is lenient. With no ConfGeneral, or no section named strCUV, the getter
            ' returns the empty string.
            If _parent.InisNotarnet.ConfGeneral Is Nothing Then Return ""
            If Not _parent.InisNotarnet.ConfGeneral.ExisteSeccion(strCUV) Then Return ""
            Return InisLorvivex.ConfGeneral.ReadEntry(strCUV, strAux, "")
        End Get
        Set(ByVal value As String)
            Dim strAux As String = ""
            Select Case tipodoc
                Case TipoDocImpExp.Escritura : strAux = "Escrituras"
                Case TipoDocImpExp.Contrato : strAux = "MSysEscrituras"
                Case TipoDocImpExp.Poliza : strAux = "Polizas"
                Case Else : Throw New Exception("Tipo de documento no válido: " & tipodoc.ToString)
            End Select
            ' Writing is stricter: a missing ConfGeneral raises an error. A missing section is not
            ' checked and is left to WriteEntry.
            If _parent.InisNotarnet.ConfGeneral Is Nothing Then _
              Throw New Exception("El archivo de configuracion 'ConfiguracionGeneral' no ha sido inicializado")
            InisLorvivex.ConfGeneral.WriteEntry(strCUV, strAux, value)
        End Set
    End Property

#End Region 'Interface pública

End Class
