' Resolves the folder paths the program needs. Most are read from, and written to, keys of the
' "Otros" section of the owner's Notarnet INI. Others are built by combining those values with
' fixed subfolder names, and TextosInicioWord comes from Word's Startup-Path in the current user's
' registry. Sub-objects for further folder groups are created once with the same owner. Each path
' property carries an ImportanciaCarpeta level, which VerificarCarpetasNoIU reads by reflection to
' sort unconfigured or missing folders into error, warning and ignore lists. Option Compare Text
' makes every = and <> string comparison here case-insensitive.
Option Compare Text

Imports System.Runtime.InteropServices


''' <summary>
''' Exposes the class to COM under the three GUIDs below. The only constructor is Friend, so callers
''' outside the assembly get an instance through the owner rather than by creating one.
''' </summary>
<ComClass(ClsCarpetas.ClassId, ClsCarpetas.InterfaceId, ClsCarpetas.EventsId)> _
Public Class ClsCarpetas

#Region "GUID de COM"
    ''' <summary>
    ''' Fixed COM identities for the class, its interface and its events. COM clients bind to these
    ''' values, so changing them breaks clients registered with the old ones.
    ''' </summary>
    Public Const ClassId As String = "A1C8909E-335B-400A-9B45-ACBE01A627D5"
    Public Const InterfaceId As String = "F9390FEC-D9EC-435C-8176-85E02D3873D6"
    Public Const EventsId As String = "9900866F-6984-442C-90AE-5776CF368860"
#End Region

    ''' <summary>
    ''' Stores the owner first, because every INI-backed property reads through
    ''' _parent.InisNotarnet. Each sub-object gets the same owner, and all of them are created only
    ''' here and never replaced.
    ''' </summary>
    Friend Sub New(parent As EnlaceNotarnet)
        _parent = parent
        _CarpetasDocUni = New ClsCarpetasDocUni(parent)
        _CarpetasParrafos = New ClsCarpetasParrafos(parent)
        _CarpetasModelos = New ClsCarpetasModelos(parent)
        _AdmDir = New ClsAdministradorDirectorios(parent)
        _CarpetasInstalar = New ClsCarpetasInstalar(parent)
    End Sub
    'Objeto dueño
    Private _parent As EnlaceNotarnet = Nothing

    'Sub-objeto CarpetasDocUni
    Private _CarpetasDocUni As ClsCarpetasDocUni = Nothing

    'Sub-objeto CarpetasParrafos
    Private _CarpetasParrafos As ClsCarpetasParrafos = Nothing

    'Sub-objeto CarpetasModelos
    Private _CarpetasModelos As ClsCarpetasModelos = Nothing

    'Sub-objeto ClsAdministradorDirectorios
    Private _AdmDir As ClsAdministradorDirectorios = Nothing

    'Sub-objeto ClsCarpetasInstalar
    Private _CarpetasInstalar As ClsCarpetasInstalar = Nothing


    ''' <summary>
    ''' Hidden from COM because ClsInisNotarnet is a Friend type. Every INI-backed getter and setter
    ''' below reaches the owner's Notarnet INI through this property.
    ''' </summary>
    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property

#Region "Propiedades de acceso a las carpetas del sistema"
    ''' <summary>
    ''' The sub-object properties hand out the instances made in the constructor, so callers always
    ''' get the same object. They carry no ImportanciaCarpeta level, so verification does not read
    ''' them as paths.
    ''' </summary>
    Public ReadOnly Property DocUni() As ClsCarpetasDocUni
        Get
            Return _CarpetasDocUni
        End Get
    End Property

    Public ReadOnly Property Parrafos() As ClsCarpetasParrafos
        Get
            Return _CarpetasParrafos
        End Get
    End Property

    Public ReadOnly Property Modelos() As ClsCarpetasModelos
        Get
            Return _CarpetasModelos
        End Get
    End Property

    Public ReadOnly Property AdministradorDirectorios() As ClsAdministradorDirectorios
        Get
            Return _AdmDir
        End Get
    End Property


    Public ReadOnly Property Instalar() As ClsCarpetasInstalar
        Get
            Return _CarpetasInstalar
        End Get
    End Property


