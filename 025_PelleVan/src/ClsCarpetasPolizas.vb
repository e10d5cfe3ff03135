''' <summary>
''' Holds the folder configuration for the policy module. It extends ClsCarpetas, and most overrides
''' simply pass through to the base class. It adds a DocUni sub-object built from the same ini
''' settings, and a combined check that validates both this object and DocUni and reports the
''' results as arrays. It also exposes scanning-module paths that are read from and written to the
''' Notarnet ini on every access, with no caching.
''' </summary>
Public Class ClsCarpetasPolizas
    Inherits ClsCarpetas
    ''' <summary>
    ''' Kept so the scanning properties below can reach the Notarnet ini directly.
    ''' </summary>
    Private _inisNotarnet As ClsInisNotarnet = Nothing
    Private _CarpetasDocUni As ClsCarpetasDocUni = Nothing

    Friend Sub New(ByVal inisNotarnet As ClsInisNotarnet)
        MyBase.New(inisNotarnet)
        Me._inisNotarnet = inisNotarnet
        ' DocUni shares the same ini source as the base class, so both views read the same
        ' configuration.
        Me._CarpetasDocUni = New ClsCarpetasDocUni(inisNotarnet)
    End Sub

    Default Public Overrides Property Carpeta(ByVal strNombre As String) As String
        Get
            Return MyBase.Carpeta(strNombre)
        End Get
        Set(ByVal value As String)
            MyBase.Carpeta(strNombre) = value
        End Set
    End Property

    Public Overrides ReadOnly Property Carpetas_ComoArray() As String()
        Get
            Return MyBase.Carpetas_ComoArray
        End Get
    End Property

    Public Overrides ReadOnly Property Carpetas_ComoLista(Optional ByVal strSeparador As String = ";") As String
        Get
            Return MyBase.Carpetas_ComoLista(strSeparador)
        End Get
    End Property

    Public ReadOnly Property DocUni() As ClsCarpetasDocUni
        Get
            Return Me._CarpetasDocUni
        End Get
    End Property

    Public Overrides Property Textos() As String
        Get
            Return MyBase.Textos
        End Get
        Set(ByVal value As String)
            MyBase.Textos = value
        End Set
    End Property

    Public Overrides Property TextosInicioWord() As String
        Get
            Return MyBase.TextosInicioWord
        End Get
        Set(ByVal value As String)
            MyBase.TextosInicioWord = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the same ini entry as InstalacionEscan, so setting that property changes Log.
    ''' </summary>
    Public ReadOnly Property Log() As String
        Get
            Return Me.InstalacionEscan
        End Get
    End Property

    Public Overrides Function VerificarCarpetas() As Boolean
        Return MyBase.VerificarCarpetas()
    End Function

    ''' <summary>
    ''' Checks one folder object and appends its messages to the shared lists; the public overload
    ''' calls it twice.
    ''' </summary>
    Protected Overrides Function VerificarCarpetasNoIU(ByVal objCarpetas As Object, ByRef resultError As System.Collections.Generic.List(Of String), ByRef resultAviso As System.Collections.Generic.List(Of String), ByRef resultIgnorar As System.Collections.Generic.List(Of String)) As Boolean
        Return MyBase.VerificarCarpetasNoIU(objCarpetas, resultError, resultAviso, resultIgnorar)
    End Function

    Public Overrides ReadOnly Property Windows() As String
        Get
            Return MyBase.Windows
        End Get
    End Property

    Public Overrides Function VerificarCarpetasNoIU(ByRef resultError() As String, ByRef resultAviso() As String, ByRef resultIgnorar() As String) As Boolean
        Dim resultado As Boolean = False
        Dim lResultError As New System.Collections.Generic.List(Of String)
        Dim lResultAviso As New System.Collections.Generic.List(Of String)
        Dim lResultIgnorar As New System.Collections.Generic.List(Of String)

        ' The first call checks this object's own folders and starts filling the three shared
        ' lists.
        resultado = VerificarCarpetasNoIU(Me, lResultError, lResultAviso, lResultIgnorar)
        ' And does not short-circuit, so DocUni is checked even when the first check fails and
        ' every message is collected.
        resultado = resultado And VerificarCarpetasNoIU(Me._CarpetasDocUni, lResultError, lResultAviso, lResultIgnorar)

        ' The final result ignores both return values above; only whether any error message was
        ' collected decides it, so warnings and ignored entries never cause failure.
        If lResultError.Count = 0 Then
            resultado = True
            resultError = Nothing
        Else
            resultado = False
            ' ReDim takes the upper bound, so Count - 1 gives an array of exactly Count elements.
            ReDim resultError(lResultError.Count - 1)
            For i As Integer = 0 To lResultError.Count - 1
                resultError(i) = lResultError(i)
            Next
        End If
        If lResultAviso.Count = 0 Then
            ' Empty outputs are Nothing rather than empty arrays, so callers must test for Nothing
            ' before reading them.
            resultAviso = Nothing
        Else
            ReDim resultAviso(lResultAviso.Count - 1)
            For i As Integer = 0 To lResultAviso.Count - 1
                resultAviso(i) = lResultAviso(i)
            Next
        End If
        If lResultIgnorar.Count = 0 Then
            resultIgnorar = Nothing
        Else
            ReDim resultIgnorar(lResultIgnorar.Count - 1)
            For i As Integer = 0 To lResultIgnorar.Count - 1
                resultIgnorar(i) = lResultIgnorar(i)
            Next
        End If
        Return resultado
    End Function

    '	GESTION DE EXPEDIENTES
    Public Property RutaAyudaEscan() As String
        Get
            ' Reads through the Notarnet.Otros wrapper; this and the next three paths share that
            ' wrapper's storage.
            Return Me._inisNotarnet.Notarnet.Otros.RutaAyudaEscan
        End Get
        Set(ByVal Value As String)
            Me._inisNotarnet.Notarnet.Otros.RutaAyudaEscan = Value
        End Set
    End Property

    Public Property RutaConfiguradorEscan() As String
        Get
            Return Me._inisNotarnet.Notarnet.Otros.RutaConfiguradorEscan
        End Get
        Set(ByVal Value As String)
            Me._inisNotarnet.Notarnet.Otros.RutaConfiguradorEscan = Value
        End Set
    End Property

    Public Property RutaPolizasModelos() As String
        Get
            Return Me._inisNotarnet.Notarnet.Otros.RutaPolizasModelos
        End Get
        Set(ByVal Value As String)
            Me._inisNotarnet.Notarnet.Otros.RutaPolizasModelos = Value
        End Set
    End Property

    Public Property RutaFinal() As String
        Get
            Return Me._inisNotarnet.Notarnet.Otros.RutaFinal
        End Get
        Set(ByVal Value As String)
            Me._inisNotarnet.Notarnet.Otros.RutaFinal = Value
        End Set
    End Property

    Public Property AyudaIdentidad() As String
        Get
            ' Stored under section "ModuloEscan", key "RutaAyudadentidad", with "" when absent;
            ' the key must stay spelled exactly as it is or a different entry is read.
            Return Me._inisNotarnet.Notarnet.ReadEntry("ModuloEscan", "RutaAyudadentidad", "")
        End Get
        Set(ByVal Value As String)
            Me._inisNotarnet.Notarnet.WriteEntry("ModuloEscan", "RutaAyudadentidad", Value)
        End Set
    End Property

    Public Property InstalacionEscan() As String
        Get
            ' Same section as AyudaIdentidad; this value is also returned by Log.
            Return Me._inisNotarnet.Notarnet.ReadEntry("ModuloEscan", "RutaInstalacionEscan", "")
        End Get
        Set(ByVal Value As String)
            Me._inisNotarnet.Notarnet.WriteEntry("ModuloEscan", "RutaInstalacionEscan", Value)
        End Set
    End Property
End Class
