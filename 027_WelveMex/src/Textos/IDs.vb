' Loads the text fields defined in an ini file into a COM-visible list and writes later field
' changes back to that ini. The constructor parses the file with the private in-memory reader and
' builds one ClsCampoTextos for each numbered entry of the ListaCampos section. If the numbering
' has gaps, it rewrites the ini compactly, keeps the old file as a backup and loads again. Each
' field setter raises the shared Cambio event. After construction, GestorCambiosCampos, which
' every collection subscribes, saves the field when it belongs to that collection and immediate
' saving is on.
Option Compare Text
Imports System.Collections.Generic
Imports System.Runtime.InteropServices
Imports IWelveMex.Textos
Imports IBelneTro

Namespace Textos
<ComVisible(True)> <ComClass("4D5CB779-215C-4FFB-BE4C-B3D7C4D80E6A", "BA392F8D-658D-4A40-878E-EC201E0A9FE0", _
    "DFA741C2-D091-46B5-A8A0-87CA77D71062")> _
Public Class ClsCamposTextos
    Inherits List(Of ClsCampoTextos)
    Implements IWelveMex.Textos.ClsCamposTextos

#Region "Variables privadas"
    ''' <summary>
    ''' Ini object that receives every write. It is assigned in the constructor and then used by
    ''' GestorCambiosCampos, so field changes go to the same path that was loaded.
    ''' </summary>
    Private _ini As IBelneTro.ClsIni = Nothing
#End Region

