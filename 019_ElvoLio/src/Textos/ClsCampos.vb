' Builds one field-handling loader per document kind, each fed by an INI settings object from the
' parent EnlaceNotarnet, and exposes them to COM clients as read-only properties. The constructor
' builds the loaders one after another. When a loader fails to parse its file, or the file is
' missing, the embedded default INI text is written to that path and Reintentar makes a second
' attempt. Any failure still left is shown in a message box and that property stays Nothing.
' DevolverObjetoCampos walks the public properties by reflection and returns the loader whose
' associated constant equals the caller's key. Option Compare Text makes that key comparison, and
' every other string comparison here, ignore letter case.
Option Compare Text

Namespace Textos
''' <summary>
''' Esta es la clase global de configuración de campos, a través de la cual se accede
''' a todas las clases de manipulación que puedan tener iteracciones con los campos.
''' --------------------------------------------------------------------------------------------
''' </summary>
''' <remarks>
''' </remarks>
''' --------------------------------------------------------------------------------------------------------
<ComClass(ClsCampos.ClassId, ClsCampos.InterfaceId, ClsCampos.EventsId)> _
Public Class ClsCampos

#Region "GUID de COM"
    ''' <summary>
    ''' These three GUIDs are the identities that the ComClass attribute gives to the class, its
    ''' interface and its events interface. Editing any of them changes the COM identity that
    ''' registered clients expect.
    ''' </summary>
    Public Const ClassId As String = "37c8275e-99d3-4b50-bb7f-37f3021b6009"
    Public Const InterfaceId As String = "83f35695-b272-44dd-9836-6da126fa154e"
    Public Const EventsId As String = "e37909f8-c192-40cb-ba91-ab9edaa9ba06"
#End Region

    ''' <summary>
    ''' Supplies the InisNotarnet settings objects, whose Path values and contents drive every
    ''' loader built in the constructor.
    ''' </summary>
    Private _Parent As EnlaceNotarnet = Nothing

    ''' --------------------------------------------------------------------------------------------------------
    ''' <summary>Clase de manipulación de campos de Compra/venta.</summary>    
    ''' --------------------------------------------------------------------------------------------------------
    Private _Compraventas As ClsCamposCompVent = Nothing
    ''' <summary>
    ''' Each loader field is assigned only in the constructor and never reassigned afterwards. It
    ''' stays Nothing when both attempts fail, or when the first attempt raises an exception type
    ''' other than CamposException or FileNotFoundException.
    ''' </summary>
    Private _DecHer As ClsCamposDecHer = Nothing
    Private _Escrituras As ClsCamposEscrituras = Nothing
    Private _Legitimaciones As ClsCamposLegitimaciones = Nothing
    Private _M198 As ClsCamposM198 = Nothing
    Private _Notaria As ClsCamposNotaria = Nothing
    Private _Objetos As ClsCamposObjetos = Nothing
    Private _Operaciones As ClsCamposOperaciones = Nothing
    Private _Otorgantes As ClsCamposOtorgantes = Nothing
    Private _Prestamo As ClsCamposPrestamo = Nothing
    Private _Representantes As ClsCamposRepresentantes = Nothing
    Private _Sociedades As ClsCamposSociedades = Nothing
    Private _Testamentos As ClsCamposTestamentos = Nothing
    ''' <summary>
    ''' Built with no arguments and outside any Try. It depends on no INI file, and an exception
    ''' from its constructor escapes New, so no instance is produced.
    ''' </summary>
    Private _Constantes As ClsConstantesCampos = Nothing

    ''' --------------------------------------------------------------------------------------------------------
    ''' <summary>Cosntructor de la clase. Los objetos se construyen por defecto con todos los valores
    ''' cargados en sus respectivos ficheros ini.</summary>
    ''' --------------------------------------------------------------------------------------------------------
    Friend Sub New(ByVal parent As EnlaceNotarnet)
        ' Must be set before the loaders, because every block below reads _Parent.InisNotarnet to
        ' get both the settings object and its file path.
        _Parent = parent

        ' Each block follows the same pattern, and every block runs whatever happened in the ones
        ' before it. Block order therefore decides only the order of the message boxes, not which
        ' sets can load.
        Try
            _Compraventas = New ClsCamposCompVent(_Parent.InisNotarnet.CompVent)
        Catch ex As CamposException
            ExtraerRecursoIni(_Parent.InisNotarnet.CompVent.Path, My.Resources.InisCamposResource.compvent)
            ' This second attempt runs inside the Catch block, so the sibling Catch clauses do not
            ' handle its exceptions. If the rebuilt file still fails, Reintentar shows the message
            ' and the loaders after this one are still built.
            _Compraventas = Reintentar(_Parent.InisNotarnet.CompVent.Path, Function() New ClsCamposCompVent(_Parent.InisNotarnet.CompVent))
        Catch ex As IO.FileNotFoundException
            ' A missing file gets the same recovery as a parse failure. Writing the embedded
            ' resource creates the file at that path, so the retry then has something to read.
            ExtraerRecursoIni(_Parent.InisNotarnet.CompVent.Path, My.Resources.InisCamposResource.compvent)
            _Compraventas = Reintentar(_Parent.InisNotarnet.CompVent.Path, Function() New ClsCamposCompVent(_Parent.InisNotarnet.CompVent))
        Catch ex As Exception
            ' Any other exception type is reported with no rewrite and no retry. The field keeps
            ' Nothing and the next block still runs.
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.CompVent.Path & ": " & ex.Message)
        End Try

        Try
            ' In every block, the settings object, its Path and the My.Resources entry must name
            ' the same set. Mixing them would write one set's defaults into another set's file.
            _DecHer = New ClsCamposDecHer(_Parent.InisNotarnet.DecHer)
        Catch ex As CamposException
            ExtraerRecursoIni(_Parent.InisNotarnet.DecHer.Path, My.Resources.InisCamposResource.decher)
            _DecHer = Reintentar(_Parent.InisNotarnet.DecHer.Path, Function() New ClsCamposDecHer(_Parent.InisNotarnet.DecHer))
        Catch ex As IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisNotarnet.DecHer.Path, My.Resources.InisCamposResource.decher)
            _DecHer = Reintentar(_Parent.InisNotarnet.DecHer.Path, Function() New ClsCamposDecHer(_Parent.InisNotarnet.DecHer))
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.DecHer.Path & ": " & ex.Message)
        End Try

        Try
            _Escrituras = New ClsCamposEscrituras(_Parent.InisNotarnet.Escrit)
        Catch ex As CamposException
            ExtraerRecursoIni(_Parent.InisNotarnet.Escrit.Path, My.Resources.InisCamposResource.escrit)
            _Escrituras = Reintentar(_Parent.InisNotarnet.Escrit.Path, Function() New ClsCamposEscrituras(_Parent.InisNotarnet.Escrit))
        Catch ex As IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisNotarnet.Escrit.Path, My.Resources.InisCamposResource.escrit)
            _Escrituras = Reintentar(_Parent.InisNotarnet.Escrit.Path, Function() New ClsCamposEscrituras(_Parent.InisNotarnet.Escrit))
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Escrit.Path & ": " & ex.Message)
        End Try

        Try
            _Legitimaciones = New ClsCamposLegitimaciones(_Parent.InisNotarnet.Legitimaciones)
        Catch ex As CamposException
            ExtraerRecursoIni(_Parent.InisNotarnet.Legitimaciones.Path, My.Resources.InisCamposResource.legitimaciones)
            _Legitimaciones = Reintentar(_Parent.InisNotarnet.Legitimaciones.Path, Function() New ClsCamposLegitimaciones(_Parent.InisNotarnet.Legitimaciones))
        Catch ex As IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisNotarnet.Legitimaciones.Path, My.Resources.InisCamposResource.legitimaciones)
            _Legitimaciones = Reintentar(_Parent.InisNotarnet.Legitimaciones.Path, Function() New ClsCamposLegitimaciones(_Parent.InisNotarnet.Legitimaciones))
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Legitimaciones.Path & ": " & ex.Message)
        End Try

        Try
            ' Same recovery as the blocks above: ExtraerRecursoIni first, then Reintentar with a
            ' lambda that rebuilds the loader from the same settings object.
            _M198 = New ClsCamposM198(_Parent.InisNotarnet.M198)
        Catch ex As CamposException
            ExtraerRecursoIni(_Parent.InisNotarnet.M198.Path, My.Resources.InisCamposResource.m198)
            _M198 = Reintentar(_Parent.InisNotarnet.M198.Path, Function() New ClsCamposM198(_Parent.InisNotarnet.M198))
        Catch ex As IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisNotarnet.M198.Path, My.Resources.InisCamposResource.m198)
            _M198 = Reintentar(_Parent.InisNotarnet.M198.Path, Function() New ClsCamposM198(_Parent.InisNotarnet.M198))
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.M198.Path & ": " & ex.Message)
        End Try

        Try
            _Notaria = New ClsCamposNotaria(_Parent.InisNotarnet.Notaria)
        Catch ex As CamposException
            ExtraerRecursoIni(_Parent.InisNotarnet.Notaria.Path, My.Resources.InisCamposResource.notaria)
            _Notaria = Reintentar(_Parent.InisNotarnet.Notaria.Path, Function() New ClsCamposNotaria(_Parent.InisNotarnet.Notaria))
        Catch ex As IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisNotarnet.Notaria.Path, My.Resources.InisCamposResource.notaria)
            _Notaria = Reintentar(_Parent.InisNotarnet.Notaria.Path, Function() New ClsCamposNotaria(_Parent.InisNotarnet.Notaria))
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Notaria.Path & ": " & ex.Message)
        End Try

        Try
            _Objetos = New ClsCamposObjetos(_Parent.InisNotarnet.Objetos)
        Catch ex As CamposException
            ExtraerRecursoIni(_Parent.InisNotarnet.Objetos.Path, My.Resources.InisCamposResource.objetos)
            _Objetos = Reintentar(_Parent.InisNotarnet.Objetos.Path, Function() New ClsCamposObjetos(_Parent.InisNotarnet.Objetos))
        Catch ex As IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisNotarnet.Objetos.Path, My.Resources.InisCamposResource.objetos)
            _Objetos = Reintentar(_Parent.InisNotarnet.Objetos.Path, Function() New ClsCamposObjetos(_Parent.InisNotarnet.Objetos))
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Objetos.Path & ": " & ex.Message)
        End Try

        Try
            ' The settings member here is OPER and the resource is oper, while the field and
            ' property are called Operaciones. Keep these three aligned when editing this block.
            _Operaciones = New ClsCamposOperaciones(_Parent.InisNotarnet.OPER)
        Catch ex As CamposException
            ExtraerRecursoIni(_Parent.InisNotarnet.OPER.Path, My.Resources.InisCamposResource.oper)
            _Operaciones = Reintentar(_Parent.InisNotarnet.OPER.Path, Function() New ClsCamposOperaciones(_Parent.InisNotarnet.OPER))
        Catch ex As IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisNotarnet.OPER.Path, My.Resources.InisCamposResource.oper)
            _Operaciones = Reintentar(_Parent.InisNotarnet.OPER.Path, Function() New ClsCamposOperaciones(_Parent.InisNotarnet.OPER))
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.OPER.Path & ": " & ex.Message)
        End Try

        Try
            _Otorgantes = New ClsCamposOtorgantes(_Parent.InisNotarnet.Otorgant)
        Catch ex As CamposException
            ExtraerRecursoIni(_Parent.InisNotarnet.Otorgant.Path, My.Resources.InisCamposResource.otorgant)
            _Otorgantes = Reintentar(_Parent.InisNotarnet.Otorgant.Path, Function() New ClsCamposOtorgantes(_Parent.InisNotarnet.Otorgant))
        Catch ex As IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisNotarnet.Otorgant.Path, My.Resources.InisCamposResource.otorgant)
            _Otorgantes = Reintentar(_Parent.InisNotarnet.Otorgant.Path, Function() New ClsCamposOtorgantes(_Parent.InisNotarnet.Otorgant))
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Otorgant.Path & ": " & ex.Message)
        End Try

        Try
            _Prestamo = New ClsCamposPrestamo(_Parent.InisNotarnet.Prestamo)
        Catch ex As CamposException
            ExtraerRecursoIni(_Parent.InisNotarnet.Prestamo.Path, My.Resources.InisCamposResource.prestamo)
            _Prestamo = Reintentar(_Parent.InisNotarnet.Prestamo.Path, Function() New ClsCamposPrestamo(_Parent.InisNotarnet.Prestamo))
        Catch ex As IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisNotarnet.Prestamo.Path, My.Resources.InisCamposResource.prestamo)
            _Prestamo = Reintentar(_Parent.InisNotarnet.Prestamo.Path, Function() New ClsCamposPrestamo(_Parent.InisNotarnet.Prestamo))
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Prestamo.Path & ": " & ex.Message)
        End Try

        ' If the first attempt fails here, only _Representantes is affected. The Sociedades and
        ' Testamentos blocks below still run.
        Try
            _Representantes = New ClsCamposRepresentantes(_Parent.InisNotarnet.Represen)
        Catch ex As CamposException
            ExtraerRecursoIni(_Parent.InisNotarnet.Represen.Path, My.Resources.InisCamposResource.represen)
            _Representantes = Reintentar(_Parent.InisNotarnet.Represen.Path, Function() New ClsCamposRepresentantes(_Parent.InisNotarnet.Represen))
        Catch ex As IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisNotarnet.Represen.Path, My.Resources.InisCamposResource.represen)
            _Representantes = Reintentar(_Parent.InisNotarnet.Represen.Path, Function() New ClsCamposRepresentantes(_Parent.InisNotarnet.Represen))
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Represen.Path & ": " & ex.Message)
        End Try

        Try
            _Sociedades = New ClsCamposSociedades(_Parent.InisNotarnet.Sociedad)
        Catch ex As CamposException
            ExtraerRecursoIni(_Parent.InisNotarnet.Sociedad.Path, My.Resources.InisCamposResource.sociedad)
            _Sociedades = Reintentar(_Parent.InisNotarnet.Sociedad.Path, Function() New ClsCamposSociedades(_Parent.InisNotarnet.Sociedad))
        Catch ex As IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisNotarnet.Sociedad.Path, My.Resources.InisCamposResource.sociedad)
            _Sociedades = Reintentar(_Parent.InisNotarnet.Sociedad.Path, Function() New ClsCamposSociedades(_Parent.InisNotarnet.Sociedad))
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Sociedad.Path & ": " & ex.Message)
        End Try

        Try
            ' Last loader block. After it, whichever sets failed are already Nothing, and
            ' DevolverObjetoCampos will skip them.
            _Testamentos = New ClsCamposTestamentos(_Parent.InisNotarnet.Testam)
        Catch ex As CamposException
            ExtraerRecursoIni(_Parent.InisNotarnet.Testam.Path, My.Resources.InisCamposResource.testam)
            _Testamentos = Reintentar(_Parent.InisNotarnet.Testam.Path, Function() New ClsCamposTestamentos(_Parent.InisNotarnet.Testam))
        Catch ex As IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisNotarnet.Testam.Path, My.Resources.InisCamposResource.testam)
            _Testamentos = Reintentar(_Parent.InisNotarnet.Testam.Path, Function() New ClsCamposTestamentos(_Parent.InisNotarnet.Testam))
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Testam.Path & ": " & ex.Message)
        End Try

        ' Created after all loaders, with no recovery path. Unlike the loaders, it is never
        ' Nothing on a constructed instance.
        _Constantes = New ClsConstantesCampos()

    End Sub

    ''' <summary>
    ''' Writes the text of an embedded resource to the INI path, so the retry that follows reads the
    ''' built-in defaults.
    ''' </summary>
    Private Sub ExtraerRecursoIni(ByVal strPath As String, ByVal strContenido As String)
        ' The True argument opens the file in append mode. The text is added after whatever the
        ' file already holds, and the file is created when it does not exist. Encoding.Default is
        ' the system's default code page.
        Dim fich As New IO.StreamWriter(strPath, True, System.Text.Encoding.Default)

        fich.WriteLine(strContenido)
        ' Close flushes the text and releases the file before Reintentar's constructor opens the
        ' same path. Without it the retry could read an incomplete file or hit a sharing conflict.
        fich.Close()
    End Sub

    ''' <summary>
    ''' The second try, after the defaults are written: a failure is shown like any other and
    ''' leaves the set Nothing, so the sets after it still load.
    ''' </summary>
    Private Function Reintentar(Of T)(ByVal strPath As String, ByVal crear As Func(Of T)) As T
        ' The lambda is invoked here, so the loader's constructor runs inside this Try and its
        ' exception is caught here, not in the caller's Catch clause.
        Try
            Return crear()
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & strPath & ": " & ex.Message)
            ' Return Nothing for a class type T yields a null reference. That is what the
            ' constructor stores when the retry fails.
            Return Nothing
        End Try
    End Function

    ''' --------------------------------------------------------------------------------------------------------
    ''' <summary>Devuelve la clase de manipulación de campos de Compra/venta.</summary>    
    ''' --------------------------------------------------------------------------------------------------------
    Public ReadOnly Property Compraventas() As ClsCamposCompVent
        Get
            ' Returns Nothing when both attempts for the Compra/venta set failed, so callers must
            ' check before using the result. The same holds for every loader property below.
            Return _Compraventas
        End Get
    End Property

    ''' --------------------------------------------------------------------------------------------------------
    ''' <summary>Devuelve la clase de manipulación de campos de Declaración de Heredero.</summary>    
    ''' --------------------------------------------------------------------------------------------------------
    Public ReadOnly Property Decher() As ClsCamposDecHer
        Get
            ' Property name Decher differs only in case from the field _DecHer. Option Compare
            ' Text does not affect member names, and VB resolves identifiers without regard to
            ' case anyway.
            Return _DecHer
        End Get
    End Property

    ''' --------------------------------------------------------------------------------------------------------
    ''' <summary>Devuelve la clase de manipulación de campos de Escrituras.</summary>    
    ''' --------------------------------------------------------------------------------------------------------
    Public ReadOnly Property Escrituras() As ClsCamposEscrituras
        Get
            Return _Escrituras
        End Get
    End Property

    ''' --------------------------------------------------------------------------------------------------------
    ''' <summary>Devuelve la clase de manipulación de campos de Legitimaciones.</summary>    
    ''' --------------------------------------------------------------------------------------------------------
    Public ReadOnly Property Legitimaciones() As ClsCamposLegitimaciones
        Get
            Return _Legitimaciones
        End Get
    End Property

    ''' --------------------------------------------------------------------------------------------------------
    ''' <summary>Devuelve la clase de manipulación de campos de M198.</summary>    
    ''' --------------------------------------------------------------------------------------------------------
    Public ReadOnly Property M198() As ClsCamposM198
        Get
            ' Nothing when the M198 INI could not be parsed even after the defaults were written.
            Return _M198
        End Get
    End Property

    ''' --------------------------------------------------------------------------------------------------------
    ''' <summary>Devuelve la clase de manipulación de campos de Notarías.</summary>    
    ''' --------------------------------------------------------------------------------------------------------
    Public ReadOnly Property Notaria() As ClsCamposNotaria
        Get
            Return _Notaria
        End Get
    End Property

    ''' --------------------------------------------------------------------------------------------------------
    ''' <summary>Devuelve la clase de manipulación de campos de Objetos.</summary>    
    ''' --------------------------------------------------------------------------------------------------------
    Public ReadOnly Property Objetos() As ClsCamposObjetos
        Get
            Return _Objetos
        End Get
    End Property

    ''' --------------------------------------------------------------------------------------------------------
    ''' <summary>Devuelve la clase de manipulación de campos de Operaciones.</summary>    
    ''' --------------------------------------------------------------------------------------------------------
    Public ReadOnly Property Operaciones() As ClsCamposOperaciones
        Get
            ' Backed by the loader built from the OPER settings object.
            Return _Operaciones
        End Get
    End Property

    ''' --------------------------------------------------------------------------------------------------------
    ''' <summary>Devuelve la clase de manipulación de campos de Otorgantes.</summary>    
    ''' --------------------------------------------------------------------------------------------------------
    Public ReadOnly Property Otorgantes() As ClsCamposOtorgantes
        Get
            Return _Otorgantes
        End Get
    End Property

    ''' --------------------------------------------------------------------------------------------------------
    ''' <summary>Devuelve la clase de manipulación de campos de Préstamos.</summary>    
    ''' --------------------------------------------------------------------------------------------------------
    Public ReadOnly Property Prestamo() As ClsCamposPrestamo
        Get
            ' Nothing if the Préstamo set failed to load.
            Return _Prestamo
        End Get
    End Property

    ''' --------------------------------------------------------------------------------------------------------
    ''' <summary>Devuelve la clase de manipulación de campos de Representantes.</summary>    
    ''' --------------------------------------------------------------------------------------------------------
    Public ReadOnly Property Representantes() As ClsCamposRepresentantes
        Get
            Return _Representantes
        End Get
    End Property

    ''' --------------------------------------------------------------------------------------------------------
    ''' <summary>Devuelve la clase de manipulación de campos de Sociedades.</summary>    
    ''' --------------------------------------------------------------------------------------------------------
    Public ReadOnly Property Sociedades() As ClsCamposSociedades
        Get
            Return _Sociedades
        End Get
    End Property

    ''' --------------------------------------------------------------------------------------------------------
    ''' <summary>Devuelve la clase de manipulación de campos de Testamentos.</summary>    
    ''' --------------------------------------------------------------------------------------------------------
    Public ReadOnly Property Testamentos() As ClsCamposTestamentos
        Get
            ' Nothing if the Testamentos set failed to load. DevolverObjetoCampos skips it in that
            ' case.
            Return _Testamentos
        End Get
    End Property

    ''' --------------------------------------------------------------------------------------------------------
    ''' <summary>Devuelve la clase de constantes e identificadores de campos.</summary>    
    ''' --------------------------------------------------------------------------------------------------------
    Public ReadOnly Property Constantes() As ClsConstantesCampos
        Get
            ' Always set on a constructed instance, because its construction runs outside any Try
            ' and cannot be left at Nothing.
            Return _Constantes
        End Get
    End Property

    ''' --------------------------------------------------------------------------------------------------------
    ''' <summary>Devuelve el objeto de manipulación de campos correspondiente a la constante globlal que se
    ''' proporcione como parámetro. Para conocer más detalles sobre el orden de las constantes, debe acudirse a la 
    ''' documentación de la clase ClsConstantesCampos</summary>
    ''' <param name="strTipoCampo">Constante que identifica al elemento cuya instancia debe devolver.</param>
    ''' <returns>Devuelve un elemento a través de las clase padre de elementos de manipulación de campos</returns>
    ''' --------------------------------------------------------------------------------------------------------    
    Public Function DevolverObjetoCampos(ByVal strTipoCampo As String) As ClsCamposTextos
        ' Only Instance and Public narrow the list that GetProperties returns here. IgnoreCase
        ' affects lookups by name, and GetProperty is an invocation flag, so neither filters this
        ' enumeration.
        Dim bflags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.IgnoreCase Or Reflection.BindingFlags.GetProperty

        ' Inspeccionamos las propiedades públicas
        For Each propertyInfo As Reflection.PropertyInfo In GetType(ClsCampos).GetProperties(bflags)
            ' Obtenemos una referencia de la propiedad
            If propertyInfo.PropertyType.IsSubclassOf(GetType(ClsCamposTextos)) Then
                ' Only properties whose declared type derives from ClsCamposTextos reach here.
                ' IsSubclassOf is False for a property typed exactly as ClsCamposTextos and for
                ' unrelated types.
                Dim objCampo As ClsCamposTextos

                ' A property may hold Nothing when its loader was not built, so it is
                ' skipped before a member of it is read.
                objCampo = propertyInfo.GetValue(Me, Nothing)
                ' Under Option Compare Text this equality ignores case, so a key that differs from
                ' ConstanteAsociada only in letter case still matches. The Nothing check keeps an
                ' unloaded set from raising NullReferenceException.
                If objCampo IsNot Nothing AndAlso objCampo.ConstanteAsociada = strTipoCampo Then
                    ' The first match wins. GetProperties does not promise any order, so constants
                    ' must be unique across loaders for the result to be predictable.
                    Return objCampo
                End If
            End If
        Next

        ' Nothing when no loaded set carries the key. This includes a key whose loader failed in
        ' the constructor, because that property is Nothing and is skipped.
        Return Nothing
    End Function

End Class
End Namespace
