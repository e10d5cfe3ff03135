' Wraps application settings in typed properties that all delegate to a shared parent
' ClsEnlaceNotarnet, which supplies folder paths, file paths and INI stores. ClsCV reads an .mdb
' version-control database through OLE DB to build an FTP update URL. ClsImpresoras builds ten
' fixed ClsImpresora objects, each bound to its own INI section, and finds or lists them through
' reflection. ClsIndiceUnico exposes update dates, flags and folders kept in the general and local
' INI stores. No class caches a value: every getter goes back to the parent or the INI store, so a
' value written elsewhere shows on the next read.
Option Compare Text
Option Explicit On
Option Strict On

Imports System.Reflection

Public Class ClsCV
    ''' <summary>
    ''' Set once by the Friend constructor; every path and INI property of this class reads through
    ''' it, so it must not be Nothing.
    ''' </summary>
    Private _parent As ClsEnlaceNotarnet = Nothing
    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        MyBase.New()
        _parent = parent
    End Sub
    <System.Runtime.InteropServices.ComVisible(False)> _
      Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property

    ''' <summary>
    ''' Resolved from the parent on each call, so ObtenerUrlActualizaciones always checks the
    ''' current install location.
    ''' </summary>
    Public ReadOnly Property DirectorioCv() As String
        Get
            Return _parent.Carpetas.Instalar.CV
        End Get
    End Property
    Public ReadOnly Property PathCvMdb() As String
        Get
            Return _parent.Archivos.CvMdb
        End Get
    End Property
    Public ReadOnly Property BasesDatosNotarnetMdb() As String
        Get
            Return _parent.Archivos.BasesDatosNotarnetMdb
        End Get
    End Property

    ''' <summary>
    ''' Returns True with strUrl filled, or False with strMensajeError filled and strUrl untouched.
    ''' Connection or query failures are not caught and reach the caller as exceptions.
    ''' </summary>
    Public Function ObtenerUrlActualizaciones(ByRef strUrl As String, ByRef strMensajeError As String) As Boolean
        ' The folder is checked before the file so the message says which of the two is missing.
        If Not System.IO.Directory.Exists(DirectorioCv) Then
            strMensajeError = "No se ha encontrado la carpeta en la que debe residir el archiv odel control de versiones: " & DirectorioCv
            Return False
        End If
        If Not System.IO.File.Exists(PathCvMdb) Then
            strMensajeError = "No se ha encontrado el archivo de control de versiones en la ubicación esperada: " & PathCvMdb
            Return False
        End If

        Dim strConex As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
                PathCvMdb & ";"
        ' The nested Using blocks dispose the reader, command and connection even on the early
        ' Return False inside them.
        Using cnGenerada As New System.Data.OleDb.OleDbConnection(strConex)
            cnGenerada.Open()

            ' TOP 1 means only the first row of Opciones is used, even if the table holds more.
            Using cmdQry As New System.Data.OleDb.OleDbCommand( _
                "Select TOP 1 Opciones.* From Opciones", cnGenerada)

                Using Rs As System.Data.OleDb.OleDbDataReader = cmdQry.ExecuteReader

                    ' An empty Opciones table is reported as unconfigured instead of failing later
                    ' on Read or GetString.
                    If Not Rs.HasRows Then
                        strMensajeError = "El archivo de control de versiones no está configurado. La tabla 'Opciones' está vacía"
                        Return False
                    End If
                    If Not Rs.Read Then
                        strMensajeError = Me.GetType.Name & ".ObtenerUrlActualizaciones: Error inesperado. DataReader.HasRows indica true pero el método Read() falló"
                    End If

                    ' GetOrdinal throws if a column is missing, and GetString throws if the field
                    ' is NULL, so all four FTP fields must be present and filled.
                    Dim strServidorFtp As String = Rs.GetString(Rs.GetOrdinal("ServidorFTP"))
                    Dim strUsuario As String = Rs.GetString(Rs.GetOrdinal("UsuarioFTP"))
                    Dim strContraseña As String = Rs.GetString(Rs.GetOrdinal("ContraseñaFTP"))
                    Dim strCarpetaRemota As String = Rs.GetString(Rs.GetOrdinal("CarpetaActualizacionesFTP"))

                    strUrl = "ftp://" & strUsuario & ":" & strContraseña & "@" & strServidorFtp & strCarpetaRemota
                End Using
            End Using
        End Using

        Return True
    End Function
End Class

