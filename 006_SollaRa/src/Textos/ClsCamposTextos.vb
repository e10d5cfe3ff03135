' Loads a list of text field definitions from an ini file into ClsCampoTextos objects, then writes
' a field's attributes back to the file whenever one of them changes. The constructor parses the
' file through the private in-memory reader and builds the fields from sections keyed by field
' number. If the numbering has gaps, it writes a renumbered copy, keeps the old file as a backup
' and loads again. Only after loading does it subscribe to the fields' shared Cambio event, and
' GestorCambiosCampos then saves through the ClsIni passed in unless saving is switched off.
' Option Compare Text makes = and <> on strings in this file case-insensitive.
Option Compare Text

Imports System.Runtime.InteropServices
Imports ISollaRa.Textos
Imports IBelneTro

Namespace Textos
<ComClass("57F0E997-06BF-4BFE-AB4F-F195B2C26821", "E0517638-3347-4597-B144-8FFFC6402C1E", "5A6798A3-7AC3-4010-AED2-5B97FD118223")> _
Public Class ClsCamposTextos
#Region "Implementacion Interfaces"
    Implements ISollaRa.Textos.ClsCamposTextos
    Implements IEnumerable

#End Region

#Region "Definiciones"
    <ComVisible(False)> _
    Private Class ClsIniEnMemoria
        Private _Secciones As List(Of ClsSeccionIni)
        Public ReadOnly Property Secciones As List(Of ClsSeccionIni)
            Get
                Return _Secciones
            End Get
        End Property

        ''' <summary>
        ''' Becomes True at the first key in ListaCampos that parses as an Integer, and UltNumCampo
        ''' means something only from then on.
        ''' </summary>
        Private _SecListaCamposContieneEntradas As Boolean = False
        Public ReadOnly Property SecListaCamposContieneEntradas As Boolean
            Get
                Return _SecListaCamposContieneEntradas
            End Get
        End Property

        Private _UltNumCampo As Integer = 0
        Public ReadOnly Property UltNumCampo As Integer
            Get
                Return _UltNumCampo
            End Get
        End Property

        ''' <summary>
        ''' Lines are trimmed, and blank lines and lines starting with ";" are skipped. "[name]"
        ''' opens a section, and a line containing "=" splits at the first "=", so "a=b=c" gives key
        ''' "a" and value "b=c". Any other line is ignored.
        ''' </summary>
        Public Sub New(ByVal strPathIni As String)
            _Secciones = New List(Of ClsSeccionIni)
            Dim sr As New IO.StreamReader(strPathIni, System.Text.Encoding.Default)
            Dim secActual As ClsSeccionIni = Nothing
            Try
                While Not sr.EndOfStream
                    Dim strLinea = sr.ReadLine.Trim
                    If strLinea <> "" AndAlso Not strLinea.StartsWith(";") Then
                        If strLinea.StartsWith("[") And strLinea.EndsWith("]") Then
                            Dim nSecNueva = New ClsSeccionIni(strLinea.Substring(1, strLinea.Length - 2))
                            _Secciones.Add(nSecNueva)
                            secActual = nSecNueva
                        ElseIf strLinea.Contains("=") Then
                            Dim iIgual As Integer = strLinea.IndexOf("=")
                            Dim strClave = strLinea.Substring(0, iIgual)
                            Dim strValor = strLinea.Substring(iIgual + 1)
                            Dim nEntrada = New ClsSeccionIni.ClsEntrada(strClave, strValor)
                            secActual.Entradas.Add(nEntrada)
                            ' Example: keys 0, 5 and Ultimo in ListaCampos give UltNumCampo 5,
                            ' because Ultimo does not parse as a number.
                            If secActual.NombreSeccion.ToLower = "listacampos" Then
                                Dim iValorEntrada As Integer = 0
                                If Integer.TryParse(strClave, iValorEntrada) = True Then
                                    If Not _SecListaCamposContieneEntradas Then
                                        _SecListaCamposContieneEntradas = True : _UltNumCampo = iValorEntrada
                                    ElseIf iValorEntrada > _UltNumCampo Then
                                        _UltNumCampo = iValorEntrada
                                    End If
                                End If
                            End If
                        End If
                    End If
                End While
            Finally
                ' Closes the reader even when parsing throws.
                sr.Close()
            End Try
            sr = Nothing
        End Sub

        Public Class ClsSeccionIni
            Private _NombreSeccion As String

            Public Property NombreSeccion As String
                Get
                    Return _NombreSeccion
                End Get
                Set(ByVal value As String)
                    _NombreSeccion = value
                End Set
            End Property

            Private _Entradas As List(Of ClsEntrada)
            Public Property Entradas As List(Of ClsEntrada)
                Get
                    Return _Entradas
                End Get
                Set(ByVal value As List(Of ClsEntrada))
                    _Entradas = value
                End Set
            End Property

            Public Sub New(ByVal strNombreSeccion As String)
                Me._Entradas = New List(Of ClsEntrada)
                Me._NombreSeccion = strNombreSeccion
            End Sub

            Public Class ClsEntrada
                Private _NombreEntrada As String = ""
                Public Property NombreEntrada As String
                    Get
                        Return _NombreEntrada
                    End Get
                    Set(ByVal value As String)
                        _NombreEntrada = value
                    End Set
                End Property

                Private _ValorEntrada As String = ""
                Public Property ValorEntrada() As String
                    Get
                        Return _ValorEntrada
                    End Get
                    Set(ByVal value As String)
                        _ValorEntrada = value
                    End Set
                End Property

                Public Sub New(ByVal strNombreEntrada As String, ByVal strValorEntrada As String)
                    Me.NombreEntrada = strNombreEntrada : Me.ValorEntrada = strValorEntrada
                End Sub
            End Class
        End Class

        ''' <summary>
        ''' Matching is case-insensitive, and sections and entries are searched in file order, so
        ''' with duplicate names the first match wins. A missing section or key gives "", which
        ''' looks the same as an empty value.
        ''' </summary>
        Default Public ReadOnly Property ValorEntrada(ByVal strNombreSeccion As String, ByVal strNombreEntrada As String) As String
            Get
                For Each sec As ClsSeccionIni In Secciones
                    If sec.NombreSeccion.ToLower = strNombreSeccion.ToLower Then
                        For Each ent As ClsSeccionIni.ClsEntrada In sec.Entradas
                            If ent.NombreEntrada.ToLower = strNombreEntrada.ToLower Then Return ent.ValorEntrada
                        Next
                    End If
                Next
                Return ""
            End Get
        End Property
    End Class
