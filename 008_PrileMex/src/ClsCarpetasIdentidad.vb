''' <summary>
''' Identity-module folder set that extends the ClsCarpetas base and re-exposes its members so they
''' also satisfy ICarpetasIdentidad, mostly by delegating straight to MyBase. It adds a DocUni child
''' built over the same settings store and installation paths read from the Notarnet settings. It
''' also provides a combined folder check that runs the base verification over this object and then
''' over DocUni, collecting the results into shared lists.
''' </summary>
<ComClass("2bc02bfe-38c9-4068-a0dd-9211a22b186b", "41a457d1-c7ce-4de7-ae4c-84ec9c744a4b", "c16d1e2e-44b5-4cc6-adc5-17318d43adf2")> _
Public Class ClsCarpetasIdentidad
    Inherits ClsCarpetas
    Implements IPrileMex.ICarpetasIdentidad, IPrileMex.ICarpetas

#Region "Declaraciones variables internas"

    ''' <summary>
    ''' Same store handed to the base class, kept here for reading Notarnet entries.
    ''' </summary>
    Private _inisNotarnet As ClsInisNotarnet = Nothing
    Private _CarpetasDocUni As ClsCarpetasDocUni = Nothing

#End Region

#Region "Inicializacion"

    Friend Sub New(ByVal inisNotarnet As ClsInisNotarnet)
        MyBase.New(inisNotarnet)

        _inisNotarnet = inisNotarnet

        ' Built once per instance over the same store, so DocUni and this object read and write
        ' the same settings.
        _CarpetasDocUni = New ClsCarpetasDocUni(inisNotarnet)
    End Sub

#End Region

#Region "Miembros de la interfaz"

    ''' <summary>
    ''' These overrides only add the identity interface to the Implements list; the behaviour is the
    ''' base class's.
    ''' </summary>
    Overrides Property Carpeta(ByVal strNombre As String) As String Implements IPrileMex.ICarpetas.Carpeta, IPrileMex.ICarpetasIdentidad.Carpeta
        Get
            Return MyBase.Carpeta(strNombre)
        End Get
        Set(ByVal Value As String)
            MyBase.Carpeta(strNombre) = Value
        End Set
    End Property

    Overrides ReadOnly Property Carpetas_ComoArray() As String() Implements IPrileMex.ICarpetas.Carpetas_ComoArray, IPrileMex.ICarpetasIdentidad.Carpetas_ComoArray
        Get
            Return MyBase.Carpetas_ComoArray
        End Get
    End Property

    Overloads Overrides ReadOnly Property Carpetas_ComoLista(Optional ByVal strSeparador As String = ";") As String Implements IPrileMex.ICarpetas.Carpetas_ComoLista, IPrileMex.ICarpetasIdentidad.Carpetas_ComoLista
        Get
            Return MyBase.Carpetas_ComoLista(strSeparador)
        End Get
    End Property

    ReadOnly Property DocUni() As IPrileMex.ICarpetasDocUni Implements IPrileMex.ICarpetasIdentidad.DocUni
        Get
            Return _CarpetasDocUni
        End Get
    End Property
    Property InstalacionDI() As String Implements IPrileMex.ICarpetasIdentidad.InstalacionDI
        Get
            Return _inisNotarnet.Notarnet.ReadEntry("ModuloEscan", "RutaInstalacionDI", "")
        End Get
        Set(ByVal Value As String)
            _inisNotarnet.Notarnet.WriteEntry("ModuloEscan", "RutaInstalacionDI", Value)
        End Set
    End Property
    ReadOnly Property Log() As String Implements IPrileMex.ICarpetasIdentidad.Log
        Get
            ' Path.Combine appends "Log", so "C:\DI" gives "C:\DI\Log"; an empty InstalacionDI
            ' yields just "Log", a relative path.
            Return IO.Path.Combine(Me.InstalacionDI, "Log")
        End Get
    End Property
    Property RutaFinal() As String Implements IPrileMex.ICarpetasIdentidad.RutaFinal
        Get
            Return _inisNotarnet.Notarnet.Otros.RutaFinal
        End Get
        Set(ByVal Value As String)
            _inisNotarnet.Notarnet.Otros.RutaFinal = Value
        End Set
    End Property

    Public Overrides Function VerificarCarpetas() As Boolean Implements IPrileMex.ICarpetasIdentidad.VerificarCarpetas
        Return MyBase.VerificarCarpetas()
    End Function

    ''' <summary>
    ''' Pass-through that lets the public check below run the base logic against any folder object.
    ''' </summary>
    Protected Overrides Function VerificarCarpetasNoIU(ByVal objCarpetas As Object, ByRef resultError As List(Of String), ByRef resultAviso As List(Of String), ByRef resultIgnorar As List(Of String)) As Boolean
        Return MyBase.VerificarCarpetasNoIU(objCarpetas, resultError, resultAviso, resultIgnorar)
    End Function

    Public Overrides Function VerificarCarpetasNoIU(ByRef resultError() As String, ByRef resultAviso() As String, ByRef resultIgnorar() As String) As Boolean Implements IPrileMex.ICarpetasIdentidad.VerificarCarpetasNoIU
        Dim Ok As Boolean = False

        Dim ListaError As New List(Of String)
        Dim ListaAviso As New List(Of String)
        Dim ListaIgnorar As New List(Of String)

        ' Both passes append to the same three lists, so messages from this object come first and
        ' those from DocUni follow.
        Ok = VerificarCarpetasNoIU(Me, ListaError, ListaAviso, ListaIgnorar)

        Ok = Ok And VerificarCarpetasNoIU(Me._CarpetasDocUni, ListaError, ListaAviso, ListaIgnorar)

        ' The Ok from the two passes is overwritten here, and success depends only on the error
        ' list being empty, so warnings and ignored entries never cause failure.
        If (ListaError.Count = 0) Then
            Ok = True
            resultError = Nothing
        Else
            Ok = False

            ' Each non-empty list is copied into an array with upper bound Count - 1; two errors,
            ' for example, give indexes 0 and 1. An empty list yields Nothing rather than an empty
            ' array, so callers must test for Nothing.
            ReDim resultError(ListaError.Count - 1)
            For i As Integer = 0 To ListaError.Count - 1
                resultError(i) = ListaError(i)
            Next
        End If

        If (ListaAviso.Count = 0) Then
            resultAviso = Nothing
        Else
            ReDim resultAviso(ListaAviso.Count - 1)
            For i As Integer = 0 To ListaAviso.Count - 1
                resultAviso(i) = ListaAviso(i)
            Next
        End If

        If (ListaIgnorar.Count = 0) Then
            resultIgnorar = Nothing
        Else
            ReDim resultIgnorar(ListaIgnorar.Count - 1)
            For i As Integer = 0 To ListaIgnorar.Count - 1
                resultIgnorar(i) = ListaIgnorar(i)
            Next
        End If

        Return Ok
    End Function

    Overrides ReadOnly Property Windows() As String Implements IPrileMex.ICarpetasIdentidad.Windows
        Get
            Return MyBase.Windows
        End Get
    End Property
    Overrides Property Textos() As String Implements IPrileMex.ICarpetasIdentidad.Textos
        Get
            Return MyBase.Textos
        End Get
        Set(ByVal Value As String)
            MyBase.Textos = Value
        End Set
    End Property

    Overrides Property TextosInicioWord() As String Implements IPrileMex.ICarpetasIdentidad.TextosInicioWord
        Get
            Return MyBase.TextosInicioWord
        End Get
        Set(ByVal Value As String)
            MyBase.TextosInicioWord = Value
        End Set
    End Property

#End Region

End Class
