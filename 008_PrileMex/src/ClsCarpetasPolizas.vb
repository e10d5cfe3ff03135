''' <summary>
''' Exposes folder and path settings for a policy module to COM clients. Most members pass straight
''' through to the ClsCarpetas base. The scan-related paths read and write the Notarnet settings
''' held by the ClsInisNotarnet given to the constructor. That same settings object feeds the base
''' and a ClsCarpetasDocUni, so all three share one store. VerificarCarpetasNoIU checks this
''' object's folders and then the DocUni folders, gathers every message into shared lists, and
''' returns them as arrays.
''' </summary>
<ComClass("38c9502e-42cc-48e6-82de-eb4b03ba8aaa", "ec67ea61-695a-440a-8421-36e9a5b4732e", "128e4763-917b-470a-9036-29ddfa88111d")> _
Public Class ClsCarpetasPolizas
    Inherits ClsCarpetas
    Implements IPrileMex.ICarpetasPolizas, IPrileMex.ICarpetas

    ''' <summary>
    ''' Settings object read and written by the path properties below; the same instance is also
    ''' given to the base and to the DocUni folders.
    ''' </summary>
    Private _inisNotarnet As ClsInisNotarnet = Nothing
    ''' <summary>
    ''' Built once in the constructor, then returned by DocUni and checked second in
    ''' VerificarCarpetasNoIU.
    ''' </summary>
    Private _CarpetasDocUni As ClsCarpetasDocUni = Nothing

    ''' <summary>
    ''' Friend, so only code in this assembly can create it. Passing one settings instance to the
    ''' base and to DocUni keeps every reader and writer on the same entries.
    ''' </summary>
    Friend Sub New(ByVal inisNotarnet As ClsInisNotarnet)
        MyBase.New(inisNotarnet)
        _inisNotarnet = inisNotarnet
        _CarpetasDocUni = New ClsCarpetasDocUni(inisNotarnet)
    End Sub

