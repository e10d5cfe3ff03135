' Loads the field definitions for one kind of notarial text from an INI file into a list of field
' objects, exposes them by name, by id and by enumeration, and writes a field back to the INI as
' soon as it changes. The base class constructor parses the file through a private in-memory
' reader and works out the highest field number. When the numbering has gaps, it rewrites the file
' in compacted form, keeps a backup and reloads it. After loading, each instance subscribes to the
' shared change event of the field class and persists only its own fields. The three derived
' classes add named accessors for their own fields and return their own type constant.
Option Compare Text
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Textos
    ''' <summary>
    ''' Field collection for representatives; all loading, lookup and persistence come from
    ''' ClsCamposTextos, and this class only adds typed accessors and its type constant.
    ''' </summary>
    Public Class ClsCamposRepresentantes
        Inherits ClsCamposTextos
        ''' <summary>
        ''' All parsing, gap repair and event wiring happen in the base constructor, so the
        ''' collection is fully loaded when this returns.
        ''' </summary>
        Public Sub New(ByVal en As ClsEnlaceNotarnet, ByVal ini As ClsIni)
            MyBase.New(en, ini)
        End Sub
        ''' <summary>
        ''' Pure pass-through; overriding it here changes nothing but keeps the member declared on
        ''' the derived type.
        ''' </summary>
        Public Overrides Property GuardarCambiosInmediatamente() As Boolean
            Get
                Return MyBase.GuardarCambiosInmediatamente
            End Get
            Set(ByVal value As Boolean)
                MyBase.GuardarCambiosInmediatamente = value
            End Set
        End Property
        ''' <summary>
        ''' Being the Default property, it lets callers write campos("PodNotario") and still get the
        ''' base linear, case-insensitive search.
        ''' </summary>
        Default Public Overloads Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
            Get
                Return MyBase.CampoPorNombre(strnombreCampo)
            End Get
        End Property
        ''' <summary>
        ''' Pass-through to the base lookup by the numeric id the field had in the ListaCampos
        ''' section.
        ''' </summary>
        Public Overloads Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
            Get
                Return MyBase.CampoPorId(id)
            End Get
        End Property
        Public Overrides ReadOnly Property NumeroCampos() As Integer
            Get
                Return MyBase.NumeroCampos
            End Get
        End Property
        ''' <summary>
        ''' Builds a new ClsConstantesCampos on every read just to fetch the representatives type
        ''' constant; the base class returns an empty string instead.
        ''' </summary>
        Public Overrides ReadOnly Property ConstanteAsociada() As String
            Get
                Return New ClsConstantesCampos().C_TIPOREP
            End Get
        End Property
        'Representantes
        Public ReadOnly Property PodCaducidad() As ClsCampoTextos
            Get
                ' Each accessor below resolves its field through CampoPorNombre on every call, so
                ' it returns Nothing when the loaded INI has no field of that name rather than
                ' failing.
                Return CampoPorNombre("PodCaducidad")
            End Get
        End Property
        Public ReadOnly Property PodCargo() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodCargo")
            End Get
        End Property
        Public ReadOnly Property PodDniRepresentado() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodDniRepresentado")
            End Get
        End Property
        Public ReadOnly Property PodDniRepresentante() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodDniRepresentante")
            End Get
        End Property
        Public ReadOnly Property PodDomicilioEspecial() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodDomicilioEspecial")
            End Get
        End Property
        Public ReadOnly Property PodFacultades() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodFacultades")
            End Get
        End Property
        Public ReadOnly Property PodFalcultad_Avales() As ClsCampoTextos
            Get
                ' The string literal has to match the ListaCampos name in the file, ignoring case
                ' and surrounding spaces, so it must stay exactly as written here.
                Return CampoPorNombre("PodFalcultad_Avales")
            End Get
        End Property
        Public ReadOnly Property PodFalcultad_Avales_Limite() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodFalcultad_Avales_Limite")
            End Get
        End Property
        Public ReadOnly Property PodFalcultad_AvalesTerceros() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodFalcultad_AvalesTerceros")
            End Get
        End Property
        Public ReadOnly Property PodFalcultad_AvalesTerceros_Limite() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodFalcultad_AvalesTerceros_Limite")
            End Get
        End Property
        Public ReadOnly Property PodFalcultad_Contratos() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodFalcultad_Contratos")
            End Get
        End Property
        Public ReadOnly Property PodFalcultad_Contratos_Limite() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodFalcultad_Contratos_Limite")
            End Get
        End Property
        Public ReadOnly Property PodFalcultad_Creditos() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodFalcultad_Creditos")
            End Get
        End Property
        Public ReadOnly Property PodFalcultad_Creditos_Limite() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodFalcultad_Creditos_Limite")
            End Get
        End Property
        Public ReadOnly Property PodFalcultad_Letras() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodFalcultad_Letras")
            End Get
        End Property
        Public ReadOnly Property PodFalcultad_Letras_Limite() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodFalcultad_Letras_Limite")
            End Get
        End Property
        Public ReadOnly Property PodFalcultad_OperarBancos() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodFalcultad_OperarBancos")
            End Get
        End Property
        Public ReadOnly Property PodFalcultad_OperarBancos_Limite() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodFalcultad_OperarBancos_Limite")
            End Get
        End Property
        Public ReadOnly Property PodFalcultad_Prestamos() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodFalcultad_Prestamos")
            End Get
        End Property
        Public ReadOnly Property PodFalcultad_Prestamos_Limite() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodFalcultad_Prestamos_Limite")
            End Get
        End Property
        Public ReadOnly Property PodFecha() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodFecha")
            End Get
        End Property
        Public ReadOnly Property PodMunicipioEspecial() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodMunicipioEspecial")
            End Get
        End Property
        Public ReadOnly Property PodNotario() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodNotario")
            End Get
        End Property
        Public ReadOnly Property PodNotas() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodNotas")
            End Get
        End Property
        Public ReadOnly Property PodPoblacion() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodPoblacion")
            End Get
        End Property
        Public ReadOnly Property PodPoder() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodPoder")
            End Get
        End Property
        Public ReadOnly Property PodProtocolo() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodProtocolo")
            End Get
        End Property
        Public ReadOnly Property PodProvinciaEspecial() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodProvinciaEspecial")
            End Get
        End Property
        Public ReadOnly Property PodRegistro() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodRegistro")
            End Get
        End Property
        Public ReadOnly Property PodRegMercantil_Fecha() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodRegMercantil_Fecha")
            End Get
        End Property
        Public ReadOnly Property PodRegMercantil_Folio() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodRegMercantil_Folio")
            End Get
        End Property
        Public ReadOnly Property PodRegMercantil_General() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodRegMercantil_General")
            End Get
        End Property
        Public ReadOnly Property PodRegMercantil_Hoja() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodRegMercantil_Hoja")
            End Get
        End Property
        Public ReadOnly Property PodRegMercantil_Inscripcion() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodRegMercantil_Inscripcion")
            End Get
        End Property
        Public ReadOnly Property PodRegMercantil_Lugar() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodRegMercantil_Lugar")
            End Get
        End Property
        Public ReadOnly Property PodRegMercantil_Seccion() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodRegMercantil_Seccion")
            End Get
        End Property
        Public ReadOnly Property PodRegMercantil_Tomo() As ClsCampoTextos
            Get
                Return CampoPorNombre("PodRegMercantil_Tomo")
            End Get
        End Property

    End Class
    ''' <summary>
    ''' Field collection for companies; like the other derived classes it relies entirely on the
    ''' base class for loading and saving.
    ''' </summary>
    Public Class ClsCamposSociedades
        Inherits ClsCamposTextos
        ''' <summary>
        ''' Delegates to the base constructor, which may rename the INI and replace it with a
        ''' compacted copy before returning.
        ''' </summary>
        Public Sub New(ByVal en As ClsEnlaceNotarnet, ByVal ini As ClsIni)
            MyBase.New(en, ini)
        End Sub
        Default Public Overloads Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
            Get
                Return MyBase.CampoPorNombre(strnombreCampo)
            End Get
        End Property
        Public Overloads Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
            Get
                Return MyBase.CampoPorId(id)
            End Get
        End Property
        Public Overrides ReadOnly Property NumeroCampos() As Integer
            Get
                Return MyBase.NumeroCampos
            End Get
        End Property
        Public Overrides ReadOnly Property ConstanteAsociada() As String
            Get
                ' Returns the companies type constant, read from a freshly created
                ' ClsConstantesCampos.
                Return New ClsConstantesCampos().C_TIPOSOC
            End Get
        End Property
        Public Overrides Property GuardarCambiosInmediatamente() As Boolean
            Get
                Return MyBase.GuardarCambiosInmediatamente
            End Get
            Set(ByVal value As Boolean)
                MyBase.GuardarCambiosInmediatamente = value
            End Set
        End Property
        ''' <summary>
        ''' Forwards to the base enumerator over the loaded field list, so For Each yields fields in
        ''' file order with gaps already removed.
        ''' </summary>
        Public Overloads Function GetEnumerator() As IEnumerator
            Return MyBase.GetEnumerator
        End Function
        ''' <summary>
        ''' As with the representatives accessors, each one below searches by name on every call and
        ''' yields Nothing for a field the INI lacks.
        ''' </summary>
        Public ReadOnly Property Soc_CapitalSocial() As ClsCampoTextos
            Get
                Return CampoPorNombre("Soc_CapitalSocial")
            End Get
        End Property
        Public ReadOnly Property Soc_CNAE_Categoria_Codigo() As ClsCampoTextos
            Get
                Return CampoPorNombre("Soc_CNAE_Categoria_Codigo")
            End Get
        End Property
        Public ReadOnly Property Soc_CNAE_Categoria_Texto() As ClsCampoTextos
            Get
                Return CampoPorNombre("Soc_CNAE_Categoria_Texto")
            End Get
        End Property
        Public ReadOnly Property Soc_CNAE_Codigo() As ClsCampoTextos
            Get
                Return CampoPorNombre("Soc_CNAE_Codigo")
            End Get
        End Property
        Public ReadOnly Property Soc_CNAE_Texto() As ClsCampoTextos
            Get
                Return CampoPorNombre("Soc_CNAE_Texto")
            End Get
        End Property
        Public ReadOnly Property Soc_Desembolso_CCC() As ClsCampoTextos
            Get
                Return CampoPorNombre("Soc_Desembolso_CCC")
            End Get
        End Property
        Public ReadOnly Property Soc_Desembolso_Certificador() As ClsCampoTextos
            Get
                Return CampoPorNombre("Soc_Desembolso_Certificador")
            End Get
        End Property
        Public ReadOnly Property Soc_Desembolso_Dinero() As ClsCampoTextos
            Get
                Return CampoPorNombre("Soc_Desembolso_Dinero")
            End Get
        End Property
        Public ReadOnly Property Soc_Desembolso_Entidad_CIF() As ClsCampoTextos
            Get
                Return CampoPorNombre("Soc_Desembolso_Entidad_CIF")
            End Get
        End Property
        Public ReadOnly Property Soc_Desembolso_Entidad_Codigo() As ClsCampoTextos
            Get
                Return CampoPorNombre("Soc_Desembolso_Entidad_Codigo")
            End Get
        End Property
        Public ReadOnly Property Soc_Desembolso_Entidad_Nombre() As ClsCampoTextos
            Get
                Return CampoPorNombre("Soc_Desembolso_Entidad_Nombre")
            End Get
        End Property
        Public ReadOnly Property Soc_Desembolso_FechaEjecucion() As ClsCampoTextos
            Get
                Return CampoPorNombre("Soc_Desembolso_FechaEjecucion")
            End Get
        End Property
        Public ReadOnly Property Soc_Desembolso_OtrosBienes() As ClsCampoTextos
            Get
                Return CampoPorNombre("Soc_Desembolso_OtrosBienes")
            End Get
        End Property
        Public ReadOnly Property Soc_FechaInicioOpSociales() As ClsCampoTextos
            Get
                Return CampoPorNombre("Soc_FechaInicioOpSociales")
            End Get
        End Property
        Public ReadOnly Property Soc_Participaciones_Numero() As ClsCampoTextos
            Get
                Return CampoPorNombre("Soc_Participaciones_Numero")
            End Get
        End Property
        Public ReadOnly Property Soc_Participaciones_NumFinal() As ClsCampoTextos
            Get
                Return CampoPorNombre("Soc_Participaciones_NumFinal")
            End Get
        End Property
        Public ReadOnly Property Soc_Participaciones_NumInicial() As ClsCampoTextos
            Get
                Return CampoPorNombre("Soc_Participaciones_NumInicial")
            End Get
        End Property
        Public ReadOnly Property Soc_SistemaAdministracion_Codigo() As ClsCampoTextos
            Get
                Return CampoPorNombre("Soc_SistemaAdministracion_Codigo")
            End Get
        End Property
        Public ReadOnly Property Soc_SistemaAdministracion_Notas() As ClsCampoTextos
            Get
                Return CampoPorNombre("Soc_SistemaAdministracion_Notas")
            End Get
        End Property
        Public ReadOnly Property Soc_SistemaAdministracion_Texto() As ClsCampoTextos
            Get
                Return CampoPorNombre("Soc_SistemaAdministracion_Texto")
            End Get
        End Property
        Public ReadOnly Property Soc_TipoAportacion_Codigo() As ClsCampoTextos
            Get
                Return CampoPorNombre("Soc_TipoAportacion_Codigo")
            End Get
        End Property
        Public ReadOnly Property Soc_TipoAportacion_Notas() As ClsCampoTextos
            Get
                Return CampoPorNombre("Soc_TipoAportacion_Notas")
            End Get
        End Property
        Public ReadOnly Property Soc_TipoAportacion_Texto() As ClsCampoTextos
            Get
                Return CampoPorNombre("Soc_TipoAportacion_Texto")
            End Get
        End Property

    End Class
    ''' <summary>
    ''' Field collection for wills, with the same pass-through overrides and name-based accessors as
    ''' the other two derived classes.
    ''' </summary>
    Public Class ClsCamposTestamentos
        Inherits ClsCamposTextos
        Public Sub New(ByVal en As ClsEnlaceNotarnet, ByVal ini As ClsIni)
            MyBase.New(en, ini)
        End Sub
        Public Overrides Property GuardarCambiosInmediatamente() As Boolean
            Get
                Return MyBase.GuardarCambiosInmediatamente
            End Get
            Set(ByVal value As Boolean)
                MyBase.GuardarCambiosInmediatamente = value
            End Set
        End Property
        Default Public Overloads Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
            Get
                Return MyBase.CampoPorNombre(strnombreCampo)
            End Get
        End Property
        Public Overloads Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
            Get
                Return MyBase.CampoPorId(id)
            End Get
        End Property
        Public Overrides ReadOnly Property NumeroCampos() As Integer
            Get
                Return MyBase.NumeroCampos
            End Get
        End Property
        Public Overrides ReadOnly Property ConstanteAsociada() As String
            Get
                ' Returns the wills type constant from a new ClsConstantesCampos instance.
                Return New ClsConstantesCampos().C_TIPOTES
            End Get
        End Property
        ''' <summary>
        ''' Enumerates the same underlying list as the base class.
        ''' </summary>
        Public Overloads Function GetEnumerator() As IEnumerator
            Return MyBase.GetEnumerator
        End Function
        ''' <summary>
        ''' Short names such as this one are looked up the same case-insensitive way, so a field
        ''' stored as hora or HORA also matches.
        ''' </summary>
        Public ReadOnly Property Hora() As ClsCampoTextos
            Get
                Return CampoPorNombre("Hora")
            End Get
        End Property
        Public ReadOnly Property DNI() As ClsCampoTextos
            Get
                Return CampoPorNombre("DNI")
            End Get
        End Property
        Public ReadOnly Property Edad() As ClsCampoTextos
            Get
                Return CampoPorNombre("Edad")
            End Get
        End Property
        Public ReadOnly Property Sexo() As ClsCampoTextos
            Get
                Return CampoPorNombre("Sexo")
            End Get
        End Property
        Public ReadOnly Property Estado() As ClsCampoTextos
            Get
                Return CampoPorNombre("Estado")
            End Get
        End Property
        Public ReadOnly Property ProvNac() As ClsCampoTextos
            Get
                Return CampoPorNombre("ProvNac")
            End Get
        End Property
        Public ReadOnly Property MuniNac() As ClsCampoTextos
            Get
                Return CampoPorNombre("MuniNac")
            End Get
        End Property
        Public ReadOnly Property Madre() As ClsCampoTextos
            Get
                Return CampoPorNombre("Madre")
            End Get
        End Property
        Public ReadOnly Property Padre() As ClsCampoTextos
            Get
                Return CampoPorNombre("Padre")
            End Get
        End Property
        Public ReadOnly Property Conyuge() As ClsCampoTextos
            Get
                Return CampoPorNombre("Conyuge")
            End Get
        End Property
        Public ReadOnly Property LugarAut() As ClsCampoTextos
            Get
                Return CampoPorNombre("LugarAut")
            End Get
        End Property
        Public ReadOnly Property ProvAut() As ClsCampoTextos
            Get
                Return CampoPorNombre("ProvAut")
            End Get
        End Property
        Public ReadOnly Property MuniAut() As ClsCampoTextos
            Get
                Return CampoPorNombre("MuniAut")
            End Get
        End Property
        Public ReadOnly Property Observaciones() As ClsCampoTextos
            Get
                Return CampoPorNombre("Observaciones")
            End Get
        End Property
        Public ReadOnly Property FechaNac() As ClsCampoTextos
            Get
                Return CampoPorNombre("FechaNac")
            End Get
        End Property
        Public ReadOnly Property FechaAut() As ClsCampoTextos
            Get
                Return CampoPorNombre("FechaAut")
            End Get
        End Property
        Public ReadOnly Property LugarNac() As ClsCampoTextos
            Get
                Return CampoPorNombre("LugarNac")
            End Get
        End Property
        Public ReadOnly Property REC() As ClsCampoTextos
            Get
                Return CampoPorNombre("REC")
            End Get
        End Property
        Public ReadOnly Property NumeroParte() As ClsCampoTextos
            Get
                Return CampoPorNombre("NumeroParte")
            End Get
        End Property

    End Class


    ''' <summary>
    ''' Raised only by the base constructor when renaming the original INI to a backup, or moving
    ''' the rebuilt file into place, fails; the message carries both paths and the inner error text.
    ''' </summary>
    Friend Class CamposException
        Inherits System.SystemException
        Sub New(ByVal strMensaje As String)
            MyBase.New(strMensaje)
        End Sub

    End Class
    ''' <summary>
    ''' Base collection: one instance per INI file, holding a ClsCampoTextos for every named entry
    ''' in the ListaCampos section.
    ''' </summary>
    Public Class ClsCamposTextos

        ''' <summary>
        ''' The INI used for saving changes; every field written after loading goes through this
        ''' object.
        ''' </summary>
        Protected _ini As ClsIni = Nothing
        ''' <summary>
        ''' Loaded fields in ascending id order; ids keep their file numbers unless a gap forced a
        ''' rewrite.
        ''' </summary>
        Protected _Campos As List(Of ClsCampoTextos) = Nothing
        ''' <summary>
        ''' When False, field changes stay in memory and are not written to the INI.
        ''' </summary>
        Private _GuardarCambiosInmediatamente As Boolean = True
        ''' <summary>
        ''' Stays True for the whole constructor so that nothing assigned during loading is written
        ''' back; set to False only at the very end.
        ''' </summary>
        Protected _Inicializando As Boolean = True
        Protected _en As ClsEnlaceNotarnet = Nothing
        ''' <summary>
        ''' Handler for the shared Cambio event, which fires for fields of every collection in the
        ''' process, not just this one.
        ''' </summary>
        Protected Sub GestorCambiosCampos(ByVal campo As ClsCampoTextos)
            ' Filters out fields owned by other collection instances, each of which has its own
            ' handler subscribed to the same shared event.
            If campo.Parent Is Me Then
                ' Both conditions must hold: saving must be switched on and loading must have
                ' finished.
                If GuardarCambiosInmediatamente And Not _Inicializando Then
                    ' Every attribute is written, not only the one that changed, so one event
                    ' rewrites the whole entry set for this id.
                    _ini.WriteEntry("ListaCampos", campo.Id, campo.Nombre)
                    _ini.WriteEntry("FormatoDefecto", campo.Id, campo.FormatoDefecto)
                    _ini.WriteEntry("Aspecto", campo.Id, campo.Aspecto)
                    _ini.WriteEntry("Visible", campo.Id, campo.Visible)
                    _ini.WriteEntry("TipoDefecto", campo.Id, campo.TipoDefecto)
                    _ini.WriteEntry("Descripcion", campo.Id, campo.Descripcion)
                    ' Values are keyed by field name rather than id, matching how the constructor
                    ' reads the Valores section.
                    _ini.WriteEntry("Valores", campo.Nombre, campo.Valor)
                    _ini.WriteEntry("CorrespondenciaAccessWord", campo.Id, campo.CorrespondenciaAccessWord)
                    _ini.WriteEntry("CorrespondenciaAccessWeb", campo.Id, campo.CorrespondenciaAccessWeb)

                End If
            End If
        End Sub
        ''' <summary>
        ''' Hidden from COM clients; simply returns the factory held by the link object passed to
        ''' the constructor.
        ''' </summary>
        <ComVisible(False)>
        Public ReadOnly Property NtnLibFactory As IVelraNo_3_0_2.ClsFactory
            Get
                Return _en.NtnLibFactory
            End Get
        End Property

        ''' <summary>
        ''' Loads the fields, repairs gaps in the numbering by rewriting the file and reloads it,
        ''' then subscribes to field changes. The loop runs at most twice in normal use: once on the
        ''' damaged file and once on the compacted copy.
        ''' </summary>
        Public Sub New(ByVal en As ClsEnlaceNotarnet, ByVal ini As ClsIni)
            _en = en
            Dim bolTieneError As Boolean = False
            ' Guards GestorCambiosCampos against saving anything while the fields are being filled
            ' in.
            _Inicializando = True
            ' Each pass rebuilds the list from scratch, so a second pass after a rewrite does not
            ' keep fields from the first.
            Do
                'No hay error, inicializamos
                _ini = ini
                _Campos = New List(Of ClsCampoTextos)
                ' The whole file is read into memory once per pass; every lookup below works on
                ' that copy, not on the disk file.
                Dim inimem As New ClsIniEnMemoria(ini.Path)
                'Leemos el número de campos máximo. Si no existe el parámetro, lo generamos
                Dim intMax As Integer = 0
                ' Reset on each pass so that a clean reload of the rewritten file ends the loop.
                bolTieneError = False
                ' Ultimo holds the highest id to scan. If it is missing or not a number, it is
                ' derived from the numeric keys actually present.
                If Not Integer.TryParse(inimem("ListaCampos", "Ultimo"), intMax) Then
                    If inimem.SecListaCamposContieneEntradas Then
                        ' Example: numeric keys 0, 1 and 5 give UltNumCampo 5 and intMax 6; the
                        ' scan then covers 0 to 6, and the empty slot 6 is tolerated because it
                        ' equals intMax.
                        intMax = inimem.UltNumCampo + 1
                        ' Written to the real INI, not the in-memory copy, so the next load finds
                        ' Ultimo directly.
                        ini.WriteEntry("ListaCampos", "Ultimo", intMax)
                    Else
                        ' A missing file or an empty ListaCampos section ends here: the collection
                        ' stays empty, but the handler is still attached below.
                        SimpleLog.Log("El archivo suministrado " & ini.Path & " no contiene información sobre el nº de campos")
                        Exit Do
                    End If

                End If

                ' The upper bound is inclusive, so ids 0 through intMax are all probed.
                For i As Integer = 0 To intMax
                    Dim nuevoCampo As New ClsCampoTextos(Me)
                    Dim strId = i.ToString
                    ' A missing id yields an empty string from the in-memory reader, which is how
                    ' gaps are detected.
                    nuevoCampo.Nombre = inimem("ListaCampos", strId)
                    ' Under Option Compare Text this comparison is case-insensitive; only a truly
                    ' empty name counts as a gap.
                    If nuevoCampo.Nombre <> "" Then
                        nuevoCampo.Id = i
                        nuevoCampo.FormatoDefecto = inimem("FormatoDefecto", strId)
                        nuevoCampo.Aspecto = inimem("Aspecto", strId)
                        nuevoCampo.Visible = inimem("Visible", strId)
                        nuevoCampo.TipoDefecto = inimem("TipoDefecto", strId)
                        nuevoCampo.Descripcion = inimem("Descripcion", strId)
                        ' A field with no Valores entry simply gets an empty value.
                        nuevoCampo.Valor = inimem("Valores", nuevoCampo.Nombre)
                        nuevoCampo.CorrespondenciaAccessWord = inimem("CorrespondenciaAccessWord", strId)
                        nuevoCampo.CorrespondenciaAccessWeb = inimem("CorrespondenciaAccessWeb", strId)
                        _Campos.Add(nuevoCampo)
                    Else
                        ' An empty slot at intMax itself is expected, since Ultimo is written as
                        ' one past the last id. Any other empty slot marks a gap. Example: ids 0,
                        ' 1, 3 with Ultimo 4 flag id 2 but not id 4.
                        If intMax <> i Then
                            If Not bolTieneError Then
                                bolTieneError = True
                            End If
                        End If
                    End If
                Next
                ' Releases the in-memory copy before the file may be renamed and replaced.
                inimem = Nothing

                ' Gap repair: writes every loaded field with consecutive ids to a sibling file,
                ' backs up the original and puts the new file in its place.
                If bolTieneError Then

                    ' If every probed slot was empty, there is nothing to write. The constructor
                    ' returns here, before the handler is attached and with _Inicializando still
                    ' True, so later field changes are not saved.
                    If _Campos.Count = 0 Then Exit Sub
                    Dim i As Integer = 0
                    ' The rebuilt file is written next to the original with a .new suffix.
                    Dim strNewFile As String = _ini.Path & ".new"
                    Dim inicampos2 As New ClsIni(strNewFile)
                    For Each c As ClsCampoTextos In _Campos
                        ' Ids are renumbered from the loop counter, so three surviving fields
                        ' become 0, 1 and 2 whatever their old numbers were.
                        inicampos2.WriteEntry("ListaCampos", i, c.Nombre)
                        inicampos2.WriteEntry("FormatoDefecto", i, c.FormatoDefecto)
                        inicampos2.WriteEntry("Aspecto", i, c.Aspecto)
                        inicampos2.WriteEntry("Visible", i, c.Visible)
                        inicampos2.WriteEntry("TipoDefecto", i, c.TipoDefecto)
                        inicampos2.WriteEntry("Descripcion", i, c.Descripcion)
                        ' Values stay keyed by name, so renumbering does not move them.
                        inicampos2.WriteEntry("Valores", c.Nombre, c.Valor)
                        inicampos2.WriteEntry("CorrespondenciaAccessWord", i, c.CorrespondenciaAccessWord)
                        inicampos2.WriteEntry("CorrespondenciaAccessWeb", i, c.CorrespondenciaAccessWeb)
                        i += 1
                    Next
                    ' After the loop, i equals the field count. Example: three fields give Ultimo
                    ' 3, so on reload slot 3 is empty but equals intMax and raises no gap.
                    inicampos2.WriteEntry("ListaCampos", "Ultimo", i)
                    Dim j As Integer = 0
                    ' Looks for a free backup name: first .bak, then .1.bak, .2.bak and so on, so
                    ' earlier backups are never overwritten.
                    Dim strBck As String = _ini.Path & ".bak"
                    While (File.Exists(strBck))
                        j += 1
                        strBck = _ini.Path & "." & j & ".bak"
                    End While
                    Try
                        ' The original is moved aside first, which frees its path for the rebuilt
                        ' file.
                        System.IO.File.Move(_ini.Path, strBck)
                    Catch ex As Exception
                        Throw New CamposException("Error renombrando " & _ini.Path & " como " & strBck & ": " & ex.Message)

                    End Try
                    Try
                        ' Once this succeeds, the loop condition sends control back to reread the
                        ' compacted file under the original path.
                        System.IO.File.Move(strNewFile, _ini.Path)
                    Catch ex As Exception
                        Throw New CamposException("Error sustituyendo el archivo ini " & _ini.Path & ": " & ex.Message)
                    End Try


                End If
            Loop While bolTieneError
            ' AddHandler on the class name subscribes to a Shared event, so this instance receives
            ' changes from every field object and relies on the Parent check to ignore other
            ' collections' fields.
            AddHandler ClsCampoTextos.Cambio, AddressOf GestorCambiosCampos

            ' From here on, changes pass the guard in GestorCambiosCampos and are written
            ' immediately, provided saving is switched on.
            _Inicializando = False

        End Sub
        ''' <summary>
        ''' Overridable so that derived classes can intercept the switch; the shown ones only
        ''' forward to this backing field.
        ''' </summary>
        Public Overridable Property GuardarCambiosInmediatamente() As Boolean
            Get
                Return _GuardarCambiosInmediatamente
            End Get
            Set(ByVal value As Boolean)
                _GuardarCambiosInmediatamente = value
            End Set
        End Property
        ''' <summary>
        ''' Linear search in list order that compares names trimmed and lower-cased, returning the
        ''' first match or Nothing. A Nothing argument throws, because ToLower is called on it.
        ''' </summary>
        Default Public Overridable ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
            Get
                For Each camp In _Campos
                    If camp.Nombre.ToLower.Trim = strnombreCampo.ToLower.Trim Then
                        Return camp
                    End If
                Next
                Return Nothing
            End Get
        End Property
        ''' <summary>
        ''' Matches the id assigned while loading, which after a gap repair is the renumbered one.
        ''' Returns Nothing when no field has that id.
        ''' </summary>
        Public Overridable ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
            Get
                For Each camp In _Campos
                    If camp.Id = id Then
                        Return camp
                    End If
                Next
                Return Nothing
            End Get
        End Property
        ''' <summary>
        ''' Counts loaded fields, not the highest id; the two differ only if gaps remain, which the
        ''' constructor removes.
        ''' </summary>
        Public Overridable ReadOnly Property NumeroCampos() As Integer
            Get
                Return _Campos.Count
            End Get
        End Property
        ''' <summary>
        ''' Base type has no associated constant; each derived class returns its own.
        ''' </summary>
        Public Overridable ReadOnly Property ConstanteAsociada As String
            Get
                Return ""
            End Get
        End Property

        ''' <summary>
        ''' Exposes the list enumerator directly, so the list must not be modified while a For Each
        ''' over it is running.
        ''' </summary>
        Public Overloads Function GetEnumerator() As IEnumerator
            Return _Campos.GetEnumerator
        End Function
        ''' <summary>
        ''' Minimal INI parser used only during loading. It keeps every section and entry in order
        ''' and also records whether ListaCampos has numeric keys, and the largest one.
        ''' </summary>
        <ComVisible(False)> _
        Private Class ClsIniEnMemoria

            ''' <summary>
            ''' True as soon as one integer key is seen in ListaCampos; non-numeric keys such as
            ''' Ultimo do not set it.
            ''' </summary>
            Public SecListaCamposContieneEntradas As Boolean = False
            ''' <summary>
            ''' Largest integer key in ListaCampos; only meaningful when the flag above is True.
            ''' </summary>
            Public UltNumCampo As Integer = 0
            ''' <summary>
            ''' Sections in file order; a repeated section name produces a second entry here rather
            ''' than being merged.
            ''' </summary>
            Private Secciones As List(Of ClsSeccionIni) = New List(Of ClsSeccionIni)()

            ''' <summary>
            ''' Searches every section whose name matches, returning the first matching entry. Names
            ''' are compared in lower case, and an empty string is returned when nothing matches.
            ''' </summary>
            Default Public ReadOnly Property ValorEntrada(strNombreSeccion As String, strNombreEntrada As String) As String
                Get
                    For Each sec In Secciones
                        If sec.NombreSeccion.ToLower() = strNombreSeccion.ToLower() Then
                            For Each e In sec.Entradas
                                If e.NombreEntrada.ToLower() = strNombreEntrada.ToLower Then
                                    Return e.ValorEntrada
                                End If
                            Next
                        End If
                    Next
                    ' Missing section, missing key and missing file all look the same to callers:
                    ' an empty string.
                    Return ""
                End Get
            End Property
            ''' <summary>
            ''' Reads the whole file line by line; a missing file leaves the object with no sections
            ''' and no ListaCampos flag.
            ''' </summary>
            Public Sub New(strPathIni As String)
                If File.Exists(strPathIni) Then
                    ' Uses the system default ANSI encoding, so the file is expected in that code
                    ' page rather than UTF-8.
                    Dim reader As New StreamReader(strPathIni, System.Text.Encoding.Default)
                    Dim SeccionActual As ClsSeccionIni = Nothing
                    While Not reader.EndOfStream
                        ' Each line is trimmed before classification, so indented headers and
                        ' entries are still recognised.
                        Dim l = reader.ReadLine.Trim
                        ' Blank lines and lines starting with a semicolon are treated as comments
                        ' and skipped.
                        If l <> "" AndAlso Not l.StartsWith(";") Then
                            ' A header needs both brackets; the name between them is kept as
                            ' written, without further trimming.
                            If l.StartsWith("[") And l.EndsWith("]") Then 'Nueva sección
                                ' Strips the first and last characters. Example: [ListaCampos]
                                ' yields ListaCampos.
                                Dim NewSec As New ClsSeccionIni(l.Substring(1, l.Length - 2))
                                Secciones.Add(NewSec)
                                SeccionActual = NewSec
                            ElseIf l.Contains("=") Then 'Entrada
                                ' Splits at the first equals sign only, so a value may itself
                                ' contain equals signs; key and value are not trimmed around it.
                                Dim posicion = l.IndexOf("=")
                                Dim clave = l.Substring(0, posicion)
                                Dim valor = l.Substring(posicion + 1)
                                Dim nuevaEntrada As New ClsSeccionIni.ClsEntrada(clave, valor)
                                ' The entry is attached to the most recent header, so the code
                                ' expects a section header before the first key=value line.
                                SeccionActual.Entradas.Add(nuevaEntrada)
                                ' Only the ListaCampos section feeds the field-number tracking
                                ' used when Ultimo is missing.
                                If SeccionActual.NombreSeccion.ToLower = "listacampos" Then
                                    Dim numCampo As Integer = 0
                                    ' Integer keys only. Example: keys 0, 4, 2 and Ultimo leave
                                    ' UltNumCampo at 4 with the flag set.
                                    If Integer.TryParse(clave, numCampo) Then
                                        'Si todavía no tenemos el último número de campo
                                        'inicializamos con el valor actual.
                                        If Not SecListaCamposContieneEntradas Then
                                            SecListaCamposContieneEntradas = True
                                            UltNumCampo = numCampo
                                        Else

                                            'Si lo tenemos (SecListaCamposContieneEntradas=true)
                                            'Vemos si este número de campo es mayor que el actual
                                            If numCampo > UltNumCampo Then
                                                UltNumCampo = numCampo
                                            End If

                                        End If

                                    End If
                                End If

                            End If
                        End If
                    End While
                    ' The reader is closed only on normal completion; an exception while parsing
                    ' leaves this close step unreached.
                    reader.Close()
                    reader = Nothing
                End If

            End Sub
            ''' <summary>
            ''' One parsed section: its name as it appeared between the brackets, plus its entries
            ''' in file order.
            ''' </summary>
            Public Class ClsSeccionIni
                Public NombreSeccion As String
                Public Entradas As List(Of ClsEntrada) = New List(Of ClsEntrada)()
                ''' <summary>
                ''' One key=value pair, stored exactly as split from the line.
                ''' </summary>
                Public Class ClsEntrada
                    Public NombreEntrada As String = ""
                    Public ValorEntrada As String = ""
                    Public Sub New(strNombreEntrada As String, strValorEntrada As String)
                        NombreEntrada = strNombreEntrada
                        ValorEntrada = strValorEntrada
                    End Sub
                End Class

                ''' <summary>
                ''' The entry list starts empty; the reader fills it as following lines are parsed.
                ''' </summary>
                Public Sub New(ByVal strNombreSeccion As String)
                    NombreSeccion = strNombreSeccion
                End Sub
            End Class
        End Class

    End Class

End Namespace
