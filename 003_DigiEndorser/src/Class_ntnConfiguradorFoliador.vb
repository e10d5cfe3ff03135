''' <summary>
''' Holds settings for a stamped text line and saves them in an INI file through the Win32
''' private-profile API. The settings are a font number and size, style flags, a position,
''' horizontal and vertical offsets, an increment and a text template.
''' ObtenerPropiedadesConfiguracion fills the properties from the "Fuente" and "Foliador" sections
''' and supplies a default for each absent key. EscribirPropiedadesConfiguracion writes the same
''' keys back from the properties. Both functions get the file path through RutaIniConfiguracion on
''' every call, and each returns False only when an exception escapes, never when an API call itself
''' reports failure.
''' </summary>
Public Class Class_ntnConfiguradorFoliador

    ''' <summary>
    ''' Size of each string buffer in characters; GetPrivateProfileString copies at most this size
    ''' minus one characters, so longer INI values come back truncated.
    ''' </summary>
    Private Const MAX_PATH As Integer = 260
    ''' <summary>
    ''' The ANSI function returns the key's value parsed as an integer, or nDefault when the section
    ''' or key is absent.
    ''' </summary>
    Private Declare Function GetPrivateProfileInt Lib "kernel32" _
    Alias "GetPrivateProfileIntA" (ByVal lpApplicationName As String, _
    ByVal lpKeyName As String, ByVal nDefault As Integer, _
    ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Declare marshals the ByVal String as a writable ANSI buffer, and the characters the API
    ''' writes are copied back into the caller's string; the return value is the count of characters
    ''' copied without the terminating null.
    ''' </summary>
    Private Declare Function GetPrivateProfileString Lib "kernel32" _
    Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, _
    ByVal lpKeyName As String, ByVal lpDefault As String, _
    ByVal lpReturnedString As String, _
    ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' The API creates the file, section or key as needed; a null lpString removes the key instead
    ''' of writing it.
    ''' </summary>
    Private Declare Function WritePrivateProfileString Lib "kernel32" _
    Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, _
    ByVal lpKeyName As String, ByVal lpString As String, _
    ByVal lpFileName As String) As Integer

    '================================================================================
    ' Permite obtener y establecer propiedades de configuracion
    '================================================================================

    Private _Fuente As Integer
    Private _Tamfuente As Integer
    Private _Posicion As Integer
    Private _DespalzamientoHorizontal As Single
    Private _DespalzamientoVertical As Single
    Private _Incremento As Integer
    Private _Texto As String

    ''' <summary>
    ''' Cache only; the property below overwrites it from PathConfigurationHelper on every read.
    ''' </summary>
    Private _RutaIniConfiguracion As String

    ''' <summary>
    ''' The three style flags are kept as Integer values read straight from the INI, with defaults
    ''' 1, 0 and 0.
    ''' </summary>
    Private _FuenteNegrita As Integer
    Private _FuenteItalica As Integer
    Private _FuenteEmebedida As Integer

    Property Fuente() As Integer
        Get
            Return _Fuente
        End Get
        Set(ByVal value As Integer)
            _Fuente = value
        End Set
    End Property

    Property TamFuente() As Integer
        Get
            Return _Tamfuente
        End Get
        Set(ByVal value As Integer)
            _Tamfuente = value
        End Set
    End Property
    Property Posicion() As Integer
        Get
            Return _Posicion
        End Get
        Set(ByVal value As Integer)
            _Posicion = value
        End Set
    End Property
    Property DespalzamientoHorizontal() As Single
        Get
            Return _DespalzamientoHorizontal
        End Get
        Set(ByVal value As Single)
            _DespalzamientoHorizontal = value
        End Set
    End Property
    Property DespalzamientoVertical() As Single
        Get
            Return _DespalzamientoVertical
        End Get
        Set(ByVal value As Single)
            _DespalzamientoVertical = value
        End Set
    End Property

    Property Incremento() As Integer
        Get
            Return _Incremento
        End Get
        Set(ByVal value As Integer)
            _Incremento = value
        End Set
    End Property
    Property Texto() As String
        Get
            Return _Texto
        End Get
        Set(ByVal value As String)
            _Texto = value
        End Set
    End Property

    Public ReadOnly Property RutaIniConfiguracion() As String
        Get
            ' Evaluated again on each read, so a changed path is picked up by the next read or
            ' write.
            _RutaIniConfiguracion = PathConfigurationHelper.strArchIni()
            Return _RutaIniConfiguracion
        End Get
    End Property

    Property FuenteNegrita() As Integer
        Get
            Return _FuenteNegrita
        End Get
        Set(ByVal value As Integer)
            _FuenteNegrita = value
        End Set
    End Property

    Property FuenteItalica() As Integer
        Get
            Return _FuenteItalica
        End Get
        Set(ByVal value As Integer)
            _FuenteItalica = value
        End Set
    End Property

    Property FuenteEmebedida() As Integer
        Get
            Return _FuenteEmebedida
        End Get
        Set(ByVal value As Integer)
            _FuenteEmebedida = value
        End Set
    End Property

    Public Function ObtenerPropiedadesConfiguracion() As Boolean

        Dim flg_Resultado As Boolean
        flg_Resultado = True

        Try
            Dim strRutaArchIni As String = ""
            Dim LngResultado As Long
            Dim lngresultado_Despalzamiento_Horizontal As Long
            Dim lngresultado_Despalzamiento_Vertical As Long

            strRutaArchIni = RutaIniConfiguracion

            'VARIABLES PARA OBTENER DESDE EL INI
            Dim strDespalzami_Horizontal As String
            Dim strDespalzami_Vertical As String
            Dim StrTexto As String
            '---------------------------------------

            'obtener un valor
            Fuente = GetPrivateProfileInt("Fuente", "Fuente", 3, strRutaArchIni)
            TamFuente = GetPrivateProfileInt("Fuente", "TamFuente", 2, strRutaArchIni)
            FuenteNegrita = GetPrivateProfileInt("Fuente", "FuenteNegrita", 1, strRutaArchIni)
            FuenteItalica = GetPrivateProfileInt("Fuente", "FuenteItalica", 0, strRutaArchIni)
            FuenteEmebedida = GetPrivateProfileInt("Fuente", "FuenteEmebedida", 0, strRutaArchIni)

            Posicion = GetPrivateProfileInt("Foliador", "Posicion", 0, strRutaArchIni)

            ' The buffer is pre-filled with 260 spaces, and the API writes the value and a null
            ' into its start; for example "1.25" comes back as "1.25", a Chr(0) and 255 spaces,
            ' which the Replace and Trim below reduce to "1.25".
            strDespalzami_Horizontal = New String(" "c, MAX_PATH)
            lngresultado_Despalzamiento_Horizontal = GetPrivateProfileString("Foliador", "DespalzamientoHorizontal", (0.5F).ToString(), strDespalzami_Horizontal, MAX_PATH, strRutaArchIni)
            ' The string is converted to Single with the current culture, and the write below uses
            ' ToString with that culture too, so a value round-trips only under the same culture.
            ' The default 0.5 is formatted with the current culture as well.
            DespalzamientoHorizontal = Trim(strDespalzami_Horizontal.Replace(Chr(0), ""))

            strDespalzami_Vertical = New String(" "c, MAX_PATH)
            lngresultado_Despalzamiento_Vertical = GetPrivateProfileString("Foliador", "DespalzamientoVertical", (0.5F).ToString(), strDespalzami_Vertical, MAX_PATH, strRutaArchIni)
            ' Same buffer and trim handling as the horizontal offset; a failure here leaves the
            ' properties assigned earlier already changed.
            DespalzamientoVertical = Trim(strDespalzami_Vertical.Replace(Chr(0), ""))

            ' Defaults to 1 when the key is missing.
            Incremento = GetPrivateProfileInt("Foliador", "Incremento", 1, strRutaArchIni)

            StrTexto = New String(" "c, MAX_PATH)
            ' The default template is used only when the key is absent; Trim also strips any
            ' leading or trailing spaces stored in the value.
            LngResultado = GetPrivateProfileString("Foliador", "Texto", "%IdExp%  %NomDoc%.  %NumPag% de %TotalPag%", StrTexto, MAX_PATH, strRutaArchIni)
            Texto = Trim(StrTexto.Replace(Chr(0), ""))
        Catch ex As Exception
            ' No rollback: every property set before the exception keeps its new value, and later
            ' properties keep their old ones.
            flg_Resultado = False
        End Try

        Return flg_Resultado

    End Function


    Public Function EscribirPropiedadesConfiguracion() As Boolean

        Dim flg_Resultado As Boolean
        flg_Resultado = True

        Try
            Dim LngResultado As Integer
            Dim strRutaArchIni As String = ""

            strRutaArchIni = RutaIniConfiguracion

            ' The numbers are written as plain decimal text, which GetPrivateProfileInt reads
            ' back; the API's return value is stored but never tested, so a failed write still
            ' yields True.
            LngResultado = WritePrivateProfileString("Fuente", "Fuente", Fuente.ToString, strRutaArchIni)
            LngResultado = WritePrivateProfileString("Fuente", "TamFuente", TamFuente.ToString, strRutaArchIni)
            LngResultado = WritePrivateProfileString("Fuente", "FuenteNegrita", FuenteNegrita.ToString, strRutaArchIni)
            LngResultado = WritePrivateProfileString("Fuente", "FuenteItalica", FuenteItalica.ToString, strRutaArchIni)
            LngResultado = WritePrivateProfileString("Fuente", "FuenteEmebedida", FuenteEmebedida.ToString, strRutaArchIni)

            LngResultado = WritePrivateProfileString("Foliador", "Posicion", Posicion.ToString, strRutaArchIni)

            LngResultado = WritePrivateProfileString("Foliador", "DespalzamientoHorizontal", DespalzamientoHorizontal.ToString, strRutaArchIni)
            LngResultado = WritePrivateProfileString("Foliador", "DespalzamientoVertical", DespalzamientoVertical.ToString, strRutaArchIni)
            LngResultado = WritePrivateProfileString("Foliador", "Incremento", Incremento.ToString, strRutaArchIni)
            ' If Texto is Nothing, a null pointer is passed and the "Texto" key is deleted, so the
            ' next read falls back to the default template.
            LngResultado = WritePrivateProfileString("Foliador", "Texto", Texto, strRutaArchIni)

        Catch ex As Exception
            flg_Resultado = False
        End Try

        Return flg_Resultado

    End Function

End Class