#Region "ClsCarpetas"
    ''' <summary>
    ''' Forwards unchanged to the base; the Implements clause maps it onto both interfaces.
    ''' </summary>
    Public Overrides Property Carpeta(ByVal strNombre As String) As String Implements IPrileMex.ICarpetas.Carpeta, IPrileMex.ICarpetasPolizas.Carpeta
        Get
            Return MyBase.Carpeta(strNombre)
        End Get
        Set(ByVal Value As String)
            MyBase.Carpeta(strNombre) = Value
        End Set
    End Property

    Public Overrides ReadOnly Property Carpetas_ComoArray() As String() Implements IPrileMex.ICarpetasPolizas.Carpetas_ComoArray
        Get
            Return MyBase.Carpetas_ComoArray
        End Get
    End Property

    ''' <summary>
    ''' The separator defaults to a semicolon and is passed through to the base.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property Carpetas_ComoLista(Optional ByVal strSeparador As String = ";") As String Implements IPrileMex.ICarpetasPolizas.Carpetas_ComoLista
        Get
            Return MyBase.Carpetas_ComoLista(strSeparador)
        End Get
    End Property

    ''' <summary>
    ''' Returns the instance built in the constructor, so each call yields the same object.
    ''' </summary>
    Public ReadOnly Property DocUni() As IPrileMex.ICarpetasDocUni Implements IPrileMex.ICarpetasPolizas.DocUni
        Get
            Return _CarpetasDocUni
        End Get
    End Property

    Public Overrides Property Textos() As String Implements IPrileMex.ICarpetasPolizas.Textos
        Get
            Return MyBase.Textos
        End Get
        Set(ByVal Value As String)
            MyBase.Textos = Value
        End Set
    End Property

    Public Overrides Property TextosInicioWord() As String Implements IPrileMex.ICarpetasPolizas.TextosInicioWord
        Get
            Return MyBase.TextosInicioWord
        End Get
        Set(ByVal Value As String)
            MyBase.TextosInicioWord = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the stored scan installation path, the same value as InstalacionEscan.
    ''' </summary>
    Public ReadOnly Property Log() As String Implements IPrileMex.ICarpetasPolizas.Log
        Get
            Return InstalacionEscan
        End Get
    End Property

    Public Overrides Function VerificarCarpetas() As Boolean Implements IPrileMex.ICarpetasPolizas.VerificarCarpetas
        Return MyBase.VerificarCarpetas
    End Function

    ''' <summary>
    ''' Checks whatever object it is given and appends to the caller's lists; the public overload
    ''' calls it once for this object and once for the DocUni folders.
    ''' </summary>
    Protected Overloads Overrides Function VerificarCarpetasNoIU(ByVal objCarpetas As Object, ByRef resultError As List(Of String), ByRef resultAviso As List(Of String), ByRef resultIgnorar As List(Of String)) As Boolean
        Return MyBase.VerificarCarpetasNoIU(objCarpetas, resultError, resultAviso, resultIgnorar)
    End Function

    Public Overrides ReadOnly Property Windows() As String Implements IPrileMex.ICarpetasPolizas.Windows
        Get
            Return MyBase.Windows
        End Get
    End Property
#End Region

    Public Overrides Function VerificarCarpetasNoIU(ByRef resultError() As String, ByRef resultAviso() As String, ByRef resultIgnorar() As String) As Boolean Implements IPrileMex.ICarpetasPolizas.VerificarCarpetasNoIU
        Dim result As Boolean = False
        Dim resultErrorList As New List(Of String)
        Dim resultAvisoList As New List(Of String)
        Dim resultIgnorarList As New List(Of String)

        ' And does not short-circuit, so the DocUni check still runs when this one fails and its
        ' messages join the same lists.
        result = VerificarCarpetasNoIU(Me, resultErrorList, resultAvisoList, resultIgnorarList)
        result = result And VerificarCarpetasNoIU(_CarpetasDocUni, resultErrorList, resultAvisoList, resultIgnorarList)

        ' Only the error count decides the return value; the booleans from the two checks are
        ' replaced here. For example, two errors give False and a two-element array, and no errors
        ' give True and Nothing.
        If resultErrorList.Count = 0 Then
            result = True
            resultError = Nothing
        Else
            result = False
            ' The upper bound is Count - 1, so three messages fill indexes 0 to 2.
            ReDim resultError(resultErrorList.Count - 1)
            For i As Integer = 0 To resultErrorList.Count - 1
                resultError(i) = resultErrorList(i)
            Next
        End If

        ' Warnings never change the result; an empty list becomes Nothing rather than an empty
        ' array.
        If resultAvisoList.Count = 0 Then
            resultAviso = Nothing
        Else
            ReDim resultAviso(resultAvisoList.Count - 1)
            For i As Integer = 0 To resultAvisoList.Count - 1
                resultAviso(i) = resultAvisoList(i)
            Next
        End If

        ' Ignored items are handled like warnings: copied out, or Nothing when there are none.
        If resultIgnorarList.Count = 0 Then
            resultIgnorar = Nothing
        Else
            ReDim resultIgnorar(resultIgnorarList.Count - 1)
            For i As Integer = 0 To resultIgnorarList.Count - 1
                resultIgnorar(i) = resultIgnorarList(i)
            Next
        End If

        Return result
    End Function

    ''' <summary>
    ''' These four paths go through the Otros object of the Notarnet settings, so writes land in the
    ''' store shared with the base and DocUni.
    ''' </summary>
    Public Property RutaAyudaEscan() As String Implements IPrileMex.ICarpetasPolizas.RutaAyudaEscan
        Get
            Return _inisNotarnet.Notarnet.Otros.RutaAyudaEscan
        End Get
        Set(ByVal Value As String)
            _inisNotarnet.Notarnet.Otros.RutaAyudaEscan = Value
        End Set
    End Property

    Public Property RutaConfiguradorEscan() As String Implements IPrileMex.ICarpetasPolizas.RutaConfiguradorEscan
        Get
            Return _inisNotarnet.Notarnet.Otros.RutaConfiguradorEscan
        End Get
        Set(ByVal Value As String)
            _inisNotarnet.Notarnet.Otros.RutaConfiguradorEscan = Value
        End Set
    End Property

    Public Property RutaPolizasModelos() As String Implements IPrileMex.ICarpetasPolizas.RutaPolizasModelos
        Get
            Return _inisNotarnet.Notarnet.Otros.RutaPolizasModelos
        End Get
        Set(ByVal Value As String)
            _inisNotarnet.Notarnet.Otros.RutaPolizasModelos = Value
        End Set
    End Property

    Public Property RutaFinal() As String Implements IPrileMex.ICarpetasPolizas.RutaFinal
        Get
            Return _inisNotarnet.Notarnet.Otros.RutaFinal
        End Get
        Set(ByVal Value As String)
            _inisNotarnet.Notarnet.Otros.RutaFinal = Value
        End Set
    End Property

    ''' <summary>
    ''' Read and written by section and key names, with an empty string passed as the default value.
    ''' </summary>
    Public Property AyudaIdentidad() As String Implements IPrileMex.ICarpetasPolizas.AyudaIdentidad
        Get
            Return _inisNotarnet.Notarnet.ReadEntry("ModuloEscan", "RutaAyudadentidad", "")
        End Get
        Set(ByVal Value As String)
            _inisNotarnet.Notarnet.WriteEntry("ModuloEscan", "RutaAyudadentidad", Value)
        End Set
    End Property

    ''' <summary>
    ''' Same entry that Log returns.
    ''' </summary>
    Public Property InstalacionEscan() As String Implements IPrileMex.ICarpetasPolizas.InstalacionEscan
        Get
            Return _inisNotarnet.Notarnet.ReadEntry("ModuloEscan", "RutaInstalacionEscan", "")

        End Get
        Set(ByVal Value As String)
            _inisNotarnet.Notarnet.WriteEntry("ModuloEscan", "RutaInstalacionEscan", Value)
        End Set
    End Property
End Class
