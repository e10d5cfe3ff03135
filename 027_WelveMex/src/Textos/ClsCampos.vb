Option Compare Text

Imports IWelveMex.Textos

Namespace Textos
    ''' <summary>
    ''' The three GUIDs are the COM class, interface and event IDs that registered COM clients bind
    ''' to, so changing any of them breaks those clients until they are registered again.
    ''' </summary>
    <ComClass("47B3A0B7-C3BA-434D-ABAE-375264EE343E", "66B72132-F4B2-4919-AADD-079B7857945A", "64E18817-203E-49BD-BD5E-B3A92188488E")> _
    Public Class ClsCampos
        Implements IWelveMex.Textos.ClsCampos
        Private _Parent As ClsEnlaceNotarnet = Nothing
        ''' <summary>
        ''' Friend, so only code in this assembly can create the object. Each field set is loaded in
        ''' its own Try, so one bad file does not stop the others from loading.
        ''' </summary>
        Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
            _Parent = parent
            Try
                ' Same pattern for every block below: a CamposException or a missing file writes
                ' the built-in default and builds once more. Any other error only shows a message,
                ' and the field stays Nothing, so its property returns Nothing.
                _Compraventas = New ClsCamposCompVent(_Parent, _Parent.InisNotarnet.CompVent)
            Catch ex As CamposException
                ' The retry on the next line sits inside the Catch. If the rebuilt file still
                ' fails, Reintentar shows the message and the later field sets still load.
                ExtraerRecursoIni(_Parent.InisNotarnet.CompVent.Path, My.Resources.InisCamposResource.compvent)
                _Compraventas = Reintentar(_Parent.InisNotarnet.CompVent.Path, Function() New ClsCamposCompVent(_Parent, _Parent.InisNotarnet.CompVent))
            Catch ex As IO.FileNotFoundException
                ExtraerRecursoIni(_Parent.InisNotarnet.CompVent.Path, My.Resources.InisCamposResource.compvent)
                _Compraventas = Reintentar(_Parent.InisNotarnet.CompVent.Path, Function() New ClsCamposCompVent(_Parent, _Parent.InisNotarnet.CompVent))
            Catch ex As Exception
                MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.CompVent.Path _
                       & ": " & ex.Message)
            End Try
            Try
                _DecHer = New ClsCamposDecHer(_Parent, _Parent.InisNotarnet.DecHer)
            Catch ex As CamposException
                ExtraerRecursoIni(_Parent.InisNotarnet.DecHer.Path, My.Resources.InisCamposResource.decher)
                _DecHer = Reintentar(_Parent.InisNotarnet.DecHer.Path, Function() New ClsCamposDecHer(_Parent, _Parent.InisNotarnet.DecHer))
            Catch ex As IO.FileNotFoundException
                ExtraerRecursoIni(_Parent.InisNotarnet.DecHer.Path, My.Resources.InisCamposResource.decher)
                _DecHer = Reintentar(_Parent.InisNotarnet.DecHer.Path, Function() New ClsCamposDecHer(_Parent, _Parent.InisNotarnet.DecHer))
            Catch ex As Exception
                MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.DecHer.Path _
                       & ": " & ex.Message)
            End Try
            Try
                _Escrituras = New ClsCamposEscrituras(_Parent, _Parent.InisNotarnet.Escrit)
            Catch ex As CamposException
                ExtraerRecursoIni(_Parent.InisNotarnet.Escrit.Path, My.Resources.InisCamposResource.escrit)
                _Escrituras = Reintentar(_Parent.InisNotarnet.Escrit.Path, Function() New ClsCamposEscrituras(_Parent, _Parent.InisNotarnet.Escrit))
            Catch ex As IO.FileNotFoundException
                ExtraerRecursoIni(_Parent.InisNotarnet.Escrit.Path, My.Resources.InisCamposResource.escrit)
                _Escrituras = Reintentar(_Parent.InisNotarnet.Escrit.Path, Function() New ClsCamposEscrituras(_Parent, _Parent.InisNotarnet.Escrit))
            Catch ex As Exception
                MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Escrit.Path _
                       & ": " & ex.Message)
            End Try
            Try
                _Legitimaciones = New ClsCamposLegitimaciones(_Parent, _Parent.InisNotarnet.Legitimaciones)
            Catch ex As CamposException
                ExtraerRecursoIni(_Parent.InisNotarnet.Legitimaciones.Path, My.Resources.InisCamposResource.legitimaciones)
                _Legitimaciones = Reintentar(_Parent.InisNotarnet.Legitimaciones.Path, Function() New ClsCamposLegitimaciones(_Parent, _Parent.InisNotarnet.Legitimaciones))
            Catch ex As IO.FileNotFoundException
                ExtraerRecursoIni(_Parent.InisNotarnet.Legitimaciones.Path, My.Resources.InisCamposResource.legitimaciones)
                _Legitimaciones = Reintentar(_Parent.InisNotarnet.Legitimaciones.Path, Function() New ClsCamposLegitimaciones(_Parent, _Parent.InisNotarnet.Legitimaciones))
            Catch ex As Exception
                MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Legitimaciones.Path _
                       & ": " & ex.Message)
            End Try
            Try
                _M198 = New ClsCamposM198(_Parent, _Parent.InisNotarnet.M198)
            Catch ex As CamposException
                ExtraerRecursoIni(_Parent.InisNotarnet.M198.Path, My.Resources.InisCamposResource.m198)
                _M198 = Reintentar(_Parent.InisNotarnet.M198.Path, Function() New ClsCamposM198(_Parent, _Parent.InisNotarnet.M198))
            Catch ex As IO.FileNotFoundException
                ExtraerRecursoIni(_Parent.InisNotarnet.M198.Path, My.Resources.InisCamposResource.m198)
                _M198 = Reintentar(_Parent.InisNotarnet.M198.Path, Function() New ClsCamposM198(_Parent, _Parent.InisNotarnet.M198))
            Catch ex As Exception
                MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.M198.Path _
                       & ": " & ex.Message)
            End Try
            Try
                _Notaria = New ClsCamposNotaria(_Parent, _Parent.InisNotarnet.Notaria)
            Catch ex As CamposException
                ExtraerRecursoIni(_Parent.InisNotarnet.Notaria.Path, My.Resources.InisCamposResource.notaria)
                _Notaria = Reintentar(_Parent.InisNotarnet.Notaria.Path, Function() New ClsCamposNotaria(_Parent, _Parent.InisNotarnet.Notaria))
            Catch ex As IO.FileNotFoundException
                ExtraerRecursoIni(_Parent.InisNotarnet.Notaria.Path, My.Resources.InisCamposResource.notaria)
                _Notaria = Reintentar(_Parent.InisNotarnet.Notaria.Path, Function() New ClsCamposNotaria(_Parent, _Parent.InisNotarnet.Notaria))
            Catch ex As Exception
                MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Notaria.Path _
                       & ": " & ex.Message)
            End Try
            Try
                _Objetos = New ClsCamposObjetos(_Parent, _Parent.InisNotarnet.Objetos)
            Catch ex As CamposException
                ExtraerRecursoIni(_Parent.InisNotarnet.Objetos.Path, My.Resources.InisCamposResource.objetos)
                _Objetos = Reintentar(_Parent.InisNotarnet.Objetos.Path, Function() New ClsCamposObjetos(_Parent, _Parent.InisNotarnet.Objetos))
            Catch ex As IO.FileNotFoundException
                ExtraerRecursoIni(_Parent.InisNotarnet.Objetos.Path, My.Resources.InisCamposResource.objetos)
                _Objetos = Reintentar(_Parent.InisNotarnet.Objetos.Path, Function() New ClsCamposObjetos(_Parent, _Parent.InisNotarnet.Objetos))
            Catch ex As Exception
                MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Objetos.Path _
                       & ": " & ex.Message)
            End Try
            Try
                _Operaciones = New ClsCamposOperaciones(_Parent, _Parent.InisNotarnet.OPER)
            Catch ex As CamposException
                ExtraerRecursoIni(_Parent.InisNotarnet.OPER.Path, My.Resources.InisCamposResource.oper)
                _Operaciones = Reintentar(_Parent.InisNotarnet.OPER.Path, Function() New ClsCamposOperaciones(_Parent, _Parent.InisNotarnet.OPER))
            Catch ex As IO.FileNotFoundException
                ExtraerRecursoIni(_Parent.InisNotarnet.OPER.Path, My.Resources.InisCamposResource.oper)
                _Operaciones = Reintentar(_Parent.InisNotarnet.OPER.Path, Function() New ClsCamposOperaciones(_Parent, _Parent.InisNotarnet.OPER))
            Catch ex As Exception
                MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.OPER.Path _
                       & ": " & ex.Message)
            End Try
            Try
                _Otorgantes = New ClsCamposOtorgantes(_Parent, _Parent.InisNotarnet.Otorgant)
            Catch ex As CamposException
                ExtraerRecursoIni(_Parent.InisNotarnet.Otorgant.Path, My.Resources.InisCamposResource.otorgant)
                _Otorgantes = Reintentar(_Parent.InisNotarnet.Otorgant.Path, Function() New ClsCamposOtorgantes(_Parent, _Parent.InisNotarnet.Otorgant))
            Catch ex As IO.FileNotFoundException
                ExtraerRecursoIni(_Parent.InisNotarnet.Otorgant.Path, My.Resources.InisCamposResource.otorgant)
                _Otorgantes = Reintentar(_Parent.InisNotarnet.Otorgant.Path, Function() New ClsCamposOtorgantes(_Parent, _Parent.InisNotarnet.Otorgant))
            Catch ex As Exception
                MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Otorgant.Path _
                       & ": " & ex.Message)
            End Try
            Try
                _Prestamo = New ClsCamposPrestamo(_Parent, _Parent.InisNotarnet.Prestamo)
            Catch ex As CamposException
                ExtraerRecursoIni(_Parent.InisNotarnet.Prestamo.Path, My.Resources.InisCamposResource.prestamo)
                _Prestamo = Reintentar(_Parent.InisNotarnet.Prestamo.Path, Function() New ClsCamposPrestamo(_Parent, _Parent.InisNotarnet.Prestamo))
            Catch ex As IO.FileNotFoundException
                ExtraerRecursoIni(_Parent.InisNotarnet.Prestamo.Path, My.Resources.InisCamposResource.prestamo)
                _Prestamo = Reintentar(_Parent.InisNotarnet.Prestamo.Path, Function() New ClsCamposPrestamo(_Parent, _Parent.InisNotarnet.Prestamo))
            Catch ex As Exception
                MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Prestamo.Path _
                       & ": " & ex.Message)
            End Try
            Try
                _Representantes = New ClsCamposRepresentantes(_Parent, _Parent.InisNotarnet.Represen)
            Catch ex As CamposException
                ExtraerRecursoIni(_Parent.InisNotarnet.Represen.Path, My.Resources.InisCamposResource.represen)
                _Representantes = Reintentar(_Parent.InisNotarnet.Represen.Path, Function() New ClsCamposRepresentantes(_Parent, _Parent.InisNotarnet.Represen))
            Catch ex As IO.FileNotFoundException
                ExtraerRecursoIni(_Parent.InisNotarnet.Represen.Path, My.Resources.InisCamposResource.represen)
                _Representantes = Reintentar(_Parent.InisNotarnet.Represen.Path, Function() New ClsCamposRepresentantes(_Parent, _Parent.InisNotarnet.Represen))
            Catch ex As Exception
                MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Represen.Path _
                       & ": " & ex.Message)
            End Try
            Try
                _Sociedades = New ClsCamposSociedades(_Parent, _Parent.InisNotarnet.Sociedad)
            Catch ex As CamposException
                ExtraerRecursoIni(_Parent.InisNotarnet.Sociedad.Path, My.Resources.InisCamposResource.sociedad)
                _Sociedades = Reintentar(_Parent.InisNotarnet.Sociedad.Path, Function() New ClsCamposSociedades(_Parent, _Parent.InisNotarnet.Sociedad))
            Catch ex As IO.FileNotFoundException
                ExtraerRecursoIni(_Parent.InisNotarnet.Sociedad.Path, My.Resources.InisCamposResource.sociedad)
                _Sociedades = Reintentar(_Parent.InisNotarnet.Sociedad.Path, Function() New ClsCamposSociedades(_Parent, _Parent.InisNotarnet.Sociedad))
            Catch ex As Exception
                MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Sociedad.Path _
                       & ": " & ex.Message)
            End Try
            Try
                _Testamentos = New ClsCamposTestamentos(_Parent, _Parent.InisNotarnet.Testam)
            Catch ex As CamposException
                ExtraerRecursoIni(_Parent.InisNotarnet.Testam.Path, My.Resources.InisCamposResource.testam)
                _Testamentos = Reintentar(_Parent.InisNotarnet.Testam.Path, Function() New ClsCamposTestamentos(_Parent, _Parent.InisNotarnet.Testam))
            Catch ex As IO.FileNotFoundException
                ExtraerRecursoIni(_Parent.InisNotarnet.Testam.Path, My.Resources.InisCamposResource.testam)
                _Testamentos = Reintentar(_Parent.InisNotarnet.Testam.Path, Function() New ClsCamposTestamentos(_Parent, _Parent.InisNotarnet.Testam))
            Catch ex As Exception
                MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Testam.Path _
                       & ": " & ex.Message)
            End Try

            ' Created outside any Try and after all field sets, so a failure here is never caught
            ' and leaves the object unconstructed.
            _Constantes = New ClsConstantesCampos
        End Sub
        ''' <summary>
        ''' The writer opens in append mode. A missing file is created with the default text, but an
        ''' existing file keeps its current content and gets the default added after it.
        ''' Encoding.Default is the system ANSI code page, not UTF-8.
        ''' </summary>
        Private Sub ExtraerRecursoIni(ByVal strPath As String, ByVal strContenido As String)
            Dim io As New IO.StreamWriter(strPath, True, System.Text.Encoding.Default)
            io.WriteLine(strContenido)
            io.Close()
        End Sub

        ''' <summary>
        ''' The second try, after the defaults are written: a failure is shown like any other and
        ''' leaves the set Nothing, so the sets after it still load.
        ''' </summary>
        Private Function Reintentar(Of T)(ByVal strPath As String, ByVal crear As Func(Of T)) As T
            Try
                Return crear()
            Catch ex As Exception
                MsgBox("Se ha producido un error al analizar el contenido de " & strPath & ": " & ex.Message)
                Return Nothing
            End Try
        End Function
        Private _Compraventas As ClsCamposCompVent = Nothing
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
        Private _Constantes As ClsConstantesCampos = Nothing

        'Establece los accesos a cada uno de los componentes y tipos de campos
        Public ReadOnly Property Compraventas() As IWelveMex.Textos.ClsCamposCompVent Implements IWelveMex.Textos.ClsCampos.Compraventas
            Get
                Return _Compraventas
            End Get
        End Property
        Public ReadOnly Property Decher() As IWelveMex.Textos.ClsCamposDecHer Implements IWelveMex.Textos.ClsCampos.Decher
            Get
                Return _DecHer
            End Get
        End Property
        Public ReadOnly Property Escrituras() As IWelveMex.Textos.ClsCamposEscrituras Implements IWelveMex.Textos.ClsCampos.Escrituras
            Get
                Return _Escrituras
            End Get
        End Property
        Public ReadOnly Property Legitimaciones() As IWelveMex.Textos.ClsCamposLegitimaciones Implements IWelveMex.Textos.ClsCampos.Legitimaciones
            Get
                Return _Legitimaciones
            End Get
        End Property
        Public ReadOnly Property M198() As IWelveMex.Textos.ClsCamposM198 Implements IWelveMex.Textos.ClsCampos.M198
            Get
                Return _M198
            End Get
        End Property
        Public ReadOnly Property Notaria() As IWelveMex.Textos.ClsCamposNotaria Implements IWelveMex.Textos.ClsCampos.Notaria
            Get
                Return _Notaria
            End Get
        End Property
        Public ReadOnly Property Objetos() As IWelveMex.Textos.ClsCamposObjetos Implements IWelveMex.Textos.ClsCampos.Objetos
            Get
                Return _Objetos
            End Get
        End Property
        Public ReadOnly Property Operaciones() As IWelveMex.Textos.ClsCamposOperaciones Implements IWelveMex.Textos.ClsCampos.Operaciones
            Get
                Return _Operaciones
            End Get
        End Property
        Public ReadOnly Property Otorgantes() As IWelveMex.Textos.ClsCamposOtorgantes Implements IWelveMex.Textos.ClsCampos.Otorgantes
            Get
                Return _Otorgantes
            End Get
        End Property
        Public ReadOnly Property Prestamo() As IWelveMex.Textos.ClsCamposPrestamo Implements IWelveMex.Textos.ClsCampos.Prestamo
            Get
                Return _Prestamo
            End Get
        End Property
        Public ReadOnly Property Representantes() As IWelveMex.Textos.ClsCamposRepresentantes Implements IWelveMex.Textos.ClsCampos.Representantes
            Get
                Return _Representantes
            End Get
        End Property
        Public ReadOnly Property Sociedades() As IWelveMex.Textos.ClsCamposSociedades Implements IWelveMex.Textos.ClsCampos.Sociedades
            Get
                Return _Sociedades
            End Get
        End Property
        Public ReadOnly Property Testamentos() As IWelveMex.Textos.ClsCamposTestamentos Implements IWelveMex.Textos.ClsCampos.Testamentos
            Get
                Return _Testamentos
            End Get
        End Property
        Public ReadOnly Property Constantes() As IWelveMex.Textos.ClsConstantesCampos Implements IWelveMex.Textos.ClsCampos.Constantes
            Get
                Return _Constantes
            End Get
        End Property


        'Devuelve uno de los objetos de campos a partir de su tipo de campos
        Public Function DevolverObjetoCampos(ByVal strTipoCampo As String) As IWelveMex.Textos.ClsCamposTextos Implements IWelveMex.Textos.ClsCampos.DevolverObjetoCampos
            ' GetProperties does not promise a fixed order. If two sets share the same constant,
            ' which one is returned is not defined.
            Dim ColObjetos() As Reflection.PropertyInfo = Me.GetType.GetProperties
            Dim Propiedad As System.Reflection.PropertyInfo

            For Each Propiedad In ColObjetos
                Try
                    ' A property whose value is not a ClsCamposTextos fails this cast. A Nothing
                    ' value fails at ConstanteAsociada on the next line. Both are caught below and
                    ' skipped.
                    Dim ObjetoCampo As IWelveMex.Textos.ClsCamposTextos = Propiedad.GetValue(Me, Nothing)
                    ' Option Compare Text at the top of the file makes this comparison
                    ' case-insensitive, so "compvent" and "COMPVENT" match the same set.
                    If ObjetoCampo.ConstanteAsociada = strTipoCampo Then
                        Return ObjetoCampo
                    End If
                Catch ex As Exception

                End Try
            Next
            ' Reached when no property matches, including when strTipoCampo is empty and no set
            ' has an empty constant.
            Return Nothing
        End Function
        'Devuelve todos los objetos de campos registrados en objeto
        Public Function DevolverObjetosCampos() As IWelveMex.Textos.ClsCamposTextos() Implements IWelveMex.Textos.ClsCampos.DevolverObjetosCampos
            ' An upper bound of -1 gives an empty array with Length 0. If no property can be cast,
            ' an empty array is returned, never Nothing.
            Dim ColumnaObjetos(-1) As IWelveMex.Textos.ClsCamposTextos
            Dim ColObjetos() As Reflection.PropertyInfo = Me.GetType.GetProperties
            Dim Propiedad As System.Reflection.PropertyInfo
            For Each Propiedad In ColObjetos
                Try
                    ' A value that cannot be cast throws here, before the ReDim, so the array does
                    ' not grow for that property.
                    Dim ObjetoCampo As IWelveMex.Textos.ClsCamposTextos = Propiedad.GetValue(Me, Nothing)
                    ' The array grows by one on each pass. With Length 2, ReDim Preserve to bound
                    ' 2 gives Length 3, and the new last slot is filled on the next line.
                    ReDim Preserve ColumnaObjetos(ColumnaObjetos.Length)
                    ColumnaObjetos(ColumnaObjetos.Length - 1) = ObjetoCampo
                Catch ex As Exception

                End Try
            Next
            Return ColumnaObjetos
        End Function
    End Class
End Namespace
