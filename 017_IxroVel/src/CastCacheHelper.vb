Imports PelleVan
''' <summary>
''' Keeps one wrapper of this version per source settings object. All maps are Shared, so one set
''' exists per application domain and every caller gets the same wrappers. Entries are never removed
''' here, so each source object and its wrapper stay referenced for as long as the domain lives.
''' </summary>
Friend Class CastCacheHelper
    ''' <summary>
    ''' Keys use the default equality comparer of the source type. Unless that type overrides Equals
    ''' and GetHashCode, this means object identity, so two source objects with the same contents
    ''' get two separate wrappers.
    ''' </summary>
    Private Shared _ClsConInfo As New Generic.Dictionary(Of PelleVan.ClsConInfo, ConInfo)()
    ''' <summary>
    ''' Each field in this class backs exactly one CastCache overload below, and each overload reads
    ''' and writes only its own field, so a change to one map alters the results of that single
    ''' overload and no other.
    ''' </summary>
    Private Shared _ClsContadoresImpresion As New Generic.Dictionary(Of PelleVan.ClsContadoresImpresion, ContadoresImpresion)()

#Region "Archivos asociados a Notarnet"
    ''' <summary>
    ''' The maps are created empty by the class's shared initialization, which runs before any
    ''' member is first used; a wrapper for a source exists only once its overload has been called
    ''' with that source.
    ''' </summary>
    Private Shared _ClsCV As New Generic.Dictionary(Of PelleVan.ClsCV, CV)()
    ''' <summary>
    ''' Like every map here, this dictionary starts with no set capacity and grows by resizing as
    ''' new source objects are added; lookup time stays roughly constant as entries are added.
    ''' </summary>
    Private Shared _ClsImagenes As New Generic.Dictionary(Of PelleVan.ClsImagenes, Imagenes)()
    ''' <summary>
    ''' Holds the import and export object wrappers; the enumeration for its document types, at the
    ''' end of this class, is converted by number and is not cached here.
    ''' </summary>
    Private Shared _ClsImpExp As New Generic.Dictionary(Of PelleVan.ClsImpExp, ImpExp)()
    Private Shared _ClsIndiceUnico As New Generic.Dictionary(Of PelleVan.ClsIndiceUnico, IndiceUnico)()
    ''' <summary>
    ''' The key type is ClsOtrosELorvivex while the field and its wrapper are named OtrosENotarnet,
    ''' so searching for the source type's name finds the overload below but not this field.
    ''' </summary>
    Private Shared _ClsOtrosENotarnet As New Generic.Dictionary(Of PelleVan.ClsOtrosELorvivex, OtrosENotarnet)()
    Private Shared _ClsOVC As New Generic.Dictionary(Of PelleVan.ClsOVC, OVC)()
    Private Shared _ClsArchivos As New Generic.Dictionary(Of PelleVan.ClsArchivos, Archivos)()
