Option Compare Text

Imports System.Collections.Generic
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Reflection


''' <summary>
''' Clase de acceso al archivo de Inicialización (.ini) del sistema modificada
''' Uso:
'''   Dim Archivo_de_Inicialización As New clsINI("c:\\windows\\win.ini")
'''   Dim longitud As Integer
'''   longitud = Archivo_de_Inicialización.ReadEntry("fonts", "MS Sans Serif")
'''   MsgBox("MS Sans Serif Longitud " & longitud)
'''   Archivo_de_Inicialización.WriteEntry("fonts", "MS Sans Serif", 200)
''' </summary>
<ComVisible(False)> _
Public Class ClsIni
    '   Ruta del archivo de inicialización
    Dim _strIniFile As String

    ''' <summary>
    ''' Buffer auxiliar
    ''' </summary>
    Private sBuffer As String

    ''' <summary>
    ''' Devuelve los nombres de las secciones de un archivo de inicialización
    ''' </summary>
    ''' <param name="lpszReturnBuffer">Buffer que recibe los nombres de las secciones</param>
    ''' <param name="nSize">Tamaño del buffer lpszReturnBuffer</param>
    ''' <param name="lpFileName">Nombre del archivo de inicialización</param>
    ''' <returns>El número de caracteres copiados al buffer</returns>
    ''' <remarks>El buffer está separado por caracteres nulos</remarks>
    Private Declare Ansi Function GetPrivateProfileSectionNames Lib "kernel32" Alias "GetPrivateProfileSectionNamesA" (ByVal lpszReturnBuffer As String, ByVal nSize As Int32, ByVal lpFileName As String) As Int32

    ''' <summary>
    ''' Obtiene las claves y valores de una sección particular. La longitud está limitada a 32KB
    ''' </summary>
    ''' <param name="lpAppName">Nombre de la sección</param>
    ''' <param name="lpReturnedString">Buffer que recibe las claves y valores</param>
    ''' <param name="nSize">Tamaño del buffer lpReturnedString</param>
    ''' <param name="lpFileName">Nombre del archivo de inicialización</param>
    ''' <returns>El número de caracteres copiados al buffer</returns>
    ''' <remarks>El buffer está separado por caracteres nulos</remarks>
    Private Declare Ansi Function GetPrivateProfileSection Lib "kernel32" Alias "GetPrivateProfileSectionA" (ByVal lpAppName As String, ByVal lpReturnedString As String, ByVal nSize As Int32, ByVal lpFileName As String) As Int32

    ''' <summary>
    ''' Busca en un archivo de inicalización la clave indicada por sección y clave. 
    ''' </summary>
    ''' <param name="lpApplicationName">Nombre de la sección</param>
    ''' <param name="lpKeyName">Nombre de la clave</param>
    ''' <param name="lpDefault">Valor por defecto</param>
    ''' <param name="lpReturnedString">Buffer de llegada de la clave</param>
    ''' <param name="nSize">Tamaño del buffer lpszReturnBuffer</param>
    ''' <param name="lpFileName">Nombre del archivo de inicialización</param>
    ''' <returns>Valor copiado al buffer de retorno</returns>
    ''' <remarks>Devuelve el número de caracteres copiados al buffer lpReturnedString</remarks>
    Private Declare Ansi Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Int32, ByVal lpFileName As String) As Int32

    ''' <summary>
    ''' Escribe una clave y su valor en el archivo de inicialización
    ''' </summary>
    ''' <param name="lpApplicationName">El nombre de la sección</param>
    ''' <param name="lpKeyName">El nombre de la clave</param>
    ''' <param name="lpString">El valor</param>
    ''' <param name="lpFileName">El nombre del archivo de inicialización</param>
    ''' <returns>Un valor distinto de cero si consigue copiar la cadena en el archivo</returns>
    ''' <remarks>Un archivo de inicialización puede contener varias secciones organizadas de la siguiente forma
    ''' [nombre de la sección]
    ''' clave=valor
    ''' si lpKeyName es NULL se borrará la sección entera incluyendo todas las entradas dentro de la sección. 
    ''' Si lpString es NULL, la clave (identificada por lpKeyName) se borrará.
    ''' Los parámetros son sólo de entrada (LPStr): así un NULL llega como tal.</remarks>
    Private Declare Ansi Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (<MarshalAs(UnmanagedType.LPStr)> ByVal lpApplicationName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpKeyName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpString As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpFileName As String) As Int32

    ''' <summary>
    ''' Crea un objeto sin archivo INI asociado
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Convierte un valor de cadena en booleano. Trabaja con con 0, 1,verdadero, sí, falso, no...
    ''' </summary>
    ''' <param name="strValor">Cadena que se quiere pasar a valor booleano</param>
    ''' <returns>Valor booleano</returns>
    ''' <remarks>Método estático; no es necesaria una instancia</remarks>
    Public Shared Function BoolFromStr(ByVal strValor As String) As Boolean
        ' Nothing and unrecognised text both give False. "-1" is accepted because VB converts True
        ' to -1. Spaces are not trimmed, so " 1" gives False.
        Dim sValor As Boolean = False
        If strValor Is Nothing Then
            Return False
        End If
        Select Case strValor.ToLower
            Case "1", "-1", "true", "verdadero", "si", "sí"
                sValor = True
            Case "0", "false", "falso", "no"
                sValor = False
            Case Else
                sValor = False
        End Select
        Return sValor
    End Function

    ''' <summary>
    ''' Devuelve '1' si su parámetro está activo o '0' si no lo está
    ''' </summary>
    ''' <param name="bValor">Valor booleano</param>
    ''' <returns>Cadena '0' o '1'</returns>
    ''' <remarks>Método estático; no es necesaria una instancia</remarks>
    Public Shared Function StrFromBool(ByVal bValor As Boolean) As String
        ' "1" and "0" convert back unchanged through BoolFromStr.
        Return If(bValor, "1", "0")
    End Function

    ''' <summary>
    ''' Crea un objeto para manipular un archivo INI definido por el usuario
    ''' </summary>
    ''' <param name="sIniFile">Archivo INI incluyendo el path</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal sIniFile As String)
        ' The path is not checked here. ExisteEntrada and ExisteSeccion open the file with
        ' StreamReader and throw if it is missing.
        _strIniFile = sIniFile
    End Sub

    ''' <summary>
    ''' Devuelve el path del archivo activo
    ''' </summary>
    ''' <value>Cadena con el path completo</value>
    ''' <returns>Cadena con el path completo</returns>
    ''' <remarks>Incluye la dirección del archivo con el punto de unidad de disco incluido</remarks>
    Public ReadOnly Property Path() As String
        Get
            Return _strIniFile
        End Get
    End Property

    ''' <summary>
    ''' Obtiene un valor booleano que indica si el archivo existe
    ''' </summary>
    ''' <returns>Valor boolenao que determina si el archivo existe o no</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Exists() As Boolean
        Get
            Return File.Exists(_strIniFile)
        End Get
    End Property

    ''' <summary>
    ''' Comprueba si existe la entrada dada en la sección indicada
    ''' </summary>
    ''' <param name="sSection">Nombre de la sección en la que se encuentra</param>
    ''' <param name="sEntry">Nombre a buscar</param>
    ''' <returns>Valor booleano que indica su escnotrado o no</returns>
    ''' <remarks></remarks>
    Public Function ExisteEntrada(ByVal sSection As String, ByVal sEntry As String) As Boolean
        '   Valor booleano que marcará la devolución del método
        Dim bResultado As Boolean = False

        '   Abrimos  el archivo ini para lectura
        Using objStreamReader As New StreamReader(_strIniFile, System.Text.Encoding.Default)
            '   Variables auxiliares para el trabajo con el archivo ini
            Dim seccionEncontrada As Boolean = False
            Dim strLinea As String
            Dim strNombreEntrada As String
            ' Peek returns -1 at end of file.
            Do While objStreamReader.Peek() >= 0
                strLinea = objStreamReader.ReadLine()
                ' Option Compare Text makes the = comparisons in this file case-insensitive. The
                ' line is trimmed but sSection is not, so "[general]" matches "General", but "
                ' General" does not.
                If strLinea.Trim() = "[" + sSection + "]" Then
                    '   Encontrada la sección marcará el valor
                    seccionEncontrada = True
                Else
                    '   Si no ha identificado la sección en una fila
                    '   comprobamos si es una nueva sección que no nos interesa
                    If strLinea.Trim().StartsWith("[") And strLinea.Trim.EndsWith("]") Then
                        '   Si estamos en una sección no buscada
                        seccionEncontrada = False
                    ElseIf seccionEncontrada AndAlso (strLinea.IndexOf("=") <> -1) Then
                        '   Hemos encontrado la sección. Entonces comienza la búsqueda de la entrada inmediatamente
                        '   buscando la igualdad que de sentido a la búsqueda ya que son pares de clave/valor
                        strNombreEntrada = strLinea.Substring(0, strLinea.IndexOf("="))
                        ' The key is the text before the first "=", untrimmed. "Key =1" therefore
                        ' does not match "Key". If the same section header appears again later,
                        ' scanning continues inside it.
                        If strNombreEntrada = sEntry Then
                            bResultado = True
                            Exit Do
                        End If
                    End If
                End If
            Loop
        End Using

        '   Devolvemos el resultado
        Return bResultado
    End Function

    ''' <summary>
    ''' Comprueba si existe la sección buscada
    ''' </summary>
    ''' <param name="sSection">Nombre de la sección a buscar</param>
    ''' <returns>Valor boolean indicando si ha encontrado la sección o no</returns>
    ''' <remarks></remarks>
    Public Function ExisteSeccion(ByVal sSection As String) As Boolean
        Dim bEncontrado As Boolean = False
        Using objStreamReader As New StreamReader(_strIniFile, System.Text.Encoding.Default)
            Dim purgaLinea As String
            Do While objStreamReader.Peek() >= 0
                purgaLinea = objStreamReader.ReadLine()
                ' Only headers are compared, after trimming the line. The file is read with the
                ' system ANSI code page, the same one the kernel32 profile calls use.
                If purgaLinea.Trim() = "[" + sSection + "]" Then
                    bEncontrado = True
                    Exit Do
                End If
            Loop
        End Using
        Return bEncontrado
    End Function

    ''' <summary>
    ''' Borra una clave su sección. Si se especifica sKey se borra sólo sem si no, se limpia toda la sección
    ''' </summary>
    ''' <param name="sSection">Nombre de la sección</param>
    ''' <param name="sKey">Nombre de la clave a eliminar. Si se omite, se elimina toda la sección</param>
    ''' <remarks>lpString es nulo, por lo que se borra la clave o la sección entera</remarks>
    Public Sub DeleteKey(ByVal sSection As String, Optional ByVal sKey As String = "")
        Dim lpString As String
        ' An empty or omitted key passes a null key name, which deletes the whole section, the
        ' same as DeleteSection.
        If Len(sKey) = 0 Then
            lpString = vbNullString
            WritePrivateProfileString(sSection, vbNullString, lpString, _strIniFile)
        Else
            lpString = vbNullString
            WritePrivateProfileString(sSection, sKey, lpString, _strIniFile)
        End If
    End Sub

    ''' <summary>
    ''' Borra una sección. Para el borrado lógico pasamos sólo el nombre de la sección y valores nulos.
    ''' </summary>
    ''' <param name="sSection">Nombre de la sección a borrar</param>
    ''' <remarks></remarks>
    Public Sub DeleteSection(ByVal sSection As String)
        ' Null key and null value make the profile API remove the section and all its entries.
        WritePrivateProfileString(sSection, vbNullString, vbNullString, _strIniFile)
    End Sub

    ''' <summary>
    ''' Lee una entrada contenida en una sección. Si no se encuentra devuelve el valor por defecto
    ''' </summary>
    ''' <param name="sSection">Nombre de la sección</param>
    ''' <param name="sKeyName">Nombre de la entrada</param>
    ''' <param name="sDefault">Valor por defecto</param>
    ''' <returns>El valor leido</returns>
    ''' <remarks>Devuelve el valor sDefault si no encuentra lo que busca</remarks>
    Public Function ReadEntry(ByVal sSection As String, ByVal sKeyName As String, Optional ByVal sDefault As String = "") As String
        Dim wLen As Integer
        Dim sTemp As String
        '   Un buffer es una cadena con tantos caracteres nulos
        '   como necesite el valor a buscar.
        sTemp = New String(Chr(0), 255)
        ' The 255-character buffer limits the value length; the API truncates anything longer to
        ' fit. The return value counts characters copied, excluding the terminating null.
        wLen = GetPrivateProfileString(sSection, sKeyName, sDefault, sTemp, Len(sTemp), _strIniFile)

        ' A key that exists with an empty value also yields 0, so sDefault is returned in that
        ' case too.
        If wLen = 0 Then
            Return sDefault
        Else
            Return Left(sTemp, wLen)
        End If
    End Function

    ''' <summary>
    ''' Escribe una entrada en la sección seleccionada. Si ya existe se sustituye
    ''' </summary>
    ''' <param name="sSection">Nombre de la sección donde se escribirá la entrada</param>
    ''' <param name="sKeyName">Nombre de la entrada</param>
    ''' <param name="sValue">Valor</param>
    ''' <remarks></remarks>
    Public Sub WriteEntry(ByVal sSection As String, ByVal sKeyName As String, ByVal sValue As String)
        ' The profile API creates the file, section and key when they do not exist, and replaces
        ' an existing value.
        WritePrivateProfileString(sSection, sKeyName, sValue, _strIniFile)
    End Sub

    ''' <summary>
    ''' Devuelve un arreglo de cadenas con los nombres de todas las claves de una determinada sección
    ''' </summary>
    ''' <param name="sSection">Nombre de la sección a buscar</param>
    ''' <returns>Arreglo de cadenas</returns>
    ''' <remarks></remarks>
    Public Function ReadSection(ByVal sSection As String) As String()
        Dim inip(0) As String
        Dim llSize As Int32
        ' 32767 characters is the largest section this method can return. Longer sections come
        ' back truncated.
        sBuffer = New String(Chr(0), 32767)
        llSize = GetPrivateProfileSection(sSection, sBuffer, sBuffer.Length, _strIniFile)
        If llSize > 0 Then
            ' The buffer holds "k=v" pairs ending in nulls, and the size excludes the final null.
            ' Example: "a=1\0b=2\0\0" gives 8, Substring(0, 7) = "a=1\0b=2", and the split gives
            ' {"a","1","b","2"}. Each entry is split only at its first "=", so a value containing
            ' "=" stays whole.
            sBuffer = sBuffer.Substring(0, llSize - 1).TrimEnd
            Dim lista As New List(Of String)
            For Each sEntrada As String In sBuffer.Split(Chr(0))
                lista.AddRange(sEntrada.Split(New Char() {"="c}, 2))
            Next
            inip = lista.ToArray()
        End If
        ' An empty or missing section returns a one-element array whose element is Nothing.
        Return inip
    End Function

    ''' <summary>
    ''' Devuelve los nombres de todas las secciones del archivo en curso
    ''' </summary>
    ''' <value>Un arreglo de cadenas</value>
    ''' <returns>Un arreglo de cadenas</returns>
    ''' <remarks></remarks>
    Public Function ReadSections() As String()
        ' Same as ReadSection: with no sections, the result is one element set to Nothing.
        ReadSections = New String(0) {}

        Dim llSize As Int32
        sBuffer = New String(Chr(0), 32767)
        llSize = GetPrivateProfileSectionNames(sBuffer, sBuffer.Length, _strIniFile)
        If llSize > 0 Then
            ' Example: "S1\0S2\0\0" gives a size of 6, and the result is {"S1","S2"}.
            sBuffer = sBuffer.Substring(0, llSize - 1).TrimEnd
            ReadSections = sBuffer.Split(Chr(0))
        End If
    End Function

    ''' <summary>
    ''' Devuele el path donde está la aplicación en uso
    ''' </summary>
    ''' <param name="backSlash">Determina si se agrega o no el carácter '\'</param>
    ''' <returns></returns>
    ''' <remarks>Método estático</remarks>
    Public Shared Function AppPath(Optional ByVal backSlash As Boolean = False) As String
        Dim ret As String
        ' Uses the directory of the assembly that called AppPath, which is not necessarily the
        ' running executable's folder.
        ret = System.IO.Path.GetDirectoryName([Assembly].GetCallingAssembly().Location)
        If backSlash = True Then
            ' Appends exactly one separator, so "C:\App" becomes "C:\App\".
            ret = ret + "\"
        End If
        Return ret
    End Function
End Class
