''' <summary>
''' Holds the folder set for the identity side, built from a ClsInisNotarnet. The inherited folder
''' properties and checks are forwarded to ClsCarpetas unchanged. It adds a nested ClsCarpetasDocUni
''' folder group and a few paths read from the Notarnet ini. The array-based VerificarCarpetasNoIU
''' runs the inherited list-based check twice, first on itself and then on the DocUni group. Both
''' runs collect errors, warnings and ignored folders into the same lists, which are then copied
''' into arrays.
''' </summary>
Public Class ClsCarpetasIdentidad
   Inherits ClsCarpetas
   Private _inisNotarnet As ClsInisNotarnet

   Private _CarpetasDocUni As ClsCarpetasDocUni

   Friend Sub New(ByVal inisNotarnet As ClsInisNotarnet)
      MyBase.New(inisNotarnet)
      _inisNotarnet = inisNotarnet
      ' The DocUni group receives the same ini object, so both folder sets read and write the same
      ' configuration.
      _CarpetasDocUni = New ClsCarpetasDocUni(inisNotarnet)
   End Sub

   Default Public Overrides Property Carpeta(ByVal strNombre As String) As String
      Get
         Return MyBase.Carpeta(strNombre)
      End Get
      Set(ByVal value As String)
         MyBase.Carpeta(strNombre) = value
      End Set
   End Property
   ' //////////////////////////////////////////////////////////////////////////
   ' Es una lista para utilizar desde codigo en mantenimiento
   ' se utiliza en el primer arranque del aplicativo para verificar que los
   ' directorios existen y minimizar la interaccion con el usuario
   ' /////////////////////////////////////////////////////////////////////////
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
         Return _CarpetasDocUni
      End Get
   End Property

   Public Property InstalacionDI() As String
      Get
         ' Stored under ModuloEscan/RutaInstalacionDI; empty when unset.
         Return _inisNotarnet.Notarnet.ReadEntry("ModuloEscan", "RutaInstalacionDI", "")
      End Get
      Set(ByVal value As String)
         _inisNotarnet.Notarnet.WriteEntry("ModuloEscan", "RutaInstalacionDI", value)
      End Set
   End Property

   Public ReadOnly Property Log() As String
      Get
         ' Derived from InstalacionDI on each read, e.g. an installation path of C:\DI gives
         ' C:\DI\Log; with no installation path, Path.Combine yields just Log, a relative path.
         Return System.IO.Path.Combine(InstalacionDI, "Log")
      End Get

   End Property

   Public Property RutaFinal() As String
      Get
         Return _inisNotarnet.Notarnet.Otros.RutaFinal
      End Get
      Set(ByVal value As String)
         _inisNotarnet.Notarnet.Otros.RutaFinal = value
      End Set
   End Property


   Public Overrides Function VerificarCarpetas() As Boolean
      Return MyBase.VerificarCarpetas()
   End Function

   Protected Overrides Function VerificarCarpetasNoIU(ByVal objCarpetas As Object, ByRef resultError As System.Collections.Generic.List(Of String), ByRef resultAviso As System.Collections.Generic.List(Of String), ByRef resultIgnorar As System.Collections.Generic.List(Of String)) As Boolean

      Return MyBase.VerificarCarpetasNoIU(objCarpetas, resultError, resultAviso, resultIgnorar)


   End Function

   Public Overrides Function VerificarCarpetasNoIU(ByRef resultError As String(), ByRef resultAviso As String(), ByRef resultIgnorar As String()) As Boolean
      Dim bolRet As Boolean = False
      Dim errores As New List(Of String)
      Dim avisos As New List(Of String)
      Dim ignoradas As New List(Of String)

      ' The same three lists are passed to both checks, so the second call appends to what the
      ' first one found.
      bolRet = VerificarCarpetasNoIU(Me, errores, avisos, ignoradas)


      ' And (not AndAlso) evaluates both sides, so the DocUni check runs even when the first check
      ' failed and its problems are also collected.
      bolRet = bolRet And VerificarCarpetasNoIU(_CarpetasDocUni, errores, avisos, ignoradas)

      ' The combined Boolean is overwritten here: the result depends only on whether any error was
      ' collected, so warnings and ignored folders never make it False.
      If errores.Count = 0 Then
         bolRet = True
         ' Empty categories come back as Nothing rather than as zero-length arrays, so callers
         ' have to test for Nothing before reading them.
         resultError = Nothing
      Else
         bolRet = False
         ' ReDim takes an upper bound, so Count - 1 gives exactly Count slots; two errors give
         ' indices 0 and 1.
         ReDim resultError(errores.Count - 1)
         For i As Integer = 0 To errores.Count - 1
            resultError(i) = errores(i)
         Next
      End If

      If avisos.Count = 0 Then
         resultAviso = Nothing
      Else
         ReDim resultAviso(avisos.Count - 1)
         For i As Integer = 0 To avisos.Count - 1
            resultAviso(i) = avisos(i)
         Next
      End If

      If ignoradas.Count = 0 Then
         resultIgnorar = Nothing
      Else
         ReDim resultIgnorar(ignoradas.Count - 1)
         For i As Integer = 0 To ignoradas.Count - 1
            resultIgnorar(i) = ignoradas(i)
         Next
      End If


      Return bolRet

   End Function

   Public Overrides ReadOnly Property Windows() As String
      Get
         Return MyBase.Windows
      End Get
   End Property

   Public Overrides Property Textos() As String
      Get
         Return MyBase.Textos
      End Get
      Set(ByVal Value As String)
         MyBase.Textos = Value
      End Set
   End Property

   Public Overrides Property TextosInicioWord() As String
      Get
         Return MyBase.TextosInicioWord
      End Get
      Set(ByVal Value As String)
         MyBase.TextosInicioWord = Value
      End Set
   End Property
End Class