#End Region


    ''' <summary>
    ''' These folder maps sit outside the region above only for layout; regions do not change how
    ''' the maps are created or used.
    ''' </summary>
    Private Shared _ClsCarpetasENotarnet As New Generic.Dictionary(Of PelleVan.ClsCarpetasENotarnet, CarpetasENotarnet)()
    Private Shared _ClsCarpetasDocUni As New Generic.Dictionary(Of PelleVan.ClsCarpetasDocUni, CarpetasDocUni)()
    Private Shared _ClsCarpetasInstalar As New Generic.Dictionary(Of PelleVan.ClsCarpetasInstalar, CarpetasInstalar)()
    Private Shared _ClsCarpetasModelos As New Generic.Dictionary(Of PelleVan.ClsCarpetasModelos, CarpetasModelos)()
    Private Shared _ClsCarpetasParrafos As New Generic.Dictionary(Of PelleVan.ClsCarpetasParrafos, CarpetasParrafos)()
    Private Shared _ClsActiveX As New Generic.Dictionary(Of PelleVan.ClsActiveX, ActiveX)()
    ''' <summary>
    ''' Holds single printers only. The array overload never reads or writes this map, so one source
    ''' printer can have a wrapper here and a separate wrapper inside every wrapped array that
    ''' contains it.
    ''' </summary>
    Private Shared _ClsImpresora As New Generic.Dictionary(Of PelleVan.ClsImpresora, Impresora)()
    ''' <summary>
    ''' Keyed by the array instance, not by its contents. A second array holding the same printers
    ''' gets its own wrapper array.
    ''' </summary>
    Private Shared _ClsImpresorasArray As New Generic.Dictionary(Of PelleVan.ClsImpresora(), Impresora())()
    Private Shared _ClsSeccionOtros As New Generic.Dictionary(Of PelleVan.ClsSeccionOtros, SeccionOtros)()

#Region "Configuracion específica para Compraventas"
    ''' <summary>
    ''' The Textos namespace only separates the source types; the wrapper types stored as values
    ''' carry no such prefix, and the caching rules are the same as for the other maps.
    ''' </summary>
    Private Shared _ClsCamposCompraVentas As New Generic.Dictionary(Of PelleVan.Textos.ClsCamposCompraVentas, CamposCompraVentas)()
#End Region 'Configuracion específica para Compraventas

    ''' <summary>
    ''' Keyed by the ClsImpresoras object, a different type from the printer arrays above, so a
    ''' wrapper stored here has no connection to entries in the array map or in the single-printer
    ''' map.
    ''' </summary>
    Private Shared _ClsImpresoras As New Generic.Dictionary(Of PelleVan.ClsImpresoras, Impresoras)()
    ''' <summary>
    ''' This map and the Textos map _ClsCamposNotaria further down use different key types, so a
    ''' ClsNotaria source is never found in the other map.
    ''' </summary>
    Private Shared _ClsNotaria As New Generic.Dictionary(Of PelleVan.ClsNotaria, Notaria)()
    Private Shared _ClsNotarios As New Generic.Dictionary(Of PelleVan.ClsNotarios, Notarios)()
    Private Shared _ClsCarpetasIndiceUnico As New Generic.Dictionary(Of PelleVan.ClsCarpetasIndiceUnico, CarpetasIndiceUnico)()
    Private Shared _ClsConstantesCampos As New Generic.Dictionary(Of PelleVan.ClsConstantesCampos, ConstantesCampos)()
    ''' <summary>
    ''' All maps from here to the end follow the single-object rules, except the array map just
    ''' below.
    ''' </summary>
    Private Shared _ClsCampos As New Generic.Dictionary(Of PelleVan.Textos.ClsCampos, Campos)()
    ''' <summary>
    ''' Keyed by the array instance, like the printer arrays. It is separate from the single-object
    ''' map below, so wrapping an array never fills or reads that map.
    ''' </summary>
    Private Shared _ClsCamposTextosArray As New Generic.Dictionary(Of PelleVan.Textos.ClsCamposTextos(), CamposTextos())()
    ''' <summary>
    ''' Filled only by the single-object overload, so calling it for a source that was already
    ''' wrapped inside an array still builds a fresh wrapper on that first single call.
    ''' </summary>
    Private Shared _ClsCamposTextos As New Generic.Dictionary(Of PelleVan.Textos.ClsCamposTextos, CamposTextos)()
    ''' <summary>
    ''' ClsCampoTextos and ClsCamposTextos differ by one letter but are separate key types with
    ''' separate maps and overloads, so an entry for one is never found through the other.
    ''' </summary>
    Private Shared _ClsCampoTextos As New Generic.Dictionary(Of PelleVan.Textos.ClsCampoTextos, CampoTextos)()
    Private Shared _ClsCamposDecHer As New Generic.Dictionary(Of PelleVan.Textos.ClsCamposDecHer, CamposDecHer)()
    Private Shared _ClsCamposEscrituras As New Generic.Dictionary(Of PelleVan.Textos.ClsCamposEscrituras, CamposEscrituras)()
    Private Shared _ClsCamposLegitimaciones As New Generic.Dictionary(Of PelleVan.Textos.ClsCamposLegitimaciones, CamposLegitimaciones)()
    Private Shared _ClsCamposM198 As New Generic.Dictionary(Of PelleVan.Textos.ClsCamposM198, CamposM198)()
    Private Shared _ClsCamposNotaria As New Generic.Dictionary(Of PelleVan.Textos.ClsCamposNotaria, CamposNotaria)()
    Private Shared _ClsCamposObjetos As New Generic.Dictionary(Of PelleVan.Textos.ClsCamposObjetos, CamposObjetos)()
    Private Shared _ClsCamposOperaciones As New Generic.Dictionary(Of PelleVan.Textos.ClsCamposOperaciones, CamposOperaciones)()
    Private Shared _ClsCamposOtorgantes As New Generic.Dictionary(Of PelleVan.Textos.ClsCamposOtorgantes, CamposOtorgantes)()
    Private Shared _ClsCamposPrestamo As New Generic.Dictionary(Of PelleVan.Textos.ClsCamposPrestamo, CamposPrestamo)()
    Private Shared _ClsCamposRepresentantes As New Generic.Dictionary(Of PelleVan.Textos.ClsCamposRepresentantes, CamposRepresentantes)()
    Private Shared _ClsCamposSociedades As New Generic.Dictionary(Of PelleVan.Textos.ClsCamposSociedades, CamposSociedades)()
    Private Shared _ClsCamposTestamentos As New Generic.Dictionary(Of PelleVan.Textos.ClsCamposTestamentos, CamposTestamentos)()
    ''' <summary>
    ''' The directory manager and its entry type are kept in two separate maps; nothing in this
    ''' class connects a manager's wrapper to wrappers of its entries.
    ''' </summary>
    Private Shared _ClsAdministradorDirectorios As New Generic.Dictionary(Of PelleVan.ClsAdministradorDirectorios, AdministradorDirectorios)()
    Private Shared _ClsAdministradorDirectorios_Entrada As New Generic.Dictionary(Of PelleVan.ClsAdministradorDirectorios_Entrada, AdministradorDirectorios_Entrada)()
    Private Shared _ClsVerificaciones As New Generic.Dictionary(Of PelleVan.ClsVerificaciones, Verificaciones)()
    ''' <summary>
    ''' The date and currency format maps are independent of each other; each keeps one wrapper per
    ''' format source object in its own map.
    ''' </summary>
    Private Shared _ClsFormatoFecha As New Generic.Dictionary(Of PelleVan.ClsFormatoFecha, FormatoFecha)()
    Private Shared _ClsFormatoMoneda As New Generic.Dictionary(Of PelleVan.ClsFormatoMoneda, FormatoMoneda)()
    Private Shared _ClsListaStrings As New Generic.Dictionary(Of PelleVan.ClsListaStrings, ListaStrings)()
    Private Shared _ClsMensajes As New Generic.Dictionary(Of PelleVan.ClsMensajes, Mensajes)()
    Private Shared _ClsUltimoValorUsado As New Generic.Dictionary(Of PelleVan.ClsUltimoValorUsado, UltimoValorUsado)()
    Private Shared _ClsArchivosPolizas As New Generic.Dictionary(Of PelleVan.ClsArchivosPolizas, ArchivosPolizas)()
    Private Shared _ClsCarpetasPolizas As New Generic.Dictionary(Of PelleVan.ClsCarpetasPolizas, CarpetasPolizas)()
    Private Shared _ClsDatosPoliza As New Generic.Dictionary(Of PelleVan.ClsDatosPoliza, DatosPoliza)()
    Private Shared _ClsOtrosPolizas As New Generic.Dictionary(Of PelleVan.ClsOtrosPolizas, OtrosPolizas)()
    Private Shared _ClsDatosTestimonio As New Generic.Dictionary(Of PelleVan.ClsDatosTestimonio, DatosTestimonio)()
    Private Shared _ClsArchivosIdentidad As New Generic.Dictionary(Of PelleVan.ClsArchivosIdentidad, ArchivosIdentidad)()
    Private Shared _ClsCarpetasIdentidad As New Generic.Dictionary(Of PelleVan.ClsCarpetasIdentidad, CarpetasIdentidad)()
    Private Shared _ClsOtrosIdentidad As New Generic.Dictionary(Of PelleVan.ClsOtrosIdentidad, OtrosIdentidad)()
    ''' <summary>
    ''' These two fields and their source types both lack the Cls prefix used elsewhere, so a search
    ''' for Cls names misses them.
    ''' </summary>
    Private Shared _CarpetasSegundasCopias As New Generic.Dictionary(Of PelleVan.CarpetasSegundasCopias, CarpetasSegundasCopias)()
    Private Shared _ArchivosSegundasCopias As New Generic.Dictionary(Of PelleVan.ArchivosSegundasCopias, ArchivosSegundasCopias)()
    ''' <summary>
    ''' The general Ini map and the two maps below are separate; wrapping one kind of ini source
    ''' never creates or reuses a wrapper of another kind.
    ''' </summary>
    Private Shared _ClsIni As New Generic.Dictionary(Of PelleVan.ClsIni, Ini)()
    ''' <summary>
    ''' Keyed by ClsLorvivexIni but named for the NotarnetIni wrapper, as with the OtrosENotarnet
    ''' map above.
    ''' </summary>
    Private Shared _ClsNotarnetIni As New Generic.Dictionary(Of PelleVan.ClsLorvivexIni, NotarnetIni)()
    ''' <summary>
    ''' Named without the leading Cls even though its key type, ClsInisNotarnet, has it.
    ''' </summary>
    Private Shared _InisNotarnet As New Generic.Dictionary(Of PelleVan.ClsInisNotarnet, InisNotarnet)()

    ''' <summary>
    ''' Every single-object overload below follows this pattern. Dictionary is not synchronized, and
    ''' the check and the Add are two separate steps. Callers on several threads must therefore
    ''' share one lock, or one source can end up with two wrappers built and Add can throw.
    ''' </summary>
    Public Shared Function CastCache(ByVal value As PelleVan.ClsConInfo) As ConInfo
        ' Passing Nothing throws ArgumentNullException from ContainsKey; Nothing is never passed
        ' through as Nothing.
        If Not _ClsConInfo.ContainsKey(value) Then
            ' The wrapper constructor runs only on the first request for a given source object.
            _ClsConInfo.Add(value, New ConInfo(value))
        End If

        ' Later requests return this stored instance, so any state held by the wrapper is shared
        ' by all callers.
        Return _ClsConInfo.Item(value)
    End Function
    ''' <summary>
    ''' If the wrapper constructor throws here or in any overload, the exception leaves before Add
    ''' runs, so nothing is stored and the next call with the same source tries the constructor
    ''' again.
    ''' </summary>
    Public Shared Function CastCache(ByVal value As PelleVan.ClsContadoresImpresion) As ContadoresImpresion
        ' With a key type that keeps the default GetHashCode, the hash is tied to the object
        ' itself, so changing the source's properties after caching does not stop later lookups
        ' from finding its wrapper.
        If Not _ClsContadoresImpresion.ContainsKey(value) Then
            _ClsContadoresImpresion.Add(value, New ContadoresImpresion(value))
        End If

        ' A cache hit costs two lookups, ContainsKey then Item; a miss costs three, adding the
        ' Add. On the miss path Item returns the instance that Add just stored.
        Return _ClsContadoresImpresion.Item(value)
    End Function
    ''' <summary>
    ''' Two calls with the same source return the same reference, so comparing the results with Is
    ''' tells whether both calls were given the same key.
    ''' </summary>
    Public Shared Function CastCache(ByVal value As PelleVan.ClsCV) As CV
        If Not _ClsCV.ContainsKey(value) Then
            _ClsCV.Add(value, New CV(value))
        End If

        ' Item would throw KeyNotFoundException only if the key vanished between the check and
        ' this line, which cannot happen on one thread since nothing here removes entries.
        Return _ClsCV.Item(value)
    End Function
    ''' <summary>
    ''' The overload is picked from the argument's declared type; as none of them takes Object, an
    ''' Object-typed argument must be cast to the source type first when Option Strict is On.
    ''' </summary>
    Public Shared Function CastCache(ByVal value As PelleVan.ClsImagenes) As Imagenes
        If Not _ClsImagenes.ContainsKey(value) Then
            _ClsImagenes.Add(value, New Imagenes(value))
        End If

        Return _ClsImagenes.Item(value)
    End Function
    Public Shared Function CastCache(ByVal value As PelleVan.ClsImpExp) As ImpExp
        ' Add is reached only when ContainsKey returned False, so on a single thread it cannot hit
        ' the duplicate-key exception that Add raises for an existing key.
        If Not _ClsImpExp.ContainsKey(value) Then
            _ClsImpExp.Add(value, New ImpExp(value))
        End If

        Return _ClsImpExp.Item(value)
    End Function
    ''' <summary>
    ''' This map and the folder map for CarpetasIndiceUnico further down are unrelated; each source
    ''' type gets its own wrapper type and map.
    ''' </summary>
    Public Shared Function CastCache(ByVal value As PelleVan.ClsIndiceUnico) As IndiceUnico
        If Not _ClsIndiceUnico.ContainsKey(value) Then
            _ClsIndiceUnico.Add(value, New IndiceUnico(value))
        End If

        ' Returns the stored wrapper; callers that keep this reference and callers that ask again
        ' later hold the same object for the life of the domain.
        Return _ClsIndiceUnico.Item(value)
    End Function
    Public Shared Function CastCache(ByVal value As PelleVan.ClsOtrosELorvivex) As OtrosENotarnet
        ' Once an entry exists it is never replaced, because this branch is the only write and it
        ' runs only for a missing key.
        If Not _ClsOtrosENotarnet.ContainsKey(value) Then
            _ClsOtrosENotarnet.Add(value, New OtrosENotarnet(value))
        End If

        Return _ClsOtrosENotarnet.Item(value)
    End Function
    Public Shared Function CastCache(ByVal value As PelleVan.ClsOVC) As OVC
        If Not _ClsOVC.ContainsKey(value) Then
            _ClsOVC.Add(value, New OVC(value))
        End If

        ' Ending both the hit and the miss path with one Item lookup keeps a single return, at the
        ' cost of one extra lookup on a miss.
        Return _ClsOVC.Item(value)
    End Function
    Public Shared Function CastCache(ByVal value As PelleVan.ClsArchivos) As Archivos
        If Not _ClsArchivos.ContainsKey(value) Then
            _ClsArchivos.Add(value, New Archivos(value))
        End If

        ' An entry is created per distinct source, so the map grows by one for each new
        ' ClsArchivos object passed in and never shrinks.
        Return _ClsArchivos.Item(value)
    End Function

    ''' <summary>
    ''' Folder wrappers are cached per folder settings object, one map per folder type, with no
    ''' sharing across the folder maps.
    ''' </summary>
    Public Shared Function CastCache(ByVal value As PelleVan.ClsCarpetasENotarnet) As CarpetasENotarnet
        If Not _ClsCarpetasENotarnet.ContainsKey(value) Then
            _ClsCarpetasENotarnet.Add(value, New CarpetasENotarnet(value))
        End If

        Return _ClsCarpetasENotarnet.Item(value)
    End Function

    Public Shared Function CastCache(ByVal value As PelleVan.ClsCarpetasDocUni) As CarpetasDocUni
        If Not _ClsCarpetasDocUni.ContainsKey(value) Then
            _ClsCarpetasDocUni.Add(value, New CarpetasDocUni(value))
        End If

        Return _ClsCarpetasDocUni.Item(value)
    End Function

    Public Shared Function CastCache(ByVal value As PelleVan.ClsCarpetasInstalar) As CarpetasInstalar
        If Not _ClsCarpetasInstalar.ContainsKey(value) Then
            _ClsCarpetasInstalar.Add(value, New CarpetasInstalar(value))
        End If

        Return _ClsCarpetasInstalar.Item(value)
    End Function
    Public Shared Function CastCache(ByVal value As PelleVan.ClsCarpetasModelos) As CarpetasModelos
        If Not _ClsCarpetasModelos.ContainsKey(value) Then
            _ClsCarpetasModelos.Add(value, New CarpetasModelos(value))
        End If

        Return _ClsCarpetasModelos.Item(value)
    End Function

    Public Shared Function CastCache(ByVal value As PelleVan.ClsCarpetasParrafos) As CarpetasParrafos
        If Not _ClsCarpetasParrafos.ContainsKey(value) Then
            _ClsCarpetasParrafos.Add(value, New CarpetasParrafos(value))
        End If

        Return _ClsCarpetasParrafos.Item(value)
    End Function

    Public Shared Function CastCache(ByVal value As PelleVan.ClsActiveX) As ActiveX
        If Not _ClsActiveX.ContainsKey(value) Then
            _ClsActiveX.Add(value, New ActiveX(value))
        End If

        Return _ClsActiveX.Item(value)
    End Function

    ''' <exclude />
    Public Shared Function CastCache(ByVal value As PelleVan.Textos.ClsCampos) As Campos
        ' This method adds nothing to the field-text maps; a ClsCampos source is stored only in
        ' its own map.
        If Not _ClsCampos.ContainsKey(value) Then
            _ClsCampos.Add(value, New Campos(value))
        End If

        Return _ClsCampos.Item(value)
    End Function
    ''' <exclude />
    Public Shared Function CastCache(ByVal value As PelleVan.Textos.ClsCamposTextos()) As CamposTextos()
        ' The wrapper array is built once per source array. Elements assigned into the source
        ' array later are not seen, because the key stays the same and the stored result is
        ' returned. An empty array yields an empty wrapper array, which is cached the same way.
        If Not _ClsCamposTextosArray.ContainsKey(value) Then
            ' Wrappers are gathered in a list and copied out by ToArray, so the stored array has
            ' exactly value.Length slots, one per source index.
            Dim arr As New Generic.List(Of CamposTextos)
            ' Each element is wrapped with New, not through the single-object cache. So the
            ' wrapper at index i is a different instance from what CastCache(value(i)) returns.
            ' Order is kept: a three-element source gives three wrappers at indexes 0, 1 and 2.
            For i As Integer = 0 To value.Length - 1
                ' Each pass runs the wrapper constructor once, so a source of n elements runs n
                ' constructors on the first call and none on later calls for the same array.
                arr.Add(New CamposTextos(value(i)))
            Next
            ' This stored array is the one returned to every caller, so writing into it changes
            ' what later callers receive.
            _ClsCamposTextosArray.Add(value, arr.ToArray)
        End If

        Return _ClsCamposTextosArray.Item(value)
    End Function

    ''' <summary>
    ''' Wrapping this same source through the array overload earlier leaves this map untouched, so
    ''' the wrapper returned here is never an element of a cached wrapper array.
    ''' </summary>
    Public Shared Function CastCache(ByVal value As PelleVan.Textos.ClsCamposTextos) As CamposTextos
        If Not _ClsCamposTextos.ContainsKey(value) Then
            _ClsCamposTextos.Add(value, New CamposTextos(value))
        End If

        Return _ClsCamposTextos.Item(value)
    End Function
    Public Shared Function CastCache(ByVal value As PelleVan.Textos.ClsCampoTextos) As CampoTextos
        If Not _ClsCampoTextos.ContainsKey(value) Then
            _ClsCampoTextos.Add(value, New CampoTextos(value))
        End If

        ' As with the other single-object overloads, the first wrapper built for a ClsCampoTextos
        ' source is the instance every later caller sees for it.
        Return _ClsCampoTextos.Item(value)
    End Function

    Public Shared Function CastCache(ByVal value As PelleVan.ClsImpresora) As Impresora
        If Not _ClsImpresora.ContainsKey(value) Then
            _ClsImpresora.Add(value, New Impresora(value))
        End If

        Return _ClsImpresora.Item(value)
    End Function

    Public Shared Function CastCache(ByVal value As PelleVan.ClsImpresora()) As Impresora()
        ' Same rules as the field-text arrays: built once per array instance, and changes made
        ' later to the source array are not seen.
        If Not _ClsImpresorasArray.ContainsKey(value) Then
            ' If any element's constructor throws, the list is dropped and nothing is added to the
            ' map, so a later call rebuilds the whole array starting from index 0.
            Dim arr As New Generic.List(Of Impresora)
            ' For an empty array the range 0 To -1 holds no values, so the body never runs and
            ' ToArray returns a zero-length array, which is then stored like any other.
            For i As Integer = 0 To value.Length - 1
                ' Not taken from the single-printer cache, so this wrapper is a different instance
                ' from CastCache(value(i)) for the same printer.
                arr.Add(New Impresora(value(i)))
            Next
            ' Shared by all callers; writing into the returned array changes it for everyone.
            _ClsImpresorasArray.Add(value, arr.ToArray)
        End If

        Return _ClsImpresorasArray.Item(value)
    End Function

    ''' <summary>
    ''' The collection object is wrapped as one unit; this method does not go through the
    ''' single-printer or array overloads.
    ''' </summary>
    Public Shared Function CastCache(ByVal value As PelleVan.ClsImpresoras) As Impresoras
        If Not _ClsImpresoras.ContainsKey(value) Then
            _ClsImpresoras.Add(value, New Impresoras(value))
        End If

        Return _ClsImpresoras.Item(value)
    End Function

    Public Shared Function CastCache(ByVal value As PelleVan.ClsSeccionOtros) As SeccionOtros
        If Not _ClsSeccionOtros.ContainsKey(value) Then
            _ClsSeccionOtros.Add(value, New SeccionOtros(value))
        End If

        Return _ClsSeccionOtros.Item(value)
    End Function


#Region "Configuracion específica para Compraventas"
    ''' <summary>
    ''' Kept in its own region only for layout; it behaves like every other single-object overload.
    ''' </summary>
    Public Shared Function CastCache(ByVal value As PelleVan.Textos.ClsCamposCompraVentas) As CamposCompraVentas
        If Not _ClsCamposCompraVentas.ContainsKey(value) Then
            _ClsCamposCompraVentas.Add(value, New CamposCompraVentas(value))
        End If

        Return _ClsCamposCompraVentas.Item(value)
    End Function
