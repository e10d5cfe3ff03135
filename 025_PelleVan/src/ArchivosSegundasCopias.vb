' Builds, and can also create, the folder where an archive second-copy image belongs, using a
' composite number made of notary, year and deed digits. The image root comes from the owning
' SegundasCopias through Carpetas.Imagenes. When that root is empty, it falls back to a
' SegundasCopias subfolder under the DocUni root of a new ClsEnlaceNotarnet and assigns it back to
' the parent. Every failure returns an empty string and leaves a message in LastError, which each
' call clears first, so callers check LastError after an empty result.
Imports System
Imports System.IO
Imports System.Windows.Forms
Imports System.Text.RegularExpressions

Public Class ArchivosSegundasCopias

#Region " Variables miembro "

    Dim _parent As SegundasCopias = Nothing
    ''' <summary>
    ''' Holds the message of the last failed cRutaSegundaCopia call; it is cleared when a call
    ''' starts and again on success.
    ''' </summary>
    Dim _lastError As String

#End Region

#Region " Constructores "

    Public Sub New(ByVal parent As SegundasCopias)
        MyBase.new()
        _parent = parent
        _lastError = String.Empty
    End Sub

#End Region

#Region "Propiedades"

    Public Property LastError() As String
        Get
            Return _lastError
        End Get
        Set(ByVal value As String)
            _lastError = value
        End Set
    End Property

#End Region