#End Region


#Region "Propiedades de acceso al registro"
#Region "Servidor"

    'La ruta raíz de programas del servidor
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public ReadOnly Property RaizServidor() As String
        Get
            'Sacamos el directorio padre de la carpeta de datos del servidor
            Dim rutaDatos As String = Me.Datos
            ' An unset data folder comes back as an empty string, and RaizCopiaSeguridad,
            ' CopiaSeguridad, Log and Seguridad then combine their subfolder names with it.
            If rutaDatos = "" Then Return ""
            ' Example: Datos "\\srv\N\Datos" yields "\\srv\N". Everything built on RaizServidor
            ' therefore sits beside the data folder, not inside it.
            Dim padre As System.IO.DirectoryInfo = System.IO.Directory.GetParent(rutaDatos)
            ' GetParent returns Nothing for a root such as "C:\", which is reported as empty, the
            ' same as an unset value.
            If padre Is Nothing Then Return ""
            Return padre.FullName
        End Get
    End Property
    'Carpeta de datos
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public Property Datos() As String
        Get
            ' Reads key rutadatos, defaulting to an empty string, and verification reports an
            ' empty result as "no está configurado". The setter writes the same key, and the
            ' INI-backed properties below follow this pattern with their own keys.
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "rutadatos", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "rutadatos", value)
        End Set
    End Property

    'Carpeta de faxes
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public Property Fax() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "RutaFax", "")
        End Get

        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "RutaFax", value)
        End Set
    End Property

    'Peticiones de fax
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public ReadOnly Property Peticiones() As String
        Get
            ' Depends on Fax and returns the Peticion subfolder only when it exists. A missing
            ' folder therefore appears in verification as not configured rather than as not
            ' existing. With Fax empty, the combined path is the relative "Peticion".
            Dim encaja = Fax
            Dim resultado = System.IO.Path.Combine(encaja, "Peticion")
            If System.IO.Directory.Exists(resultado) Then
                Return resultado
            End If
            'Devolvemos que no está configurado o no existe
            Return ""
        End Get
    End Property

    'Remisiones de fax
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public ReadOnly Property Remisiones() As String
        Get
            ' Same rule as Peticiones, applied to the Remision subfolder.
            Dim encaja = Fax
            Dim resultado = System.IO.Path.Combine(encaja, "Remision")
            If System.IO.Directory.Exists(resultado) Then
                Return resultado
            End If
            'Devolvemos que no está configurado o no existe
            Return ""
        End Get
    End Property

    'Carpeta de protocolos del servidor
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public Property Protocolos() As String
        Get
            ' ComunicacionesBlanqueo is built on this value.
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "RutaProtocolos", "")
        End Get

        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "RutaProtocolos", value)
        End Set
    End Property

    'Carpeta de windows
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public ReadOnly Property Windows() As String
        Get
            ' Taken from the windir environment variable rather than the INI. An absent variable
            ' gives Nothing, which compares equal to "" and so is reported as not configured.
            Return System.Environment.GetEnvironmentVariable("windir")
        End Get
    End Property


    'Carpeta de gestiones
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public Property Gestion() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "RutaGestion", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "RutaGestion", value)
        End Set
    End Property

    'Carpeta de documentos usados para preparar el sistema para las notarías
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public Property DocumentosPreparacion() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "RutaDocumentosPreparacion", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "RutaDocumentosPreparacion", value)
        End Set
    End Property

    'Carpeta de procuradores
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public Property Procuradores() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "RutaProcuradores", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "RutaProcuradores", value)
        End Set
    End Property

    'Carpeta de bancos
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public Property Bancos() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "RutaBancos", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "RutaBancos", value)
        End Set
    End Property
    'Carpeta de sociedades
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public Property Sociedades() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "RutaSociedades", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "RutaSociedades", value)
        End Set
    End Property
    'Carpeta de apoderados
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public Property Apoderados() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "RutaApoderados", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "RutaApoderados", value)
        End Set
    End Property
    'Carpeta de documentos comunes
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public Property DocumentosComun() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "RutaDocumentosComun", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "RutaDocumentosComun", value)
        End Set
    End Property

    'Carpeta de trabajo
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public Property Trabajo() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "RutaTrabajo", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "RutaTrabajo", value)
        End Set
    End Property

    'Carpeta de INIS web
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
    Public Property InisWeb() As String
        Get
            ' Marked Ignorar, so any problem with this folder lands only in the ignore list, which
            ' VerificarCarpetas never shows.
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "RutaInisWeb", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "RutaInisWeb", value)
        End Set
    End Property
    'Carpeta de estatutos
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public Property Estatutos() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "RutaEstatutos", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "RutaEstatutos", value)
        End Set
    End Property
    'Carpeta de copias autorizadas
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public Property CopiasAutorizadas() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "RutaCopiasAutorizadas", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "RutaCopiasAutorizadas", value)
        End Set
    End Property

    'Ayuda
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public Property Ayuda() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "RutaAyuda", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "RutaAyuda", value)
        End Set
    End Property

