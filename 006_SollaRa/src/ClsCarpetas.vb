' Maps each configured application folder to a string property: most are read from and written to
' the "Otros" section of the Notarnet ini reached through the parent link, and the rest are built
' by appending a fixed subfolder name to another path. Sub-groups of folders are child objects
' created once in the constructor and returned as they are by read-only properties. Reflection
' over the public String properties drives access by name, the name listing and verification.
' Verification collects messages from this object, its children and the parent's
' IndiceUnico.Carpetas into error, warning and ignore lists. AsignarRutaRaizServidor first writes
' a standard layout under one root, then copies the resulting paths into the directory
' administrator's fixed entries, so those copies depend on the assignments made before them.
' Option Compare Text makes = and <> string comparisons in this file case-insensitive.
Option Compare Text

Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System
Imports System.Collections.Generic
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports System.IO

''' <summary>
''' Exposed to COM with fixed class, interface and event identifiers, which COM clients bind to once
''' registered.
''' </summary>
<ComClass("26106A0A-C2BD-4DE6-B9FF-FFC3DF45A950", "75D7A1F7-6472-46D1-B6B8-E1AAC7ED5807", "B0864633-AFFB-4DFC-9143-875227FBCC74")>  _
Public Class ClsCarpetas
	Implements [ISollaRa].ClsCarpetas

	''' <summary>
	''' Link shared with every child object; it supplies the ini access, the library factory and
	''' IndiceUnico.
	''' </summary>
	Private _parent As ClsEnlaceLorvivex = Nothing

	''' <summary>
	''' Each child object is built once here with the same parent, so the sub-group properties below
	''' keep returning the same instances for the life of this object.
	''' </summary>
	Friend Sub New(ByVal parent As ClsEnlaceLorvivex)
		Me._parent = parent

           _CarpetasDocUni = New ClsCarpetasDocUni(parent)
           _CarpetasParrafos = New ClsCarpetasParrafos(parent)
           _CarpetasModelos = New ClsCarpetasModelos(parent)
           _AdmDir = New ClsAdministradorDirectorios(parent)
           _CarpetasInstalar = New ClsCarpetasInstalar(parent)
       End Sub


       ''' <summary>
       ''' Hidden from COM; used internally to reach the Notarnet ini behind every stored path.
       ''' </summary>
       <ComVisible(False)>
	Friend ReadOnly Property InisLorvivex() As ClsInisNotarnet
		Get
			Return _parent.InisLorvivex
		End Get
	End Property

       <ComVisible(False)>
       Public ReadOnly Property NtnLibFactory() As IBelneTro.ClsVelraNoFactory
           Get
               Return _parent.NtnLibFactory()
           End Get
       End Property

       ''' <summary>
       ''' Child objects created in the constructor and also walked by VerificarCarpetasNoIU.
       ''' </summary>
       Private _CarpetasDocUni As ClsCarpetasDocUni = Nothing
       Private _CarpetasParrafos As ClsCarpetasParrafos = Nothing
       Private _CarpetasModelos As ClsCarpetasModelos = Nothing
       Private _AdmDir As ClsAdministradorDirectorios = Nothing
       Private _CarpetasInstalar As ClsCarpetasInstalar = Nothing


       Public ReadOnly Property DocUni() As [ISollaRa].ClsCarpetasDocUni Implements [ISollaRa].ClsCarpetas.DocUni
           Get
               Return _CarpetasDocUni
           End Get
       End Property

	Public ReadOnly Property Parrafos() As [ISollaRa].ClsCarpetasParrafos Implements [ISollaRa].ClsCarpetas.Parrafos
		Get
               Return _CarpetasParrafos
		End Get
	End Property

       Public ReadOnly Property Modelos() As [ISollaRa].ClsCarpetasModelos Implements [ISollaRa].ClsCarpetas.Modelos
           Get
               Return _CarpetasModelos
           End Get
       End Property

	Public ReadOnly Property AdministradorDirectorios() As [ISollaRa].ClsAdministradorDirectorios Implements [ISollaRa].ClsCarpetas.AdministradorDirectorios
		Get
               Return _AdmDir
		End Get
	End Property
       Public ReadOnly Property Instalar() As [ISollaRa].ClsCarpetasInstalar Implements _
       [ISollaRa].ClsCarpetas.Instalar
           Get
               Return _CarpetasInstalar
           End Get
       End Property

	'********************************************************************************************
	'* ClsCarpetas - RaizServidor - 19.01.2003
	'*
	'* propiedad obligatoria
	'********************************************************************************************
	Public ReadOnly Property RaizServidor() As String Implements [ISollaRa].ClsCarpetas.RaizServidor
		Get
               ' Takes the parent of the stored data folder, e.g. Datos "C:\Not\Datos" gives
               ' "C:\Not". An empty Datos gives "". A trailing backslash on Datos would return
               ' Datos itself.
               If String.IsNullOrEmpty(Me.Datos) Then Return ""
               Return IO.Directory.GetParent(Me.Datos).FullName
		End Get

	End Property

	'********************************************************************************************
	'* ClsCarpetas - Datos - 19.01.2003
	'*
	'* propiedad obligatoria
	'********************************************************************************************
	Public Property Datos() As String Implements [ISollaRa].ClsCarpetas.Datos
		Get
			' Stored under key "rutadatos" with "" as the default, so an unset value is empty.
			' RaizServidor and M600 are built from it, and with Datos empty M600 is just the
			' relative "M600".
			Return Me.InisLorvivex.Notarnet.ReadEntry("Otros", "rutadatos", "")
		End Get
		Set(ByVal value As String)
			Me.InisLorvivex.Notarnet.WriteEntry("Otros", "rutadatos", value)
		End Set
	End Property
       '********************************************************************************************
       '* ClsCarpetas - Fax - 19.01.2003
       '*
       '* propiedad obligatoria
       '********************************************************************************************
       Public Property Fax() As String Implements [ISollaRa].ClsCarpetas.Fax
		Get
			Return Me.InisLorvivex.Notarnet.ReadEntry("Otros", "RutaFax", "")
		End Get
		Set(ByVal value As String)
			Me.InisLorvivex.Notarnet.WriteEntry("Otros", "RutaFax", value)
		End Set
	End Property
	
	''' <summary>
	''' Only a Peticion subfolder that exists on disk at call time is returned. For example Fax
	''' "D:\Srv\Fax" gives "D:\Srv\Fax\Peticion" if that folder exists, otherwise "".
	''' </summary>
	Public ReadOnly Property Peticiones() As String Implements ISollaRa.ClsCarpetas.Peticiones
		Get
			Dim path As String = IO.Path.Combine(Me.Fax, "Peticion")
			If (IO.Directory.Exists(path)) Then
				Return path
			End If
			Return ""
		End Get
	End Property
	
	''' <summary>
	''' Same rule as Peticiones, applied to the Remision subfolder.
	''' </summary>
	Public ReadOnly Property Remisiones() As String Implements ISollaRa.ClsCarpetas.Remisiones
		Get
			Dim path As String = IO.Path.Combine(Me.Fax, "Remision")
			If (IO.Directory.Exists(path)) Then
				Return path
			End If
			Return ""
		End Get
	End Property
	
	'********************************************************************************************
	'* ClsCarpetas - Protocolos - 19.01.2003
	'*
	'* propiedad obligatoria
	'********************************************************************************************
	Public Property Protocolos() As String Implements [ISollaRa].ClsCarpetas.Protocolos
		Get
			Return Me.InisLorvivex.Notarnet.ReadEntry("Otros", "RutaProtocolos", "")
		End Get
		Set(ByVal value As String)
			Me.InisLorvivex.Notarnet.WriteEntry("Otros", "RutaProtocolos", value)
		End Set
	End Property
	Public ReadOnly Property Windows() As String Implements [ISollaRa].ClsCarpetas.Windows
		Get
               ' Read from the windir environment variable of the current process; Nothing when
               ' the variable is not set.
               Return Environment.GetEnvironmentVariable("windir")
			'El antiguo metodo fallaba cuando se trata del perfil movil :-(
		End Get
	End Property
	Public Property Gestion() As String Implements [ISollaRa].ClsCarpetas.Gestion
		Get
			Return Me.InisLorvivex.Notarnet.ReadEntry("Otros", "RutaGestion", "")
		End Get
		Set(ByVal value As String)
			Me.InisLorvivex.Notarnet.WriteEntry("Otros", "RutaGestion", value)
		End Set
	End Property
	Public Property DocumentosPreparacion() As String Implements [ISollaRa].ClsCarpetas.DocumentosPreparacion
		Get
			Return Me.InisLorvivex.Notarnet.ReadEntry("Otros", "RutaDocumentosPreparacion", "")
		End Get
		Set(ByVal value As String)
			Me.InisLorvivex.Notarnet.WriteEntry("Otros", "RutaDocumentosPreparacion", value)
		End Set
	End Property
	Public Property Procuradores() As String Implements [ISollaRa].ClsCarpetas.Procuradores
		Get
			Return Me.InisLorvivex.Notarnet.ReadEntry("Otros", "RutaProcuradores", "")
		End Get
		Set(ByVal value As String)
			Me.InisLorvivex.Notarnet.WriteEntry("Otros", "RutaProcuradores", value)
		End Set
	End Property
	Public Property Bancos() As String Implements [ISollaRa].ClsCarpetas.Bancos
		Get
			Return Me.InisLorvivex.Notarnet.ReadEntry("Otros", "RutaBancos", "")
		End Get
		Set(ByVal value As String)
			Me.InisLorvivex.Notarnet.WriteEntry("Otros", "RutaBancos", value)
		End Set
	End Property
	Public Property Sociedades() As String Implements [ISollaRa].ClsCarpetas.Sociedades
		Get
			Return Me.InisLorvivex.Notarnet.ReadEntry("Otros", "RutaSociedades", "")
		End Get
		Set(ByVal value As String)
			Me.InisLorvivex.Notarnet.WriteEntry("Otros", "RutaSociedades", value)
		End Set
	End Property
	Public Property Apoderados() As String Implements [ISollaRa].ClsCarpetas.Apoderados
		Get
			Return Me.InisLorvivex.Notarnet.ReadEntry("Otros", "RutaApoderados", "")
		End Get
		Set(ByVal value As String)
			Me.InisLorvivex.Notarnet.WriteEntry("Otros", "RutaApoderados", value)
		End Set
	End Property
	Public Property DocumentosComun() As String Implements [ISollaRa].ClsCarpetas.DocumentosComun
		Get
			Return Me.InisLorvivex.Notarnet.ReadEntry("Otros", "RutaDocumentosComun", "")
		End Get
		Set(ByVal value As String)
			Me.InisLorvivex.Notarnet.WriteEntry("Otros", "RutaDocumentosComun", value)
		End Set
	End Property
	Public Property Trabajo() As String Implements [ISollaRa].ClsCarpetas.Trabajo
		Get
			Return Me.InisLorvivex.Notarnet.ReadEntry("Otros", "RutaTrabajo", "")
		End Get
		Set(ByVal value As String)
			Me.InisLorvivex.Notarnet.WriteEntry("Otros", "RutaTrabajo", value)
		End Set
	End Property
	Public Property InisWeb() As String Implements [ISollaRa].ClsCarpetas.InisWeb
		Get
			Return Me.InisLorvivex.Notarnet.ReadEntry("Otros", "RutaInisWeb", "")
		End Get
		Set(ByVal value As String)
			Me.InisLorvivex.Notarnet.WriteEntry("Otros", "RutaInisWeb", value)
		End Set
	End Property
	
	Public Property Estatutos() As String Implements [ISollaRa].ClsCarpetas.Estatutos
		Get
			Return Me.InisLorvivex.Notarnet.ReadEntry("Otros", "RutaEstatutos", "")
		End Get
		Set(ByVal value As String)
			Me.InisLorvivex.Notarnet.WriteEntry("Otros", "RutaEstatutos", value)
		End Set
	End Property
	Public Property CopiasAutorizadas() As String Implements [ISollaRa].ClsCarpetas.CopiasAutorizadas
		Get
			Return Me.InisLorvivex.Notarnet.ReadEntry("Otros", "RutaCopiasAutorizadas", "")
		End Get
		Set(ByVal value As String)
			Me.InisLorvivex.Notarnet.WriteEntry("Otros", "RutaCopiasAutorizadas", value)
		End Set
	End Property
	Public Property Ayuda() As String Implements [ISollaRa].ClsCarpetas.Ayuda
		Get
			Return Me.InisLorvivex.Notarnet.ReadEntry("Otros", "RutaAyuda", "")
		End Get
		Set(ByVal value As String)
			Me.InisLorvivex.Notarnet.WriteEntry("Otros", "RutaAyuda", value)
		End Set
	End Property
	
	
	''' <summary>
	''' Computed on each read rather than stored, so it follows any later change to Datos.
	''' </summary>
	Public ReadOnly Property M600() As String Implements [ISollaRa].ClsCarpetas.M600
		Get
               Return Path.Combine(Me.Datos, "M600")
		End Get
	End Property
	Public ReadOnly Property ComunicacionesBlanqueo() As String Implements [ISollaRa].ClsCarpetas.ComunicacionesBlanqueo
		Get
               Return Path.Combine(Me.Protocolos, "ComunicacionesPosteriorProtocolo")
		End Get
	End Property
       ''' <summary>
       ''' Resolves to the same path as CopiaSeguridad, since both combine RaizServidor with
       ''' "CopiaSeguridad".
       ''' </summary>
       Public ReadOnly Property RaizCopiaSeguridad() As String Implements [ISollaRa].ClsCarpetas.RaizCopiaSeguridad
           Get
               Return Path.Combine(RaizServidor, "CopiaSeguridad")
           End Get
       End Property

	Public ReadOnly Property ArchivosAdicionales() As String Implements [ISollaRa].ClsCarpetas.ArchivosAdicionales
		Get
               ' Depends on the Instalar child's Raiz, not on RaizServidor.
               Return Path.Combine(Me.Instalar.Raiz, "Archivos_Adicionales")
		End Get
	End Property
	Public ReadOnly Property Log() As String Implements [ISollaRa].ClsCarpetas.Log
		Get
			Return Path.Combine(RaizServidor, "Log")
		End Get
	End Property
	Public Property Textos() As String Implements [ISollaRa].ClsCarpetas.Textos
		Get
			' The ini key is "rutaconsejo", not a name derived from the property. TextosInicioWord
			' looks for an Inicio subfolder under this path.
			Return Me.InisLorvivex.Notarnet.ReadEntry("Otros", "rutaconsejo", "")
		End Get
		Set(ByVal value As String)
			Me.InisLorvivex.Notarnet.WriteEntry("Otros", "rutaconsejo", value)
		End Set
	End Property
	Public ReadOnly Property OVC() As String Implements [ISollaRa].ClsCarpetas.OVC
		Get
			Return Path.Combine(ArchivosAdicionales, "OVC")
		End Get
	End Property
	Public ReadOnly Property CopiaSeguridad() As String Implements [ISollaRa].ClsCarpetas.CopiaSeguridad
		Get
			Return Path.Combine(RaizServidor, "CopiaSeguridad")
		End Get
	End Property
    Public ReadOnly Property Seguridad() As String Implements [ISollaRa].ClsCarpetas.Seguridad
        Get
            Return Path.Combine(RaizServidor, "Seguridad")
        End Get
    End Property
	
	''' <summary>
	''' Tries three sources in order: the Startup-Path value Word keeps for its installed version,
	''' then the Inicio folder under Textos if it exists, then the StartupPath reported by a Word
	''' instance started for the purpose. Returns "" if all three fail.
	''' </summary>
	Public Property TextosInicioWord() As String Implements [ISollaRa].ClsCarpetas.TextosInicioWord
		Get
			Dim strResultado As String
			Try
				Dim strRegPath As String = ""
				Dim w As FileVersionInfo = FileVersionInfo.GetVersionInfo(NtnLibFactory.NewClsPath().RutaWinWordExe)
					' Version de WinWord.exe. El Registry de Word se refiere a los nombres de las carpetas mediante la Version Mayor y la Menor concatenadas con un punto.
					' El resto de los números de versión no es relevante. P.ej: 11.5.6355 ==> "11.5", 10.0.2627.0 ==> "10.0"
				Dim mc As MatchCollection = New Regex("(\d+)(\.(\d+))??").Matches(w.ProductVersion)
				Select Case mc.Count
					Case 0
						strRegPath = "" ' Solo ha habido un error, no se puede acceder a la versión del WinWord.Exe
					Case 1
						strRegPath = mc.Item(0).Value
					Case Else
						strRegPath = mc.Item(0).Value & "." & mc.Item(1).Value
				End Select
				If strRegPath <> "" Then
					' Registry.GetValue needs the full key name including the hive, which
					' CurrentUser.ToString supplies. A missing key or value compares as empty and
					' falls through to the next source.
					Dim tmp As String = CStr(Registry.GetValue(Registry.CurrentUser.ToString & "\Software\Microsoft\Office\" & strRegPath & "\Word\Options", "Startup-Path", ""))
					If tmp <> "" Then
						strResultado = tmp
						Return strResultado
					End If
				End If
			Catch exReg As Exception
				' Agotadas todas las opciones por la cola, capturamos el excepcione y seguimos, probando por la calle principal.
			End Try

			Dim strInDirecTextosEnInisNot As String = Path.Combine(Me.Textos, "Inicio")
			If Directory.Exists(strInDirecTextosEnInisNot) Then
				strResultado = strInDirecTextosEnInisNot
			Else
				Dim tempWordCom As Object
				Try
					' Word is created late-bound through its ProgID and closed right after reading
					' StartupPath. If Word is absent or cannot start, the exception leaves the
					' result as "".
					tempWordCom = Activator.CreateInstance(Type.GetTypeFromProgID("Word.Application"))
					strInDirecTextosEnInisNot = tempWordCom.StartupPath
					tempWordCom.quit()
					strResultado = strInDirecTextosEnInisNot
				Catch exCom As Exception
					strResultado = ""
				End Try
			End If
			Return strResultado
		End Get
		Set(ByVal value As String)
			' Unlike the getter, every failure here is thrown to the caller: a missing
			' WinWord.exe, or a version that cannot be parsed. Setting this does not change
			' Textos.
			Dim strRegPath As String = ""
			Dim strRutaWinWord As String = NtnLibFactory.NewClsPath().RutaWinWordExe
			If Not IO.File.Exists(strRutaWinWord) Then
				Throw New Exception("La aplicación Microsoft Word (" & "WinWord.exe" & ") no se encuentra en la ubicación indicada por el registro")
			End If

			' Version de WinWord.exe. El Registry de Word se refiere a los nombres de las carpetas mediante la Version Mayor y la Menor concatenadas con un punto.
			' El resto de los números de versión no es relevante. P.ej: 11.5.6355 ==> "11.5", 10.0.2627.0 ==> "10.0"
			Dim w As FileVersionInfo = FileVersionInfo.GetVersionInfo(strRutaWinWord)
			Dim mc As MatchCollection = New Regex("(\d+)(\.(\d+))??").Matches(w.ProductVersion)
			Select Case mc.Count
				Case 0
					strRegPath = "" ' Solo ha habido un error, no se puede acceder a la versión del WinWord.Exe
				Case 1
					strRegPath = mc.Item(0).Value
				Case Else
					strRegPath = mc.Item(0).Value & "." & mc.Item(1).Value
			End Select

			If strRegPath = "" Then
				Throw New Exception("No se ha podido identificar la versión de Microsoft Word instalada en el sistema")
			Else
				' Writes to the current user's Word options key for the detected major.minor
				' version, the same key the getter reads first.
				Microsoft.Win32.Registry.SetValue(Microsoft.Win32.Registry.CurrentUser.ToString & "\Software\Microsoft\Office\" & strRegPath & "\Word\Options", "Startup-Path", value)
			End If
		End Set
	End Property

	''' <summary>
	''' Looks up a public instance String property by name, without regard to case. It returns
	''' Nothing when no property matches or when the match is not a String, such as DocUni.
	''' </summary>
	Public Property Carpeta(ByVal strNombre As String) As String Implements [ISollaRa].ClsCarpetas.Carpeta
		Get
			If (strNombre Is Nothing) Then
				Throw New ArgumentNullException("strNombre", "El argumento no puede ser null o nothing")
			End If

			' Intentar primero hacerlo mediante la propiedad
               Dim flags As BindingFlags = BindingFlags.IgnoreCase Or BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.GetProperty
               Dim props As PropertyInfo() = Me.GetType().GetProperties(flags)
               For Each p As PropertyInfo In props
                   If (p.Name.ToLower() = strNombre.ToLower()) Then
                       If (Object.ReferenceEquals(p.PropertyType, GetType(String))) Then
                           Return CStr(p.GetValue(Me, Nothing))
                       End If
                   End If
               Next

               Return Nothing
           End Get
		Set(ByVal value As String)
               ' Under Option Compare Text this = also ignores case. An unknown name does nothing.
               ' A read-only match such as Log makes SetValue throw.
               Dim flags As BindingFlags = BindingFlags.IgnoreCase Or BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.GetProperty
               Dim props As PropertyInfo() = Me.GetType().GetProperties(flags)
               For Each p As PropertyInfo In props
                   If (p.Name = strNombre) Then
                       p.SetValue(Me, value, Nothing)
                       Return
                   End If
               Next
           End Set
	End Property

	''' <summary>
	''' Lists the names of the String properties that take no parameters, so Carpeta and
	''' Carpetas_ComoLista are left out, while derived and read-only ones such as Log or Windows are
	''' included. The order is whatever GetProperties returns.
	''' </summary>
	Public ReadOnly Property Carpetas_ComoArray() As String()
		Get
			Dim arrResultado(-1) As String
			Dim flags As BindingFlags = BindingFlags.IgnoreCase Or BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.GetProperty
			Dim props As PropertyInfo() = Me.GetType().GetProperties(flags)
			For Each p As PropertyInfo In props
                   If Object.ReferenceEquals(p.PropertyType, GetType(String)) Then
                       If p.GetIndexParameters().Length <= 0 Then
                           'Es un prop que devuelve un string y no es un indexer
                           If (arrResultado.Length = 0) OrElse (arrResultado(arrResultado.Length - 1) <> "") Then
                               'Redimensionar al nuevo tamaño
                               Array.Resize(arrResultado, arrResultado.Length + 1)
                           End If
                           arrResultado(arrResultado.Length - 1) = p.Name
                       End If
                   End If
               Next
               Return arrResultado
		End Get
	End Property

	''' <summary>
	''' Joins the names from Carpetas_ComoArray, e.g. "Datos;Fax;..." with the default. A Nothing
	''' separator falls back to ";", and "" joins the names with nothing between them.
	''' </summary>
	Public ReadOnly Property Carpetas_ComoLista(Optional ByVal strSeparador As String = ";") As String
		Get
			If (strSeparador Is Nothing) Then
				strSeparador = ";"
			End If

			Dim strResultado As New StringBuilder("")

			For Each el As String In Carpetas_ComoArray
				If strResultado.Length <> 0 Then
					strResultado.Append(strSeparador)
				End If
				strResultado.Append(el)
			Next
			Return strResultado.ToString()
		End Get
	End Property

	''' <summary>
	''' Works on any object. Only properties tagged with ImportanciaCarpetaAttribute, inherited tags
	''' included, are checked. An empty value or a path that is not an existing directory adds a
	''' message to the list chosen by the tag's level. The lists must be non-null, and they
	''' accumulate across calls.
	''' </summary>
	<ComVisible(False)>  _
	Public Shared Function VerificarCarpetasNoIU(ByVal objCarpetas As Object, ByRef resultError As List(Of String), ByRef resultAviso As List(Of String), ByRef resultIgnorar As List(Of String)) As Boolean
		' Obtenemos el conjunto de propiedades de esta clase
		Dim flags As BindingFlags = BindingFlags.IgnoreCase Or BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.GetProperty
		Dim props As PropertyInfo() = objCarpetas.GetType().GetProperties(flags)

		' Iteramos sobre todas las propiedades
		For Each p As PropertyInfo In props

			' Obtenemos los atributos que tenga la propiedad
			Dim atributos As Object() = p.GetCustomAttributes(GetType(ImportanciaCarpetaAttribute), True)
			If (atributos.Length > 0) Then
				Dim importancia As ImportanciaCarpetaAttribute = DirectCast(atributos(0), ImportanciaCarpetaAttribute)

				Dim result As List(Of String) = Nothing
				Select Case importancia.ImportanciaCarpeta
					Case ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError
						result = resultError
					Case ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso
						result = resultAviso
					Case ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar
						result = resultIgnorar
					' Any enum value outside the three known ones is treated as Ignorar.
					Case Else	 'Definida en caso de que se añada algún
						result = resultIgnorar
				End Select

				Dim strCarpeta As String = CStr(p.GetValue(objCarpetas, Nothing))
				If strCarpeta = "" Then
					result.Add("El directorio " & objCarpetas.GetType().Name & "." & p.Name & " no está configurado")
				ElseIf Not IO.Directory.Exists(strCarpeta) Then
					result.Add("El directorio " & objCarpetas.GetType().Name & "." & p.Name & " no existe o no es accesible: " & strCarpeta)
				End If
			End If
		Next
		' Counts every error in the shared list, including those added by earlier calls with the
		' same list.
		Return (resultError.Count = 0)
	End Function

	''' <summary>
	''' Checks six objects into shared lists and returns them as arrays. An empty list is returned
	''' as Nothing rather than as an empty array, which is what VerificarCarpetas tests for.
	''' </summary>
	Public Function VerificarCarpetasNoIU(ByRef resultError As String(), ByRef resultAviso As String(), _
		ByRef resultIgnorar As String()) As Boolean Implements [ISollaRa].ClsCarpetas.VerificarCarpetasNoIU
		Dim result As Boolean = False

		' Estos deben sobrevivir a la llamada del método recursivo, y acumularse en el llamante original
		Dim resultError_aux As New List(Of String)
		Dim resultAviso_aux As New List(Of String)
		Dim resultIgnorar_aux As New List(Of String)

		' Cargar todas las carpetas, tanto de objetos
		result = VerificarCarpetasNoIU(Me, resultError_aux, resultAviso_aux, resultIgnorar_aux)
		result = result And VerificarCarpetasNoIU(_CarpetasDocUni, resultError_aux, resultAviso_aux, resultIgnorar_aux)
		result = result And VerificarCarpetasNoIU(_CarpetasModelos, resultError_aux, resultAviso_aux, resultIgnorar_aux)
		result = result And VerificarCarpetasNoIU(_CarpetasParrafos, resultError_aux, resultAviso_aux, resultIgnorar_aux)
		result = result And VerificarCarpetasNoIU(_CarpetasInstalar, resultError_aux, resultAviso_aux, resultIgnorar_aux)
		' The parent's IndiceUnico folders are checked in the same pass as this object's own.
		result = result And VerificarCarpetasNoIU(Me._parent.IndiceUnico.Carpetas, resultError_aux, resultAviso_aux, resultIgnorar_aux)

		' The final result depends only on the error count, overriding the chained value above.
		If resultError_aux.Count = 0 Then
			result = True
			resultError = Nothing
		Else
			result = False
			ReDim resultError(resultError_aux.Count - 1)
			For i As Integer = 0 To resultError_aux.Count - 1
				resultError.SetValue(resultError_aux(i), i)
			Next
		End If

		If resultAviso_aux.Count = 0 Then
			resultAviso = Nothing
		Else
			ReDim resultAviso(resultAviso_aux.Count - 1)
			For i As Integer = 0 To resultAviso_aux.Count - 1
				resultAviso.SetValue(resultAviso_aux(i), i)
			Next
		End If

		If resultIgnorar_aux.Count = 0 Then
			resultIgnorar = Nothing
		Else
			ReDim resultIgnorar(resultIgnorar_aux.Count - 1)
			For i As Integer = 0 To resultIgnorar_aux.Count - 1
				resultIgnorar.SetValue(resultIgnorar_aux(i), i)
			Next
		End If

		Return result
	End Function

	''' <summary>
	''' Interactive form of the check. It shows one critical message box listing errors and
	''' warnings, each line prefixed with "*", and never shows the ignore list. With warnings only,
	''' the header adds that the process will continue.
	''' </summary>
	Public Function VerificarCarpetas() As Boolean Implements [ISollaRa].ClsCarpetas.VerificarCarpetas
		Dim arrResultadoError() As String = Nothing
		Dim arrResultadoAviso() As String = Nothing
		Dim arrResultadoIgnorar() As String = Nothing

		Dim result As Boolean = VerificarCarpetasNoIU(arrResultadoError, arrResultadoAviso, arrResultadoIgnorar)
		Dim buff As New StringBuilder("")

		If arrResultadoError IsNot Nothing Then
			buff.Append("ERRORES encontrados al verificar las carpetas de la configuración:" & vbCrLf)
			For Each error_descripcion As String In arrResultadoError
				buff.Append(vbCrLf & "*" & error_descripcion)
			Next
		End If

		If arrResultadoAviso IsNot Nothing Then
			If arrResultadoError IsNot Nothing Then
				buff.Append(vbCrLf & vbCrLf)
			End If
			buff.Append("AVISOS encontrados al verificar las carpetas de la configuración")
			If arrResultadoError Is Nothing Then
				buff.Append(". El proceso continuará normalmente una vez mostrados:")
			Else
				buff.Append(":")
			End If
			buff.Append(vbCrLf)
			For Each aviso_descripcion As String In arrResultadoAviso
				buff.Append(vbCrLf & "*" & aviso_descripcion)
			Next
		End If

		Dim strResultadoErrorAviso As String = buff.ToString()
		If strResultadoErrorAviso <> "" Then
			MsgBox(strResultadoErrorAviso, MsgBoxStyle.Critical)
		End If

		Return result
	End Function

	Public Sub AbrirConfDirectorios() Implements [ISollaRa].ClsCarpetas.AbrirConfDirectorios
		' Modal dialog; Using disposes the form once it closes.
		Using frmConf As frmConfDirectorios = New frmConfDirectorios(Me._parent)
			frmConf.ShowDialog()
		End Using
	End Sub

	''' <summary>
	''' An empty root returns False and changes nothing. Otherwise a fixed layout is written under
	''' the root. For example "D:\Notaria" sets Datos to "D:\Notaria\Datos", so RaizServidor, Log
	''' and Seguridad then resolve under "D:\Notaria".
	''' </summary>
	Public Function AsignarRutaRaizServidor(ByVal strPathRaizServidor As String) As Boolean Implements [ISollaRa].ClsCarpetas.AsignarRutaRaizServidor
		If strPathRaizServidor = "" Then
			Return False 'SI la raiz llega vacia no se puede asignar ninguna ruta en la configuración
		End If

		Dim strRaizServidor2 As String = strPathRaizServidor
		If Not strRaizServidor2.EndsWith("\") Then
			strRaizServidor2 = strRaizServidor2 & "\"
		End If

           Me.Fax = IO.Path.Combine(strRaizServidor2, "Fax")
		Me.Ayuda = IO.Path.Combine(strRaizServidor2, "Ayuda")
		Me.Protocolos = IO.Path.Combine(strRaizServidor2, "Protocol")
		Me.Datos = IO.Path.Combine(strRaizServidor2, "Datos")

		Me.Modelos.Raiz = IO.Path.Combine(strRaizServidor2, "Modelos")
		Me.CopiasAutorizadas = IO.Path.Combine(strRaizServidor2, "CopiasAutorizadas")
		' The subfolder text carries its own backslash, so the value nests two levels, e.g.
		' "D:\Notaria\DatosDocumentos\Comun".
		Me.DocumentosComun = IO.Path.Combine(strRaizServidor2, "DatosDocumentos\Comun")
		Me.Apoderados = IO.Path.Combine(strRaizServidor2, "DatosDocumentos\Apoderados")
           Me.Sociedades = IO.Path.Combine(strRaizServidor2, "DatosDocumentos\Sociedades")
           Me.Estatutos = IO.Path.Combine(strRaizServidor2, "DatosDocumentos\Estatutos")
           Me.Bancos = IO.Path.Combine(strRaizServidor2, "DatosDocumentos\Bancos")
           Me.Procuradores = IO.Path.Combine(strRaizServidor2, "DatosDocumentos\Procuradores")

           ' DocUni.Raiz must be assigned before the three DocUni paths below, which are combined
           ' from its value as read back.
           Me.DocUni.Raiz = IO.Path.Combine(strRaizServidor2, "DocumentosUnidos")
		Me.Parrafos.Raiz = IO.Path.Combine(strRaizServidor2, "Parrafos")
           Me.InisWeb = IO.Path.Combine(strRaizServidor2, "InisWeb")

           Me.DocUni.DocumentosUnidos = IO.Path.Combine(Me.DocUni.Raiz, "Copias")
		Me.DocUni.Testimonios = IO.Path.Combine(Me.DocUni.Raiz, "Testimonios")
		Me.DocUni.DocumentosAdjuntos = IO.Path.Combine(Me.DocUni.Raiz, "Adjuntos")

		' Each fixed entry receives a label, the current path and a file mask. Paths are copied at
		' this moment, so Peticiones and Remisiones are stored as "" if their Fax subfolders do
		' not exist yet.
		Dim tmpDirFijo As ISollaRa.ClsAdministradorDirectorios_Entrada
		tmpDirFijo = AdministradorDirectorios.Entrada(ISollaRa.AdmDirDirectoriosFijos.Protocolos)
		tmpDirFijo.Nombre = "&Protocolos"
		tmpDirFijo.Path = Protocolos
		tmpDirFijo.Extension = "*.*"

		tmpDirFijo = AdministradorDirectorios.Entrada(ISollaRa.AdmDirDirectoriosFijos.CopiasAutorizadas)
		tmpDirFijo.Nombre = "&CopiasAutorizadas"
		tmpDirFijo.Path = CopiasAutorizadas
		tmpDirFijo.Extension = "*.*"

		tmpDirFijo = AdministradorDirectorios.Entrada(ISollaRa.AdmDirDirectoriosFijos.Modelos)
           tmpDirFijo.Nombre = "&Modelos"
		tmpDirFijo.Path = Modelos.Raiz
		tmpDirFijo.Extension = "*.*"

		tmpDirFijo = AdministradorDirectorios.Entrada(ISollaRa.AdmDirDirectoriosFijos.Fax)
		tmpDirFijo.Nombre = "&FAX"
		tmpDirFijo.Path = Fax
		tmpDirFijo.Extension = "*.*"

		tmpDirFijo = AdministradorDirectorios.Entrada(ISollaRa.AdmDirDirectoriosFijos.Peticiones)
		tmpDirFijo.Nombre = "P&eticiones"
		tmpDirFijo.Path = Peticiones
		' Only these two entries and Ayuda use a specific mask; every other entry uses "*.*".
		tmpDirFijo.Extension = "*.PET"

		tmpDirFijo = AdministradorDirectorios.Entrada(ISollaRa.AdmDirDirectoriosFijos.Remisiones)
		tmpDirFijo.Nombre = "&Remisiones"
		tmpDirFijo.Path = Remisiones
		tmpDirFijo.Extension = "*.REM"

		tmpDirFijo = AdministradorDirectorios.Entrada(ISollaRa.AdmDirDirectoriosFijos.Bancos)
           tmpDirFijo.Nombre = "Banc&os"
		tmpDirFijo.Path = Bancos
		tmpDirFijo.Extension = "*.*"

		tmpDirFijo = AdministradorDirectorios.Entrada(ISollaRa.AdmDirDirectoriosFijos.Ayuda)
           tmpDirFijo.Nombre = "A&yuda"
		tmpDirFijo.Path = Ayuda
		tmpDirFijo.Extension = "*.doc"

		tmpDirFijo = AdministradorDirectorios.Entrada(ISollaRa.AdmDirDirectoriosFijos.Procuradores)
           tmpDirFijo.Nombre = "Proc&uradores"
		tmpDirFijo.Path = Procuradores
		tmpDirFijo.Extension = "*.*"

		tmpDirFijo = AdministradorDirectorios.Entrada(ISollaRa.AdmDirDirectoriosFijos.Apoderados)
           tmpDirFijo.Nombre = "Apod&erados"
		tmpDirFijo.Path = Apoderados
		tmpDirFijo.Extension = "*.*"

		tmpDirFijo = AdministradorDirectorios.Entrada(ISollaRa.AdmDirDirectoriosFijos.Sociedades)
		tmpDirFijo.Nombre = "&Sociedades"
		tmpDirFijo.Path = Sociedades
		tmpDirFijo.Extension = "*.*"

		tmpDirFijo = AdministradorDirectorios.Entrada(ISollaRa.AdmDirDirectoriosFijos.Estatutos)
           tmpDirFijo.Nombre = "Estatutos"
		tmpDirFijo.Path = Estatutos
		tmpDirFijo.Extension = "*.*"

		' The Parrafos entries read their paths after Parrafos.Raiz was assigned above.
		tmpDirFijo = AdministradorDirectorios.Entrada(ISollaRa.AdmDirDirectoriosFijos.Parrafos_Historico)
           tmpDirFijo.Nombre = "H&istórico( Campos )"
		tmpDirFijo.Path = Me.Parrafos.Raiz
		tmpDirFijo.Extension = "*.*"

		tmpDirFijo = AdministradorDirectorios.Entrada(ISollaRa.AdmDirDirectoriosFijos.Parrafos_Advertencias)
           tmpDirFijo.Nombre = "Ad&vertencias Especiales"
		tmpDirFijo.Path = Me.Parrafos.AdvertenciasEspeciales
		tmpDirFijo.Extension = "*.*"

		tmpDirFijo = AdministradorDirectorios.Entrada(ISollaRa.AdmDirDirectoriosFijos.Parrafos_Campos)
		tmpDirFijo.Nombre = "Campos"
		tmpDirFijo.Path = Me.Parrafos.Campos
		tmpDirFijo.Extension = "*.*"

		tmpDirFijo = AdministradorDirectorios.Entrada(ISollaRa.AdmDirDirectoriosFijos.Parrafos_Compraventas)
		tmpDirFijo.Nombre = "Compraventas"
		tmpDirFijo.Path = Me.Parrafos.Compraventas
		tmpDirFijo.Extension = "*.*"

		tmpDirFijo = AdministradorDirectorios.Entrada(ISollaRa.AdmDirDirectoriosFijos.Parrafos_Fincas)
           tmpDirFijo.Nombre = "Fi&ncas"
		tmpDirFijo.Path = Me.Parrafos.Fincas
		tmpDirFijo.Extension = "*.*"

		tmpDirFijo = AdministradorDirectorios.Entrada(ISollaRa.AdmDirDirectoriosFijos.Parrafos_Fiscalidad)
		tmpDirFijo.Nombre = "Fiscalidad"
		tmpDirFijo.Path = Me.Parrafos.Fiscalidad
		tmpDirFijo.Extension = "*.*"

		tmpDirFijo = AdministradorDirectorios.Entrada(ISollaRa.AdmDirDirectoriosFijos.Parrafos_Inmuebles)
           tmpDirFijo.Nombre = "I&nmuebles"
		tmpDirFijo.Path = Me.Parrafos.Inmuebles
		tmpDirFijo.Extension = "*.*"

		tmpDirFijo = AdministradorDirectorios.Entrada(ISollaRa.AdmDirDirectoriosFijos.Parrafos_Respuestas)
		tmpDirFijo.Nombre = "Respuestas"
		tmpDirFijo.Path = Me.Parrafos.Respuestas
		tmpDirFijo.Extension = "*.*"

		tmpDirFijo = AdministradorDirectorios.Entrada(ISollaRa.AdmDirDirectoriosFijos.Parrafos_Partes)
		tmpDirFijo.Nombre = "Partes"
		tmpDirFijo.Path = Me.Parrafos.Partes
		tmpDirFijo.Extension = "*.*"

		tmpDirFijo = AdministradorDirectorios.Entrada(ISollaRa.AdmDirDirectoriosFijos.Parrafos_Sociedades)
		tmpDirFijo.Nombre = "Sociedades"
		tmpDirFijo.Path = Me.Parrafos.Sociedades
		tmpDirFijo.Extension = "*.*"

		tmpDirFijo = AdministradorDirectorios.Entrada(ISollaRa.AdmDirDirectoriosFijos.Parrafos_Titularidad)
		tmpDirFijo.Nombre = "&Titularidad"
		tmpDirFijo.Path = Me.Parrafos.Titularidad
		tmpDirFijo.Extension = "*.*"

		tmpDirFijo = AdministradorDirectorios.Entrada(ISollaRa.AdmDirDirectoriosFijos.Parrafos_EncabezamientosyCierres)
		tmpDirFijo.Nombre = "Encabezamientos &Y Cierres"
		tmpDirFijo.Path = Me.Parrafos.EncabezamientosyCierres
		tmpDirFijo.Extension = "*.*"

		tmpDirFijo = AdministradorDirectorios.Entrada(ISollaRa.AdmDirDirectoriosFijos.Trabajo)
		tmpDirFijo.Nombre = "T&rabajo"
		tmpDirFijo.Path = Trabajo
		tmpDirFijo.Extension = "*.*"
		tmpDirFijo = AdministradorDirectorios.Entrada(ISollaRa.AdmDirDirectoriosFijos.DocumentosPreparacion)
		tmpDirFijo.Nombre = "&Doc. en preparación"
		tmpDirFijo.Path = DocumentosPreparacion
		tmpDirFijo.Extension = "*.*"
		tmpDirFijo = AdministradorDirectorios.Entrada(ISollaRa.AdmDirDirectoriosFijos.DocumentosComun)
		tmpDirFijo.Nombre = "Buz&on"
		tmpDirFijo.Path = DocumentosComun
		tmpDirFijo.Extension = "*.*"

		' Once the root is non-empty the method always reports True; failures inside the setters
		' surface as exceptions instead.
		Return True
	End Function
   End Class
