' Loads the thirteen field sets that the text interface exposes, each built from one INI object of
' the parent link's InisLorvivex, and offers a lookup that finds a loaded set by its associated
' constant. The constructor loads the sets one after another, each in its own Try. When a set
' raises a CamposException or its file is missing, the resource text for that set is appended to
' its file and the set is built once more through Reintentar. Any other error is shown in a
' message box and leaves the set Nothing. The constants object is built last. Option Compare Text
' makes the string equality in DevolverObjetoCampos case-insensitive.
Option Compare Text

Imports ISollaRa
Imports ISollaRa.Textos
Imports SollaRa.My.Resources

Namespace Textos
'Clase contenedora de los campos y métodos para acceder a la interfaz de configuración
<ComClass("FCB1EE6B-50FC-44E0-88C3-A7FE11FBCB9D", "B59CFC81-69B7-4A16-BFF4-144A32CE40FF", "0DD18E14-9BE9-4B87-91AA-E3B60E1E410C")> Public Class ClsCampos
    Implements ISollaRa.Textos.ClsCampos
    ''' <summary>
    ''' Each property returns its field exactly as New left it, so a set whose loading failed is
    ''' returned as Nothing and callers must check before using it.
    ''' </summary>
    Public ReadOnly Property Compraventas() As ISollaRa.Textos.ClsCamposCompVent Implements ISollaRa.Textos.ClsCampos.Compraventas
        Get
            Return _Compraventas
        End Get
    End Property

    Public ReadOnly Property Decher() As ISollaRa.Textos.ClsCamposDecHer Implements ISollaRa.Textos.ClsCampos.Decher
        Get
            Return _DecHer
        End Get
    End Property

    Public ReadOnly Property Escrituras() As ISollaRa.Textos.ClsCamposEscrituras Implements ISollaRa.Textos.ClsCampos.Escrituras
        Get
            Return _Escrituras
        End Get
    End Property

    Public ReadOnly Property Legitimaciones() As ISollaRa.Textos.ClsCamposLegitimaciones Implements ISollaRa.Textos.ClsCampos.Legitimaciones
        Get
            Return _Legitimaciones
        End Get
    End Property

    Public ReadOnly Property M198() As ISollaRa.Textos.ClsCamposM198 Implements ISollaRa.Textos.ClsCampos.M198
        Get
            Return _M198
        End Get
    End Property

    Public ReadOnly Property Notaria() As ISollaRa.Textos.ClsCamposNotaria Implements ISollaRa.Textos.ClsCampos.Notaria
        Get
            Return _Notaria
        End Get
    End Property

    Public ReadOnly Property Objetos() As ISollaRa.Textos.ClsCamposObjetos Implements ISollaRa.Textos.ClsCampos.Objetos
        Get
            Return _Objetos
        End Get
    End Property

    Public ReadOnly Property Operaciones() As ISollaRa.Textos.ClsCamposOperaciones Implements ISollaRa.Textos.ClsCampos.Operaciones
        Get
            Return _Operaciones
        End Get
    End Property

    Public ReadOnly Property Otorgantes() As ISollaRa.Textos.ClsCamposOtorgantes Implements ISollaRa.Textos.ClsCampos.Otorgantes
        Get
            Return _Otorgantes
        End Get
    End Property

    Public ReadOnly Property Prestamo() As ISollaRa.Textos.ClsCamposPrestamo Implements ISollaRa.Textos.ClsCampos.Prestamo
        Get
            Return _Prestamo
        End Get
    End Property

    Public ReadOnly Property Representantes() As ISollaRa.Textos.ClsCamposRepresentantes Implements ISollaRa.Textos.ClsCampos.Representantes
        Get
            Return _Representantes
        End Get
    End Property

    Public ReadOnly Property Sociedades() As ISollaRa.Textos.ClsCamposSociedades Implements ISollaRa.Textos.ClsCampos.Sociedades
        Get
            Return _Sociedades
        End Get
    End Property

    Public ReadOnly Property Testamentos() As ISollaRa.Textos.ClsCamposTestamentos Implements ISollaRa.Textos.ClsCampos.Testamentos
        Get
            Return _Testamentos
        End Get
    End Property

    ''' <summary>
    ''' Unlike the sets, this one is never Nothing once New has returned normally, because it is
    ''' built outside any Try.
    ''' </summary>
    Public ReadOnly Property Constantes() As ISollaRa.Textos.ClsConstantesCampos Implements ISollaRa.Textos.ClsCampos.Constantes
        Get
            Return _Constantes
        End Get
    End Property

    ''' <summary>
    ''' The link passed to New supplies the INI object handed to each set's constructor and the path
    ''' used both for writing defaults and in error messages.
    ''' </summary>
    Dim _Parent As ClsEnlaceLorvivex = Nothing
    ''' <summary>
    ''' Assigned only at the end of New, after every set has been tried.
    ''' </summary>
    Dim _Constantes As ClsConstantesCampos = Nothing

    ''' <summary>
    ''' Each set field starts as Nothing and keeps that value when a first load and its retry both
    ''' fail, or when the first load fails with an exception other than CamposException or
    ''' FileNotFoundException.
    ''' </summary>
    Dim _Compraventas As ClsCamposCompVent = Nothing
    Dim _DecHer As ClsCamposDecHer = Nothing
    Dim _Escrituras As ClsCamposEscrituras = Nothing
    Dim _Legitimaciones As ClsCamposLegitimaciones = Nothing
    Dim _M198 As ClsCamposM198 = Nothing
    Dim _Notaria As ClsCamposNotaria = Nothing
    Dim _Objetos As ClsCamposObjetos = Nothing
    Dim _Operaciones As ClsCamposOperaciones = Nothing
    Dim _Otorgantes As ClsCamposOtorgantes = Nothing
    Dim _Prestamo As ClsCamposPrestamo = Nothing
    Dim _Representantes As ClsCamposRepresentantes = Nothing
    Dim _Sociedades As ClsCamposSociedades = Nothing
    Dim _Testamentos As ClsCamposTestamentos = Nothing

    ''' <summary>
    ''' Friend, so only code in this assembly can build it; every set's constructor receives the
    ''' same parent together with the INI object for that set.
    ''' </summary>
    Friend Sub New(ByVal parent As ClsEnlaceLorvivex)
        _Parent = parent

        Try
            ' The narrow catches must come before Catch ex As Exception, which would otherwise
            ' take them. The retry inside a Catch is not covered by its sibling catches: a second
            ' failure is shown by Reintentar, but a failure to write the file leaves New with an
            ' exception, and the remaining sets are never loaded.
            _Compraventas = New ClsCamposCompVent(_Parent, _Parent.InisLorvivex.CompVent)
        Catch excam As CamposException
            ' CamposException and a missing file take the same path: the defaults are written,
            ' then the set is built once more. For example, if the compraventas file does not
            ' exist, ExtraerRecursoIni creates it holding the resource text, and the second
            ' constructor call reads that new file.
            ExtraerRecursoIni(_Parent.InisLorvivex.CompVent.Path, compvent)
            _Compraventas = Reintentar(_Parent.InisLorvivex.CompVent.Path, Function() New ClsCamposCompVent(_Parent, _Parent.InisLorvivex.CompVent))
        Catch exStrReader As System.IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisLorvivex.CompVent.Path, compvent)
            _Compraventas = Reintentar(_Parent.InisLorvivex.CompVent.Path, Function() New ClsCamposCompVent(_Parent, _Parent.InisLorvivex.CompVent))
        Catch ex As Exception
            ' For any other exception nothing is written and there is no retry: the path and
            ' message are shown once, and _Compraventas stays Nothing.
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisLorvivex.CompVent.Path & ": " & ex.Message)
        End Try

        Try
            ' Same three-way pattern as above; only the INI object, the resource and the
            ' constructor change.
            _DecHer = New ClsCamposDecHer(_Parent, _Parent.InisLorvivex.DecHer)
        Catch excam As CamposException
            ' The resource passed here must be the one for this set, because it is the text
            ' appended to this set's own path.
            ExtraerRecursoIni(_Parent.InisLorvivex.DecHer.Path, InisCamposResource.decher)
            _DecHer = Reintentar(_Parent.InisLorvivex.DecHer.Path, Function() New ClsCamposDecHer(_Parent, _Parent.InisLorvivex.DecHer))
        Catch exStrReader As System.IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisLorvivex.DecHer.Path, InisCamposResource.decher)
            _DecHer = Reintentar(_Parent.InisLorvivex.DecHer.Path, Function() New ClsCamposDecHer(_Parent, _Parent.InisLorvivex.DecHer))
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisLorvivex.DecHer.Path & ": " & ex.Message)
        End Try

        Try
            _Escrituras = New ClsCamposEscrituras(_Parent, _Parent.InisLorvivex.Escrit)
        Catch excam As CamposException
            ' Some resources are named without the InisCamposResource prefix; they resolve through
            ' the imported resources namespace.
            ExtraerRecursoIni(_Parent.InisLorvivex.Escrit.Path, escrit)
            _Escrituras = Reintentar(_Parent.InisLorvivex.Escrit.Path, Function() New ClsCamposEscrituras(_Parent, _Parent.InisLorvivex.Escrit))
        Catch exStrReader As System.IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisLorvivex.Escrit.Path, escrit)
            _Escrituras = Reintentar(_Parent.InisLorvivex.Escrit.Path, Function() New ClsCamposEscrituras(_Parent, _Parent.InisLorvivex.Escrit))
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisLorvivex.Escrit.Path & ": " & ex.Message)
        End Try

        Try
            ' Legitimaciones follows the same pattern: defaults and a single retry on
            ' CamposException or a missing file, a message otherwise.
            _Legitimaciones = New ClsCamposLegitimaciones(_Parent, _Parent.InisLorvivex.Legitimaciones)
        Catch excam As CamposException
            ExtraerRecursoIni(_Parent.InisLorvivex.Legitimaciones.Path, InisCamposResource.legitimaciones)
            _Legitimaciones = Reintentar(_Parent.InisLorvivex.Legitimaciones.Path, Function() New ClsCamposLegitimaciones(_Parent, _Parent.InisLorvivex.Legitimaciones))
        Catch exStrReader As System.IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisLorvivex.Legitimaciones.Path, InisCamposResource.legitimaciones)
            _Legitimaciones = Reintentar(_Parent.InisLorvivex.Legitimaciones.Path, Function() New ClsCamposLegitimaciones(_Parent, _Parent.InisLorvivex.Legitimaciones))
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisLorvivex.Legitimaciones.Path & ": " & ex.Message)
        End Try

        Try
            ' A failure here does not stop the Notaria block below, because the message-box catch
            ' ends this Try normally.
            _M198 = New ClsCamposM198(_Parent, _Parent.InisLorvivex.M198)
        Catch excam As CamposException
            ExtraerRecursoIni(_Parent.InisLorvivex.M198.Path, InisCamposResource.m198)
            _M198 = Reintentar(_Parent.InisLorvivex.M198.Path, Function() New ClsCamposM198(_Parent, _Parent.InisLorvivex.M198))
        Catch exStrReader As System.IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisLorvivex.M198.Path, InisCamposResource.m198)
            _M198 = Reintentar(_Parent.InisLorvivex.M198.Path, Function() New ClsCamposM198(_Parent, _Parent.InisLorvivex.M198))
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisLorvivex.M198.Path & ": " & ex.Message)
        End Try


        Try
            ' The Notaria set is loaded from the parent's Notaria INI object and uses the notaria
            ' resource for its defaults.
            _Notaria = New ClsCamposNotaria(_Parent, _Parent.InisLorvivex.Notaria)
        Catch excam As CamposException
            ExtraerRecursoIni(_Parent.InisLorvivex.Notaria.Path, InisCamposResource.notaria)
            _Notaria = Reintentar(_Parent.InisLorvivex.Notaria.Path, Function() New ClsCamposNotaria(_Parent, _Parent.InisLorvivex.Notaria))
        Catch exStrReader As System.IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisLorvivex.Notaria.Path, InisCamposResource.notaria)
            _Notaria = Reintentar(_Parent.InisLorvivex.Notaria.Path, Function() New ClsCamposNotaria(_Parent, _Parent.InisLorvivex.Notaria))
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisLorvivex.Notaria.Path & ": " & ex.Message)
        End Try

        Try
            ' Objetos pairs the Objetos INI object with the objetos resource in both retry
            ' catches.
            _Objetos = New ClsCamposObjetos(_Parent, _Parent.InisLorvivex.Objetos)
        Catch excam As CamposException
            ExtraerRecursoIni(_Parent.InisLorvivex.Objetos.Path, InisCamposResource.objetos)
            _Objetos = Reintentar(_Parent.InisLorvivex.Objetos.Path, Function() New ClsCamposObjetos(_Parent, _Parent.InisLorvivex.Objetos))
        Catch exStrReader As System.IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisLorvivex.Objetos.Path, InisCamposResource.objetos)
            _Objetos = Reintentar(_Parent.InisLorvivex.Objetos.Path, Function() New ClsCamposObjetos(_Parent, _Parent.InisLorvivex.Objetos))
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisLorvivex.Objetos.Path & ": " & ex.Message)
        End Try

        Try
            ' The INI member is OPER while the field is _Operaciones: in each block the INI
            ' object, resource and constructor are paired by hand, not derived from one another.
            _Operaciones = New ClsCamposOperaciones(_Parent, _Parent.InisLorvivex.OPER)
        Catch excam As CamposException
            ExtraerRecursoIni(_Parent.InisLorvivex.OPER.Path, oper)
            _Operaciones = Reintentar(_Parent.InisLorvivex.OPER.Path, Function() New ClsCamposOperaciones(_Parent, _Parent.InisLorvivex.OPER))
        Catch exStrReader As System.IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisLorvivex.OPER.Path, oper)
            _Operaciones = Reintentar(_Parent.InisLorvivex.OPER.Path, Function() New ClsCamposOperaciones(_Parent, _Parent.InisLorvivex.OPER))
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisLorvivex.OPER.Path & ": " & ex.Message)
        End Try
        
        Try
            ' Otorgantes uses the Otorgant INI object; its path also appears in the message shown
            ' by Reintentar if the retry fails.
            _Otorgantes = New ClsCamposOtorgantes(_Parent, _Parent.InisLorvivex.Otorgant)
        Catch excam As CamposException
            ExtraerRecursoIni(_Parent.InisLorvivex.Otorgant.Path, otorgant)
            _Otorgantes = Reintentar(_Parent.InisLorvivex.Otorgant.Path, Function() New ClsCamposOtorgantes(_Parent, _Parent.InisLorvivex.Otorgant))
        Catch exStrReader As System.IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisLorvivex.Otorgant.Path, otorgant)
            _Otorgantes = Reintentar(_Parent.InisLorvivex.Otorgant.Path, Function() New ClsCamposOtorgantes(_Parent, _Parent.InisLorvivex.Otorgant))
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisLorvivex.Otorgant.Path & ": " & ex.Message)
        End Try

        Try
            ' Prestamo follows the same pattern as the sets before it.
            _Prestamo = New ClsCamposPrestamo(_Parent, _Parent.InisLorvivex.Prestamo)
        Catch excam As CamposException
            ExtraerRecursoIni(_Parent.InisLorvivex.Prestamo.Path, InisCamposResource.prestamo)
            _Prestamo = Reintentar(_Parent.InisLorvivex.Prestamo.Path, Function() New ClsCamposPrestamo(_Parent, _Parent.InisLorvivex.Prestamo))
        Catch exStrReader As System.IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisLorvivex.Prestamo.Path, InisCamposResource.prestamo)
            _Prestamo = Reintentar(_Parent.InisLorvivex.Prestamo.Path, Function() New ClsCamposPrestamo(_Parent, _Parent.InisLorvivex.Prestamo))
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisLorvivex.Prestamo.Path & ": " & ex.Message)
        End Try
        
        Try
            ' Representantes is paired with the Represen INI object and the represen resource.
            _Representantes = New ClsCamposRepresentantes(_Parent, _Parent.InisLorvivex.Represen)
        Catch excam As CamposException
            ExtraerRecursoIni(_Parent.InisLorvivex.Represen.Path, represen)
            _Representantes = Reintentar(_Parent.InisLorvivex.Represen.Path, Function() New ClsCamposRepresentantes(_Parent, _Parent.InisLorvivex.Represen))
        Catch exStrReader As System.IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisLorvivex.Represen.Path, represen)
            _Representantes = Reintentar(_Parent.InisLorvivex.Represen.Path, Function() New ClsCamposRepresentantes(_Parent, _Parent.InisLorvivex.Represen))
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisLorvivex.Represen.Path & ": " & ex.Message)
        End Try

        Try
            ' Sociedades is paired with the Sociedad INI object and the sociedad resource.
            _Sociedades = New ClsCamposSociedades(_Parent, _Parent.InisLorvivex.Sociedad)
        Catch excam As CamposException
            ExtraerRecursoIni(_Parent.InisLorvivex.Sociedad.Path, sociedad)
            _Sociedades = Reintentar(_Parent.InisLorvivex.Sociedad.Path, Function() New ClsCamposSociedades(_Parent, _Parent.InisLorvivex.Sociedad))
        Catch exStrReader As System.IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisLorvivex.Sociedad.Path, sociedad)
            _Sociedades = Reintentar(_Parent.InisLorvivex.Sociedad.Path, Function() New ClsCamposSociedades(_Parent, _Parent.InisLorvivex.Sociedad))
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisLorvivex.Sociedad.Path & ": " & ex.Message)
        End Try

        Try
            ' Testamentos is the last set loaded; any set whose loading failed remains Nothing
            ' from here on.
            _Testamentos = New ClsCamposTestamentos(_Parent, _Parent.InisLorvivex.Testam)
        Catch excam As CamposException
            ExtraerRecursoIni(_Parent.InisLorvivex.Testam.Path, testam)
            _Testamentos = Reintentar(_Parent.InisLorvivex.Testam.Path, Function() New ClsCamposTestamentos(_Parent, _Parent.InisLorvivex.Testam))
        Catch exStrReader As System.IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisLorvivex.Testam.Path, testam)
            _Testamentos = Reintentar(_Parent.InisLorvivex.Testam.Path, Function() New ClsCamposTestamentos(_Parent, _Parent.InisLorvivex.Testam))
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisLorvivex.Testam.Path & ": " & ex.Message)
        End Try


        ' Runs whatever happened to the sets above, provided no exception has left New earlier.
        _Constantes = New ClsConstantesCampos
    End Sub

    ''' <summary>
    ''' Writes the default text for one set to that set's configuration file, before Reintentar
    ''' builds the set again.
    ''' </summary>
    Private Sub ExtraerRecursoIni(ByVal strPath As String, ByVal strContenido As String)
        ' The True argument opens the file in append mode with the platform's default encoding. A
        ' missing file is created holding only the resource; an existing file, as after a
        ' CamposException, keeps its old content and gets the resource added after it.
        Dim sw As New System.IO.StreamWriter(strPath, True, System.Text.Encoding.Default)
        ' WriteLine adds a line terminator after the resource text.
        sw.WriteLine(strContenido)
        ' Close flushes the text to the file before the retry's constructor reads it.
        sw.Close()
    End Sub

    ''' <summary>
    ''' The second try, after the defaults are written: a failure is shown like any other and
    ''' leaves the set Nothing, so the sets after it still load.
    ''' </summary>
    Private Function Reintentar(Of T)(ByVal strPath As String, ByVal crear As Func(Of T)) As T
        Try
            ' Invoking the lambda rebuilds the set, which re-reads the file that ExtraerRecursoIni
            ' has just written.
            Return crear()
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & strPath & ": " & ex.Message)
            ' For the set types used here, Return Nothing gives a null reference, which the caller
            ' stores in the set's field.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Finds a set by the constant it reports rather than by property name. Because it walks the
    ''' properties through reflection, any property whose type is a field set is searched without
    ''' changes to this method.
    ''' </summary>
    Public Function DevolverObjetoCampos(ByVal strTipoCampo As String) As ISollaRa.Textos.ClsCamposTextos Implements ISollaRa.Textos.ClsCampos.DevolverObjetoCampos
        ' No name is passed, so GetProperties returns every public instance property of this
        ' class, including Constantes as well as the sets.
        Dim bfInicializado As Reflection.BindingFlags = Reflection.BindingFlags.IgnoreCase Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.GetProperty Or Reflection.BindingFlags.Instance
        Dim piInicializados() As Reflection.PropertyInfo = Me.GetType().GetProperties(bfInicializado)
        ' .NET does not fix the order GetProperties returns, so if two sets reported the same
        ' constant, which of them is returned is not defined.
        For Each pi As Reflection.PropertyInfo In piInicializados
            ' Only properties whose type is a field set (an interface that inherits ClsCamposTextos)
            ' are compared.
            If GetType(ISollaRa.Textos.ClsCamposTextos).IsAssignableFrom(pi.PropertyType) Then
                ' GetValue calls the property getter, so this is the field's current value,
                ' possibly Nothing.
                Dim cct As ISollaRa.Textos.ClsCamposTextos = pi.GetValue(Me, Nothing)
                ' Under Option Compare Text this equality ignores case, so a set whose constant is
                ' Abc matches a request for ABC. A set that failed to load is Nothing and is
                ' skipped rather than dereferenced.
                If cct IsNot Nothing AndAlso cct.ConstanteAsociada = strTipoCampo Then
                    Return cct
                End If
            End If
        Next
        ' Reached when no loaded set reports the requested constant, including when the matching
        ' set failed to load.
        Return Nothing
    End Function

    
End Class
End Namespace
