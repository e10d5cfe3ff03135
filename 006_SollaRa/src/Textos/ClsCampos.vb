Option Compare Text

Imports ISollaRa
Imports ISollaRa.Textos
Imports SollaRa.My.Resources

Namespace Textos
'Clase contenedora de los campos y métodos para acceder a la interfaz de configuración
<ComClass("FCB1EE6B-50FC-44E0-88C3-A7FE11FBCB9D", "B59CFC81-69B7-4A16-BFF4-144A32CE40FF", "0DD18E14-9BE9-4B87-91AA-E3B60E1E410C")> Public Class ClsCampos
    Implements ISollaRa.Textos.ClsCampos
    ''' <summary>
    ''' Each property returns the set built in New. It is Nothing if that set failed with an error
    ''' other than CamposException or FileNotFoundException.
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

    Public ReadOnly Property Constantes() As ISollaRa.Textos.ClsConstantesCampos Implements ISollaRa.Textos.ClsCampos.Constantes
        Get
            Return _Constantes
        End Get
    End Property

    ''' <summary>
    ''' Passed to every field set. Its InisNotarnet entries supply both the file to parse and the
    ''' path to rewrite.
    ''' </summary>
    Dim _Parent As ClsEnlaceNotarnet = Nothing
    Dim _Constantes As ClsConstantesCampos = Nothing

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
    ''' Friend, so instances are only created inside this assembly. Each field set is loaded in its
    ''' own Try, so an ordinary failure in one does not stop the others.
    ''' </summary>
    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        _Parent = parent

        Try
            ' The narrow catches must come before Catch ex As Exception, which would otherwise
            ' take them. The retry inside a Catch is not covered by its sibling catches. A second
            ' failure, or a failure to write the file, therefore leaves New with an exception, and
            ' the remaining sets are never loaded.
            _Compraventas = New ClsCamposCompVent(_Parent, _Parent.InisNotarnet.CompVent)
        Catch excam As CamposException
            ' A missing file, or one the parser rejects with CamposException, is rebuilt from the
            ' embedded default text. It is then parsed once more through the same INI object.
            ExtraerRecursoIni(_Parent.InisNotarnet.CompVent.Path, compvent)
            _Compraventas = New ClsCamposCompVent(_Parent, _Parent.InisNotarnet.CompVent)
        Catch exStrReader As System.IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisNotarnet.CompVent.Path, compvent)
            _Compraventas = New ClsCamposCompVent(_Parent, _Parent.InisNotarnet.CompVent)
        Catch ex As Exception
            ' Any other error only shows a modal message box. _Compraventas stays Nothing and
            ' loading goes on with the next set.
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.CompVent.Path & ": " & ex.Message)
        End Try

        ' Every block below repeats this pattern with its own INI entry and default resource. When
        ' adding a set, keep the path, the resource and the constructor argument pointing at the
        ' same file.
        Try
            _DecHer = New ClsCamposDecHer(_Parent, _Parent.InisNotarnet.DecHer)
        Catch excam As CamposException
            ExtraerRecursoIni(_Parent.InisNotarnet.DecHer.Path, InisCamposResource.decher)
            _DecHer = New ClsCamposDecHer(_Parent, _Parent.InisNotarnet.DecHer)
        Catch exStrReader As System.IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisNotarnet.DecHer.Path, InisCamposResource.decher)
            _DecHer = New ClsCamposDecHer(_Parent, _Parent.InisNotarnet.DecHer)
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.DecHer.Path & ": " & ex.Message)
        End Try

        Try
            _Escrituras = New ClsCamposEscrituras(_Parent, _Parent.InisNotarnet.Escrit)
        Catch excam As CamposException
            ExtraerRecursoIni(_Parent.InisNotarnet.Escrit.Path, escrit)
            _Escrituras = New ClsCamposEscrituras(_Parent, _Parent.InisNotarnet.Escrit)
        Catch exStrReader As System.IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisNotarnet.Escrit.Path, escrit)
            _Escrituras = New ClsCamposEscrituras(_Parent, _Parent.InisNotarnet.Escrit)
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Escrit.Path & ": " & ex.Message)
        End Try

        Try
            _Legitimaciones = New ClsCamposLegitimaciones(_Parent, _Parent.InisNotarnet.Legitimaciones)
        Catch excam As CamposException
            ExtraerRecursoIni(_Parent.InisNotarnet.Legitimaciones.Path, InisCamposResource.legitimaciones)
            _Legitimaciones = New ClsCamposLegitimaciones(_Parent, _Parent.InisNotarnet.Legitimaciones)
        Catch exStrReader As System.IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisNotarnet.Legitimaciones.Path, InisCamposResource.legitimaciones)
            _Legitimaciones = New ClsCamposLegitimaciones(_Parent, _Parent.InisNotarnet.Legitimaciones)
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Legitimaciones.Path & ": " & ex.Message)
        End Try

        Try
            _M198 = New ClsCamposM198(_Parent, _Parent.InisNotarnet.M198)
        Catch excam As CamposException
            ExtraerRecursoIni(_Parent.InisNotarnet.M198.Path, InisCamposResource.m198)
            _M198 = New ClsCamposM198(_Parent, _Parent.InisNotarnet.M198)
        Catch exStrReader As System.IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisNotarnet.M198.Path, InisCamposResource.m198)
            _M198 = New ClsCamposM198(_Parent, _Parent.InisNotarnet.M198)
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.M198.Path & ": " & ex.Message)
        End Try


        Try
            _Notaria = New ClsCamposNotaria(_Parent, _Parent.InisNotarnet.Notaria)
        Catch excam As CamposException
            ExtraerRecursoIni(_Parent.InisNotarnet.Notaria.Path, InisCamposResource.notaria)
            _Notaria = New ClsCamposNotaria(_Parent, _Parent.InisNotarnet.Notaria)
        Catch exStrReader As System.IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisNotarnet.Notaria.Path, InisCamposResource.notaria)
            _Notaria = New ClsCamposNotaria(_Parent, _Parent.InisNotarnet.Notaria)
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Notaria.Path & ": " & ex.Message)
        End Try

        Try
            _Objetos = New ClsCamposObjetos(_Parent, _Parent.InisNotarnet.Objetos)
        Catch excam As CamposException
            ExtraerRecursoIni(_Parent.InisNotarnet.Objetos.Path, InisCamposResource.objetos)
            _Objetos = New ClsCamposObjetos(_Parent, _Parent.InisNotarnet.Objetos)
        Catch exStrReader As System.IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisNotarnet.Objetos.Path, InisCamposResource.objetos)
            _Objetos = New ClsCamposObjetos(_Parent, _Parent.InisNotarnet.Objetos)
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Objetos.Path & ": " & ex.Message)
        End Try

        Try
            _Operaciones = New ClsCamposOperaciones(_Parent, _Parent.InisNotarnet.OPER)
        Catch excam As CamposException
            ExtraerRecursoIni(_Parent.InisNotarnet.OPER.Path, oper)
            _Operaciones = New ClsCamposOperaciones(_Parent, _Parent.InisNotarnet.OPER)
        Catch exStrReader As System.IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisNotarnet.OPER.Path, oper)
            _Operaciones = New ClsCamposOperaciones(_Parent, _Parent.InisNotarnet.OPER)
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.OPER.Path & ": " & ex.Message)
        End Try
        
        Try
            _Otorgantes = New ClsCamposOtorgantes(_Parent, _Parent.InisNotarnet.Otorgant)
        Catch excam As CamposException
            ExtraerRecursoIni(_Parent.InisNotarnet.Otorgant.Path, otorgant)
            _Otorgantes = New ClsCamposOtorgantes(_Parent, _Parent.InisNotarnet.Otorgant)
        Catch exStrReader As System.IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisNotarnet.Otorgant.Path, otorgant)
            _Otorgantes = New ClsCamposOtorgantes(_Parent, _Parent.InisNotarnet.Otorgant)
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Otorgant.Path & ": " & ex.Message)
        End Try

        Try
            _Prestamo = New ClsCamposPrestamo(_Parent, _Parent.InisNotarnet.Prestamo)
        Catch excam As CamposException
            ExtraerRecursoIni(_Parent.InisNotarnet.Prestamo.Path, InisCamposResource.prestamo)
            _Prestamo = New ClsCamposPrestamo(_Parent, _Parent.InisNotarnet.Prestamo)
        Catch exStrReader As System.IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisNotarnet.Prestamo.Path, InisCamposResource.prestamo)
            _Prestamo = New ClsCamposPrestamo(_Parent, _Parent.InisNotarnet.Prestamo)
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Prestamo.Path & ": " & ex.Message)
        End Try
        
        Try
            _Representantes = New ClsCamposRepresentantes(_Parent, _Parent.InisNotarnet.Represen)
        Catch excam As CamposException
            ExtraerRecursoIni(_Parent.InisNotarnet.Represen.Path, represen)
            _Representantes = New ClsCamposRepresentantes(_Parent, _Parent.InisNotarnet.Represen)
        Catch exStrReader As System.IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisNotarnet.Represen.Path, represen)
            _Representantes = New ClsCamposRepresentantes(_Parent, _Parent.InisNotarnet.Represen)
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Represen.Path & ": " & ex.Message)
        End Try

        Try
            _Sociedades = New ClsCamposSociedades(_Parent, _Parent.InisNotarnet.Sociedad)
        Catch excam As CamposException
            ExtraerRecursoIni(_Parent.InisNotarnet.Sociedad.Path, sociedad)
            _Sociedades = New ClsCamposSociedades(_Parent, _Parent.InisNotarnet.Sociedad)
        Catch exStrReader As System.IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisNotarnet.Sociedad.Path, sociedad)
            _Sociedades = New ClsCamposSociedades(_Parent, _Parent.InisNotarnet.Sociedad)
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Sociedad.Path & ": " & ex.Message)
        End Try

        Try
            _Testamentos = New ClsCamposTestamentos(_Parent, _Parent.InisNotarnet.Testam)
        Catch excam As CamposException
            ExtraerRecursoIni(_Parent.InisNotarnet.Testam.Path, testam)
            _Testamentos = New ClsCamposTestamentos(_Parent, _Parent.InisNotarnet.Testam)
        Catch exStrReader As System.IO.FileNotFoundException
            ExtraerRecursoIni(_Parent.InisNotarnet.Testam.Path, testam)
            _Testamentos = New ClsCamposTestamentos(_Parent, _Parent.InisNotarnet.Testam)
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Testam.Path & ": " & ex.Message)
        End Try


        ' Built last and outside any Try, so an exception here leaves New.
        _Constantes = New ClsConstantesCampos
    End Sub

    Private Sub ExtraerRecursoIni(ByVal strPath As String, ByVal strContenido As String)
        ' Opens in append mode with the system ANSI code page. A missing file is created. An
        ' existing file keeps its content, and the defaults are written after it.
        Dim sw As New System.IO.StreamWriter(strPath, True, System.Text.Encoding.Default)
        sw.WriteLine(strContenido)
        ' Close flushes the text, and the file must be complete before the caller parses it again.
        sw.Close()
    End Sub

    Public Function DevolverObjetoCampos(ByVal strTipoCampo As String) As ISollaRa.Textos.ClsCamposTextos Implements ISollaRa.Textos.ClsCampos.DevolverObjetoCampos
        ' Only public instance properties of this class are scanned.
        Dim bfInicializado As Reflection.BindingFlags = Reflection.BindingFlags.IgnoreCase Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.GetProperty Or Reflection.BindingFlags.Instance
        Dim piInicializados() As Reflection.PropertyInfo = Me.GetType().GetProperties(bfInicializado)
        ' GetProperties returns properties in no guaranteed order, so if two field sets share a
        ' ConstanteAsociada, which one is returned is not fixed.
        For Each pi As Reflection.PropertyInfo In piInicializados
            ' IsSubclassOf is false for the base type itself, so only properties declared with a
            ' type derived from ClsCamposTextos are compared.
            If pi.PropertyType.IsSubclassOf(GetType(ISollaRa.Textos.ClsCamposTextos)) Then
                Dim cct As ISollaRa.Textos.ClsCamposTextos = pi.GetValue(Me, Nothing)
                ' Under Option Compare Text this match ignores case. A Nothing argument compares
                ' equal to an empty ConstanteAsociada.
                If cct.ConstanteAsociada = strTipoCampo Then
                    Return cct
                End If
            End If
        Next
        ' Nothing when no field set carries this constant, so callers must check the result.
        Return Nothing
    End Function

    
End Class
End Namespace