#End Region

    Public Shared Function CastCache(ByVal value As PelleVan.ClsNotaria) As Notaria
        If Not _ClsNotaria.ContainsKey(value) Then
            _ClsNotaria.Add(value, New Notaria(value))
        End If

        Return _ClsNotaria.Item(value)
    End Function
    Public Shared Function CastCache(ByVal value As PelleVan.ClsNotarios) As Notarios
        If Not _ClsNotarios.ContainsKey(value) Then
            _ClsNotarios.Add(value, New Notarios(value))
        End If

        Return _ClsNotarios.Item(value)
    End Function
    Public Shared Function CastCache(ByVal value As PelleVan.ClsDatosPoliza) As DatosPoliza
        If Not _ClsDatosPoliza.ContainsKey(value) Then
            _ClsDatosPoliza.Add(value, New DatosPoliza(value))
        End If

        Return _ClsDatosPoliza.Item(value)
    End Function
    ''' <summary>
    ''' The parameter is spelled Value here and in a few overloads below; Visual Basic names are
    ''' case-insensitive, so it is the same as value elsewhere.
    ''' </summary>
    Public Shared Function CastCache(ByVal Value As PelleVan.ClsOtrosPolizas) As OtrosPolizas
        If Not _ClsOtrosPolizas.ContainsKey(Value) Then
            _ClsOtrosPolizas.Add(Value, New OtrosPolizas(Value))
        End If

        Return _ClsOtrosPolizas.Item(Value)
    End Function
    Public Shared Function CastCache(ByVal Value As PelleVan.ClsArchivosPolizas) As ArchivosPolizas
        If Not _ClsArchivosPolizas.ContainsKey(Value) Then
            _ClsArchivosPolizas.Add(Value, New ArchivosPolizas(Value))
        End If

        Return _ClsArchivosPolizas.Item(Value)
    End Function
    Public Shared Function CastCache(ByVal value As PelleVan.ClsCarpetasPolizas) As CarpetasPolizas
        If Not _ClsCarpetasPolizas.ContainsKey(value) Then
            _ClsCarpetasPolizas.Add(value, New CarpetasPolizas(value))
        End If

        Return _ClsCarpetasPolizas.Item(value)
    End Function
    Public Shared Function CastCache(ByVal value As PelleVan.ClsDatosTestimonio) As DatosTestimonio
        If Not _ClsDatosTestimonio.ContainsKey(value) Then
            _ClsDatosTestimonio.Add(value, New DatosTestimonio(value))
        End If

        Return _ClsDatosTestimonio.Item(value)
    End Function
    Public Shared Function CastCache(ByVal value As PelleVan.ClsCarpetasIndiceUnico) As CarpetasIndiceUnico
        If Not _ClsCarpetasIndiceUnico.ContainsKey(value) Then
            _ClsCarpetasIndiceUnico.Add(value, New CarpetasIndiceUnico(value))
        End If

        Return _ClsCarpetasIndiceUnico.Item(value)
    End Function
    Public Shared Function CastCache(ByVal value As PelleVan.ClsConstantesCampos) As ConstantesCampos
        If Not _ClsConstantesCampos.ContainsKey(value) Then
            _ClsConstantesCampos.Add(value, New ConstantesCampos(value))
        End If

        Return _ClsConstantesCampos.Item(value)
    End Function
    ''' <summary>
    ''' The Textos field-group overloads from here down differ only in types; each follows the
    ''' single-object pattern and touches only its own map.
    ''' </summary>
    Public Shared Function CastCache(ByVal value As PelleVan.Textos.ClsCamposDecHer) As CamposDecHer
        If Not _ClsCamposDecHer.ContainsKey(value) Then
            _ClsCamposDecHer.Add(value, New CamposDecHer(value))
        End If

        Return _ClsCamposDecHer.Item(value)
    End Function
    Public Shared Function CastCache(ByVal value As PelleVan.Textos.ClsCamposEscrituras) As CamposEscrituras
        If Not _ClsCamposEscrituras.ContainsKey(value) Then
            _ClsCamposEscrituras.Add(value, New CamposEscrituras(value))
        End If

        Return _ClsCamposEscrituras.Item(value)
    End Function
    Public Shared Function CastCache(ByVal value As PelleVan.Textos.ClsCamposLegitimaciones) As CamposLegitimaciones
        If Not _ClsCamposLegitimaciones.ContainsKey(value) Then
            _ClsCamposLegitimaciones.Add(value, New CamposLegitimaciones(value))
        End If

        Return _ClsCamposLegitimaciones.Item(value)
    End Function
    Public Shared Function CastCache(ByVal value As PelleVan.Textos.ClsCamposM198) As CamposM198
        If Not _ClsCamposM198.ContainsKey(value) Then
            _ClsCamposM198.Add(value, New CamposM198(value))
        End If

        Return _ClsCamposM198.Item(value)
    End Function
    Public Shared Function CastCache(ByVal value As PelleVan.Textos.ClsCamposNotaria) As CamposNotaria
        If Not _ClsCamposNotaria.ContainsKey(value) Then
            _ClsCamposNotaria.Add(value, New CamposNotaria(value))
        End If

        Return _ClsCamposNotaria.Item(value)
    End Function
    Public Shared Function CastCache(ByVal value As PelleVan.Textos.ClsCamposObjetos) As CamposObjetos
        If Not _ClsCamposObjetos.ContainsKey(value) Then
            _ClsCamposObjetos.Add(value, New CamposObjetos(value))
        End If

        Return _ClsCamposObjetos.Item(value)
    End Function
    Public Shared Function CastCache(ByVal value As PelleVan.Textos.ClsCamposOperaciones) As CamposOperaciones
        If Not _ClsCamposOperaciones.ContainsKey(value) Then
            _ClsCamposOperaciones.Add(value, New CamposOperaciones(value))
        End If

        Return _ClsCamposOperaciones.Item(value)
    End Function
    Public Shared Function CastCache(ByVal value As PelleVan.Textos.ClsCamposOtorgantes) As CamposOtorgantes
        If Not _ClsCamposOtorgantes.ContainsKey(value) Then
            _ClsCamposOtorgantes.Add(value, New CamposOtorgantes(value))
        End If

        Return _ClsCamposOtorgantes.Item(value)
    End Function
    Public Shared Function CastCache(ByVal value As PelleVan.Textos.ClsCamposPrestamo) As CamposPrestamo
        If Not _ClsCamposPrestamo.ContainsKey(value) Then
            _ClsCamposPrestamo.Add(value, New CamposPrestamo(value))
        End If

        Return _ClsCamposPrestamo.Item(value)
    End Function
    Public Shared Function CastCache(ByVal value As PelleVan.Textos.ClsCamposRepresentantes) As CamposRepresentantes
        If Not _ClsCamposRepresentantes.ContainsKey(value) Then
            _ClsCamposRepresentantes.Add(value, New CamposRepresentantes(value))
        End If

        Return _ClsCamposRepresentantes.Item(value)
    End Function
    Public Shared Function CastCache(ByVal value As PelleVan.Textos.ClsCamposSociedades) As CamposSociedades
        If Not _ClsCamposSociedades.ContainsKey(value) Then
            _ClsCamposSociedades.Add(value, New CamposSociedades(value))
        End If

        Return _ClsCamposSociedades.Item(value)
    End Function
    Public Shared Function CastCache(ByVal value As PelleVan.Textos.ClsCamposTestamentos) As CamposTestamentos
        If Not _ClsCamposTestamentos.ContainsKey(value) Then
            _ClsCamposTestamentos.Add(value, New CamposTestamentos(value))
        End If

        Return _ClsCamposTestamentos.Item(value)
    End Function
    ''' <summary>
    ''' Returns the manager wrapper only; sources of type ClsAdministradorDirectorios_Entrada go
    ''' through the next overload and its own map.
    ''' </summary>
    Public Shared Function CastCache(ByVal value As PelleVan.ClsAdministradorDirectorios) As AdministradorDirectorios
        If Not _ClsAdministradorDirectorios.ContainsKey(value) Then
            _ClsAdministradorDirectorios.Add(value, New AdministradorDirectorios(value))
        End If

        Return _ClsAdministradorDirectorios.Item(value)
    End Function
    Public Shared Function CastCache(ByVal value As PelleVan.ClsAdministradorDirectorios_Entrada) As AdministradorDirectorios_Entrada
        If Not _ClsAdministradorDirectorios_Entrada.ContainsKey(value) Then
            _ClsAdministradorDirectorios_Entrada.Add(value, New AdministradorDirectorios_Entrada(value))
        End If

        Return _ClsAdministradorDirectorios_Entrada.Item(value)
    End Function
    Public Shared Function CastCache(ByVal value As PelleVan.ClsVerificaciones) As Verificaciones
        If Not _ClsVerificaciones.ContainsKey(value) Then
            _ClsVerificaciones.Add(value, New Verificaciones(value))
        End If

        Return _ClsVerificaciones.Item(value)
    End Function
    ''' <summary>
    ''' Called twice with two different format source objects, this builds two wrappers and the map
    ''' holds two entries; called twice with one object, it builds one.
    ''' </summary>
    Public Shared Function CastCache(ByVal value As PelleVan.ClsFormatoFecha) As FormatoFecha
        If Not _ClsFormatoFecha.ContainsKey(value) Then
            _ClsFormatoFecha.Add(value, New FormatoFecha(value))
        End If

        Return _ClsFormatoFecha.Item(value)
    End Function
    Public Shared Function CastCache(ByVal value As PelleVan.ClsFormatoMoneda) As FormatoMoneda
        If Not _ClsFormatoMoneda.ContainsKey(value) Then
            _ClsFormatoMoneda.Add(value, New FormatoMoneda(value))
        End If

        Return _ClsFormatoMoneda.Item(value)
    End Function
    Public Shared Function CastCache(ByVal value As PelleVan.ClsListaStrings) As ListaStrings
        If Not _ClsListaStrings.ContainsKey(value) Then
            _ClsListaStrings.Add(value, New ListaStrings(value))
        End If

        Return _ClsListaStrings.Item(value)
    End Function
    Public Shared Function CastCache(ByVal Value As PelleVan.ClsMensajes) As Mensajes
        If Not _ClsMensajes.ContainsKey(Value) Then
            _ClsMensajes.Add(Value, New Mensajes(Value))
        End If

        Return _ClsMensajes.Item(Value)
    End Function
    Public Shared Function CastCache(ByVal Value As PelleVan.ClsUltimoValorUsado) As UltimoValorUsado
        If Not _ClsUltimoValorUsado.ContainsKey(Value) Then
            _ClsUltimoValorUsado.Add(Value, New UltimoValorUsado(Value))
        End If

        Return _ClsUltimoValorUsado.Item(Value)
    End Function
    Public Shared Function CastCache(ByVal Value As PelleVan.ClsArchivosIdentidad) As ArchivosIdentidad
        If Not _ClsArchivosIdentidad.ContainsKey(Value) Then
            _ClsArchivosIdentidad.Add(Value, New ArchivosIdentidad(Value))
        End If

        Return _ClsArchivosIdentidad.Item(Value)
    End Function
    Public Shared Function CastCache(ByVal value As PelleVan.ClsCarpetasIdentidad) As CarpetasIdentidad
        If Not _ClsCarpetasIdentidad.ContainsKey(value) Then
            _ClsCarpetasIdentidad.Add(value, New CarpetasIdentidad(value))
        End If

        Return _ClsCarpetasIdentidad.Item(value)
    End Function
    Public Shared Function CastCache(ByVal Value As PelleVan.ClsOtrosIdentidad) As OtrosIdentidad
        If Not _ClsOtrosIdentidad.ContainsKey(Value) Then
            _ClsOtrosIdentidad.Add(Value, New OtrosIdentidad(Value))
        End If

        Return _ClsOtrosIdentidad.Item(Value)
    End Function
    Public Shared Function CastCache(ByVal value As PelleVan.ClsIni) As Ini
        If Not _ClsIni.ContainsKey(value) Then
            _ClsIni.Add(value, New Ini(value))
        End If

        Return _ClsIni.Item(value)
    End Function
    Public Shared Function CastCache(ByVal value As PelleVan.ClsLorvivexIni) As NotarnetIni
        If Not _ClsNotarnetIni.ContainsKey(value) Then
            _ClsNotarnetIni.Add(value, New NotarnetIni(value))
        End If

        Return _ClsNotarnetIni.Item(value)
    End Function

    ''' <summary>
    ''' The Ini, NotarnetIni and InisNotarnet overloads each return a different wrapper type, so
    ''' which one a caller gets depends only on the declared type of the source passed.
    ''' </summary>
    Public Shared Function CastCache(ByVal value As PelleVan.ClsInisNotarnet) As InisNotarnet
        If Not _InisNotarnet.ContainsKey(value) Then
            _InisNotarnet.Add(value, New InisNotarnet(value))
        End If

        Return _InisNotarnet.Item(value)
    End Function

    ''' <summary>
    ''' The overloads for the second-copy folders and files take source types without the Cls
    ''' prefix; the caching rules are unchanged.
    ''' </summary>
    Public Shared Function CastCache(ByVal value As PelleVan.CarpetasSegundasCopias) As CarpetasSegundasCopias
        If Not _CarpetasSegundasCopias.ContainsKey(value) Then
            _CarpetasSegundasCopias.Add(value, New CarpetasSegundasCopias(value))
        End If

        Return _CarpetasSegundasCopias.Item(value)
    End Function
    Public Shared Function CastCache(ByVal value As PelleVan.ArchivosSegundasCopias) As ArchivosSegundasCopias
        If Not _ArchivosSegundasCopias.ContainsKey(value) Then
            _ArchivosSegundasCopias.Add(value, New ArchivosSegundasCopias(value))
        End If

        Return _ArchivosSegundasCopias.Item(value)
    End Function

    ' Soporte para EnumBaseDatos
    Public Shared Function CastCache(ByVal bd As PelleVan.EnumBaseDatos) As EnumBaseDatos
        ' These enumeration conversions go by the underlying number, not by member name. A value
        ' of 2 comes back as whichever member is 2 in the target type. Both enumerations must keep
        ' the same numbers for matching members. A number that has no member in the target type
        ' passes through unchanged, with no check. Nothing is created here, so nothing is cached.
        Return bd
    End Function
    ''' <summary>
    ''' Reverse of the overload above, with the same numeric mapping.
    ''' </summary>
    Public Shared Function CastCache(ByVal bd As EnumBaseDatos) As PelleVan.EnumBaseDatos
        ' Nothing passed for an enumeration parameter arrives as 0, so this returns whichever
        ' target member has the number 0, or a bare 0 if there is none.
        Return bd
    End Function
    ''' <summary>
    ''' Same numeric mapping as the database enumeration. Matching members must keep equal numbers
    ''' in both versions.
    ''' </summary>
    Public Shared Function CastCache(ByVal valor As EnumActLey10_2010) As PelleVan.EnumActLey10_2010
        ' The Return line performs the whole conversion; no map is involved, so these enumeration
        ' overloads keep no state between calls.
        Return valor
    End Function
    ''' <exclude />
    Public Shared Function CastCache(ByVal valor As PelleVan.EnumActLey10_2010) As EnumActLey10_2010
        ' Called with a value of 5, this returns the target member numbered 5, or the bare number
        ' 5 when the target enumeration has none.
        Return valor
    End Function
    ''' <summary>
    ''' Same numeric mapping. A directory value added to only one version comes through as a bare
    ''' number in the other.
    ''' </summary>
    Public Shared Function CastCache(ByVal value As AdmDirDirectoriosFijos) As PelleVan.AdmDirDirectoriosFijos
        Return value
    End Function
    Public Shared Function CastCache(ByVal value As PelleVan.AdmDirDirectoriosFijos) As AdmDirDirectoriosFijos
        ' A round trip through both directions gives back the starting number, because neither
        ' direction changes it.
        Return value
    End Function
    ''' <summary>
    ''' Same numeric mapping, in both directions, for the import and export document types.
    ''' </summary>
    Public Shared Function CastCache(ByVal value As TipoDocImpExp) As PelleVan.TipoDocImpExp
        Return value
    End Function
    Public Shared Function CastCache(ByVal value As PelleVan.TipoDocImpExp) As TipoDocImpExp
        Return value
    End Function
End Class