''' <summary>
''' One print target whose settings live in the INI section named by its identifier, such as
''' "Matriz" or "Polizas".
''' </summary>
Public Class ClsImpresora
    Private _parent As ClsEnlaceNotarnet = Nothing
    ''' <summary>
    ''' Used as the INI section name by every property below and as the key the ClsImpresoras
    ''' indexer matches against.
    ''' </summary>
    Private _Identificacion As String
    Friend Sub New(ByVal parent As ClsEnlaceNotarnet, ByVal strIdentificacion As String)
        MyBase.New()
        _parent = parent
        _Identificacion = strIdentificacion
    End Sub


    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property

    Public ReadOnly Property Identificador() As String
        Get
            Return _Identificacion
        End Get
    End Property

    Public Property Contador() As String
        Get
            ' Each property reads one key from this printer's section and returns "" when the key
            ' is missing. The setter writes the raw string, so values are neither parsed nor
            ' validated here.
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "CONTADOR", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "CONTADOR", value)
        End Set
    End Property

    Public Property Nombre() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "Impresora", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "Impresora", value)
        End Set
    End Property
    Public Property Bandeja() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "Bandeja", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "Bandeja", value)
        End Set
    End Property

    Public Property Ascendente() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "Ascendente", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "Ascendente", value)
        End Set
    End Property

    Public Property Orden() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "Orden", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "Orden", value)
        End Set
    End Property

    Public Property Sello() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "Sello", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "Sello", value)
        End Set
    End Property

    Public Property Duplex() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "Duplex", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "Duplex", value)
        End Set
    End Property

    Public Property Guionar() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "Guionar", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "Guionar", value)
        End Set
    End Property

    Public Property NombreDoc() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "NombreDoc", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "NombreDoc", value)
        End Set
    End Property

    Public Property NombreOficial() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "NombreOficial", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "NombreOficial", value)
        End Set
    End Property

    Public Property SelloCopiaSimple() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "SelloCopiaSimple", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "SelloCopiaSimple", value)
        End Set
    End Property

    Public Property SelloDocumento() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "SelloDocumento", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "SelloDocumento", value)
        End Set
    End Property

    Public Property FolioRegistro() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "FolioRegistro", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "FolioRegistro", value)
        End Set
    End Property

    Public Property SelloNotaria() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "SelloNotaria", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "SelloNotaria", value)
        End Set
    End Property

    Public Property SimpleComprimido() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "SimpleComprimido", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "SimpleComprimido", value)
        End Set
    End Property

    Public Property SaltoPaginasImpares() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "SaltoPaginasImpares", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "SaltoPaginasImpares", value)
        End Set
    End Property

    Public Property MantenerArancel() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "MantenerArancel", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "MantenerArancel", value)
        End Set
    End Property

    Public Property FirmaDebajoSello() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "FirmaDebajoSello", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "FirmaDebajoSello", value)
        End Set
    End Property

    Public Property VerNormalFinCopia() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "VerNormalFinCopia", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "VerNormalFinCopia", value)
        End Set
    End Property

    Public Property PreguntarFolioRegistro() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "PreguntarFolioRegistro", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "PreguntarFolioRegistro", value)
        End Set
    End Property
    Public Property ImprimirIndubitada() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "ImprimirIndubitada", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "ImprimirIndubitada", value)
        End Set
    End Property

End Class

