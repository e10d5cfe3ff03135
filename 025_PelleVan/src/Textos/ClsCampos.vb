Option Compare Text

Imports System.Reflection

Imports PelleVan.Ini.Campos


Namespace Textos
    ''' <summary>
    ''' Holds one field-definition set per document type, each loaded from its own settings file
    ''' when the instance is built. Properties expose the sets directly, and lookup by type code
    ''' goes through reflection over those same properties.
    ''' </summary>
    Public Class ClsCampos
        Dim _Parent As ClsEnlaceNotarnet = Nothing
        Dim _Constantes As ClsConstantesCampos = Nothing

        Dim _Compraventas As ClsCamposCompraVentas = Nothing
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
        ''' Needs parent with InisNotarnet already set up, because every set reads its settings
        ''' object and path from there.
        ''' </summary>
        Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
            _Parent = parent

            ' Each set loads in its own Try, so one bad file does not stop the others. An invalid
            ' file (CamposException) or a missing one is restored from its embedded default and
            ' loaded again. Any other error only shows a message.
            Try
                _Compraventas = New ClsCamposCompraVentas(_Parent, _Parent.InisNotarnet.CompVent)
            Catch ex As CamposException
                ' The retry runs only once and sits inside the Catch. If this second construction
                ' throws, Reintentar shows the message and the set stays Nothing.
                ExtraerRecursoIni(_Parent.InisNotarnet.CompVent.Path, My.Resources.InisCamposResource.compvent)
                _Compraventas = Reintentar(_Parent.InisNotarnet.CompVent.Path, Function() New ClsCamposCompraVentas(_Parent, _Parent.InisNotarnet.CompVent))
            Catch ex As IO.FileNotFoundException
                ExtraerRecursoIni(_Parent.InisNotarnet.CompVent.Path, My.Resources.InisCamposResource.compvent)
                _Compraventas = Reintentar(_Parent.InisNotarnet.CompVent.Path, Function() New ClsCamposCompraVentas(_Parent, _Parent.InisNotarnet.CompVent))
            Catch ex As Exception
                ' After this message the field stays Nothing, and the matching property returns
                ' Nothing to callers.
                MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.CompVent.Path & ": " & ex.Message)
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
                MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.DecHer.Path & ": " & ex.Message)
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
                MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Escrit.Path & ": " & ex.Message)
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
                MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Legitimaciones.Path & ": " & ex.Message)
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
                MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.M198.Path & ": " & ex.Message)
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
                MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Notaria.Path & ": " & ex.Message)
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
                MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Objetos.Path & ": " & ex.Message)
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
                MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.OPER.Path & ": " & ex.Message)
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
                MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Otorgant.Path & ": " & ex.Message)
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
                MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Prestamo.Path & ": " & ex.Message)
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
                MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Represen.Path & ": " & ex.Message)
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
                MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Sociedad.Path & ": " & ex.Message)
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
                MsgBox("Se ha producido un error al analizar el contenido de " & _Parent.InisNotarnet.Testam.Path & ": " & ex.Message)
            End Try

            ' Created after all sets, whether or not any of them failed to load.
            _Constantes = New ClsConstantesCampos

        End Sub

        ''' <summary>
        ''' Writes one built-in default settings text to the given path, so the caller can retry
        ''' loading that set from disk.
        ''' </summary>
        Private Sub ExtraerRecursoIni(ByVal strPath As String,
                                      ByVal strContenido As String)

            Try
                ' Opens in append mode. An existing file keeps its content and the default text is
                ' written after it. A missing file is created. Encoding.Default is the system ANSI
                ' code page, so the defaults are written in that encoding.
                Using sw As New IO.StreamWriter(strPath, True, Text.Encoding.Default)
                    sw.WriteLine(strContenido)
                    sw.Close()
                End Using
            Catch ex As Exception
                ' Write failures are only logged. The caller's retry then reads whatever the file
                ' holds and may throw again.
                SimpleLog.Log(ex.Message)
                SimpleLog.Log(ex.ToString)
            End Try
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

        Public ReadOnly Property Compraventas As ClsCamposCompraVentas
            Get
                Return _Compraventas
            End Get
        End Property

        Public ReadOnly Property Decher As ClsCamposDecHer
            Get
                Return _DecHer
            End Get
        End Property

        Public ReadOnly Property Escrituras As ClsCamposEscrituras
            Get
                Return _Escrituras
            End Get
        End Property

        Public ReadOnly Property Legitimaciones As ClsCamposLegitimaciones
            Get
                Return _Legitimaciones
            End Get
        End Property

        Public ReadOnly Property M198 As ClsCamposM198
            Get
                Return _M198
            End Get
        End Property

        Public ReadOnly Property Notaria As ClsCamposNotaria
            Get
                Return _Notaria
            End Get
        End Property

        Public ReadOnly Property Objetos As ClsCamposObjetos
            Get
                Return _Objetos
            End Get
        End Property

        Public ReadOnly Property Operaciones As ClsCamposOperaciones
            Get
                Return _Operaciones
            End Get
        End Property

        Public ReadOnly Property Otorgantes As ClsCamposOtorgantes
            Get
                Return _Otorgantes
            End Get
        End Property

        Public ReadOnly Property Prestamo As ClsCamposPrestamo
            Get
                Return _Prestamo
            End Get
        End Property

        Public ReadOnly Property Representantes As ClsCamposRepresentantes
            Get
                Return _Representantes
            End Get
        End Property

        Public ReadOnly Property Sociedades As ClsCamposSociedades
            Get
                Return _Sociedades
            End Get
        End Property

        Public ReadOnly Property Testamentos As ClsCamposTestamentos
            Get
                Return _Testamentos
            End Get
        End Property

        Public ReadOnly Property Constantes As ClsConstantesCampos
            Get
                Return _Constantes
            End Get
        End Property


        ''' <summary>
        ''' Finds the set whose ConstanteAsociada equals strTipoCampo. Option Compare Text makes the
        ''' comparison ignore case. Every public property is scanned by reflection, so a new set
        ''' becomes findable just by adding its property. Returns Nothing when no set matches.
        ''' </summary>
        Public Function DevolverObjetoCampos(ByVal strTipoCampo As String) As ClsCamposTextos
            Dim strDesconocidas As String = ""

            Dim elProperties = Me.GetType.GetProperties
            For Each props As PropertyInfo In elProperties
                Try
                    ' Constantes is not a ClsCamposTextos, and a set that failed to load is
                    ' Nothing. Either one throws here or on the next line, and the empty Catch
                    ' skips it.
                    Dim elObjeto As ClsCamposTextos = props.GetValue(Me, Nothing)
                    ' GetProperties returns properties in no fixed order. If two sets share a
                    ' constant, which one is returned depends on that order.
                    If elObjeto.ConstanteAsociada = strTipoCampo Then
                        Return elObjeto
                    Else
                        If elObjeto.ConstanteAsociada = "" Then
                            strDesconocidas &= props.Name
                        End If
                    End If
                Catch ex As Exception
                End Try
            Next

            Return Nothing
        End Function

        ''' <summary>
        ''' Returns every set exposed as a public property, in reflection order. A set that failed
        ''' to load still takes a slot, holding Nothing.
        ''' </summary>
        Public Function DevolverObjetosCampos() As ClsCamposTextos()
            Dim arrCampos() As ClsCamposTextos = {}

            Dim elProperties = Me.GetType.GetProperties
            For Each props As PropertyInfo In elProperties
                Try
                    ' Constantes fails this cast and is left out. A property holding Nothing
                    ' converts without error, so sets that failed to load appear as Nothing
                    ' entries.
                    Dim elObjeto As ClsCamposTextos = props.GetValue(Me, Nothing)
                    ' Setting the upper bound to the old length grows the array by one. For
                    ' example, length 0 becomes bound 0, which is length 1.
                    ReDim Preserve arrCampos(arrCampos.Length)
                    arrCampos(arrCampos.Length - 1) = elObjeto
                Catch ex As Exception
                End Try
            Next
            Return arrCampos
        End Function
    End Class

    ''' <summary>
    ''' Field set for sales. Each property passes its own name as a string key to CampoPorNombre.
    ''' Renaming a property leaves the key unchanged, but editing the string changes which field is
    ''' read.
    ''' </summary>
    Public Class ClsCamposCompraVentas
        Inherits ClsCamposTextos
        Sub New(ByVal en As ClsEnlaceNotarnet,
                ByVal iniCompVent As ClsIni)
            MyBase.New(en, iniCompVent)
        End Sub
        ''' <summary>
        ''' The key string here and in the properties below must stay equal to the field names in
        ''' the sales settings file read by the base class.
        ''' </summary>
        Public ReadOnly Property Adquisicion_Codigo As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Adquisicion_Codigo")
            End Get
        End Property

        Public ReadOnly Property Adquisicion_Descripcion As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Adquisicion_Descripcion")
            End Get
        End Property

        Public ReadOnly Property Gastos_Codigo As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Gastos_Codigo")
            End Get
        End Property

        Public ReadOnly Property Gastos_Descripcion As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Gastos_Descripcion")
            End Get
        End Property

        Public ReadOnly Property Posesion_Codigo As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Posesion_Codigo")
            End Get
        End Property

        Public ReadOnly Property Posesion_Descripcion As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Posesion_Descripcion")
            End Get
        End Property

        Public ReadOnly Property PrecioFormaPago_Codigo As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("PrecioFormaPago_Codigo")
            End Get
        End Property

        Public ReadOnly Property PrecioFormaPago_Descripcion As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("PrecioFormaPago_Descripcion")
            End Get
        End Property

        Public ReadOnly Property PrecioMedioMercado_Codigo As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("PrecioMedioMercado_Codigo")
            End Get
        End Property

        Public ReadOnly Property PrecioMedioMercado_Descripcion As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("PrecioMedioMercado_Descripcion")
            End Get
        End Property

        Public ReadOnly Property Responsabilidad_Codigo As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Responsabilidad_Codigo")
            End Get
        End Property

        Public ReadOnly Property Responsabilidad_Descripcion As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Responsabilidad_Descripcion")
            End Get
        End Property
        Public Overrides Property GuardarCambiosInmediatamente As Boolean
            Get
                Return MyBase.GuardarCambiosInmediatamente
            End Get
            Set(ByVal value As Boolean)
                MyBase.GuardarCambiosInmediatamente = value
            End Set
        End Property

        Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
            Get
                Return MyBase.CampoPorNombre(strnombreCampo)
            End Get
        End Property

        ''' <summary>
        ''' Default property, so set(id) on an instance reads a field by its Short id through the
        ''' base class.
        ''' </summary>
        Default Public Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
            Get
                Return MyBase.CampoPorId(id)
            End Get
        End Property

        ''' <summary>
        ''' Builds a new ClsConstantesCampos on every read. C_TIPOCOM is the code
        ''' DevolverObjetoCampos compares against to find this set.
        ''' </summary>
        Public Overrides ReadOnly Property ConstanteAsociada As String
            Get
                Dim objC As New ClsConstantesCampos
                Return objC.C_TIPOCOM
            End Get
        End Property

        Public Overrides ReadOnly Property NumeroCampos As Integer
            Get
                Return MyBase.NumeroCampos
            End Get
        End Property

        Public Overloads Function GetEnumerator() As IEnumerator
            Return MyBase.GetEnumerator()
        End Function
    End Class

End Namespace
