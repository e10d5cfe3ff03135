Imports System.Runtime.InteropServices
Imports IPrileMex
Imports IBelneTro

''' <summary>
''' The ComClass identifiers below are what COM clients bind to; keep them unchanged.
''' </summary>
<Microsoft.VisualBasic.ComClass(ClsNotarios.ClassId, ClsNotarios.InterfaceId, ClsNotarios.EventsId)> _
Public Class ClsNotarios
    Implements IPrileMex.INotarios

#Region "Interface"
    Public Const ClassId As String = "8243BE44-2471-47EB-81A0-213BCE629451"
    Public Const InterfaceId As String = "03255D69-599F-432F-99E7-DAFC7DA680ED"
    Public Const EventsId As String = "02841CFD-4B7E-4F21-8014-FCD28AA9A1BF"
#End Region 'COMClass GUID

#Region "Privado"
    <System.Runtime.InteropServices.ComVisible(False)>
    Friend ReadOnly Property InisLorvivex As ClsInisNotarnet
        Get
            Return _inisLorvivex
        End Get
    End Property

    Private _inisLorvivex As ClsInisNotarnet = Nothing

    ''' <summary>
    ''' Hidden from COM. The factory is built on first use and kept in _ntnLibFactyory, so RutaSello
    ''' reuses one instance per ClsNotarios.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)>
    Public ReadOnly Property NtnLibFactory() As ClsVelraNoFactory
        Get
            If _ntnLibFactyory Is Nothing Then
                _ntnLibFactyory = New ClsVelraNoFactory
            End If
            Return _ntnLibFactyory
        End Get
    End Property
    Dim _ntnLibFactyory As ClsVelraNoFactory
#End Region 'Declaraciones privadas

#Region "Constructores"
    ''' <summary>
    ''' Keeps the shared settings object. Apart from the lazily built factory, the class has no
    ''' other state.
    ''' </summary>
    Friend Sub New(ByVal inisLorvivex As ClsInisNotarnet)
        MyBase.New()
        _inisLorvivex = inisLorvivex
    End Sub
#End Region 'Constructores

#Region "Interface pública"

    ''' <summary>
    ''' Counts notaries by probing keys "Notario 1", "Notario 2", and so on in section "Notarios",
    ''' stopping at the first missing key. Numbering is therefore 1-based and must have no gaps. For
    ''' example, with entries 1, 2 and 4, the probe for 3 fails and the result is 2.
    ''' </summary>
    Public ReadOnly Property NumeroNotarios As Integer Implements INotarios.NumeroNotarios
        Get
            Dim nerror As Integer = 0
            Dim numerr As Integer

            Do
                numerr = nerror + 1
                If Not InisLorvivex.Notarnet.ExisteEntrada("Notarios", "Notario " & numerr) Then Exit Do
                nerror = numerr
                numerr += 1
            Loop
            Return nerror
        End Get
    End Property

    ''' <summary>
    ''' Only the name key contains a space, as in "Notario 3". That is the key NumeroNotarios
    ''' probes, so a notary is counted only when its Nombre is stored.
    ''' </summary>
    Public Property Nombre(ByVal intNumNotario As Integer) As String Implements INotarios.Nombre
        Get
            Return _inisLorvivex.Notarnet.ReadEntry("Notarios", "Notario " & intNumNotario, "")
        End Get
        Set(value As String)
            _inisLorvivex.Notarnet.WriteEntry("Notarios", "Notario " & intNumNotario, value)
        End Set
    End Property

    ''' <summary>
    ''' The other per-notary keys join prefix, number and suffix without spaces. For notary 3 they
    ''' are "Notario3corto", "Notario3direccion", "Notario3telefono", "Notario3fax" and
    ''' "Notario3Residencia". None is checked against NumeroNotarios, and a missing entry reads as
    ''' the empty string.
    ''' </summary>
    Public Property NombreCorto(ByVal intNumNotario As Integer) As String Implements INotarios.NombreCorto
        Get
            Return _inisLorvivex.Notarnet.ReadEntry("Notarios", "Notario" & intNumNotario & "corto", "")
        End Get
        Set(value As String)
            _inisLorvivex.Notarnet.WriteEntry("Notarios", "Notario" & intNumNotario & "corto", value)
        End Set
    End Property

    Public Property Direccion(ByVal intNumNotario As Integer) As String Implements INotarios.Direccion
        Get
            Return _inisLorvivex.Notarnet.ReadEntry("Notarios", "Notario" & intNumNotario & "direccion", "")
        End Get
        Set(ByVal value As String)
            _inisLorvivex.Notarnet.WriteEntry("Notarios", "Notario" & intNumNotario & "direccion", value)
        End Set
    End Property

    Public Property Telefono(ByVal intNumNotario As Integer) As String Implements INotarios.Telefono
        Get
            Return _inisLorvivex.Notarnet.ReadEntry("Notarios", "Notario" & intNumNotario & "telefono", "")
        End Get
        Set(ByVal value As String)
            _inisLorvivex.Notarnet.WriteEntry("Notarios", "Notario" & intNumNotario & "telefono", value)
        End Set
    End Property

    Public Property Fax(ByVal intNumNotario As Integer) As String Implements INotarios.Fax
        Get
            Return _inisLorvivex.Notarnet.ReadEntry("Notarios", "Notario" & intNumNotario & "fax", "")
        End Get
        Set(ByVal value As String)
            _inisLorvivex.Notarnet.WriteEntry("Notarios", "Notario" & intNumNotario & "fax", value)
        End Set
    End Property

    ''' <summary>
    ''' Sex follows a different pattern, "sex" plus the number (for example "sex3"), in the same
    ''' "Notarios" section.
    ''' </summary>
    Public Property Sexo(ByVal intNumNotario As Integer) As String Implements INotarios.Sexo
        Get
            Return _inisLorvivex.Notarnet.ReadEntry("Notarios", "sex" & intNumNotario, "")
        End Get
        Set(ByVal value As String)
            _inisLorvivex.Notarnet.WriteEntry("Notarios", "sex" & intNumNotario, value)
        End Set
    End Property

    ''' <summary>
    ''' Looks for "sello&lt;n&gt;.bmp" first in Otros.RutaConsejo and then in Otros.RutaFax,
    ''' returning the first path that exists. If neither file exists, the result is the empty
    ''' string, not an error.
    ''' </summary>
    Public ReadOnly Property RutaSello(ByVal intNumNotario As Integer) As String Implements INotarios.RutaSello
        Get
            Dim strAux As String
            Dim Ruta As ClsPath

            Ruta = NtnLibFactory.NewClsPath
            strAux = Ruta.Combinar2(InisLorvivex.Notarnet.Otros.RutaConsejo, "sello" & intNumNotario & ".bmp")
            If IO.File.Exists(strAux) Then
                Return strAux
            End If


            strAux = Ruta.Combinar2(InisLorvivex.Notarnet.Otros.RutaFax, "sello" & intNumNotario & ".bmp")
            If IO.File.Exists(strAux) Then
                Return strAux
            End If

            Return ""
        End Get
    End Property

    Public Property Residencia(ByVal intNumNotario As Integer) As String Implements INotarios.Residencia
        Get
            Return _inisLorvivex.Notarnet.ReadEntry("Notarios", "Notario" & intNumNotario & "Residencia", "")
        End Get
        Set(ByVal value As String)
            _inisLorvivex.Notarnet.WriteEntry("Notarios", "Notario" & intNumNotario & "Residencia", value)
        End Set
    End Property
#End Region 'Interface pública
End Class