#Region "Métodos de obtención de campos"
    ''' <summary>
    ''' Handler for the shared Cambio event. Because the event is Shared, every constructed
    ''' collection receives the changes of every field. The Parent check keeps a collection from
    ''' writing other collections' fields into its own ini. A change to any single property rewrites
    ''' all nine entries of the field, keyed by Id, except Valores, which is keyed by the field's
    ''' current Nombre.
    ''' </summary>
    Protected Sub GestorCambiosCampos(campo As ClsCampoTextos)
        If campo.Parent IsNot Me Then
            Exit Sub
        End If
        ' Writes only when GuardarCambiosInmediatamente is True and _Inicializando is False. A
        ' caller can switch the property off to change fields in memory without touching the file.
        If Not (GuardarCambiosInmediatamente And Not _Inicializando) Then
            Exit Sub
        End If
        With campo
            _ini.WriteEntry("ListaCampos", .Id, .Nombre)
            _ini.WriteEntry("FormatoDefecto", .Id, .FormatoDefecto)
            _ini.WriteEntry("Aspecto", .Id, .Aspecto)
            _ini.WriteEntry("Visible", .Id, .Visible)
            _ini.WriteEntry("TipoDefecto", .Id, .TipoDefecto)
            _ini.WriteEntry("Descripcion", .Id, .Descripcion)
            _ini.WriteEntry("Valores", .Nombre, .Valor)
            _ini.WriteEntry("CorrespondenciaAccessWord", .Id, .CorrespondenciaAccessWord)
            _ini.WriteEntry("CorrespondenciaAccessWeb", .Id, .CorrespondenciaAccessWeb)
        End With
    End Sub
#End Region

    ' Class ini en memoria: lee desde disco el ini y lo mantiene cargado en memoria
    <ComVisible(False)> Private Class ClsIniEnMemoria

        ''' <summary>
        ''' One parsed ini section: its name and its entries in file order. Duplicate entry names
        ''' are kept, and lookups return the first one.
        ''' </summary>
        Public Class ClsSeccionIni
            Public Class ClsEntrada
                Public NombreEntrada As String = ""
                Public ValorEntrada As String = ""
                Public Sub New(strNombreEntrada As String, strValorEntrada As String)
                    NombreEntrada = strNombreEntrada
                    ValorEntrada = strValorEntrada
                End Sub
            End Class
            Public NombreSeccion As String
            Public Entradas As New List(Of ClsEntrada)
            Public Sub New(strNombreSeccion As String)
                NombreSeccion = strNombreSeccion
            End Sub
        End Class

        ''' <summary>
        ''' Set once ListaCampos holds at least one entry whose name parses as an integer.
        ''' UltNumCampo then holds the largest such number, which the outer constructor uses when
        ''' the Ultimo entry is missing or not numeric.
        ''' </summary>
        Public SecListaCamposContieneEntradas As Boolean = False
        Public UltNumCampo As Integer = 0

        ''' <summary>
        ''' Reads the whole file once, line by line. Trimmed blank lines and lines starting with ;
        ''' are skipped, [name] starts a new section, and name=value is split at the first =. Lines
        ''' that match none of these forms are ignored. Sections are appended in file order, so a
        ''' repeated section name produces two items in Secciones.
        ''' </summary>
        Public Sub New(strPathIni As String)
            ' Leer y cargar el ini en memoria
            Dim sri As New IO.StreamReader(strPathIni, System.Text.Encoding.Default)
            Try
                Dim seccion As ClsSeccionIni = Nothing
                While Not sri.EndOfStream
                    Dim linea As String = sri.ReadLine().Trim
                    If linea = "" Then Continue While ' Linea en blanco: la saltamos
                    If linea.StartsWith(";") Then Continue While ' Linea de comentario: la saltamos
                    If linea.StartsWith("[") And linea.EndsWith("]") Then
                        ' Nombre de sección
                        Dim strNomSec As String = linea.Substring(1, linea.Length - 2)
                        Dim s As New ClsSeccionIni(strNomSec)
                        Secciones.Add(s)
                        seccion = s
                        Continue While
                    End If
                    If linea.Contains("=") Then
                        ' Buscamos entrada
                        Dim pos As Integer = linea.IndexOf("=")
                        Dim nomEntrada As String = linea.Substring(0, pos)
                        ' Example: Descripcion=a=b gives the name Descripcion and the value a=b.
                        ' Only the whole line is trimmed, so spaces around the = stay in the name
                        ' and the value.
                        Dim valEntrada As String = linea.Substring(pos + 1)
                        Dim entrada As New ClsSeccionIni.ClsEntrada(nomEntrada, valEntrada)
                        seccion.Entradas.Add(entrada)
                        If seccion.NombreSeccion.ToLower = "listacampos" Then
                            Dim numCampo As Integer = 0
                            ' Tracks the highest numeric entry name in ListaCampos. For entries 0,
                            ' 4 and 2, UltNumCampo ends at 4. The first number seen sets it
                            ' whatever its size, and later numbers can only raise it. Non-numeric
                            ' names such as Ultimo are not counted.
                            If Integer.TryParse(nomEntrada, numCampo) Then
                                ' Si resulta posible, almacenamos el último nº de campo que encontremos
                                If Not SecListaCamposContieneEntradas Then
                                    SecListaCamposContieneEntradas = True
                                    UltNumCampo = numCampo
                                Else
                                    If numCampo > UltNumCampo Then
                                        UltNumCampo = numCampo
                                    End If
                                End If
                            End If
                        End If
                        Continue While
                    End If
                End While
            Finally
                ' Closing in Finally releases the file even when parsing throws. This matters
                ' because the constructor may later move this same file.
                sri.Close()
                sri = Nothing
            End Try
        End Sub

        Public Secciones As New List(Of ClsSeccionIni)

        ''' <summary>
        ''' Case-insensitive lookup that returns the first matching entry across all sections with
        ''' that name, in file order. It returns an empty string when the section or entry is
        ''' missing, so callers cannot tell a missing entry from an empty value.
        ''' </summary>
        Default Public ReadOnly Property ValorEntrada(strNombreSeccion As String, strNombreEntrada As String) As String
            Get
                For Each sec As ClsSeccionIni In Secciones
                    If sec.NombreSeccion.ToLower = strNombreSeccion.ToLower Then
                        For Each ent As ClsSeccionIni.ClsEntrada In sec.Entradas
                            If ent.NombreEntrada.ToLower = strNombreEntrada.ToLower Then
                                Return ent.ValorEntrada
                            End If
                        Next
                    End If
                Next
                Return ""
            End Get
        End Property

    End Class

#Region "Constructor y variables de instancia"
    ''' <summary>
    ''' Provides the factory used to create the replacement ini when the file has to be rewritten.
    ''' </summary>
    Private _en As ClsEnlaceNotarnet = Nothing
    Private _GuardarCambiosInmediatamente As Boolean = True
    Private _Inicializando As Boolean = True
    <ComVisible(False)> Public ReadOnly Property NtnLibFactory As ClsVelraNoFactory
        Get
            Return _en.NtnLibFactory
        End Get
    End Property
    ''' <summary>
    ''' Loads the fields, repeating the pass after any rewrite until a pass finds no gap in the
    ''' ListaCampos numbering. Example: with entries 0=A, 2=B and Ultimo=3, n=1 is empty and below
    ''' 3, so the file is rewritten as 0=A, 1=B, Ultimo=2. The second pass reads 0 and 1, finds n=2
    ''' empty but equal to Ultimo, and stops.
    ''' </summary>
    Public Sub New(en As ClsEnlaceNotarnet, ini As IBelneTro.ClsIni)
        _en = en
        Dim bNumCamposTruncado As Boolean = False
        _Inicializando = True

        Do
            ' Vaciamos la colección por si se trata de una nueva pasada tras regenerar el ini
            Me.Clear()

            ' Asociamos el ini interno para guardar los cambios en él
            _ini = ini

            ' Cargamos en memoria el ini actual
            Dim iniEnMemoria As New ClsIniEnMemoria(ini.Path)

            ' Leemos el número de campos según la entrada "Ultimo" de la sección ListaCampos
            Dim NumCampos As Integer = 0
            bNumCamposTruncado = False
            ' If Ultimo is not an integer, it is derived as one more than the largest numeric
            ' entry and written to the ini, so entries 0 to 4 give Ultimo 5. A ListaCampos with no
            ' numeric entries makes the file unusable and throws.
            If Not Integer.TryParse(iniEnMemoria("ListaCampos", "Ultimo"), NumCampos) Then
                If iniEnMemoria.SecListaCamposContieneEntradas Then
                    NumCampos = iniEnMemoria.UltNumCampo + 1
                    ini.WriteEntry("ListaCampos", "Ultimo", NumCampos)
                Else
                    Throw New CamposException("El archivo suministrado " & ini.Path & " no contiene información sobre el nº de campos")
                End If
            End If

            ' Recorremos la sección ListaCampos obteniendo un campo de textos por cada línea (el nombre var)
            For n As Integer = 0 To NumCampos
                ' The loop runs from 0 to NumCampos inclusive, so an entry numbered Ultimo is also
                ' read. Each field receives Me as its parent before any property is set, so its
                ' Cambio events are attributed to this collection.
                Dim campo As New ClsCampoTextos(Me)
                Dim ns As String = n.ToString
                campo.Nombre = iniEnMemoria("ListaCampos", ns)
                If campo.Nombre <> "" Then
                    campo.Id = n
                    campo.FormatoDefecto = iniEnMemoria("FormatoDefecto", ns)
                    campo.Aspecto = iniEnMemoria("Aspecto", ns)
                    campo.Visible = iniEnMemoria("Visible", ns)
                    campo.TipoDefecto = iniEnMemoria("TipoDefecto", ns)
                    campo.Descripcion = iniEnMemoria("Descripcion", ns)
                    ' Unlike every other section, Valores is keyed by the field name rather than
                    ' by its number.
                    campo.Valor = iniEnMemoria("Valores", campo.Nombre)
                    campo.CorrespondenciaAccessWord = iniEnMemoria("CorrespondenciaAccessWord", ns)
                    campo.CorrespondenciaAccessWeb = iniEnMemoria("CorrespondenciaAccessWeb", ns)
                    Me.Add(campo)
                ElseIf n <> NumCampos AndAlso Not bNumCamposTruncado Then
                    bNumCamposTruncado = True
                End If
            Next
            iniEnMemoria = Nothing

            ' Caso de que la lista de campos indique un número de campos mayor que el que
            ' se ha incorporado a la colección, lo que puede ocurrir cuando son introducidos en
            ' el ini a mano al tuntún (u otra razón que comprometa la buena construcción/estado del ini)
            ' se genera un nuevo archivo ini *ordenado*, respetando la configuración seguida en
            ' futuras escrituras (actualizaciones del ini), y se sustituye en el original.
            If bNumCamposTruncado Then
                ' A gap with no fields at all is rejected as an invalid file instead of being
                ' rewritten into an empty one.
                If Me.Count = 0 Then
                    Throw New CamposException(Me.GetType.Name & ". El archivo suministrado no parece contener definiciones de campos")
                End If
                ' Fields are renumbered 0, 1, 2 and so on in list order, which follows their old
                ' numbers. Ultimo is set to the count, so the next pass sees no gap.
                Dim n As Integer = 0
                Dim strPathIniNew As String = _ini.Path & ".new"
                Dim iniNew As IBelneTro.ClsIni = NtnLibFactory.NewClsIni(strPathIniNew)
                For Each campo As ClsCampoTextos In Me
                    iniNew.WriteEntry("ListaCampos", n, campo.Nombre)
                    iniNew.WriteEntry("FormatoDefecto", n, campo.FormatoDefecto)
                    iniNew.WriteEntry("Aspecto", n, campo.Aspecto)
                    iniNew.WriteEntry("Visible", n, campo.Visible)
                    iniNew.WriteEntry("TipoDefecto", n, campo.TipoDefecto)
                    iniNew.WriteEntry("Descripcion", n, campo.Descripcion)
                    iniNew.WriteEntry("Valores", campo.Nombre, campo.Valor)
                    iniNew.WriteEntry("CorrespondenciaAccessWord", n, campo.CorrespondenciaAccessWord)
                    iniNew.WriteEntry("CorrespondenciaAccessWeb", n, campo.CorrespondenciaAccessWeb)
                    n += 1
                Next
                iniNew.WriteEntry("ListaCampos", "Ultimo", n)

                ' Picks the first free backup name: path.bak, then path.1.bak, path.2.bak and so
                ' on, so earlier backups are never overwritten.
                Dim nCopyId As Integer = 0
                Dim strCopyName As String = _ini.Path & ".bak"
                Do While IO.File.Exists(strCopyName)
                    nCopyId += 1
                    strCopyName = _ini.Path & "." & nCopyId & ".bak"
                Loop
                Try
                    ' The original is moved aside before the new file takes its name, because
                    ' File.Move fails when the destination already exists.
                    IO.File.Move(_ini.Path, strCopyName)
                Catch ex As Exception
                    Throw New CamposException("Error renombrando " & _ini.Path & " como " & strCopyName & ": " & ex.Message)
                End Try

                ' Procedemos a cambiarle el nombre al nuevo archivo, el generado,
                ' para que pase a ser el final, el único y definitivo.
                Try
                    IO.File.Move(strPathIniNew, _ini.Path)
                Catch ex As Exception
                    Throw New CamposException("Error sustituyendo el archivo ini " & _ini.Path & ": " & ex.Message)
                End Try
            End If
        Loop While bNumCamposTruncado

        ' Acabamos de construir la colección, o lo intentamos, así que a partir de ahora habrá que respetar los campos
        ' que se definan, por eso sus propiedades son actualizadas o, en todo caso creadas, en tiempo de modificación
        ' por los eventos 'Cambio'
        AddHandler ClsCampoTextos.Cambio, AddressOf GestorCambiosCampos

        ' Finalizando inicializácion
        _Inicializando = False
    End Sub
