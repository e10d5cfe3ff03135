' Resolves the folder paths of a notarial office installation and relocates them when the server
' or workstation root changes. Most paths are read and written straight through the INI settings
' held by the ClsInisNotarnet instance, and others are derived on each read by combining those
' stored paths with fixed subfolder names. The constructor builds five subordinate objects once,
' and each property returns the same instance. VerificarCarpetasNoIU checks this object and four
' of the subordinate groups, collecting errors, warnings and ignored entries into shared lists.
' AsignarRutaRaizServidor moves every path under the old server root to the new one, then
' refreshes the directory manager entries from the updated values.
Option Compare Text

Public Class ClsCarpetasENotarnet
	Inherits ClsCarpetas

	''' <summary>
	''' The settings object is kept so that every path property can read and write the INI values
	''' directly; nothing is cached here.
	''' </summary>
	Private _inisNotarnet As ClsInisNotarnet = Nothing
	Private _CarpetasDocUni As ClsCarpetasDocUni = Nothing
	Private _CarpetasParrafos As ClsCarpetasParrafos = Nothing
	Private _CarpetasModelos As ClsCarpetasModelos = Nothing
	Private _AdmDir As ClsAdministradorDirectorios = Nothing
	Private _CarpetasInstalar As ClsCarpetasInstalar = Nothing
	Friend Sub New(ByVal inisNotarnet As ClsInisNotarnet)
		MyBase.New(inisNotarnet)
		Me._inisNotarnet = inisNotarnet
		' Only the DocUni group is built from the settings object; the other four receive this
		' instance itself.
		_CarpetasDocUni = New ClsCarpetasDocUni(_inisNotarnet)
		_CarpetasParrafos = New ClsCarpetasParrafos(Me)
		_CarpetasModelos = New ClsCarpetasModelos(Me)
		_AdmDir = New ClsAdministradorDirectorios(Me)
		_CarpetasInstalar = New ClsCarpetasInstalar(Me)
	End Sub

	''' <summary>
	''' Marked ComVisible(False) so the settings object is not exposed through COM, unlike the
	''' public folder groups below.
	''' </summary>
	<System.Runtime.InteropServices.ComVisible(False)> _
	Friend ReadOnly Property InisNotarnet As ClsInisNotarnet
		Get
			Return _inisNotarnet
		End Get
	End Property

	Public ReadOnly Property DocUni As ClsCarpetasDocUni
		Get
			Return _CarpetasDocUni
		End Get
	End Property

	Public ReadOnly Property Parrafos As ClsCarpetasParrafos
		Get
			Return _CarpetasParrafos
		End Get
	End Property

	Public ReadOnly Property Modelos As ClsCarpetasModelos
		Get
			Return _CarpetasModelos
		End Get
	End Property

	Public ReadOnly Property AdministradorDirectorios As ClsAdministradorDirectorios
		Get
			Return _AdmDir
		End Get
	End Property

	Public ReadOnly Property Instalar As ClsCarpetasInstalar
		Get
			Return _CarpetasInstalar
		End Get
	End Property

	''' <summary>
	''' Derived from Datos rather than stored: the parent of the data folder is taken as the server
	''' root, so "S:\Notar\Datos" gives "S:\Notar". An empty or null Datos yields an empty string.
	''' </summary>
	<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
	Public ReadOnly Property RaizServidor As String
		Get
			' Without this check GetParent would be called with an empty path, which the framework
			' rejects.
			If String.IsNullOrEmpty(Datos) Then
				Return String.Empty
			Else
				Return System.IO.Directory.GetParent(Datos).FullName
			End If
		End Get
	End Property

	''' <summary>
	''' Setting this also moves RaizServidor, and with it every path derived from the server root,
	''' because nothing is cached.
	''' </summary>
	<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
	Public Property Datos As String
		Get
			Return InisNotarnet.Notarnet.Otros.RutaDatos
		End Get
		Set(ByVal value As String)
			InisNotarnet.Notarnet.Otros.RutaDatos = value
		End Set
	End Property

	<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
	Public Property Fax As String
		Get
			Return InisNotarnet.Notarnet.Otros.RutaFax
		End Get
		Set(ByVal value As String)
			InisNotarnet.Notarnet.Otros.RutaFax = value
		End Set
	End Property

	''' <summary>
	''' The "Peticion" subfolder of Fax is returned only if it exists on disk at the time of
	''' reading; otherwise the result is an empty string, not the combined path.
	''' </summary>
	<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
	Public ReadOnly Property Peticiones As String
		Get
			Dim strPathCalculado As String = System.IO.Path.Combine(Fax, "Peticion")
			If System.IO.Directory.Exists(strPathCalculado) Then
				Return strPathCalculado
			Else
				Return ""
			End If
		End Get
	End Property

	''' <summary>
	''' Same rule as Peticiones, for the "Remision" subfolder: an empty string when the folder is
	''' absent.
	''' </summary>
	<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
	Public ReadOnly Property Remisiones As String
		Get
			Dim strPathCalculado As String = System.IO.Path.Combine(Fax, "Remision")
			If System.IO.Directory.Exists(strPathCalculado) Then
				Return strPathCalculado
			Else
				Return ""
			End If
		End Get
	End Property


	<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
	Public Property Protocolos As String
		Get
			Return InisNotarnet.Notarnet.Otros.RutaProtocolos
		End Get
		Set(ByVal value As String)
			InisNotarnet.Notarnet.Otros.RutaProtocolos = value
		End Set
	End Property

	''' <summary>
	''' Taken from the windir environment variable on every read, not from the INI settings, so it
	''' cannot be assigned here; it is Nothing if that variable is not defined.
	''' </summary>
	<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
	Public Overrides ReadOnly Property Windows As String
		Get
			Return System.Environment.GetEnvironmentVariable("windir")
		End Get
	End Property

	<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
	Public Property Gestion As String
		Get
			Return InisNotarnet.Notarnet.Otros.RutaGestion
		End Get
		Set(ByVal value As String)
			InisNotarnet.Notarnet.Otros.RutaGestion = value
		End Set
	End Property

	<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
	Public Property DocumentosPreparacion As String
		Get
			Return InisNotarnet.Notarnet.Otros.RutaDocumentosPreparacion
		End Get
		Set(ByVal value As String)
			InisNotarnet.Notarnet.Otros.RutaDocumentosPreparacion = value
		End Set
	End Property

	<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
	Public Property Procuradores As String
		Get
			Return InisNotarnet.Notarnet.Otros.RutaProcuradores
		End Get
		Set(ByVal value As String)
			InisNotarnet.Notarnet.Otros.RutaProcuradores = value
		End Set
	End Property

	<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
	Public Property Bancos As String
		Get
			Return InisNotarnet.Notarnet.Otros.RutaBancos
		End Get
		Set(ByVal value As String)
			InisNotarnet.Notarnet.Otros.RutaBancos = value
		End Set
	End Property

	<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
	Public Property Sociedades As String
		Get
			Return InisNotarnet.Notarnet.Otros.RutaSociedades
		End Get
		Set(ByVal value As String)
			InisNotarnet.Notarnet.Otros.RutaSociedades = value
		End Set
	End Property

	<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
	Public Property Apoderados As String
		Get
			Return InisNotarnet.Notarnet.Otros.RutaApoderados
		End Get
		Set(ByVal value As String)
			InisNotarnet.Notarnet.Otros.RutaApoderados = value
		End Set
	End Property

	<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
	Public Property DocumentosComun As String
		Get
			Return InisNotarnet.Notarnet.Otros.RutaDocumentosComun
		End Get
		Set(ByVal value As String)
			InisNotarnet.Notarnet.Otros.RutaDocumentosComun = value
		End Set
	End Property

	<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
	Public Property Trabajo As String
		Get
			Return InisNotarnet.Notarnet.Otros.RutaTrabajo
		End Get
		Set(ByVal value As String)
			InisNotarnet.Notarnet.Otros.RutaTrabajo = value
		End Set
	End Property

	''' <summary>
	''' Marked Ignorar, unlike its neighbours, yet it is still relocated by AsignarRutaRaizServidor
	''' like the other server paths.
	''' </summary>
	<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
	Public Property InisWeb As String
		Get
			Return InisNotarnet.Notarnet.Otros.RutaInisWeb
		End Get
		Set(ByVal value As String)
			InisNotarnet.Notarnet.Otros.RutaInisWeb = value
		End Set
	End Property
	<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
	Public Property Estatutos As String
		Get
			Return InisNotarnet.Notarnet.Otros.RutaEstatutos
		End Get
		Set(ByVal value As String)
			InisNotarnet.Notarnet.Otros.RutaEstatutos = value
		End Set
	End Property

	<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
	Public Property CopiasAutorizadas As String
		Get
			Return InisNotarnet.Notarnet.Otros.RutaCopiasAutorizadas
		End Get
		Set(ByVal value As String)
			InisNotarnet.Notarnet.Otros.RutaCopiasAutorizadas = value
		End Set
	End Property

	<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
	Public Property Ayuda As String
		Get
			Return InisNotarnet.Notarnet.Otros.RutaAyuda
		End Get
		Set(ByVal value As String)
			InisNotarnet.Notarnet.Otros.RutaAyuda = value
		End Set
	End Property

	''' <summary>
	''' Recomputed from Datos on each read, so it follows any change to the data folder; e.g. Datos
	''' "S:\Notar\Datos" gives "S:\Notar\Datos\M600". Existence is not checked.
	''' </summary>
	<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
	Public ReadOnly Property M600 As String
		Get
			Return System.IO.Path.Combine(Datos, "M600")
		End Get
	End Property

	<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
	Public ReadOnly Property ComunicacionesBlanqueo As String
		Get
			Return System.IO.Path.Combine(Protocolos, "ComunicacionesPosteriorProtocolo")
		End Get
	End Property

	''' <summary>
	''' Produces the same path as CopiaSeguridad below; both derive from RaizServidor.
	''' </summary>
	<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
	Public ReadOnly Property RaizCopiaSeguridad As String
		Get
			Return System.IO.Path.Combine(RaizServidor, "CopiaSeguridad")
		End Get
	End Property

	''' <summary>
	''' Depends on the Instalar group's root, not on the server root, so relocating the server
	''' leaves it unchanged.
	''' </summary>
	<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
	Public ReadOnly Property ArchivosAdicionales As String
		Get
			Return System.IO.Path.Combine(Instalar.Raiz, "Archivos_Adicionales")
		End Get
	End Property

	<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
	Public ReadOnly Property Log As String
		Get
			Return System.IO.Path.Combine(RaizServidor, "Log")
		End Get
	End Property

	''' <summary>
	''' The override passes value handling to the base class; it exists here to attach the
	''' importance attribute to this path.
	''' </summary>
	<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
	Public Overrides Property Textos As String
		Get
			Return MyBase.Textos
		End Get
		Set(ByVal value As String)
			MyBase.Textos = value
		End Set
	End Property

	<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
	Public ReadOnly Property OVC As String
		Get
			Return System.IO.Path.Combine(ArchivosAdicionales, "OVC")
		End Get
	End Property

	<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
	Public ReadOnly Property CopiaSeguridad As String
		Get
			Return System.IO.Path.Combine(RaizServidor, "CopiaSeguridad")
		End Get
	End Property

	<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
	Public ReadOnly Property Seguridad As String
		Get
			Return System.IO.Path.Combine(RaizServidor, "Seguridad")
		End Get
	End Property

	<ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)>
	Public Overrides Property TextosInicioWord As String
		Get
			Return MyBase.TextosInicioWord
		End Get
		Set(value As String)
			MyBase.TextosInicioWord = value
		End Set
	End Property

	Default Public Overrides Property Carpeta(ByVal strNombre As String) As String
		Get
			Return MyBase.Carpeta(strNombre)
		End Get
		Set(ByVal value As String)
			MyBase.Carpeta(strNombre) = value
		End Set
	End Property

	Public Overrides ReadOnly Property Carpetas_ComoArray As String()
		Get
			Return MyBase.Carpetas_ComoArray
		End Get
	End Property

	Public Overrides ReadOnly Property Carpetas_ComoLista(Optional ByVal strSeparador As String = ";") As String
		Get
			Return MyBase.Carpetas_ComoLista(strSeparador)
		End Get
	End Property

	''' <summary>
	''' All five checks share the same three lists, so entries accumulate across this object and the
	''' DocUni, Modelos, Parrafos and Instalar groups; the directory manager is not checked. The
	''' non-short-circuit And keeps every group checked even after one returns False.
	''' </summary>
	Public Overrides Function VerificarCarpetasNoIU(ByRef resultError() As String, ByRef resultAviso() As String, ByRef resultIgnorar() As String) As Boolean
		Dim bolret As Boolean = False
		Dim lstError As New List(Of String)
		Dim lstAviso As New List(Of String)
		Dim lstIgnorar As New List(Of String)
		bolret = VerificarCarpetasNoIU(Me, lstError, lstAviso, lstIgnorar)
		bolret = bolret And VerificarCarpetasNoIU(_CarpetasDocUni, lstError, lstAviso, lstIgnorar)
		bolret = bolret And VerificarCarpetasNoIU(_CarpetasModelos, lstError, lstAviso, lstIgnorar)
		bolret = bolret And VerificarCarpetasNoIU(_CarpetasParrafos, lstError, lstAviso, lstIgnorar)
		bolret = bolret And VerificarCarpetasNoIU(_CarpetasInstalar, lstError, lstAviso, lstIgnorar)
		' The combined Boolean from the checks is overwritten here: the result is True exactly
		' when no error-level entries were collected, whatever the individual calls returned.
		If lstError.Count = 0 Then
			bolret = True
			' An empty list produces Nothing rather than a zero-length array, so callers must test
			' for Nothing before using the length.
			resultError = Nothing
		Else
			bolret = False
			' ReDim takes an upper bound, so two errors give an array with indices 0 and 1.
			ReDim resultError(lstError.Count - 1)
			For i As Integer = 0 To lstError.Count - 1
				resultError(i) = lstError(i)
			Next
		End If
		If lstAviso.Count = 0 Then
			resultAviso = Nothing
		Else
			ReDim resultAviso(lstAviso.Count - 1)
			For i As Integer = 0 To lstAviso.Count - 1
				resultAviso(i) = lstAviso(i)
			Next
		End If
		If lstIgnorar.Count = 0 Then
			resultIgnorar = Nothing
		Else
			ReDim resultIgnorar(lstIgnorar.Count - 1)
			For i As Integer = 0 To lstIgnorar.Count - 1
				resultIgnorar(i) = lstIgnorar(i)
			Next
		End If
		Return bolret
	End Function

	Public Overrides Function VerificarCarpetas() As Boolean
		Return MyBase.VerificarCarpetas()
	End Function

	''' <summary>
	''' Returns False for an empty root; under VB string comparison a Nothing argument also equals
	''' "" and is rejected. Otherwise it always returns True.
	''' </summary>
	Public Function AsignarRutaRaizServidor(ByVal strPathRaizServidor As String) As Boolean
		If strPathRaizServidor = "" Then
			Return False
		Else
			' The old root is captured before any path changes, because Datos is reassigned below
			' and RaizServidor is derived from it; reading it later would give the new root for
			' the remaining checks. If Datos was empty, path1 is empty, every StartsWith test
			' passes and all paths are relocated.
			Dim path1 As String = RaizServidor
			Dim path2 As String = strPathRaizServidor
			' Ensures a separator so that the fixed subfolder names join under the new root; e.g.
			' "T:\N" becomes "T:\N\".
			If path2.EndsWith("\") = False Then path2 &= "\"
			' Only paths that currently lie under the old root are moved; a path configured
			' elsewhere is left as is. A relocated path gets a fixed subfolder name, not its old
			' relative part: old root "S:\Notar" and new root "T:\N" turn any Fax under "S:\Notar"
			' into "T:\N\Fax".
			If Me.Fax.StartsWith(path1, StringComparison.CurrentCultureIgnoreCase) Then
				Me.Fax = System.IO.Path.Combine(path2, "Fax")
			End If
			If Me.Ayuda.StartsWith(path1, StringComparison.CurrentCultureIgnoreCase) Then
				Me.Ayuda = System.IO.Path.Combine(path2, "Ayuda")
			End If
			' The protocol folder is relocated to a subfolder named "Protocol", not "Protocolos".
			If Me.Protocolos.StartsWith(path1, StringComparison.CurrentCultureIgnoreCase) Then
				Me.Protocolos = System.IO.Path.Combine(path2, "Protocol")
			End If
			' Once this runs, RaizServidor reports the new root, since Datos becomes "<new
			' root>\Datos" and its parent is taken.
			If Me.Datos.StartsWith(path1, StringComparison.CurrentCultureIgnoreCase) Then
				Me.Datos = System.IO.Path.Combine(path2, "Datos")
			End If
			If Me.Modelos.Raiz.StartsWith(path1, StringComparison.CurrentCultureIgnoreCase) Then
				Me.Modelos.Raiz = System.IO.Path.Combine(path2, "Modelos")
			End If
			If Me.CopiasAutorizadas.StartsWith(path1, StringComparison.CurrentCultureIgnoreCase) Then
				Me.CopiasAutorizadas = System.IO.Path.Combine(path2, "CopiasAutorizadas")
			End If
			If Me.DocumentosComun.StartsWith(path1, StringComparison.CurrentCultureIgnoreCase) Then
				Me.DocumentosComun = System.IO.Path.Combine(path2, "DatosDocumentos\Comun")
			End If
			If Me.Apoderados.StartsWith(path1, StringComparison.CurrentCultureIgnoreCase) Then
				Me.Apoderados = System.IO.Path.Combine(path2, "DatosDocumentos\Apoderados")
			End If
			If Me.Sociedades.StartsWith(path1, StringComparison.CurrentCultureIgnoreCase) Then
				Me.Sociedades = System.IO.Path.Combine(path2, "DatosDocumentos\Sociedades")
			End If
			If Me.Estatutos.StartsWith(path1, StringComparison.CurrentCultureIgnoreCase) Then
				Me.Estatutos = System.IO.Path.Combine(path2, "DatosDocumentos\Estatutos")
			End If
			If Me.Bancos.StartsWith(path1, StringComparison.CurrentCultureIgnoreCase) Then
				Me.Bancos = System.IO.Path.Combine(path2, "DatosDocumentos\Bancos")
			End If
			If Me.Procuradores.StartsWith(path1, StringComparison.CurrentCultureIgnoreCase) Then
				Me.Procuradores = System.IO.Path.Combine(path2, "DatosDocumentos\Procuradores")
			End If
			If Me.Parrafos.Raiz.StartsWith(path1, StringComparison.CurrentCultureIgnoreCase) Then
				Me.Parrafos.Raiz = System.IO.Path.Combine(path2, "Parrafos")
			End If
			If Me.InisWeb.StartsWith(path1, StringComparison.CurrentCultureIgnoreCase) Then
				Me.InisWeb = System.IO.Path.Combine(path2, "InisWeb")
			End If
			' The three DocUni subfolders are rebuilt from the new DocUni root only when that root
			' was moved, so they stay consistent with it.
			If Me.DocUni.Raiz.StartsWith(path1, StringComparison.CurrentCultureIgnoreCase) Then
				Me.DocUni.Raiz = System.IO.Path.Combine(path2, "DocumentosUnidos")
				Me.DocUni.DocumentosUnidos = System.IO.Path.Combine(Me.DocUni.Raiz, "Copias")
				Me.DocUni.Testimonios = System.IO.Path.Combine(Me.DocUni.Raiz, "Testimonios")
				Me.DocUni.DocumentosAdjuntos = System.IO.Path.Combine(Me.DocUni.Raiz, "Adjuntos")
			End If

			' Every entry is refreshed from the current property values regardless of which paths
			' were moved above, so entries also pick up values that were set earlier by other
			' means.
			With Me.AdministradorDirectorios(AdmDirDirectoriosFijos.Protocolos)
				.Nombre = "&Protocolos"
				.Path = Me.Protocolos
				.Extension = "*.*"
			End With

			With Me.AdministradorDirectorios(AdmDirDirectoriosFijos.CopiasAutorizasdas)
				.Nombre = "&CopiasAutorizadas"
				.Path = Me.CopiasAutorizadas
				.Extension = "*.*"
			End With

			With Me.AdministradorDirectorios(AdmDirDirectoriosFijos.Modelos)
				.Nombre = "&Modelos"
				.Path = Me.Modelos.Raiz
				.Extension = "*.*"
			End With

			With Me.AdministradorDirectorios(AdmDirDirectoriosFijos.Fax)
				.Nombre = "&FAX"
				.Path = Me.Fax
				.Extension = "*.*"
			End With

			' Read after Fax has been updated; if the new Fax folder has no "Peticion" subfolder
			' yet, this entry gets an empty path.
			With Me.AdministradorDirectorios(AdmDirDirectoriosFijos.FaxPeticiones)
				.Nombre = "P&eticiones"
				.Path = Me.Peticiones
				.Extension = "*.PET"
			End With
			' Same as the petitions entry: an empty path when the "Remision" subfolder of the new
			' Fax folder does not exist.
			With Me.AdministradorDirectorios(AdmDirDirectoriosFijos.FaxRemisiones)
				.Nombre = "&Remisiones"
				.Path = Me.Remisiones
				.Extension = "*.REM"
			End With

			With Me.AdministradorDirectorios(AdmDirDirectoriosFijos.Bancos)
				.Nombre = "Banc&os"
				.Path = Me.Bancos
				.Extension = "*.*"
			End With

			' This entry alone is filtered to .doc files; the fax entries use .PET and .REM, and
			' the rest list all files.
			With Me.AdministradorDirectorios(AdmDirDirectoriosFijos.Ayuda)
				.Nombre = "A&yuda"
				.Path = Me.Ayuda
				.Extension = "*.doc"
			End With

			With Me.AdministradorDirectorios(AdmDirDirectoriosFijos.Procuradores)
				.Nombre = "Proc&uradores"
				.Path = Me.Procuradores
				.Extension = "*.*"
			End With

			With Me.AdministradorDirectorios(AdmDirDirectoriosFijos.Apoderados)
				.Nombre = "Apod&erados"
				.Path = Me.Apoderados
				.Extension = "*.*"
			End With

			With Me.AdministradorDirectorios(AdmDirDirectoriosFijos.Sociedades)
				.Nombre = "&Sociedades"
				.Path = Me.Sociedades
				.Extension = "*.*"
			End With

			With Me.AdministradorDirectorios(AdmDirDirectoriosFijos.Estatutos)
				.Nombre = "Estatutos"
				.Path = Me.Estatutos
				.Extension = "*.*"
			End With

			' The Parrafos subpaths are read from the Parrafos group after its root may have been
			' reassigned above.
			With Me.AdministradorDirectorios(AdmDirDirectoriosFijos.Parrafos)
				.Nombre = "H&istórico( Campos )"
				.Path = Me.Parrafos.Raiz
				.Extension = "*.*"
			End With

			With Me.AdministradorDirectorios(AdmDirDirectoriosFijos.Parrafos_AdvertenciasEspeciales)
				.Nombre = "Ad&vertencias Especiales"
				.Path = Me.Parrafos.AdvertenciasEspeciales
				.Extension = "*.*"
			End With

			With Me.AdministradorDirectorios(AdmDirDirectoriosFijos.Parrafos_Campos)
				.Nombre = "Campos"
				.Path = Me.Parrafos.Campos
				.Extension = "*.*"
			End With

			With Me.AdministradorDirectorios(AdmDirDirectoriosFijos.Parrafos_Compraventa)
				.Nombre = "Compraventas"
				.Path = Me.Parrafos.Compraventas
				.Extension = "*.*"
			End With

			With Me.AdministradorDirectorios(AdmDirDirectoriosFijos.Parrafos_Fincas)
				.Nombre = "Fi&ncas"
				.Path = Me.Parrafos.Fincas
				.Extension = "*.*"
			End With

			With Me.AdministradorDirectorios(AdmDirDirectoriosFijos.Parrafos_Fiscalidad)
				.Nombre = "Fiscalidad"
				.Path = Me.Parrafos.Fiscalidad
				.Extension = "*.*"
			End With

			With Me.AdministradorDirectorios(AdmDirDirectoriosFijos.Parrafos_Inmuebles)
				.Nombre = "I&nmuebles"
				.Path = Me.Parrafos.Inmuebles
				.Extension = "*.*"
			End With

			With Me.AdministradorDirectorios(AdmDirDirectoriosFijos.Parrafos_Respuestas)
				.Nombre = "Respuestas"
				.Path = Me.Parrafos.Respuestas
				.Extension = "*.*"
			End With

			With Me.AdministradorDirectorios(AdmDirDirectoriosFijos.Parrafos_Partes)
				.Nombre = "Partes"
				.Path = Me.Parrafos.Partes
				.Extension = "*.*"
			End With

			With Me.AdministradorDirectorios(AdmDirDirectoriosFijos.Parrafos_Sociedades)
				.Nombre = "Sociedades"
				.Path = Me.Parrafos.Sociedades
				.Extension = "*.*"
			End With

			With Me.AdministradorDirectorios(AdmDirDirectoriosFijos.Parrafos_Titularidades)
				.Nombre = "&Titularidad"
				.Path = Me.Parrafos.Titularidad
				.Extension = "*.*"
			End With

			With Me.AdministradorDirectorios(AdmDirDirectoriosFijos.Parrafos_EncabezamientosCierres)
				.Nombre = "Encabezamientos &Y Cierres"
				.Path = Me.Parrafos.EncabezamientosyCierres
				.Extension = "*.*"
			End With

			' Trabajo and DocumentosPreparacion are workstation paths set by
			' AsignarRutaRaizPuesto, not by this method; the entries simply take their current
			' values.
			With Me.AdministradorDirectorios(AdmDirDirectoriosFijos.Trabajo)
				.Nombre = "T&rabajo"
				.Path = Me.Trabajo
				.Extension = "*.*"
			End With

			With Me.AdministradorDirectorios(AdmDirDirectoriosFijos.DocumentosPreparacion)
				.Nombre = "&Doc. en preparación"
				.Path = Me.DocumentosPreparacion
				.Extension = "*.*"
			End With

			With Me.AdministradorDirectorios(AdmDirDirectoriosFijos.DocumentosComun)
				.Nombre = "Buz&on"
				.Path = Me.DocumentosComun
				.Extension = "*.*"
			End With

			Return True
		End If
	End Function

	''' <summary>
	''' Unlike the server version, this overwrites all four workstation paths unconditionally,
	''' without checking where they currently point. Whitespace-only input is rejected and returns
	''' False.
	''' </summary>
	Public Function AsignarRutaRaizPuesto(ByVal strPathRaizPuesto As String) As Boolean
		If strPathRaizPuesto.Trim = "" Then
			Return False
		Else
			Dim strPath As String
			strPath = strPathRaizPuesto
			' Plain concatenation is used below, so the trailing separator must be present;
			' "C:\Puesto" gives "C:\Puesto\Textos" and "C:\Puesto\Trabajo\DocPrep".
			If strPath.EndsWith("\") = False Then strPath &= "\"
			Me.Textos = strPath & "Textos"
			Me.Gestion = strPath & "Gestion"
			Me.Trabajo = strPath & "Trabajo"
			Me.DocumentosPreparacion = strPath & "Trabajo\DocPrep"
			Return True
		End If
	End Function

	''' <summary>
	''' Derived from the parent of Gestion, which AsignarRutaRaizPuesto places directly under the
	''' given root; setting "C:\Puesto" and reading back gives "C:\Puesto". An empty or null Gestion
	''' yields an empty string.
	''' </summary>
	Public ReadOnly Property RaizPuesto As String
		Get
			If String.IsNullOrEmpty(Gestion) Then
				Return String.Empty
			Else
				Return System.IO.Directory.GetParent(Gestion).FullName
			End If
		End Get
	End Property

End Class