#Region "Métodos"

    ''' <summary>
    ''' Calcula la ruta en la que debe almacenarse una imagen de segunda copia de archivo.
    ''' </summary>
    ''' <param name="crearRutaSiNoExiste">Si el valor es "true" y el directorio no existe intenta crearlo.</param>
    Public Function cRutaSegundaCopia(ByVal numeroCompleto As String, ByVal numDigitosNotario As Integer, _
                                      ByVal numDigitosAño As Integer, ByVal numDigitosEscritura As Integer, _
                                      ByVal crearRutaSiNoExiste As Boolean) As String


        Dim numero As String = numeroCompleto
        Dim numDigitosCompletos As Integer
        Dim numNotario As String
        Dim numAño As String
        Dim numEscritura As Integer
        Dim rangoEscrituras As String
        Dim rutaIncompleta As String
        Dim rutaCompleta As String

        _lastError = String.Empty

        'Comprobamos que la carpeta de "SegundasCopias" está definida y, en su caso, 
        'la carpeta base de los documentos únicos
        If String.IsNullOrEmpty(_parent.Carpetas.Imagenes) Then
            Dim configuracionNotarnet As ClsEnlaceNotarnet = New ClsEnlaceNotarnet()
            If String.IsNullOrEmpty(configuracionNotarnet.Carpetas.DocUni.Raiz) Then
                _lastError = "No se ha definido la ruta de las segundas copias de archivo. Vaya a a la configuración e indique la carpeta donde deben almacenarse las imágenes"
                Return String.Empty
            Else
                ' The existence check only runs when creating; with crearRutaSiNoExiste false, a
                ' missing DocUni root still yields a path.
                If crearRutaSiNoExiste AndAlso Not Directory.Exists(configuracionNotarnet.Carpetas.DocUni.Raiz) Then
                    _lastError = "La ruta de imágenes las segundas copias de archivo no existe o no es accesible. Vaya a a la configuración e indique la carpeta donde deben almacenarse las imágenes"
                    Return String.Empty
                End If
                Dim rutaSegundasCopias As String = Path.Combine(configuracionNotarnet.Carpetas.DocUni.Raiz, "SegundasCopias")
                ' The checks and the final path below read the root back from Carpetas.Imagenes,
                ' so the fallback must be assigned there.
                _parent.Carpetas.Imagenes = rutaSegundasCopias
            End If
        End If
        ' With crearRutaSiNoExiste false, AndAlso skips both the existence check and the creation,
        ' so only the path is computed.
        If crearRutaSiNoExiste AndAlso Not Directory.Exists(_parent.Carpetas.Imagenes) Then
            Try
                Directory.CreateDirectory(_parent.Carpetas.Imagenes)
            Catch ex As Exception
                ' Both the short message and the full exception text are logged before the failure
                ' is reported through LastError.
                SimpleLog.Log(ex.Message)
                SimpleLog.Log(ex.ToString)
                _lastError = String.Format("No se ha podido crear el directorio de imágenes de segundas copias de archivo '{0}': {1}", _parent.Carpetas.Imagenes, ex.Message)
                Return String.Empty
            End Try
        End If

        ' Example: "-0120230042" becomes "0120230042" before the digit and length checks.
        If (numero.StartsWith("-")) Then
            'Quitamos el código de centro
            numero = numero.Substring(1)
        End If

        'Comprobamos que el número contiene sólo dígitos del 0 al 9
        Dim regexDigitos As New Regex("^\d+$")
        ' A failed match has length zero, which rejects empty input, signs, spaces and any
        ' non-digit character.
        If (regexDigitos.Match(numero).Length = 0) Then
            _lastError = "Se esperada una cadena de caracteres numéricos"
            Return String.Empty
        End If

        'Comprobamos que el número tiene el tamaño esperado
        numDigitosCompletos = numDigitosNotario + numDigitosAño + numDigitosEscritura
        ' Example: with 2, 4 and 4 digits, the number must be exactly 10 characters long.
        If (numero.Length <> numDigitosCompletos) Then
            _lastError = "Se esperaba una cadena de " & numDigitosCompletos & " caracteres numéricos"
            Return String.Empty
        End If

        numNotario = numero.Substring(0, numDigitosNotario)
        numAño = numero.Substring(numDigitosNotario, numDigitosAño)
        ' CInt drops leading zeros, so deed digits "0042" give 42.
        numEscritura = CInt(numero.Substring(numDigitosNotario + numDigitosAño, numDigitosEscritura))

        'Calculamos el rango de escrituras
        rangoEscrituras = String.Empty
        ' The bands are 1500 wide with inclusive upper bounds: 1500 goes to N-1-1500, 1501 to
        ' N-1500-3000, and anything above 9000 to N-9000-F; 0 also lands in the first band.
        If (numEscritura <= 1500) Then
            rangoEscrituras = "N-1-1500"
        ElseIf (numEscritura <= 3000) Then
            rangoEscrituras = "N-1500-3000"
        ElseIf (numEscritura <= 4500) Then
            rangoEscrituras = "N-3000-4500"
        ElseIf (numEscritura <= 6000) Then
            rangoEscrituras = "N-4500-6000"
        ElseIf (numEscritura <= 7500) Then
            rangoEscrituras = "N-6000-7500"
        ElseIf (numEscritura <= 9000) Then
            rangoEscrituras = "N-7500-9000"
        Else
            rangoEscrituras = "N-9000-F"
        End If

        'Añadimos el año y el número de escritura
        rutaIncompleta = String.Format("{0}\Nota{1}\{2}", numAño, numNotario, rangoEscrituras)
        ' Example: year 2023, notary 01 and deed 42 under root R give R\2023\Nota01\N-1-1500.
        rutaCompleta = Path.Combine(_parent.Carpetas.Imagenes, rutaIncompleta)

        ' CreateDirectory also builds any missing year and notary folders along the way.
        If crearRutaSiNoExiste AndAlso Not Directory.Exists(rutaCompleta) Then
            Try
                Directory.CreateDirectory(rutaCompleta)
            Catch ex As Exception
                SimpleLog.Log(ex.Message)
                SimpleLog.Log(ex.ToString)
                _lastError = String.Format("No se ha podido crear el directorio '{0}': {1}", rutaCompleta, ex.Message)
                Return String.Empty
            End Try
        End If

        _lastError = String.Empty
        Return rutaCompleta

    End Function

#End Region

End Class
