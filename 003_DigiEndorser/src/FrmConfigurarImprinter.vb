Imports System.IO

Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.FileIO
''' <summary>
''' Configuration dialog for the imprinter and digital endorser. Scan options are kept in an INI
''' file beside the executable, and the endorser counter is read from the driver's FJTW0*.INI files.
''' </summary>
Friend Class FrmConfigurarImprinter
    'Permite buscar valores en archivos .ini
    'Función nativa de Windows.
    Declare Function GetPrivateProfileInt Lib "kernel32" Alias "GetPrivateProfileIntA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal nDefault As Integer, ByVal lpFileName As String) As Integer
    'Función nativa de Windows.
    Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    'Función nativa de Windows.
    Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer

    'Constante usada por la función nativa de Windows.
    Public Const MAX_PATH As Integer = 260

    'Variable que almacena el nuevo archvio creado con la sentencia o bien con el nombre de documento seleccionado por el usuario
    Public strArch As String

    Public strmenserror As String

    Public vmostrartwain As Boolean

    Public vactivadoant, vactivadoantImpr As Boolean

    Private mstrcadenasGarmevia As String
    Private mstrCadenaNombreGarmevia As String

    Private twainds As String
    ''' <summary>
    ''' Holds 24 codes, indices 0 to 23, one for each ComboBox1 item. The index of the chosen item
    ''' is used directly as the index into this array.
    ''' </summary>
    Dim avalues(23) As String


    'Propiedad que recibe como parámetro el identificador del expediente de Garmevia y lo almacena en una variable privada
    Public Property StrIdExpImprinter() As String
        Get
            Return mstrcadenasGarmevia
        End Get
        Set(ByVal value As String)
            mstrcadenasGarmevia = value
        End Set
    End Property

    'Propiedad que recibe como parámetro el nombre del expediente y lo almacena en una variable privada
    Public Property strNomExpImprinter() As String
        Get
            Return mstrCadenaNombreGarmevia
        End Get
        Set(ByVal value As String)
            mstrCadenaNombreGarmevia = value
        End Set
    End Property


    ''' <summary>
    ''' Setting DialogResult on a form shown modally closes it, so each of these helpers also ends
    ''' the dialog.
    ''' </summary>
    Private Sub EscaneoCompleto()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    'Si el escáner no está conectado
    Private Sub Escanernoconectado()
        MsgBox("Por favor compruebe que el escáner está conectado y en funcionamiento")
        strmenserror = "Por favor compruebe que el escáner está conectado y en funcionamiento"
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub

    'Si el archivo .ini no existe.
    'NO suele pasar nunca pero el escáner da error.
    Private Sub FujitsuiniNoenonctrado(ByVal spath As Object)
        MsgBox("Archivo de configuración fujitsu no encontrado" & vbCr & spath.ToString)
        strmenserror = "Archivo de configuración fujitsu no encontrado"
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub

    'En el caso de que el escáner intente inicializarse con un controlador
    'TWAIN diferente a fujitsu
    Private Sub Escanernosoportado()
        MsgBox("Este escáner no está soportado por la aplicación")
        strmenserror = "Este escáner no está soportado por la aplicación"
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub

    Private Sub DocumentoFirmado()
        MsgBox("Documento Firmado")
    End Sub

    'Procedimientos asociados a controles de interfaz
    Private Sub btn_Write_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Write.Click

        Dim vEndorser As Integer
        Dim strSentenciaEndorser As String
        Dim vImprinter As Integer
        Dim ScanMode, StrUnit, StrReso, StrEnd As String
        Dim nresultado As Integer


        If Me.chk_Digital.Checked = True Then
            vEndorser = 1
        Else
            vEndorser = 0
        End If

        If Me.chk_Endorser.Checked = True Then
            vImprinter = 1
        Else
            vImprinter = 0
        End If


        ScanMode = "Digitalizacion"
        StrEnd = "ModoImagen"
        StrReso = Me.CbModoImagen.SelectedIndex.ToString
        StrUnit = strArchIni()
        ' Stores the combo's SelectedIndex, not its text, under [Digitalizacion] ModoImagen.
        ' Form1_Load reads it back as an index, so reordering the combo items changes the meaning
        ' of saved files.
        nresultado = WritePrivateProfileString(ScanMode, StrEnd, StrReso, StrUnit)


        ScanMode = "Digitalizacion"
        StrReso = "Resolucion"
        StrEnd = Me.cbResolucion.SelectedIndex.ToString
        StrUnit = strArchIni()
        nresultado = WritePrivateProfileString(ScanMode, StrReso, StrEnd, StrUnit)

        ' The local names change roles between branches. By argument position, both branches write
        ' section Imprinter, key ReiniciarContador, with value 0 when unchecked and 1 when
        ' checked.
        If Me.chkReiniciarContador.CheckState = CheckState.Unchecked Then
            strSentenciaEndorser = "1"
            StrUnit = "Imprinter"
            StrEnd = "ReiniciarContador"
            StrReso = CStr(0)
            ScanMode = strArchIni()
            nresultado = WritePrivateProfileString(StrUnit, StrEnd, StrReso, ScanMode)
        Else
            strSentenciaEndorser = "0"
            ScanMode = "Imprinter"
            StrReso = "ReiniciarContador"
            StrEnd = CStr(1)
            StrUnit = strArchIni()
            nresultado = WritePrivateProfileString(ScanMode, StrReso, StrEnd, StrUnit)
        End If
        ' btn_Write has DialogResult OK in the designer, so closing here returns OK to the caller.
        Me.Close()

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Agregar aquí el código de inicialización del usuario

        Try
            With ComboBox1
                .Items.Add(" ")
                .Items.Add("IdExpediente GarmeVia")
                .Items.Add("Nombre Documento GarmeVia")
                .Items.Add("Año 4 dígitos (2009, 2010...)")
                .Items.Add("Año 2 dígitos (09, 10...)")
                .Items.Add("Mes 1 dígito (1, 2...)")
                .Items.Add("Mes 2 dígitos (01, 02...)")
                .Items.Add("Mes CADENA (ENERO, FEBRERO...)")
                .Items.Add("Dia 1 dígito (1, 2...)")
                .Items.Add("Dia 2 dígitos (01, 02...)")
                .Items.Add("Hora 1 dígito (1, 2...)")
                .Items.Add("Hora 2 dígitos (01, 02...)")
                .Items.Add("Minuto 1 dígito (1, 2...)")
                .Items.Add("Minuto 2 dígitos (01, 02...)")
                .Items.Add("Separador ',' ")
                .Items.Add("Separador '/' ")
                .Items.Add("Separador '.' ")
                .Items.Add("Separador ':' ")
                .Items.Add("Contador (123)")
                .Items.Add("Contador (1234)")
                .Items.Add("Contador (12345)")
                .Items.Add("Contador (123456)")
                .Items.Add("Contador (1234567)")
                .Items.Add("Contador (12345678)")
            End With

            ' The order here must match the Items.Add order above. For example, item 3 "Año 4
            ' dígitos" maps to avalues(3) = "%YYYY".
            avalues(0) = "" 'Espacio en blanco: Vacío
            avalues(1) = "%IdExp" 'Identificador del expediente
            avalues(2) = "%NomDoc" 'Nombre del documento
            avalues(3) = "%YYYY" 'Año cuatro dígitos
            avalues(4) = "%YY" 'Año dos dígitos
            avalues(5) = "%M" 'Mes 1 dígito
            avalues(6) = "%MM" 'Mes 2 dígitos
            avalues(7) = "%MMM" 'Mes Cadena
            avalues(8) = "%D" 'Dia 1 dígito
            avalues(9) = "%DD" 'Dia dos dígitos
            avalues(10) = "%H" 'Hora 1 dígito
            avalues(11) = "%HH" 'Hora dos dígitos
            avalues(12) = "%N" 'Minuto 1 dígito
            avalues(13) = "%NN" 'Minuto 2 dígitos
            avalues(14) = "," 'Separador ','
            avalues(15) = "/" 'Separador '/' 
            avalues(16) = "." 'Separador .
            avalues(17) = ":" 'Separador :
            avalues(18) = "%03ud" 'Contador 123 de 3 dígitos
            avalues(19) = "%04ud" 'Contador 1234 de 4 dígitos
            avalues(20) = "%05ud" 'Contador 12345 de 5 dígitos
            avalues(21) = "%06ud" 'Contador de 123456 de 6 dígitos
            avalues(22) = "%07ud" 'Contador de 1234567 de 7 dígitos
            avalues(23) = "%08ud" 'Contador de 12345678 de 8 dígitos

            Dim scadenaimp As String
            Dim lineaimpr As Integer
            Dim InitPositionX As String
            Dim InitPositionY As String
            Dim InitCount As Long
            Dim DirecEndorse As Long
            Dim CountStep As Long
            Dim Mystring As String
            Dim myUnit As Long
            Dim strSentenciaEndorser As String
            Dim vImprinter As Integer


            'Carga de valores
            Mystring = ""
            lineaimpr = 0
            InitPositionX = 0
            InitPositionY = 0
            InitCount = 0
            DirecEndorse = 0
            CountStep = 0
            myUnit = 0
            strSentenciaEndorser = "0"
            vImprinter = 0

            Me.LbNomEscaner.Text = LbNomEscaner.Text & " " & twainds

            If lineaimpr = 0 Then
                Me.chk_Digital.CheckState = CheckState.Unchecked
            Else
                Me.chk_Digital.CheckState = CheckState.Checked
            End If

            If vImprinter = 0 Then
                Me.chk_Endorser.CheckState = CheckState.Unchecked
            Else
                Me.chk_Endorser.CheckState = CheckState.Checked
            End If

            Me.txt_XOffset.Text = InitPositionX
            Me.txt_YOffset.Text = InitPositionY
            Me.txt_InitCount.Text = CStr(InitCount)

            Me.cboEndorserCountDirection.SelectedIndex = CInt(DirecEndorse)
            Me.cboEndorserCountStep.SelectedIndex = CInt(CountStep)
            Me.txt_String.Text = Mystring
            Me.cbUnits.SelectedIndex = CInt(myUnit)

            ' The default of 0 selects the first item when the key or file is missing. A stored
            ' value at or beyond the item count makes the assignment throw, and the Catch below
            ' reports it.
            Me.CbModoImagen.SelectedIndex = GetPrivateProfileInt("Digitalizacion", "ModoImagen", 0, strArchIni)
            Me.cbResolucion.SelectedIndex = GetPrivateProfileInt("Digitalizacion", "Resolucion", 0, strArchIni)


            If GetPrivateProfileInt("Imprinter", "ReiniciarContador", 0, strArchIni) = 0 Then
                Me.chkReiniciarContador.CheckState = CheckState.Unchecked
            Else
                Me.chkReiniciarContador.CheckState = CheckState.Checked
            End If


            ' Records whether the endorser or imprinter was active when the form opened, before
            ' the user changes anything.
            vactivadoant = ((Me.chk_Digital.CheckState = CheckState.Checked) Or (Me.chk_Endorser.CheckState = CheckState.Checked))
            vactivadoantImpr = (Me.chk_Endorser.CheckState = CheckState.Checked)
        Catch ex As Exception

            MsgBox(ex.Message)
            strmenserror = ex.Message

        End Try


    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Appends the code for the picked item to the endorser text.
        txt_String.Text = txt_String.Text + avalues(ComboBox1.SelectedIndex)

        'El contador se pone como texto para que lo procese como ud (unsigned decimal) ya que sino lo tomaría
        'como formato %d lo cual inserta un número vacío en la cadena de texto

        ComboBox1.SelectedIndex = 0
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    'Procedimiento que realiza todo el proceso de escaneo.
    Public Function Scanear() As Boolean
        ' Returns True only when no error message was recorded. In VB a Nothing string compares
        ' equal to "", so an unset strmenserror also counts as no error.
        Try
            Scanear = False
            Dim Strfinal As String
            Dim Mystring As String
            Dim lineaimpr As Integer
            Dim InitPositionX As String
            Dim InitPositionY As String
            Dim InitCount As Long
            Dim DirecEndorse As Long
            Dim CountStep As Long
            Dim myUnit As Long
            Dim strSentenciaEndorser As String
            Dim vImprinter As Integer
            Dim vrespuesta As Boolean


            Mystring = ""
            lineaimpr = 0
            InitPositionX = 0
            InitPositionY = 0
            InitCount = 0
            DirecEndorse = 0
            CountStep = 0
            myUnit = 0
            strSentenciaEndorser = "0"
            vImprinter = 0
            vrespuesta = False


            If lineaimpr = 1 Or vImprinter = 1 Then
                If vImprinter = 1 Then
                    vrespuesta = True
                End If

                'Si la cadena contiene un código, se adecúa la sentencia que se enviará al endorser al formato adecuado para ser procesado
                'and generate the endorse file on the scanned pages
                If Mystring.Contains("%IdExp") Then
                    'Endorser sentence creation
                    Strfinal = Replace(Mystring, "%IdExp", Me.StrIdExpImprinter)

                Else
                    Strfinal = Mystring
                End If

                'Si la cadena contiene un código de nombre de documento se adecúa la sentencia
                If Mystring.Contains("%NomDoc") Then
                    'Endorse sentence creation, we add the document name sentence
                    Strfinal = Replace(Strfinal, "%NomDoc", Me.strNomExpImprinter)
                End If
            Else
                lineaimpr = 0
                Strfinal = ""
            End If

            'On dual function scanner process if delete de auxliar file to avoid errors
            If IO.File.Exists(strArch & "001.pdf") Then
                IO.File.Delete(strArch & "001.pdf")
            End If

            'On dual function scanner process if delete de auxliar file to avoid errors
            If IO.File.Exists(strArch & ".pdf") Then
                IO.File.Delete(strArch & ".pdf")
            End If


            If strmenserror = "" Then
                Scanear = True
            End If

        Catch ex As Exception

            MsgBox(ex.Message)
            strmenserror = ex.Message
            Me.DialogResult = Windows.Forms.DialogResult.No

        End Try
    End Function

    ''' <summary>
    ''' Builds the path of ObmezaImprinter.ini in the folder of Application.ExecutablePath. Returns "" when
    ''' that path is empty or an exception occurs.
    ''' </summary>
    Public Function strArchIni() As String

        Dim Path As String
        Dim archivoini As String
        archivoini = ""

        Try
            Path = System.IO.Path.GetDirectoryName(Application.ExecutablePath)
            If Not String.IsNullOrEmpty(Path) Then
                If Path.Last() <> "\" Then
                    Path += "\"
                End If

                archivoini = Path & "ObmezaImprinter.ini"
            End If

        Catch ex As Exception

            MsgBox(ex.Message)
            strmenserror = ex.Message

        End Try


        Return archivoini

    End Function

    Public Function DeshabilitarImprinter(ByVal vdes As Boolean) As Boolean

        Try
            Dim Mystring As String
            Dim lineaimpr As Integer
            Dim InitPositionX As String
            Dim InitPositionY As String
            Dim InitCount As Long
            Dim DirecEndorse As Long
            Dim CountStep As Long
            Dim myUnit As Long
            Dim strSentenciaEndorser As String
            Dim vImprinter As Integer

            Mystring = ""
            lineaimpr = 0
            InitPositionX = 0
            InitPositionY = 0
            InitCount = 0
            DirecEndorse = 0
            CountStep = 0
            myUnit = 0
            strSentenciaEndorser = "0"
            vImprinter = 0

            'Cierra la información si todo ha ido bien
            Me.DialogResult = Windows.Forms.DialogResult.OK

            If strmenserror = "" Then
                Dim nresultado As Integer

                If vdes = True Then
                    ' The Integer values are converted implicitly to strings for the lpString
                    ' parameter.
                    nresultado = WritePrivateProfileString("Imprinter", "EndorserAnt", lineaimpr, strArchIni)
                    nresultado = WritePrivateProfileString("Imprinter", "ImprinterAnt", vImprinter, strArchIni)
                Else

                    ' A default of 1 applies when the key or file is missing.
                    lineaimpr = GetPrivateProfileInt("Imprinter", "EndorserAnt", 1, strArchIni)
                    vImprinter = GetPrivateProfileInt("Imprinter", "ImprinterAnt", 1, strArchIni)

                End If
            End If
        Catch ex As Exception

            MsgBox(ex.Message)
            strmenserror = ex.Message
            Me.DialogResult = Windows.Forms.DialogResult.No

        End Try
    End Function

    ''' <summary>
    ''' Returns the FJTW0*.INI files with the newest last-write day. It returns Nothing when no file
    ''' is found or on an error.
    ''' </summary>
    Public Function RutaIniTwainFujitsu() As String()
        Dim ruta As String
        Dim Path, neleccion As String

        Dim info As FileInfo
        Dim fechacom As Date
        Dim contador As Integer
        Dim vlog As Boolean
        Dim myfiles() As String = Nothing
        Dim objFecha As Date

        vlog = False

        Try

            'Rutas válidas:
            'C:\Users\<usuario>\AppData\Roaming
            'C:\Windows\twain_32\Fjscan32

            'Probando rutas y ficheros tipo
            Path = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
            If Not String.IsNullOrEmpty(Path) Then
                If Path.Last() <> "\" Then
                    Path += "\"
                End If
                Path = Path + "Fujitsu\Fjtwain\"

                'representa la variable auxiliar de verificación rápida de\
                'si se ha encontrado o no el archivo de ini
                If System.IO.Directory.Exists(Path) AndAlso System.IO.Directory.GetFiles(Path, "FJTW0*.INI").Count > 0 Then
                    vlog = True
                End If
            End If

            'Si no la ha encontrado en la ruta anterior, probar en la anterior
            If Not vlog Then
                ' Takes the parent of the system folder, for example C:\Windows\System32 gives
                ' C:\Windows.
                Path = System.IO.Directory.GetParent(Environment.GetFolderPath(Environment.SpecialFolder.System)).ToString
                If Not String.IsNullOrEmpty(Path) Then
                    If Path.Last() <> "\" Then
                        Path += "\"
                    End If
                    Path = Path + "Twain_32\Fjscan32\"

                    ' Here the folder's existence is not checked first. A missing folder makes
                    ' GetFiles throw, and the Catch returns Nothing after a message.
                    If System.IO.Directory.GetFiles(Path, "FJTW0*.INI").Count > 0 Then
                        vlog = True
                    End If
                End If
            End If


            'Si no se ha encontrado el archivo, terminar y no hacer nada con la lista de archivos
            If Not vlog Then
                Return myfiles
            End If

            'En este punto, de una forma u otra, tenemos una Path válida.
            objFecha = CDate("01/01/1900")
            contador = 0
            ' Creates a one-element array so that myfiles(0) can hold the newest file.
            ReDim Preserve myfiles(0)

            'Sacar archivos
            For Each neleccion In System.IO.Directory.GetFiles(Path, "FJTW0*.INI")
                info = New FileInfo(neleccion)

                ' Dates are compared by day only, because ToShortDateString drops the time. Two
                ' files written at 09:00 and 17:00 on the same day count as equal.
                If contador = 0 Then
                    objFecha = CDate(info.LastWriteTime.ToShortDateString)
                    fechacom = info.LastWriteTime
                    myfiles(0) = neleccion
                    contador = 1
                Else
                    ' A later day replaces the candidate and resets the count to 1. The same day
                    ' only increments the count.
                    If CDate(info.LastWriteTime.ToShortDateString) > (objFecha) Then
                        objFecha = CDate(info.LastWriteTime.ToShortDateString)
                        fechacom = info.LastWriteTime
                        myfiles(0) = neleccion
                        contador = 1
                    ElseIf CDate(info.LastWriteTime.ToShortDateString) = (objFecha) Then
                        contador = contador + 1
                    End If
                End If
            Next

            'Si hay más de un archivo con la misma fecha se agrupan todos en la variable myfiles y podrán parsearse.
            If contador > 1 Then
                contador = 1
                For Each neleccion In System.IO.Directory.GetFiles(Path, "FJTW0*.INI")
                    If neleccion <> myfiles(0) Then
                        info = New FileInfo(neleccion)
                        If CDate(info.LastWriteTime.ToShortDateString) = (objFecha) Then
                            ReDim Preserve myfiles(contador)
                            myfiles(contador) = neleccion
                            contador = contador + 1
                        End If
                    End If
                Next
            End If

        Catch ex As Exception

            MsgBox(ex.Message)
            strmenserror = ex.Message
            myfiles = Nothing

        End Try

        Return myfiles

    End Function

    ''' <summary>
    ''' Returns the digital endorser counter (Common/DEndoCount) from the driver INI files. It
    ''' returns 0 when no file is found or on an error.
    ''' </summary>
    Public Function ObtenerDEndorse(ByVal strCadena As String) As Long

        Dim lpAppName As String
        Dim lpKeyName As String
        Dim nSize As Integer
        Dim lpFileName As String
        Dim auxchar As String
        Dim myfiles() As String = Nothing

        Try
            ObtenerDEndorse = 0

            myfiles = RutaIniTwainFujitsu()

            If IsNothing(myfiles) Then
                Exit Try
            End If


            If myfiles.Count = 1 Then
                lpFileName = myfiles(0)
                lpAppName = ""
                lpAppName = "Common"
                lpKeyName = "DEndoCount"
                ' With a single file, -1 is returned when DEndoCount is absent.
                nSize = GetPrivateProfileInt(lpAppName, lpKeyName, -1, lpFileName)
                ObtenerDEndorse = nSize
            Else
                'Tenemos que recorrer la lista de archvos y buscar entre ellos
                'en el archivo TWAIN  " Driver=FISCN219W.ds" buscaremos la versión. 215, 219..
                'Esta versión precisará de una llamada directa a la función definida en el escáner

                For i = 0 To myfiles.Count - 1

                    lpAppName = ""
                    lpFileName = myfiles(i)
                    'Revisar la sentencia que envía
                    lpKeyName = "Common"
                    lpAppName = "EndorseSync"
                    ' A file that has Common/EndorseSync supplies DEndoCount directly. The first
                    ' such file with a counter of 0 or more ends the search.
                    ObtenerDEndorse = GetPrivateProfileInt(lpKeyName, lpAppName, -1, lpFileName)
                    If ObtenerDEndorse <> -1 Then
                        lpKeyName = "Common"
                        lpAppName = "DEndoCount"
                        ObtenerDEndorse = GetPrivateProfileInt(lpKeyName, lpAppName, -1, lpFileName)
                        If ObtenerDEndorse >= 0 Then
                            Exit Try
                        End If

                    Else
                        lpAppName = "Common"
                        lpKeyName = "EndorseString"
                        ' The buffer must be pre-filled to MAX_PATH characters because the API
                        ' writes into it up to nSize.
                        auxchar = Space(MAX_PATH)
                        ObtenerDEndorse = GetPrivateProfileString(lpAppName, lpKeyName, "", auxchar, MAX_PATH, lpFileName)
                        ' The API returns the number of characters copied, so this trims the
                        ' trailing padding. An empty or missing key gives length 0 and an empty
                        ' string.
                        auxchar = auxchar.Substring(0, CInt(ObtenerDEndorse))
                        ' Only a file whose EndorseString equals strCadena has its DEndoCount
                        ' read, and its counter ends the search like the one above.
                        If auxchar = strCadena Then
                            auxchar = "Common"
                            lpAppName = "DEndoCount"
                            ObtenerDEndorse = GetPrivateProfileInt(auxchar, lpAppName, -1, lpFileName)
                            If ObtenerDEndorse >= 0 Then
                                Exit Try
                            End If
                        Else
                            ObtenerDEndorse = 0
                        End If
                    End If

                Next
                ' Without a counter found, the last file checked leaves 0 (no matching string) or
                ' -1. On 0, the counter of the first, newest file is used instead.
                If ObtenerDEndorse = 0 Then
                    lpAppName = "Common"
                    auxchar = "DEndoCount"
                    lpFileName = myfiles(0)
                    ObtenerDEndorse = GetPrivateProfileInt(lpAppName, auxchar, -1, lpFileName)
                End If
            End If

        Catch ex As Exception

            MsgBox(ex.Message)
            ObtenerDEndorse = 0

        Finally

        End Try

    End Function

    Private Sub cmdayuda_Click(sender As System.Object, e As System.EventArgs) Handles cmdayuda.Click
        Try
            ' Errors from opening help are ignored so the dialog stays usable.
            AyudaHtml(Me.Handle, enuHelpContents.imprinterendorser)
        Catch ex As Exception

        End Try

    End Sub
End Class
