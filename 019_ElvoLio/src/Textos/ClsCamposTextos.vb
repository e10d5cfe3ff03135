' Loads the text field definitions kept in an ini file into a list of ClsCampoTextos and keeps the
' file in step with later edits. The constructor reads the whole file once through the nested
' in-memory parser. It builds one field for each non-empty numbered entry in ListaCampos, taking
' its attributes from the other sections under the same number. If the numbering has gaps, it
' rewrites the file with compact numbers, keeps the old file as a backup and loads again. After
' loading it subscribes to the shared Cambio event, so later changes to its own fields are written
' straight to the file; a derived class adds named accessors for a fixed set of fields.
Option Compare Text

Imports System.Runtime.InteropServices

Namespace Textos

<ComClass("14DB078A-EFB7-43EA-95B6-3277F069F69B", "D7CFB4E9-BDC1-4706-86EA-624740E13CEA", "563F541D-75EB-499E-BAF8-ABA37489AD4A")>
Public Class ClsCamposTextos
    Implements IEnumerable

    Public Const ClassId As String = "14DB078A-EFB7-43EA-95B6-3277F069F69B"
    Public Const InterfaceId As String = "D7CFB4E9-BDC1-4706-86EA-624740E13CEA"
    Public Const EventsId As String = "563F541D-75EB-499E-BAF8-ABA37489AD4A"

    ''' <summary>
    ''' Used for every write to the file; reads during loading go through ClsIniEnMemoria instead.
    ''' </summary>
    Protected _ini As DalneRel.ClsIni = Nothing
    Protected _Campos As List(Of ClsCampoTextos) = Nothing
    ''' <summary>
    ''' When False, field edits stay in memory only; nothing in this class writes them later.
    ''' </summary>
    Public GuardarCambiosInmediatamente As Boolean = True
    Protected _Inicializando As Boolean

    ''' <summary>
    ''' Every collection is attached to the same shared event, so the Parent check keeps one
    ''' collection from writing another collection's fields into its own file. Each call rewrites
    ''' all nine entries of the field, not only the one that changed.
    ''' </summary>
    Protected Sub GestorCambiosCampos(ByVal campo As ClsCampoTextos)
        If campo.Parent Is Me AndAlso GuardarCambiosInmediatamente And Not _Inicializando Then
            _ini.WriteEntry("ListaCampos", campo.Id, campo.Nombre)
            _ini.WriteEntry("FormatoDefecto", campo.Id, campo.FormatoDefecto)
            _ini.WriteEntry("Aspecto", campo.Id, campo.Aspecto)
            _ini.WriteEntry("Visible", campo.Id, campo.Visible)
            _ini.WriteEntry("TipoDefecto", campo.Id, campo.TipoDefecto)
            _ini.WriteEntry("Descripcion", campo.Id, campo.Descripcion)
            ' Valores is keyed by the field name, not its number, so after a rename the value is
            ' written under the new name and the entry under the old name stays in the file.
            _ini.WriteEntry("Valores", campo.Nombre, campo.Valor)
            _ini.WriteEntry("CorrespondenciaAccessWord", campo.Id, campo.CorrespondenciaAccessWord)
            _ini.WriteEntry("CorrespondenciaAccessWeb", campo.Id, campo.CorrespondenciaAccessWeb)
        End If
    End Sub

    Public Sub New(ByVal ini As DalneRel.ClsIni)
        _Inicializando = True
        Dim RecargarIni As Boolean = False
        _Inicializando = True
        ' Runs once for a file without gaps; after a compaction it runs again so the list is
        ' rebuilt from the rewritten file with its new numbers.
        Do
            _ini = ini
            _Campos = New List(Of ClsCampoTextos)

            ''''''Control a prueba de tontos...la idea primitiva de login.ini (exportar la sección listacampos en un .txt para mostrar al usuario,
            ''''''y por tanto permitir su edición) no está funcionando.
            ''''''Así que además tenemos el problema de que listacampos, FormatoDefecto, etc pueden no estar en login.ini, ya que en el origen (Win32)
            ''''''alguien metía la ruina y modificaba el archivo login.ini. Hay que partir del punto en que nos den un login.ini VÁLIDO (recién salidito de la caña)
            ''''''y que no hayan fastidiado. Por tanto, una vez al arrancar, comprobaremos que en ListaCampos hay todo lo necesario.
            ''''''Como vamos a leer codigoaccess de varias secciones hay que abrir el archivo un "paquete" muy grande, ya que no podemos garantizar
            ''''''que el orden de las secciones sea igual para todos los login.ini, ni siquiera importa que se mantenga en el tiempo.

            'Paquete grande, que contendrá una copia con todas las entradas cargadas
            Dim paquete As New ClsIniEnMemoria(ini.Path)

            Dim UltimoNumCampo As Integer = 0
            RecargarIni = False
            ' Ultimo holds one past the highest field number, for example 3 when fields 0 to 2
            ' exist. If it is missing or not numeric, it is rebuilt as the highest numbered
            ' ListaCampos entry plus one and saved to the real file, while the local value is used
            ' for this pass.
            If Integer.TryParse(paquete("ListaCampos", "Ultimo"), UltimoNumCampo) = False Then
                'no hay entrada "último". Puede que tampoco haya nada de nada en listacampos.
                'Sabríamos si hay algo en la sección listacampos mirando la propiedad SecListaCamposContieneEntradas
                If paquete.SecListaCamposContieneEntradas Then
                    UltimoNumCampo = paquete.UltNumCampo + 1
                    ini.WriteEntry("ListaCampos", "Ultimo", UltimoNumCampo)
                Else
                    Throw New CamposException("El archivo suministrado " & ini.Path & " no contiene información sobre el nº de campos")
                End If
            End If

            ' The range includes UltimoNumCampo itself, which normally reads as an empty name and
            ' is skipped.
            For i As Integer = 0 To UltimoNumCampo
                Dim campo As New ClsCampoTextos(Me)
                Dim si As String = i.ToString

                ' Setters raise Cambio here, but this collection's handler is not attached yet,
                ' and other collections reject the field through the Parent check, so loading
                ' writes nothing.
                campo.Nombre = paquete("ListaCampos", si)
                If campo.Nombre <> "" Then
                    campo.Id = i
                    campo.FormatoDefecto = paquete("FormatoDefecto", si)
                    campo.Aspecto = paquete("Aspecto", si)
                    campo.Visible = paquete("Visible", si)
                    campo.TipoDefecto = paquete("TipoDefecto", si)
                    campo.Descripcion = paquete("Descripcion", si)
                    campo.Valor = paquete("Valores", campo.Nombre)
                    campo.CorrespondenciaAccessWord = paquete("CorrespondenciaAccessWord", si)
                    campo.CorrespondenciaAccessWeb = paquete("CorrespondenciaAccessWeb", si)
                    _Campos.Add(campo)
                ElseIf i <> UltimoNumCampo AndAlso Not RecargarIni Then
                    RecargarIni = True
                End If
            Next

            paquete = Nothing

            If RecargarIni Then
                ' Compaction needs at least one field to write.
                If _Campos.Count = 0 Then Throw New CamposException(Me.GetType.Name & ". El archivo suministrado no parece contener definiciones de campos")
                Dim i As Integer = 0
                Dim archivonuevo As String = _ini.Path & ".new"
                Dim ininuevo As New DalneRel.ClsIni(archivonuevo)
                ' New numbers follow list order, which is ascending order of the old numbers.
                For Each campo As ClsCampoTextos In _Campos
                    ininuevo.WriteEntry("ListaCampos", i, campo.Nombre)
                    ininuevo.WriteEntry("FormatoDefecto", i, campo.FormatoDefecto)
                    ininuevo.WriteEntry("Aspecto", i, campo.Aspecto)
                    ininuevo.WriteEntry("Visible", i, campo.Visible)
                    ininuevo.WriteEntry("TipoDefecto", i, campo.TipoDefecto)
                    ininuevo.WriteEntry("Descripcion", i, campo.Descripcion)
                    ininuevo.WriteEntry("Valores", campo.Nombre, campo.Valor)
                    ininuevo.WriteEntry("CorrespondenciaAccessWord", i, campo.CorrespondenciaAccessWord)
                    ininuevo.WriteEntry("CorrespondenciaAccessWeb", i, campo.CorrespondenciaAccessWeb)
                    i += 1
                Next
                ' Written as the count, so it is one past the last new number and the next pass
                ' treats that number as the end rather than a gap.
                ininuevo.WriteEntry("ListaCampos", "Ultimo", i)
                Dim nIntento As Integer = 0
                Dim archivoBak As String = _ini.Path & ".bak"
                ' Picks the first unused name among .bak, .1.bak, .2.bak and so on, so earlier
                ' backups are never overwritten.
                While IO.File.Exists(archivoBak)
                    nIntento += 1
                    archivoBak = _ini.Path & "." & nIntento & ".bak"
                End While
                Try
                    ' The old file is moved away before the new one takes its path. If the second
                    ' move fails, the original remains only at the backup path.
                    IO.File.Move(_ini.Path, archivoBak)
                Catch ex As Exception
                    Throw New CamposException("Error renombrando " & _ini.Path & " como " & archivoBak & ": " & ex.Message)
                End Try
                Try
                    IO.File.Move(archivonuevo, _ini.Path)
                Catch ex As Exception
                    Throw New CamposException("Error sustituyendo el archivo ini " & _ini.Path & ": " & ex.Message)
                End Try


            End If
        Loop While RecargarIni

        ' Attached only after loading, so assignments made while loading never reach this handler.
        AddHandler ClsCampoTextos.Cambio, AddressOf GestorCambiosCampos
        _Inicializando = False
    End Sub

    'Métodos propiedad 
    Public Overridable ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
        Get
            ' A linear search that ignores case and surrounding spaces on both sides; it returns
            ' the first match or Nothing.
            For Each c As ClsCampoTextos In _Campos
                If c.Nombre.ToLower.Trim = strnombreCampo.ToLower.Trim Then Return c
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' The Int16 argument widens to compare with the Int32 Id; the first match wins, or Nothing is
    ''' returned.
    ''' </summary>
    Public Overridable ReadOnly Property CampoPorId(ByVal id As Int16) As ClsCampoTextos
        Get
            For Each c As ClsCampoTextos In _Campos
                If c.Id = id Then Return c
            Next
            Return Nothing
        End Get
    End Property

    Public Overridable ReadOnly Property NumeroCampos() As Integer
        Get
            Return _Campos.Count
        End Get
    End Property

    ''' <summary>
    ''' The base collection has no associated constant; subclasses supply one.
    ''' </summary>
    Public Overridable ReadOnly Property ConstanteAsociada() As String
        Get
            Return ""
        End Get
    End Property

    Public Overridable Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return _Campos.GetEnumerator
    End Function

    ''' <summary>
    ''' Private parser that reads the whole file once, so entries can be looked up whatever the
    ''' order of the sections.
    ''' </summary>
    <ComVisible(False)>
    Private Class ClsIniEnMemoria
        Public SecListaCamposContieneEntradas As Boolean = False
        ''' <summary>
        ''' The highest numeric entry name found in ListaCampos; it only has meaning when
        ''' SecListaCamposContieneEntradas is True.
        ''' </summary>
        Public UltNumCampo As Integer = 0
        Private Secciones As New List(Of ClsSeccionIni)

        Public Sub New(ByVal strPathIni As String)
            ' Encoding.Default is the system's default code page, not UTF-8.
            Dim lector As New IO.StreamReader(strPathIni, System.Text.Encoding.Default)
            Try
                Dim seccionActual As ClsSeccionIni = Nothing
                While Not lector.EndOfStream
                    ' Lines are trimmed first, and blank lines and lines starting with ';' are
                    ' skipped.
                    Dim linea As String = lector.ReadLine.Trim
                    If linea <> "" AndAlso Not linea.StartsWith(";") Then
                        If linea.StartsWith("[") And linea.EndsWith("]") Then
                            Dim seccion As New ClsSeccionIni(linea.Substring(1, linea.Length - 2))
                            Secciones.Add(seccion)
                            seccionActual = seccion
                        ElseIf linea.Contains("=") Then
                            ' The split uses the first '=', so a value may itself contain '='.
                            Dim posIgual As Integer = linea.IndexOf("=")
                            Dim nombreEntrada As String = linea.Substring(0, posIgual)
                            Dim valorEntrada As String = linea.Substring(posIgual + 1)
                            Dim entrada As New ClsSeccionIni.ClsEntrada(nombreEntrada, valorEntrada)
                            seccionActual.Entradas.Add(entrada)
                            ' Tracks the largest number among ListaCampos entry names. Non-numeric
                            ' names such as Ultimo are ignored, so keys 0, 1, 5 and Ultimo give 5.
                            If seccionActual.NombreSeccion.ToLower = "listacampos" Then
                                Dim numCampo As Integer = 0
                                If Integer.TryParse(nombreEntrada, numCampo) Then
                                    If Not SecListaCamposContieneEntradas Then
                                        SecListaCamposContieneEntradas = True
                                        UltNumCampo = numCampo
                                    ElseIf numCampo > UltNumCampo Then
                                        UltNumCampo = numCampo
                                    End If
                                End If
                            End If
                        End If
                    End If
                End While
            Finally
                ' Runs even when parsing throws, so the file handle is released either way.
                lector.Close()
                lector = Nothing
            End Try
        End Sub

        ''' <summary>
        ''' The default property allows paquete(section, entry). It searches sections in file order
        ''' and entries within the first matching section, ignoring case. A missing entry gives "",
        ''' which the loader treats as absent.
        ''' </summary>
        Default Public ReadOnly Property ValorEntrada(ByVal strNombreSeccion As String, ByVal strNombreEntrada As String) As String
            Get
                For Each seccion As ClsSeccionIni In Secciones
                    If seccion.NombreSeccion.ToLower = strNombreSeccion.ToLower Then
                        For Each entrada As ClsSeccionIni.ClsEntrada In seccion.Entradas
                            If entrada.NombreEntrada.ToLower = strNombreEntrada.ToLower Then Return entrada.ValorEntrada
                        Next
                    End If
                Next
                Return ""
            End Get
        End Property

        Public Class ClsSeccionIni
            Public NombreSeccion As String
            Public Entradas As New List(Of ClsEntrada)

            Public Sub New(ByVal strNombreSeccion As String)
                NombreSeccion = strNombreSeccion
            End Sub

            Public Class ClsEntrada
                Public NombreEntrada As String = ""
                Public ValorEntrada As String = ""

                Public Sub New(ByVal strNombreEntrada As String, ByVal strValorEntrada As String)
                    NombreEntrada = strNombreEntrada
                    ValorEntrada = strValorEntrada
                End Sub
            End Class
        End Class
    End Class
End Class


''' <summary>
''' Testamento field set: it loads exactly like the base class, and its overrides only delegate,
''' apart from ConstanteAsociada.
''' </summary>
<ComClass("6bada281-6c53-40a2-b807-05813ca4f338", "806d0bc8-ff42-4cbb-aa81-a8d83ff4c3c3", "23552b12-6473-4e87-9d55-dfd272b1886d")>
Public Class ClsCamposTestamentos
    Inherits ClsCamposTextos

    Public Const ClassId As String = "6bada281-6c53-40a2-b807-05813ca4f338"
    Public Const InterfaceId As String = "806d0bc8-ff42-4cbb-aa81-a8d83ff4c3c3"
    Public Const EventsId As String = "23552b12-6473-4e87-9d55-dfd272b1886d"

    Public Sub New(ByVal ini As DalneRel.ClsIni)
        MyBase.New(ini)
    End Sub

    Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    Public Overrides ReadOnly Property CampoPorId(ByVal id As Int16) As ClsCampoTextos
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
            ' Builds a new ClsConstantesCampos on each call and returns its C_TIPOTES member.
            Return (New ClsConstantesCampos).C_TIPOTES
        End Get
    End Property

    ''' <summary>
    ''' Each named accessor is a CampoPorNombre lookup, so it ignores case and returns Nothing when
    ''' the file defines no field with that name.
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

    Public Overrides Function GetEnumerator() As System.Collections.IEnumerator
        Return MyBase.GetEnumerator()
    End Function
End Class

''' <summary>
''' Thrown while loading when the file lacks field data or the replacement fails; wrapped I/O errors
''' keep only their message.
''' </summary>
Public Class CamposException
    Inherits SystemException

    Public Sub New(ByVal strMensaje As String)
        MyBase.New(strMensaje)
    End Sub

End Class
End Namespace