#End Region
#End Region

#Region "Carpetas no registro"
    ''' <summary>
    ''' Computed on each read as the M600 subfolder inside Datos, with no existence check. If the
    ''' folder is absent, verification reports it as missing.
    ''' </summary>
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public ReadOnly Property M600() As String
        Get
            Return System.IO.Path.Combine(Me.Datos, "M600")
        End Get
    End Property
    ''' <summary>
    ''' Subfolder of Protocolos. As an Ignorar entry, its problems go only to the ignore list.
    ''' </summary>
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
    Public ReadOnly Property ComunicacionesBlanqueo() As String
        Get
            Return System.IO.Path.Combine(Me.Protocolos, "ComunicacionesPosteriorProtocolo")
        End Get
    End Property
    'Raiz de la carpeta de copias de seguridad
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public ReadOnly Property RaizCopiaSeguridad() As String
        Get
            ' Gives the same path as CopiaSeguridad. Both are marked GenerarError, so one missing
            ' folder produces two error messages with different property names.
            Return System.IO.Path.Combine(Me.RaizServidor, "CopiaSeguridad")
        End Get
    End Property
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public ReadOnly Property ArchivosAdicionales() As String
        Get
            ' Built on Instalar.Raiz from the ClsCarpetasInstalar sub-object, and OVC is built in
            ' turn on this path.
            Return System.IO.Path.Combine(Me.Instalar.Raiz, "Archivos_Adicionales")
        End Get
    End Property
    ' Carpeta de registros
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public ReadOnly Property Log() As String
        Get
            Return System.IO.Path.Combine(Me.RaizServidor, "Log")
        End Get
    End Property


    'Carpeta de textos
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public Property Textos() As String
        Get
            ' Stored under key rutaconsejo. TextosInicioWord falls back to the Inicio subfolder of
            ' this folder.
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "rutaconsejo", "")
        End Get

        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "rutaconsejo", value)
        End Set
    End Property
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Public ReadOnly Property OVC() As String
        Get
            ' Two levels of derivation: Instalar.Raiz, then Archivos_Adicionales, then OVC.
            Return System.IO.Path.Combine(Me.ArchivosAdicionales, "OVC")
        End Get
    End Property
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public ReadOnly Property CopiaSeguridad() As String
        Get
            Return System.IO.Path.Combine(Me.RaizServidor, "CopiaSeguridad")
        End Get
    End Property
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
    Public ReadOnly Property Seguridad() As String
        Get
            ' An Ignorar entry built under RaizServidor.
            Return System.IO.Path.Combine(Me.RaizServidor, "Seguridad")
        End Get
    End Property
    'Carpeta de textos de inicio de Word. Se guarda en el registro del usuario de cada pc
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public Property TextosInicioWord() As String
        Get

            ' Tries three sources in order. First the Startup-Path registry value for the
            ' installed Word version, then Textos\Inicio if it exists, then the StartupPath of a
            ' Word instance started through COM. Returns an empty string if all three fail.
            Dim version As String = ""
            Try
                ' Any failure in this first source (the WinWord.exe path, its version info, the
                ' registry read) is swallowed by the Catch below, and the code moves on to the
                ' Textos fallback.
                Dim fvi As System.Diagnostics.FileVersionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(New DalneRel.ClsPath().RutaWinWordExe)

                'Existen los formatos:
                ' x.y.zzzz.uuuu
                ' x.y.zzzz
                ' x.y
                ' x
                '
                'Solo usamos los dos primeros números, para que concuerde con el registro
                Dim rx As New System.Text.RegularExpressions.Regex("(\d+)(\.(\d+))??")
                ' The lazy ?? makes the dotted group match empty whenever it can, so each match is
                ' a bare run of digits. ProductVersion "16.0.4266.1001" yields the matches "16",
                ' "0", "4266" and "1001".
                Dim matches As System.Text.RegularExpressions.MatchCollection = rx.Matches(fvi.ProductVersion)

                ' Joins the first two matches, giving "16.0" for the example, or keeps a single
                ' number such as "12". No match leaves version empty and skips the registry.
                Select Case matches.Count
                    Case 0
                        'No ha encajado NINGUNO
                    Case 1
                        version = matches(0).Value
                    Case Else
                        version = matches(0).Value & "." & matches(1).Value
                End Select

                If version <> "" Then
                    ' For the example this reads Startup-Path under
                    ' HKEY_CURRENT_USER\Software\Microsoft\Office\16.0\Word\Options. A missing
                    ' value returns the default "", and a missing key also fails the test below,
                    ' so both fall through to the next source.
                    Dim val As String = CStr(Microsoft.Win32.Registry.GetValue(Microsoft.Win32.Registry.CurrentUser.ToString() + "\Software\Microsoft\Office\" + version + "\Word\Options", "Startup-Path", ""))
                    If val <> "" Then
                        Return val
                    End If
                End If
            Catch ex As Exception
            End Try

            ' Second source: the Inicio subfolder of Textos, used only if it exists on disk.
            Dim d As String = System.IO.Path.Combine(Me.Textos, "Inicio")
            If System.IO.Directory.Exists(d) Then
                Return d
            End If

            'SIN PISTAS. Lo cogemos de la instalación
            Try
                Dim objApp As Object
                ' Last resort: starts Word through its ProgID and reads StartupPath by late
                ' binding. It then quits that instance before returning. Any COM failure returns
                ' an empty string.
                objApp = Activator.CreateInstance(Type.GetTypeFromProgID("Word.Application"))
                d = objApp.StartupPath
                objApp.quit()
                Return d

            Catch ex As Exception
                Return ""
            End Try
        End Get
        Set(ByVal value As String)
            ' Unlike the getter, the setter throws when WinWord.exe is missing or its version
            ' cannot be parsed. It writes only the current user's registry value, never the INI.
            Dim version As String = ""

            Dim path As String = New DalneRel.ClsPath().RutaWinWordExe
            If Not System.IO.File.Exists(path) Then
                Throw New System.Exception("La aplicación Microsoft Word (WinWord.exe) no se encuentra en la ubicación indicada por el registro")
            End If
            Dim fvi As System.Diagnostics.FileVersionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(path)

            'Existen los formatos:
            ' x.y.zzzz.uuuu
            ' x.y.zzzz
            ' x.y
            ' x
            '
            'Solo usamos los dos primeros números, para que concuerde con el registro
            Dim rx As New System.Text.RegularExpressions.Regex("(\d+)(\.(\d+))??")
            ' Uses the same version parsing as the getter, so get and set address the same Office
            ' registry key.
            Dim matches As System.Text.RegularExpressions.MatchCollection = rx.Matches(fvi.ProductVersion)

            Select Case matches.Count
                Case 0
                    'No ha encajado NINGUNO
                Case 1
                    version = matches(0).Value
                Case Else
                    version = matches(0).Value & "." & matches(1).Value
            End Select

            If version = "" Then
                Throw New System.Exception("No se ha podido identificar la versión de Microsoft Word instalada en el sistema")
            End If

            ' Registry.SetValue creates the Options key if it does not exist yet.
            Microsoft.Win32.Registry.SetValue(Microsoft.Win32.Registry.CurrentUser.ToString() + "\Software\Microsoft\Office\" + version + "\Word\Options", "Startup-Path", value)
        End Set
    End Property
#End Region

#Region "Acceso dinámico a la carpeta"
    ' Devuelve o asigna el valor de la propiedad que contiene el nombre de la carpeta pasada por parámetro
    Public Property Carpeta(ByVal strNombre As String) As String
        Get
            ' Scans the public instance properties for a String-typed one whose name matches
            ' case-insensitively and returns its value. It returns Nothing when none matches, and
            ' throws on a null name. Carpeta("fax") returns Fax.
            If strNombre Is Nothing Then Throw New System.ArgumentNullException("strNombre", "El argumento no puede ser null o nothing")
            For Each p As System.Reflection.PropertyInfo In Me.GetType.GetProperties( _
                    System.Reflection.BindingFlags.IgnoreCase + _
                    System.Reflection.BindingFlags.Instance + _
                    System.Reflection.BindingFlags.Public + _
                    System.Reflection.BindingFlags.GetProperty)
                If p.Name.ToLower = strNombre.ToLower AndAlso p.PropertyType Is GetType(String) Then
                    Return CStr(p.GetValue(Me, Nothing))
                End If
            Next
            Return Nothing
        End Get
        Set(ByVal value As String)
            For Each p As System.Reflection.PropertyInfo In Me.GetType.GetProperties( _
                    System.Reflection.BindingFlags.IgnoreCase + _
                    System.Reflection.BindingFlags.Instance + _
                    System.Reflection.BindingFlags.Public + _
                    System.Reflection.BindingFlags.GetProperty)
                ' Under Option Compare Text this = is case-insensitive as well, so the setter
                ' matches the same names as the getter. It sets the first match and returns, and a
                ' name that matches nothing changes nothing.
                If p.Name = strNombre Then
                    p.SetValue(Me, value, Nothing)
                    Exit Property
                End If
            Next
        End Set
    End Property

#End Region

    'Obtiene el array de carpetas existentes
    Public ReadOnly Property Carpetas_ComoArray() As String()
        Get
            ' Collects the names of the public instance String properties without parameters, in
            ' the order reflection returns them. Carpeta and Carpetas_ComoLista take parameters
            ' and are therefore left out.
            Dim result() As String = New String() {}
            For Each p As System.Reflection.PropertyInfo In Me.GetType.GetProperties( _
                    System.Reflection.BindingFlags.IgnoreCase + _
                    System.Reflection.BindingFlags.Instance + _
                    System.Reflection.BindingFlags.Public + _
                    System.Reflection.BindingFlags.GetProperty)
                'Solo las propiedades de tipo String sin parámetros
                If p.PropertyType Is GetType(String) AndAlso p.GetIndexParameters.Length <= 0 Then
                    Dim strNombre As String = p.Name
                    ' Grows the array by one unless its last slot is empty. Property names are
                    ' never empty, so each match appends: the first resizes 0 to 1 and fills slot
                    ' 0, the next resizes to 2, and so on.
                    If result.Length = 0 OrElse result(result.Length - 1) <> "" Then
                        Array.Resize(result, result.Length + 1)
                    End If 'else overwrite last position
                    result(result.Length - 1) = strNombre
                End If
            Next
            Return result
        End Get
    End Property
    'Obtiene la lista de carpetas existentes
    Public ReadOnly Property Carpetas_ComoLista(Optional ByVal strSeparador As String = ";") As String
        Get
            ' A Nothing separator falls back to ";". The names from Carpetas_ComoArray are joined
            ' with it, with no leading or trailing separator, e.g. "RaizServidor;Datos".
            If strSeparador Is Nothing Then strSeparador = ";"
            Dim objSalida As New System.Text.StringBuilder("")

            Dim aux() As String = Carpetas_ComoArray
            For Each elem As String In aux
                If objSalida.Length > 0 Then
                    objSalida.Append(strSeparador)
                End If
                objSalida.Append(elem)
            Next
            Return objSalida.ToString
        End Get
    End Property

    <System.Runtime.InteropServices.ComVisible(False)> _
    Public Overloads Shared Function VerificarCarpetasNoIU(ByVal objCarpetas As Object, ByRef resultError As List(Of String), ByRef resultAviso As List(Of String), ByRef resultIgnorar As List(Of String)) As Boolean
        ' objCarpetas must not be Nothing. Any object works, because every public instance
        ' property carrying ImportanciaCarpetaAttribute is read and sorted by its level. This lets
        ' the same routine check this class, its sub-objects and the owner's index folders.
        Dim tipo As Type = objCarpetas.GetType()
        'Recorremos las propiedades no static de la clase
        For Each p As System.Reflection.PropertyInfo In tipo.GetProperties( _
                System.Reflection.BindingFlags.IgnoreCase + _
                System.Reflection.BindingFlags.Instance + _
                System.Reflection.BindingFlags.Public + _
                System.Reflection.BindingFlags.GetProperty)
            'Buscamos el atributo ImportanciaCarpetaAttribute
            Dim attrs() As Object = p.GetCustomAttributes(GetType(ImportanciaCarpetaAttribute), True)
            ' Properties without the attribute, such as DocUni or Carpetas_ComoArray, are skipped
            ' entirely.
            If attrs.Length > 0 Then
                'Perfecto! Decidimos dónde va la propiedad
                Dim attrib As ImportanciaCarpetaAttribute = DirectCast(attrs(0), ImportanciaCarpetaAttribute)
                Dim coleccion As List(Of String) = Nothing
                ' An unrecognised level goes to the ignore list, the same as Ignorar.
                Select Case attrib.ImportanciaCarpeta
                    Case ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError
                        coleccion = resultError
                    Case ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso
                        coleccion = resultAviso
                    Case ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar
                        coleccion = resultIgnorar
                    Case Else
                        coleccion = resultIgnorar
                End Select
                'Verificamos la ruta
                Dim ruta As String = CStr(p.GetValue(objCarpetas, Nothing))
                ' An empty value means not configured. A non-empty path that Directory.Exists
                ' rejects is reported together with the path, e.g. "El directorio ClsCarpetas.Fax
                ' no existe o no es accesible: X:\Fax".
                If ruta = "" Then
                    'NO configurada
                    coleccion.Add("El directorio " & objCarpetas.GetType.Name & "." & p.Name & " no está configurado")
                ElseIf Not System.IO.Directory.Exists(ruta) Then
                    'NO existente o NO ACCESIBLE
                    coleccion.Add("El directorio " & objCarpetas.GetType.Name & "." & p.Name & " no existe o no es accesible: " & ruta)
                End If
            End If
        Next

        ' The lists are shared across calls, so this result counts every error gathered so far,
        ' not only those of objCarpetas.
        Return (resultError.Count = 0)
    End Function

    'Verifica que las carpetas estén configuradas y existan.
    'resultError, resultAviso y resultIgnorar son Nothing si no hay elementos para cada categoría
    'Devuelve True si no hay errores
    Public Overloads Function VerificarCarpetasNoIU(ByRef resultError() As String, ByRef resultAviso() As String, ByRef resultIgnorar() As String) As Boolean
        ' Runs the shared check over this object, then four sub-objects, then the owner's
        ' IndiceUnico.Carpetas, in that order. Messages therefore come out grouped by object.
        Dim r As Boolean = False
        Dim lstError As New List(Of String)
        Dim lstAviso As New List(Of String)
        Dim lstIgnorar As New List(Of String)

        r = VerificarCarpetasNoIU(Me, lstError, lstAviso, lstIgnorar)
        r = r And VerificarCarpetasNoIU(_CarpetasDocUni, lstError, lstAviso, lstIgnorar)
        r = r And VerificarCarpetasNoIU(_CarpetasModelos, lstError, lstAviso, lstIgnorar)
        r = r And VerificarCarpetasNoIU(_CarpetasParrafos, lstError, lstAviso, lstIgnorar)
        r = r And VerificarCarpetasNoIU(_CarpetasInstalar, lstError, lstAviso, lstIgnorar)
        r = r And VerificarCarpetasNoIU(_parent.IndiceUnico.Carpetas, lstError, lstAviso, lstIgnorar)
        ' The earlier r values are overwritten here, so the outcome depends on the final error
        ' count alone. Warnings and ignored entries never make it False.
        If lstError.Count = 0 Then
            r = True
            resultError = Nothing
        Else
            r = False
            ReDim resultError(lstError.Count - 1)
            For n As Integer = 0 To lstError.Count - 1
                resultError(n) = lstError(n)
            Next
        End If

        ' Returning Nothing instead of a zero-length array is what lets VerificarCarpetas decide
        ' whether a block is shown at all.
        If lstAviso.Count = 0 Then
            resultAviso = Nothing
        Else
            ReDim resultAviso(lstAviso.Count - 1)
            For n As Integer = 0 To lstAviso.Count - 1
                resultAviso(n) = lstAviso(n)
            Next
        End If
        If lstIgnorar.Count = 0 Then
            resultIgnorar = Nothing
        Else
            ReDim resultIgnorar(lstIgnorar.Count - 1)
            For n As Integer = 0 To lstIgnorar.Count - 1
                resultIgnorar(n) = lstIgnorar(n)
            Next
        End If
        Return r
    End Function

    'Verifica las carpetas y muestra los errores y avisos encontrados
    Public Function VerificarCarpetas() As Boolean
        Dim resultError() As String = Nothing
        Dim resultAviso() As String = Nothing
        Dim resultIgnorar() As String = Nothing

        ' The ignored entries are collected by this call but never displayed.
        Dim r As Boolean = Me.VerificarCarpetasNoIU(resultError, resultAviso, resultIgnorar)

        'Mostramos los mensajes siempre
        Dim mensaje As New System.Text.StringBuilder("")
        If Not resultError Is Nothing Then
            mensaje.Append("ERRORES encontrados al verificar las carpetas de la configuración:" & vbCrLf)
            For Each elem As String In resultError
                mensaje.Append(vbCrLf & "*" & elem)
            Next
        End If
        If Not resultAviso Is Nothing Then
            ' A blank line separates the warning block from the error block. The wording "El
            ' proceso continuará normalmente" is used only when there are no errors.
            If Not resultError Is Nothing Then mensaje.Append(vbCrLf & vbCrLf)
            mensaje.Append("AVISOS encontrados al verificar las carpetas de la configuración")
            If resultError Is Nothing Then
                mensaje.Append(". El proceso continuará normalmente una vez mostrados:")
            Else
                mensaje.Append(":")
            End If
            mensaje.Append(vbCrLf)
            For Each elem As String In resultAviso
                mensaje.Append(vbCrLf & "*" & elem)
            Next
        End If

        Dim texto As String = mensaje.ToString
        ' Nothing is shown when both lists are empty. Otherwise the box uses the Critical style,
        ' even when there are only warnings.
        If texto <> "" Then
            MsgBox(texto, MsgBoxStyle.Critical)
        End If

        ' True exactly when no error was found, regardless of warnings.
        Return r
    End Function

    'Activa el interfaz de usuario
    Public Sub AbrirConfDirectorios()
        ' Opens the folder configuration form modally for the same owner and returns when it
        ' closes.
        Dim fr As New frmConfDirectorios(_parent)
        fr.ShowDialog()

    End Sub
End Class