#End Region

#Region "Miembros"

    ''' <summary>
    ''' Receives every write after loading; its Path is also the file that is re-read and, if
    ''' renumbered, replaced.
    ''' </summary>
    Private _ini As ClsIni = Nothing

    Private _Campos As List(Of ClsCampoTextos) = Nothing

    ''' <summary>
    ''' When False, field changes stay in memory only.
    ''' </summary>
    Private _GuardarCambiosInmediatamente As Boolean = True

    ''' <summary>
    ''' Blocks writes while the constructor fills the fields, because each setter raises Cambio.
    ''' </summary>
    Private _Inicializando As Boolean = True

    ''' <summary>
    ''' Every change rewrites all nine entries of the field, not only the one that changed. The
    ''' Parent check is needed because Cambio is shared by all collections. All sections are keyed
    ''' by Id, except Valores, which is keyed by the field name.
    ''' </summary>
    Protected Sub GestorCambiosCampos(ByVal campo As ClsCampoTextos)
        If campo.Parent Is Me Then
            If GuardarCambiosInmediatamente And Not _Inicializando Then
                _ini.WriteEntry("ListaCampos", campo.Id, campo.Nombre)
                _ini.WriteEntry("FormatoDefecto", campo.Id, campo.FormatoDefecto)
                _ini.WriteEntry("Aspecto", campo.Id, campo.Aspecto)
                _ini.WriteEntry("Visible", campo.Id, campo.Visible)
                _ini.WriteEntry("TipoDefecto", campo.Id, campo.TipoDefecto)
                _ini.WriteEntry("Descripcion", campo.Id, campo.Descripcion)
                _ini.WriteEntry("Valores", campo.Nombre, campo.Valor)
                _ini.WriteEntry("CorrespondenciaAccessWord", campo.Id, campo.CorrespondenciaAccessWord)
                _ini.WriteEntry("CorrespondenciaAccessWeb", campo.Id, campo.CorrespondenciaAccessWeb)
            End If
        End If
    End Sub

    Private _en As ClsEnlaceLorvivex = Nothing
    <ComVisible(False)> _
    Public ReadOnly Property NtnLibFactory As ClsVelraNoFactory
        Get
            Return _en.NtnLibFactory
        End Get
    End Property

#End Region

#Region "Constructores"
    ''' <summary>
    ''' The Do loop repeats only after a rewrite. On the next pass the renumbered file has indices 0
    ''' to count-1 filled, and only the index equal to Ultimo may be empty, so the loop ends.
    ''' </summary>
    Public Sub New(ByVal en As ClsEnlaceLorvivex, ByVal ini As ClsIni)
        _en = en
        Dim bAutoReescribir As Boolean = False
        _Inicializando = True
        Do
            _ini = ini
            _Campos = New List(Of ClsCampoTextos)
            Dim iniMem As New ClsIniEnMemoria(ini.Path)
            Dim ultNumCampo As Integer = 0 : bAutoReescribir = False
            ' If Ultimo is missing or not numeric, the highest numeric key plus one is used and
            ' written back to the file; if ListaCampos has no numeric key at all, CamposException
            ' is thrown.
            If Not Integer.TryParse(iniMem.ValorEntrada("ListaCampos", "Ultimo"), ultNumCampo) Then
                If iniMem.SecListaCamposContieneEntradas Then
                    ultNumCampo = iniMem.UltNumCampo + 1
                    ini.WriteEntry("ListaCampos", "Ultimo", ultNumCampo)
                Else : Throw New CamposException("El archivo suministrado " & ini.Path & " no contiene información sobre el nº de campos")
                End If
            End If
            ' The bound is inclusive. Example: ListaCampos 0=A and 2=B with no Ultimo gives 3.
            ' Index 1 is empty and is not 3, so a rewrite follows. Index 3 is empty but is the
            ' last index, which is allowed.
            For idx As Integer = 0 To ultNumCampo
                Dim nCampo As New ClsCampoTextos(Me)
                Dim strIdx = idx.ToString
                nCampo.Nombre = iniMem.ValorEntrada("ListaCampos", strIdx)
                ' An empty name means there is no field at this index, so its other sections are
                ' not read.
                If nCampo.Nombre <> "" Then
                    nCampo.Id = idx
                    nCampo.FormatoDefecto = iniMem.ValorEntrada("FormatoDefecto", strIdx)
                    nCampo.Aspecto = iniMem.ValorEntrada("Aspecto", strIdx)
                    nCampo.Visible = iniMem.ValorEntrada("Visible", strIdx)
                    nCampo.TipoDefecto = iniMem.ValorEntrada("TipoDefecto", strIdx)
                    nCampo.Descripcion = iniMem.ValorEntrada("Descripcion", strIdx)
                    nCampo.Valor = iniMem.ValorEntrada("Valores", nCampo.Nombre)
                    nCampo.CorrespondenciaAccessWord = iniMem.ValorEntrada("CorrespondenciaAccessWord", strIdx)
                    nCampo.CorrespondenciaAccessWeb = iniMem.ValorEntrada("CorrespondenciaAccessWeb", strIdx)
                    _Campos.Add(nCampo)
                ElseIf idx <> ultNumCampo Then
                    If Not bAutoReescribir Then bAutoReescribir = True
                End If
            Next
            iniMem = Nothing
            If bAutoReescribir Then
                ' Renumbering requires at least one loaded field.
                If _Campos.Count = 0 Then Throw New CamposException(Me.GetType.Name & ". El archivo suministrado no parece contener definiciones de campos")
                Dim iNuevoIdx As Integer = 0
                ' The renumbered copy is written beside the original, so the original stays
                ' untouched until the moves below.
                Dim strPathTemporal As String = _ini.Path & ".new"
                Dim iniTmp = NtnLibFactory.NewClsIni(strPathTemporal)
                For Each item In _Campos
                    iniTmp.WriteEntry("ListaCampos", iNuevoIdx, item.Nombre)
                    iniTmp.WriteEntry("FormatoDefecto", iNuevoIdx, item.FormatoDefecto)
                    iniTmp.WriteEntry("Aspecto", iNuevoIdx, item.Aspecto)
                    iniTmp.WriteEntry("Visible", iNuevoIdx, item.Visible)
                    iniTmp.WriteEntry("TipoDefecto", iNuevoIdx, item.TipoDefecto)
                    iniTmp.WriteEntry("Descripcion", iNuevoIdx, item.Descripcion)
                    iniTmp.WriteEntry("Valores", item.Nombre, item.Valor)
                    iniTmp.WriteEntry("CorrespondenciaAccessWord", iNuevoIdx, item.CorrespondenciaAccessWord)
                    iniTmp.WriteEntry("CorrespondenciaAccessWeb", iNuevoIdx, item.CorrespondenciaAccessWeb)
                    iNuevoIdx += 1
                Next
                ' Ultimo is set to the field count, one past the last index, which the next pass
                ' accepts as an empty last index.
                iniTmp.WriteEntry("ListaCampos", "Ultimo", iNuevoIdx)
                Dim iBak As Integer = 0
                Dim strPathBak As String = _ini.Path & ".bak"
                ' The backup takes the first free name among .bak, .1.bak, .2.bak and so on, so
                ' earlier backups are never overwritten.
                While IO.File.Exists(strPathBak)
                    iBak += 1 : strPathBak = _ini.Path & "." & iBak.ToString & ".bak"
                End While
                Try
                    ' The original is moved aside before the copy takes its name. A failure in
                    ' either move is wrapped in CamposException naming both paths.
                    IO.File.Move(_ini.Path, strPathBak)
                Catch ex As Exception
                    Throw New CamposException("Error renombrando " & _ini.Path & " como " & strPathBak & ": " & ex.Message)
                End Try
                Try
                    IO.File.Move(strPathTemporal, _ini.Path)
                Catch ex As Exception
                    Throw New CamposException("Error sustituyendo el archivo ini " & _ini.Path & ": " & ex.Message)
                End Try
            End If
        Loop While bAutoReescribir
        ' The handler is attached only after the final pass, so nothing set during loading is
        ' written back.
        AddHandler ClsCampoTextos.Cambio, AddressOf GestorCambiosCampos
        _Inicializando = False
    End Sub
#End Region

    Public Property GuardarCambiosInmediatamente As Boolean Implements ISollaRa.Textos.ClsCamposTextos.GuardarCambiosInmediatamente
        Get
            Return _GuardarCambiosInmediatamente
        End Get
        Set(ByVal Value As Boolean)
            _GuardarCambiosInmediatamente = Value
        End Set
    End Property

    ''' <summary>
    ''' Trimmed and case-insensitive; returns the first match, or Nothing when no field has that
    ''' name.
    ''' </summary>
    Public Overridable ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposTextos.CampoPorNombre
        Get
            For Each cte In _Campos
                If cte.Nombre.ToLower.Trim = strnombreCampo.ToLower.Trim Then Return cte
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' The Short argument is widened and compared with each field's Integer Id; returns Nothing
    ''' when no field has that Id.
    ''' </summary>
    Public Overridable ReadOnly Property CampoPorId(ByVal id As Short) As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposTextos.CampoPorId
        Get
            For Each cte In _Campos
                If cte.Id = id Then Return cte
            Next
            Return Nothing
        End Get
    End Property

    Public Overridable ReadOnly Property NumeroCampos() As Integer Implements ISollaRa.Textos.ClsCamposTextos.NumeroCampos
        Get
            Return _Campos.Count
        End Get
    End Property

    ''' <summary>
    ''' The base collection has no associated constant and returns ""; Overridable lets derived
    ''' collections supply one.
    ''' </summary>
    Public Overridable ReadOnly Property ConstanteAsociada As String Implements ISollaRa.Textos.ClsCamposTextos.ConstanteAsociada
        Get
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' Enumerates the loaded fields in ascending index order.
    ''' </summary>
    Public Overridable Function GetEnumerator() As System.Collections.IEnumerator Implements ISollaRa.Textos.ClsCamposTextos.GetEnumerator, IEnumerable.GetEnumerator
        Return _Campos.GetEnumerator
    End Function
End Class
End Namespace