''' <summary>
''' Holds the fixed set of print targets and lets callers reach them by property, by identifier
''' string or as an array.
''' </summary>
Public Class ClsImpresoras
    Private _Parent As ClsEnlaceNotarnet = Nothing
    ''' <summary>
    ''' Each identifier is the same text as the property that exposes it, so looking up by
    ''' identifier and by property name give the same printer. All ten are created here, so none of
    ''' the ClsImpresora properties returns Nothing.
    ''' </summary>
    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        _Parent = parent
        _Matriz = New ClsImpresora(_Parent, "Matriz")
        _Defecto = New ClsImpresora(_Parent, "Defecto")
        _CopiaAutorizada = New ClsImpresora(_Parent, "CopiaAutorizada")
        _CopiaAutorizadaElectronica = New ClsImpresora(_Parent, "CopiaAutorizadaElectronica")
        _CopiaSimple = New ClsImpresora(_Parent, "CopiaSimple")
        _Peticion = New ClsImpresora(_Parent, "Peticion")
        _Remision = New ClsImpresora(_Parent, "Remision")
        _Etiquetas = New ClsImpresora(_Parent, "Etiquetas")
        _Testimonio = New ClsImpresora(_Parent, "Testimonio")
        _Polizas = New ClsImpresora(_Parent, "Polizas")
        _Identificadores = New ClsIdentificadoresImpresora(_Parent)
    End Sub
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _Parent.InisNotarnet
        End Get
    End Property
    Private _Defecto As ClsImpresora = Nothing
    Public ReadOnly Property Defecto() As ClsImpresora
        Get
            Return _Defecto
        End Get
    End Property

    Private _Matriz As ClsImpresora = Nothing
    Public ReadOnly Property Matriz() As ClsImpresora
        Get
            Return _Matriz
        End Get
    End Property

    Private _CopiaAutorizada As ClsImpresora = Nothing
    Public ReadOnly Property CopiaAutorizada() As ClsImpresora
        Get
            Return _CopiaAutorizada
        End Get
    End Property
    Private _CopiaAutorizadaElectronica As ClsImpresora = Nothing
    Public ReadOnly Property CopiaAutorizadaElectronica() As ClsImpresora
        Get
            Return _CopiaAutorizadaElectronica
        End Get
    End Property

    Private _CopiaSimple As ClsImpresora = Nothing
    Public ReadOnly Property CopiaSimple() As ClsImpresora
        Get
            Return _CopiaSimple
        End Get
    End Property

    Private _Peticion As ClsImpresora = Nothing
    Public ReadOnly Property Peticion() As ClsImpresora
        Get
            Return _Peticion
        End Get
    End Property

    Private _Remision As ClsImpresora = Nothing
    Public ReadOnly Property Remision() As ClsImpresora
        Get
            Return _Remision
        End Get
    End Property

    Private _Etiquetas As ClsImpresora = Nothing
    Public ReadOnly Property Etiquetas() As ClsImpresora
        Get
            Return _Etiquetas
        End Get
    End Property

    Private _Testimonio As ClsImpresora = Nothing
    Public ReadOnly Property Testimonio() As ClsImpresora
        Get
            Return _Testimonio
        End Get
    End Property

    Private _Polizas As ClsImpresora = Nothing
    Public ReadOnly Property Polizas() As ClsImpresora
        Get
            Return _Polizas
        End Get
    End Property

    ''' <summary>
    ''' Default property, so callers can write impresoras("Matriz"). Returns Nothing when no
    ''' identifier matches.
    ''' </summary>
    Default Public ReadOnly Property Impresora(ByVal strIdentificacion As String) As ClsImpresora
        Get
            Dim flags As System.Reflection.BindingFlags = BindingFlags.IgnoreCase Or BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.GetProperty
            Dim lista As System.Reflection.PropertyInfo()
            ' Every public instance property is scanned, so a new ClsImpresora property added to
            ' this class is found without changing this code.
            lista = Me.GetType.GetProperties(flags)
            For Each prop As System.Reflection.PropertyInfo In lista
                ' The length check skips this indexer itself, which also returns ClsImpresora.
                ' Without it, GetValue with no index arguments would throw.
                If prop.PropertyType Is GetType(ClsImpresora) AndAlso prop.GetIndexParameters.Length <= 0 Then
                    Dim prn As ClsImpresora = CType(prop.GetValue(Me, Nothing), ClsImpresora)
                    ' Option Compare Text makes this comparison case-insensitive, so "matriz"
                    ' finds the Matriz printer.
                    If prn.Identificador = strIdentificacion Then Return prn
                End If
            Next
            Return Nothing
        End Get
    End Property

    Private _Identificadores As ClsIdentificadoresImpresora = Nothing


    ''' <summary>
    ''' Builds an array of every parameterless ClsImpresora property, in the order reflection
    ''' returns them, not the order the constructor uses.
    ''' </summary>
    Public ReadOnly Property Impresoras_ComoArray() As ClsImpresora()
        Get
            ' Starts as a zero-length array so the first match always grows it to one slot.
            Dim impresoras As ClsImpresora() = {}
            Dim flags As System.Reflection.BindingFlags = BindingFlags.IgnoreCase Or BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.GetProperty
            Dim lista As System.Reflection.PropertyInfo()
            lista = Me.GetType.GetProperties(flags)
            For Each prop As System.Reflection.PropertyInfo In lista
                If prop.PropertyType Is GetType(ClsImpresora) AndAlso prop.GetIndexParameters.Length <= 0 Then
                    ' Grows by one slot only when the array is empty or its last entry has a
                    ' non-empty identifier. An entry with an empty identifier is overwritten by
                    ' the next printer. With the ten fixed identifiers, the result has ten
                    ' entries.
                    If impresoras.Length = 0 Then
                        ' ReDim to the old length gives one more slot, because the bound is the
                        ' last index: length 0 becomes bounds 0 to 0.
                        ReDim Preserve impresoras(impresoras.Length)
                    ElseIf impresoras(impresoras.Length - 1) IsNot Nothing AndAlso impresoras(impresoras.Length - 1).Identificador <> "" Then
                        ReDim Preserve impresoras(impresoras.Length)
                    End If
                    impresoras(impresoras.Length - 1) = CType(prop.GetValue(Me, Nothing), ClsImpresora)
                End If
            Next
            Return impresoras
        End Get
    End Property

    ''' <summary>
    ''' Kept in the shared "ImpresionNotarnet" section, so it applies to all printers, not to one of
    ''' them.
    ''' </summary>
    Public Property SolucionarPredeterminada() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("ImpresionNotarnet", "SolucionarPredeterminada", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("ImpresionNotarnet", "SolucionarPredeterminada", value)
        End Set
    End Property
End Class 'ClsImpresoras


'''<summary>Clase raiz de accesos a carpetas utilizable por IVelraNo, y llamadas a Funciones Auxiliares</summary>
Public Class ClsIndiceUnico
    ''' <summary>
    ''' Set once in the constructor; the INI, factory and folder properties all read through it.
    ''' </summary>
    Private _parent As ClsEnlaceNotarnet = Nothing
    ''' <summary>
    ''' Built once from the same parent and returned by Carpetas, so every caller gets the same
    ''' folder object.
    ''' </summary>
    Private _CarpetasIndiceUnico As ClsCarpetasIndiceUnico = Nothing
    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        MyBase.New()
        _parent = parent
        _CarpetasIndiceUnico = New ClsCarpetasIndiceUnico(parent)
    End Sub
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property

    Public ReadOnly Property NtnLibFactory() As IVelraNo_3_0_2.ClsFactory
        Get
            Return _parent.NtnLibFactory
        End Get
    End Property


    ''' <summary>
    ''' Stored in the general configuration store, unlike the NIU flags below, which use the local
    ''' store.
    ''' </summary>
    Public Property FechaActualizarNIU() As String
        Get
            Return InisNotarnet.ConfGeneral.ReadEntry("Actualizar-NIU", "Fecha", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.ConfGeneral.WriteEntry("Actualizar-NIU", "Fecha", value)
        End Set
    End Property


    ''' <summary>
    ''' Stored as text in the local store; StrFromBool and BoolFromStr of that ClsIni convert in
    ''' both directions, so the same helper must be used when the entry is read or written
    ''' elsewhere.
    ''' </summary>
    Public Property IgnorarActualizacionServidor() As Boolean
        Set(ByVal value As Boolean)
            Dim i As ClsIni = InisNotarnet.ConfLocal
            i.WriteEntry("NIU", "IgnorarActualizacionServidor", i.StrFromBool(value))
        End Set
        Get
            Dim i As ClsIni = InisNotarnet.ConfLocal
            ' A missing entry reaches BoolFromStr as "", so the result for an unset flag depends
            ' on how BoolFromStr treats an empty string.
            Return i.BoolFromStr(i.ReadEntry("NIU", "IgnorarActualizacionServidor", ""))
        End Get
    End Property


    Public Property IntentoActualizar_FechaHora() As String
        Get
            Return InisNotarnet.ConfLocal.ReadEntry("NIU", "FechaHoraIntento", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.ConfLocal.WriteEntry("NIU", "FechaHoraIntento", CStr(Now))
        End Set
    End Property

    ''' <summary>
    ''' Written and read as text from the local store's NIU section, next to FechaHoraIntento, so
    ''' the two entries together record the last update attempt.
    ''' </summary>
    Public Property IntentoActualizar_Version() As String
        Get
            Return InisNotarnet.ConfLocal.ReadEntry("NIU", "VersionIntento", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.ConfLocal.WriteEntry("NIU", "VersionIntento", value)
        End Set
    End Property

    Public ReadOnly Property Carpetas() As ClsCarpetasIndiceUnico
        Get
            Return _CarpetasIndiceUnico
        End Get
    End Property


    ''' <summary>
    ''' Resolved from the current Carpetas.Instalacion on each call, so it follows any change to the
    ''' install folder.
    ''' </summary>
    Public ReadOnly Property PathUtlRegistroNIU() As String
        Get
            Return System.IO.Path.Combine(Carpetas.Instalacion, "RegistroNIU")
        End Get
    End Property
End Class 'ClsIndiceUnico