#End Region

#Region "Interface ClsCamposTextos"
    ''' <summary>
    ''' When False, field changes stay in memory only. GestorCambiosCampos checks this value on
    ''' every change.
    ''' </summary>
    Public Property GuardarCambiosInmediatamente As Boolean Implements IWelveMex.Textos.ClsCamposTextos.GuardarCambiosInmediatamente
        Get
            Return _GuardarCambiosInmediatamente
        End Get
        Set(value As Boolean)
            _GuardarCambiosInmediatamente = value
        End Set
    End Property
#End Region

#Region "Interface _ClsCamposTextos"
    ''' <summary>
    ''' Compares trimmed, lower-cased names and returns the first match, or Nothing when no field
    ''' matches.
    ''' </summary>
    Public Overridable ReadOnly Property CampoPorNombre(strnombreCampo As String) As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposTextos.CampoPorNombre
        Get
            For Each campo As IWelveMex.Textos.ClsCampoTextos In Me
                If campo.Nombre.ToLower.Trim = strnombreCampo.ToLower.Trim Then
                    Return campo
                End If
            Next
            Return Nothing
        End Get
    End Property
    ''' <summary>
    ''' Returns the first field whose Id equals the given Short, or Nothing.
    ''' </summary>
    Public Overridable ReadOnly Property CampoPorId(id As Short) As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposTextos.CampoPorID
        Get
            For Each campo As IWelveMex.Textos.ClsCampoTextos In Me
                If campo.Id = id Then
                    Return campo
                End If
            Next
            Return Nothing
        End Get
    End Property

    Public Overridable ReadOnly Property NumeroCampos As Integer Implements IWelveMex.Textos.ClsCamposTextos.NumeroCampos
        Get
            Return Me.Count
        End Get
    End Property

    ''' <summary>
    ''' Always an empty string in this class. It is Overridable so subclasses can supply their own
    ''' value.
    ''' </summary>
    Public Overridable ReadOnly Property ConstanteAsociada As String Implements IWelveMex.Textos.ClsCamposTextos.ConstanteAsociada
        Get
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' Exposes the list's own enumerator through the COM interface, so clients can walk the fields
    ''' with For Each.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements IWelveMex.Textos.ClsCamposTextos.GetEnumerator
        Return MyBase.GetEnumerator
    End Function
