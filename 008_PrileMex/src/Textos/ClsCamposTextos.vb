Option Compare Text

Imports IPrileMex.Textos

Namespace Textos
''' <summary>
''' Loads the text fields from the fields ini file when constructed. If the numbering has gaps, it
''' compacts the file first. After that it writes each field back to the file whenever one of its
''' properties changes.
''' </summary>
<ComClass("9735BAFC-A9E5-4B52-B6C4-B32D25BEF643", "3D52726E-8F9D-4DE5-A517-3CC1B8F5AC1C", "AA9C6FE0-04BD-48E9-B75D-07940B7D16E8")> _
Public Class ClsCamposTextos
    Implements ICamposTextos

    ' Clase interna para lectura del ini en memoria de los campos, que contiene
    ' la clase de tratamiento de cada campo y otros métodos específicos para
    ' esta clase
    <Runtime.InteropServices.ComVisible(False)> _
    Private Class ClsIniEnMemoria
        ''' <summary>
        ''' One [section] of the file, with its entries in file order. Duplicate section or entry
        ''' names are all kept.
        ''' </summary>
        Public Class ClsSeccionIni
            Public Class ClsEntrada
                Public NombreEntrada As String = ""
                Public ValorEntrada As String = ""

                Public Sub New(ByVal strNombreEntrada As String, ByVal strValorEntrada As String)
                    NombreEntrada = strNombreEntrada
                    ValorEntrada = strValorEntrada
                End Sub
            End Class
            Public NombreSeccion As String
            Public Entradas As New List(Of ClsEntrada)
            Public Sub New(ByVal strNombreSeccion As String)
                NombreSeccion = strNombreSeccion
            End Sub
        End Class

        Public Secciones As List(Of ClsSeccionIni)

        ''' <summary>
        ''' Reads the whole file into memory once, and a missing file gives no sections. Lines are
        ''' trimmed, and blank lines and lines starting with ; are skipped. A line wrapped in
        ''' brackets opens a section, and any other line containing = is an entry of the current
        ''' section.
        ''' </summary>
        Public Sub New(ByVal strPathIni As String)
            Secciones = New List(Of ClsSeccionIni)
            If IO.File.Exists(strPathIni) Then
                ' Without a byte order mark, Encoding.Default reads the file in the system ANSI
                ' code page, not UTF-8.
                Dim srIni As New IO.StreamReader(strPathIni, System.Text.Encoding.Default)
                Dim SecActual As ClsSeccionIni = Nothing
                Do While Not srIni.EndOfStream
                    Dim linea As String = srIni.ReadLine.Trim
                    If linea <> "" AndAlso Not linea.StartsWith(";") Then
                        If linea.StartsWith("[") And linea.EndsWith("]") Then
                            Dim nuevaSeccion As New ClsSeccionIni(linea.Substring(1, linea.Length - 2))
                            Secciones.Add(nuevaSeccion)
                            SecActual = nuevaSeccion
                        Else
                            If linea.Contains("=") Then
                                ' The line is split at the first =, so the value may itself
                                ' contain =. Only the whole line is trimmed, so "a = b" gives the
                                ' name "a " and the value " b".
                                Dim idxIgual As Integer = linea.IndexOf("=")
                                Dim nombreEntrada As String = linea.Substring(0, idxIgual)
                                Dim valorEntrada As String = linea.Substring(idxIgual + 1)
                                Dim entrada As New ClsSeccionIni.ClsEntrada(nombreEntrada, valorEntrada)
                                SecActual.Entradas.Add(entrada)
                                ' Control de particularidades de cada
                                ' sección
                                If SecActual.NombreSeccion.ToLower = "listacampos" Then
                                    Dim numCampo As Integer = 0
                                    ' Only numeric names count as field ids, so "Ultimo" fails to
                                    ' parse and is ignored here. UltNumCampo ends as the highest
                                    ' id seen: keys 0, 1 and 4 give 4.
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
                    End If
                Loop
                srIni.Close()
                srIni = Nothing
            End If
        End Sub

        ' Algunos datos necesarios para el control de la lectura del
        ' archivo de campos
        Public SecListaCamposContieneEntradas As Boolean = False
        ''' <summary>
        ''' Field initializers run at the start of the constructor, before its body, even though
        ''' they are declared after it.
        ''' </summary>
        Public UltNumCampo As Integer = 0

        ' Propiedad de acceso en lectura a los datos guardados en el ini
        ' en memoria
        Default Public ReadOnly Property ValorEntrada(ByVal strNombreSeccion As String, _
                              ByVal strNombreEntrada As String) As String
            Get
                ' Names are compared case-insensitively, and with duplicates the first match in
                ' file order wins. A missing section or entry gives "", the same as an empty
                ' value.
                For Each SecActual As ClsSeccionIni In Secciones
                    If SecActual.NombreSeccion.ToLower = strNombreSeccion.ToLower Then
                        For Each entrada As ClsSeccionIni.ClsEntrada In SecActual.Entradas
                            If entrada.NombreEntrada.ToLower = strNombreEntrada.ToLower Then
                                Return entrada.ValorEntrada
                            End If
                        Next
                    End If
                Next
                Return ""
            End Get
        End Property
    End Class


    Protected _ini As IBelneTro.ClsIni = Nothing
    Protected _Campos As List(Of ClsCampoTextos) = Nothing


    ' Parte común de operaciones entre todas las clases de campos
    ' Indica si se guardarán inmediatamente los cambios realizados en
    ' cada campo, o bien los cambios serán guardados sólamente al ser
    ' requerido mediante llamada al método correspondiente
    Private _GuardarCambiosInmediatamente As Boolean = True
    ''' <summary>
    ''' While this is False, GestorCambiosCampos writes nothing to the file.
    ''' </summary>
    Public Overridable Property GuardarCambiosInmediatamente() As Boolean Implements ICamposTextos.GuardarCambiosInmediatamente
        Get
            Return _GuardarCambiosInmediatamente
        End Get
        Set(ByVal value As Boolean)
            _GuardarCambiosInmediatamente = value
        End Set
    End Property

    ' Indica si los campos se están inicializando desde el archivo ini
    Private _Inicializando As Boolean = True

    ' Gestor de cambios en los campos, que actualiza el archivo de campos
    ' cuando cualquier campo es modificado y se establece que los cambios
    ' se actualicen automáticamente.
    Protected Sub GestorCambiosCampos(ByVal campo As ClsCampoTextos)
        ' Comprobar que el campo que ha cambiado es de los que dependen de
        ' este administrador y actualizar los archivos de campos si corresponde
        If campo.Parent Is Me Then
            ' Cambio is a Shared event, so every collection's handler receives every field's
            ' change, and the Parent check keeps only this collection's fields. All nine entries
            ' are rewritten, whichever property changed.
            If Me.GuardarCambiosInmediatamente And Not _Inicializando Then
                _ini.WriteEntry("ListaCampos", campo.Id, campo.Nombre)
                _ini.WriteEntry("FormatoDefecto", campo.Id, campo.FormatoDefecto)
                _ini.WriteEntry("Aspecto", campo.Id, campo.Aspecto)
                _ini.WriteEntry("Visible", campo.Id, campo.Visible)
                _ini.WriteEntry("TipoDefecto", campo.Id, campo.TipoDefecto)
                _ini.WriteEntry("Descripcion", campo.Id, campo.Descripcion)
                ' Values are keyed by the field name, not its id. Renaming a field writes its
                ' value under the new name, and two fields with one name share one entry.
                _ini.WriteEntry("Valores", campo.Nombre, campo.Valor)
                _ini.WriteEntry("CorrespondenciaAccessWord", campo.Id, campo.CorrespondenciaAccessWord)
                _ini.WriteEntry("CorrespondenciaAccessWeb", campo.Id, campo.CorrespondenciaAccessWeb)
            End If
        End If
    End Sub


    ' Referencia al enlace lorvivex que nos ha generado
    Private _en As ClsEnlaceNotarnet = Nothing
    <System.Runtime.InteropServices.ComVisible(False)> _
    Public ReadOnly Property NtnLibFactory() As ClsVelraNoFactory
        Get
            Return _en.NtnLibFactory
        End Get
    End Property
    ''' <summary>
    ''' Reads the fields from ini. Rewriting the file renumbers the ids, so the file is read again
    ''' until a pass finds no gaps.
    ''' </summary>
    Public Sub New(ByVal en As ClsEnlaceNotarnet, _
                   ByVal ini As IBelneTro.ClsIni)
        ' This must be set before the loop, because the rewrite creates the new file through
        ' NtnLibFactory, which reads _en.
        _en = en

        ' Inicializamos los campos a partir del archivo ini suministrado
        Dim formatoini29visto As Boolean = False
        _Inicializando = True
        ' En este bucle leemos el archivo hasta que no queden entradas que
        ' indiquen necesidad de formatear de nuevo -- Ver ultimo Do...Loop-While
        Do  ' Loop hasta no se necesite formatear de nuevo
            _ini = ini
            _Campos = New List(Of ClsCampoTextos)

            ' Primera pasada: desengarzar el archivo ini en memoria
            '-------------------------------------------------------------------
            ' En esta clase interna introducimos todos los métodos necesarios
            ' para procesar el archivo de datos. Esto hace más legible el cogido.
            '-------------------------------------------------------------------
            Dim IniEnMemoria As ClsIniEnMemoria = _
                New ClsIniEnMemoria(ini.Path)

            ' Algunas valores necesarios para contabilizar los campos
            Dim numCampo As Integer = 0
            formatoini29visto = False

            ' Obtenemos formato antiguo (INI 2.9) si se da esa circunstancias
            ' Formato antiguo = no está presente la sección "ListaCampos\Ultimo" o bien
            ' la sección está presente y no hay entradas asociadas.
            ' En este caso efectuamos la actualización a la versión contemplada en
            ' esta clase del archivo ini
            If Not Integer.TryParse(IniEnMemoria.ValorEntrada("ListaCampos", "Ultimo"), numCampo) Then
                If IniEnMemoria.SecListaCamposContieneEntradas Then
                    numCampo = IniEnMemoria.UltNumCampo + 1
                    ini.WriteEntry("ListaCampos", "Ultimo", numCampo)
                Else
                    SimpleLog.Log("El archivo suministrado " & ini.Path & " no contiene " & _
                                                           "información sobre el nº de campos")
                    Exit Do
                End If
            End If
            ' Contabilizamos los campos
            For i As Integer = 0 To numCampo ' Cuidado, el contador de campos y
                ' y el índice maximo disponible se consideran como iguales

                Dim campo As New ClsCampoTextos(Me)
                ' Hacemos que cada id de campo y su clave en los archivo ini
                ' asociados sean la misma
                Dim sIdCampo As String = i.ToString

                ' Obtenemos los datos de cada campo en esta primera versión
                campo.Nombre = IniEnMemoria.ValorEntrada("ListaCampos", sIdCampo)
                ' Ids run from 0 to numCampo inclusive. Ultimo holds one past the highest id, as
                ' the rewrite below writes it, so a blank name at numCampo is expected and is not
                ' a gap. A blank name anywhere else marks the file for compaction. For example,
                ' Ultimo 3 reads ids 0 to 3, and id 3 is empty.
                If campo.Nombre <> "" Then
                    ' Id is set only for fields that exist. It equals the ini key, so
                    ' GestorCambiosCampos writes back to the same key.
                    campo.Id = i
                    campo.FormatoDefecto = IniEnMemoria.ValorEntrada("FormatoDefecto", sIdCampo)
                    campo.Aspecto = IniEnMemoria.ValorEntrada("Aspecto", sIdCampo)
                    campo.Visible = IniEnMemoria.ValorEntrada("Visible", sIdCampo)
                    campo.TipoDefecto = IniEnMemoria.ValorEntrada("TipoDefecto", sIdCampo)
                    campo.Descripcion = IniEnMemoria.ValorEntrada("Descripcion", sIdCampo)
                    campo.Valor = IniEnMemoria.ValorEntrada("Valores", campo.Nombre)
                    campo.CorrespondenciaAccessWord = IniEnMemoria.ValorEntrada("CorrespondenciaAccessWord", sIdCampo)
                    campo.CorrespondenciaAccessWeb = IniEnMemoria.ValorEntrada("CorrespondenciaAccessWeb", sIdCampo)
                    ' Añadimos el campo recién constituido a la lista provisional 
                    _Campos.Add(campo)
                ElseIf i <> numCampo AndAlso Not formatoini29visto Then ' Si el nombre del campo está en blanco...
                    ' ... y no estamos "apuntando" al último campo
                    ' Si el campo está en blanco, y no es el nombre del último
                    ' campo, informamos de este hecho. Esto es un síntoma de
                    ' que el archivo ini tiene un formato antiguo (anterior a la
                    ' plataforma 2.0), y podemos entonces actualizarlo
                    ' observando el problema, en el bucle Do...Loop-While
                    formatoini29visto = True
                End If
            Next
            IniEnMemoria = Nothing ' Liberamos recursos

            ' Si ha sido necesario reemplazar o reformatear el archivo ini, lo hacemos
            ' guardando la lista de campos leídos de nuevo en el archivo ini, ya que
            ' la nueva lista sólo contendrá las entradas que efectivamente estemos
            ' usando
            If formatoini29visto Then
                ' No field was read, so nothing is rewritten and the file stays as it is.
                If _Campos.Count = 0 Then
                    Exit Sub
                End If
                Dim count As Integer = 0
                ' The new file is written beside the current one and is swapped in only after all
                ' its entries are written.
                Dim pathNuevoIni As String = _ini.Path & ".new"
                Dim nuevoIni As IBelneTro.ClsIni = NtnLibFactory.NewClsIni(pathNuevoIni)
                For Each campo As ClsCampoTextos In _Campos
                    ' Fields are renumbered from 0 in load order, which closes the gaps: ids 0, 1
                    ' and 4 become 0, 1 and 2, and Ultimo becomes 3.
                    nuevoIni.WriteEntry("ListaCampos", count, campo.Nombre)
                    nuevoIni.WriteEntry("FormatoDefecto", count, campo.FormatoDefecto)
                    nuevoIni.WriteEntry("Aspecto", count, campo.Aspecto)
                    nuevoIni.WriteEntry("Visible", count, campo.Visible)
                    nuevoIni.WriteEntry("TipoDefecto", count, campo.TipoDefecto)
                    nuevoIni.WriteEntry("Descripcion", count, campo.Descripcion)
                    nuevoIni.WriteEntry("Valores", campo.Nombre, campo.Valor)
                    nuevoIni.WriteEntry("CorrespondenciaAccessWord", count, campo.CorrespondenciaAccessWord)
                    nuevoIni.WriteEntry("CorrespondenciaAccessWeb", count, campo.CorrespondenciaAccessWeb)

                    count += 1
                Next
                nuevoIni.WriteEntry("ListaCampos", "Ultimo", count)


                ' Renombramos el archivo ini en uso con una copia de respaldo
                ' y sustituimos este por el nuevo (recién reformateado)
                Dim pathCopiaBackUp As String = _ini.Path & ".bak"
                ' Backups never overwrite each other. The names go .bak, then .1.bak, .2.bak and
                ' so on, taking the first free one.
                Dim ctrBackup As Integer = 0
                While IO.File.Exists(pathCopiaBackUp)
                    ctrBackup += 1
                    pathCopiaBackUp = _ini.Path & "." & ctrBackup & ".bak"
                End While
                Try
                    ' File.Move does not overwrite, so the current file has to be moved out of the
                    ' way before the new one takes its path.
                    IO.File.Move(_ini.Path, pathCopiaBackUp)
                Catch ex As Exception
                    Throw New CamposException("Error renombrando " & _
                                             _ini.Path & " como " & pathCopiaBackUp & _
                                             ": " & ex.Message)
                End Try
                Try
                    ' If this move fails, the previous content exists only in the backup file, and
                    ' the new content stays at the .new path.
                    IO.File.Move(pathNuevoIni, _ini.Path)
                Catch ex As Exception
                    Throw New CamposException("Error sustituyendo el archivo ini " & _
                                             _ini.Path & ": " & ex.Message)
                End Try
            End If
        Loop While formatoini29visto
        ' The handler is attached only after loading, and _Inicializando is cleared after that, so
        ' setting properties while loading writes nothing back.
        AddHandler ClsCampoTextos.Cambio, AddressOf GestorCambiosCampos
        _Inicializando = False
    End Sub

    Public Overridable ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ICampoTextos Implements ICamposTextos.CampoPorNombre
        Get
            For Each campo As ICampoTextos In _Campos
                ' Matched case-insensitively and ignoring surrounding spaces. The first match
                ' wins, and Nothing is returned when none matches.
                If campo.Nombre.ToLower.Trim = strnombreCampo.ToLower.Trim Then
                    Return campo
                End If
            Next
            Return Nothing
        End Get
    End Property

    Public Overridable ReadOnly Property CampoPorId(ByVal id As Short) As ICampoTextos Implements ICamposTextos.CampoPorId
        Get
            For Each campo As ICampoTextos In _Campos
                ' Ids are the ini keys, not positions in the list, so they may have gaps unless
                ' the file was compacted. Nothing is returned when the id is absent.
                If campo.Id = id Then
                    Return campo
                End If
            Next
            Return Nothing
        End Get
    End Property

    Public Overridable ReadOnly Property NumeroCampos() As Integer Implements ICamposTextos.NumeroCampos
        Get
            ' Counts the loaded fields, not Ultimo, so skipped blank ids are not counted.
            Return _Campos.Count
        End Get
    End Property

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements ICamposTextos.GetEnumerator, System.Collections.IEnumerable.GetEnumerator
        Return _Campos.GetEnumerator
    End Function

    ''' <summary>
    ''' Get the constant value associated to the current object
    ''' (By default, this property returns an empty string, but
    ''' it can be overwritten by derived classes)
    ''' </summary>
    Public Overridable ReadOnly Property ConstanteAsociada() As String Implements ICamposTextos.ConstanteAsociada
        Get
            Return ""
        End Get
    End Property
End Class
End Namespace