#End Region

End Class

''' <summary>
''' One text field. Each setter stores the value and then raises the shared Cambio event, even when
''' the value is unchanged, so the owning collection can save the whole field.
''' </summary>
<ComVisible(True)> <ComClass("C3322337-0F3A-4C42-AE0B-7FBDD413D0F2", "AFB0A180-70C4-4708-95C9-95A741ED894D", _
    "E2223393-E27D-4D96-B435-5BE3FBA5B86E")> _
Public Class ClsCampoTextos
    Implements IWelveMex.Textos.ClsCampoTextos

#Region "Propiedades públicas ClsCamposTextos"
    Public ReadOnly Property Parent() As IWelveMex.Textos.ClsCamposTextos Implements IWelveMex.Textos.ClsCampoTextos.Parent
        Get
            Return _parent
        End Get
    End Property
    Public Property Id() As Integer Implements IWelveMex.Textos.ClsCampoTextos.Id
        Get
            Return _Id
        End Get
        Set(value As Integer)
            _Id = value
            RaiseEvent Cambio(Me)
        End Set
    End Property
    Public Property Nombre() As String Implements IWelveMex.Textos.ClsCampoTextos.Nombre
        Get
            Return _Nombre
        End Get
        Set(value As String)
            _Nombre = value
            RaiseEvent Cambio(Me)
        End Set
    End Property

    Public Property Descripcion() As String Implements IWelveMex.Textos.ClsCampoTextos.Descripcion
        Get
            Return _Descripcion
        End Get
        Set(value As String)
            _Descripcion = value
            RaiseEvent Cambio(Me)
        End Set
    End Property
    Public Property Valor() As String Implements IWelveMex.Textos.ClsCampoTextos.Valor
        Get
            Return _Valor
        End Get
        Set(value As String)
            _Valor = value
            RaiseEvent Cambio(Me)
        End Set
    End Property
    Public Property FormatoDefecto() As String Implements IWelveMex.Textos.ClsCampoTextos.FormatoDefecto
        Get
            Return _FormatoDefecto
        End Get
        Set(value As String)
            _FormatoDefecto = value
            RaiseEvent Cambio(Me)
        End Set
    End Property

    Public Property Aspecto() As String Implements IWelveMex.Textos.ClsCampoTextos.Aspecto
        Get
            Return _Aspecto
        End Get
        Set(value As String)
            _Aspecto = value
            RaiseEvent Cambio(Me)
        End Set
    End Property

    Public Property Visible() As String Implements IWelveMex.Textos.ClsCampoTextos.Visible
        Get
            Return _Visible
        End Get
        Set(value As String)
            _Visible = value
            RaiseEvent Cambio(Me)
        End Set
    End Property

    Public Property TipoDefecto() As String Implements IWelveMex.Textos.ClsCampoTextos.TipoDefecto
        Get
            Return _TipoDefecto
        End Get
        Set(value As String)
            _TipoDefecto = value
            RaiseEvent Cambio(Me)
        End Set
    End Property
    Public Property CorrespondenciaAccessWord() As String Implements IWelveMex.Textos.ClsCampoTextos.CorrespondenciaAccessWord
        Get
            Return _CorrespondenciaAccessWord
        End Get
        Set(value As String)
            _CorrespondenciaAccessWord = value
            RaiseEvent Cambio(Me)
        End Set
    End Property

    Public Property CorrespondenciaAccessWeb() As String Implements IWelveMex.Textos.ClsCampoTextos.CorrespondenciaAccessWeb
        Get
            Return _CorrespondenciaAccessWeb
        End Get
        Set(value As String)
          _CorrespondenciaAccessWeb = value
          RaiseEvent Cambio(Me)
        End Set
    End Property

#End Region

#Region "Ámbito assembly: propiedades, eventos y variables instancia privadas"
    Private _parent As IWelveMex.Textos.ClsCamposTextos = Nothing
    ''' <summary>
    ''' Friend constructor, so fields are created only inside the assembly. The parent is fixed for
    ''' the field's lifetime because Parent has no setter.
    ''' </summary>
    Friend Sub New(parent As IWelveMex.Textos.ClsCamposTextos)
        _parent = parent
    End Sub
    Friend Delegate Sub CambioEventHandler(campo As ClsCampoTextos)
    ''' <summary>
    ''' Shared across all instances, so every subscriber receives every changed field and must
    ''' filter by its Parent.
    ''' </summary>
    Friend Shared Event Cambio As CambioEventHandler

    Private _Id As Integer
    Private _Nombre, _Descripcion, _Valor, _CorrespondenciaAccessWord, _CorrespondenciaAccessWeb, _
        _FormatoDefecto, _Aspecto, _Visible, _TipoDefecto As String
#End Region

End Class
End Namespace
