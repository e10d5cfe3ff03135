' Acts as the COM-visible root object that binds a configuration directory to a set of helper
' objects. Construction always goes through the DirectorioRaizConf setter, which checks the
' directory, builds the ClsInisNotarnet over it and then creates each helper with this object as
' its parent. Helpers reach the configuration files back through the Friend InisNotarnet property.
' The public read-only properties hand out the instances built by the last successful setter call.
Imports System.Runtime.InteropServices

<ComClass(EnlaceNotarnet.ClassId, EnlaceNotarnet.InterfaceId, EnlaceNotarnet.EventsId)> _
Public Class EnlaceNotarnet

    Public Const ClassId As String = "E722EEE9-8FF8-4FF2-BAD4-9D1E0E581759"
    Public Const InterfaceId As String = "420B521E-F5D1-4225-94F6-68F0977E723E"
    Public Const EventsId As String = "D0BA3AD6-4EAF-47DF-9B7C-02D5D446EC39"

    Private _DirectorioRaizConf As String = Nothing
    Private _Inis As ClsInisNotarnet = Nothing
    Private _Carpetas As ClsCarpetas = Nothing
    Private _Archivos As ClsArchivos = Nothing
    Private _Otros As ClsOtros = Nothing
    Private _Notarios As ClsNotarios = Nothing
    Private _Notaria As ClsNotaria = Nothing
    Private _Impresoras As ClsImpresoras = Nothing
    Private _ContadoresImpresion As ClsContadoresImpresion = Nothing

    Private _ImpExp As ClsImpExp = Nothing
    Private _Verificaciones As ClsVerificaciones = Nothing
    Private _ActiveX As ClsActiveX = Nothing
    Private _OVC As ClsOVC = Nothing
    Private _CV As ClsCV = Nothing
    Private _ConInfo As ClsConInfo = Nothing
    Private _IndiceUnico As ClsIndiceUnico = Nothing
    Private _Imagenes As ClsImagenes = Nothing
    Private _Campos As Textos.ClsCampos = Nothing

    ''' <summary>
    ''' Falls back to the directory held in the windir environment variable; if that variable is
    ''' missing the value is Nothing and the setter throws.
    ''' </summary>
    Public Sub New()
        Me.New(System.Environment.GetEnvironmentVariable("windir"))
    End Sub

    Public Sub New(ByVal strDirRaizConf As String)
        MyBase.New()
        ' Enables Windows Forms visual styles for the process; it only takes effect for windows
        ' created afterwards, which is why it runs in the constructor.
        System.Windows.Forms.Application.EnableVisualStyles()
        Me.DirectorioRaizConf() = strDirRaizConf
    End Sub

    Public ReadOnly Property Nombre() As String
        Get
            Return My.Application.Info.AssemblyName
        End Get
    End Property

    Public ReadOnly Property Version() As String
        Get
            Return My.Application.Info.Version.ToString()
        End Get
    End Property

    Public ReadOnly Property Path() As String
        Get
            ' The .dll extension is appended after Combine, so a directory C:\App and an assembly
            ' name Lib give C:\App\Lib.dll.
            Return System.IO.Path.Combine(My.Application.Info.DirectoryPath, My.Application.Info.AssemblyName) + ".dll"
        End Get
    End Property

    Public Property DirectorioRaizConf() As String
        Get
            Return _DirectorioRaizConf
        End Get
        Set(ByVal value As String)
            ' Directory.Exists returns False for Nothing, an empty string or an unreachable path,
            ' so each of these raises the exception before any field is touched.
            If Not System.IO.Directory.Exists(value) Then Throw New Exception("El directorio raíz de los archivos de configuración no existe o no es accesible: " + value)
            _DirectorioRaizConf = value
            ' The ini set is replaced before the helpers, so a helper that reads configuration
            ' while it is being built finds the new directory. Setting the property again discards
            ' every helper and builds fresh ones. A helper handed out earlier that reads through
            ' its parent, as ClsVerificaciones does, then reads the new files.
            _Inis = New ClsInisNotarnet(value)
            _Carpetas = New ClsCarpetas(Me)
            _Archivos = New ClsArchivos(Me)
            _Otros = New ClsOtros(Me)
            _Notarios = New ClsNotarios(Me)
            _Notaria = New ClsNotaria(Me)
            _Impresoras = New ClsImpresoras(Me)
            _ContadoresImpresion = New ClsContadoresImpresion(Me)
            _ImpExp = New ClsImpExp(Me)
            _Verificaciones = New ClsVerificaciones(Me)
            _ActiveX = New ClsActiveX(Me)
            _OVC = New ClsOVC(Me)
            _CV = New ClsCV(Me)
            _ConInfo = New ClsConInfo(Me)
            _IndiceUnico = New ClsIndiceUnico(Me)
            _Imagenes = New ClsImagenes(Me)
            _Campos = New Textos.ClsCampos(Me)
        End Set
    End Property

    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            ' Creates the ini set on demand if _Inis is still Nothing; once the constructor has
            ' finished, the setter has already assigned it.
            If _Inis Is Nothing Then
                _Inis = New ClsInisNotarnet(Me.DirectorioRaizConf)
            End If
            Return _Inis
        End Get
    End Property


    Public Property TituloVentana() As String
        Get
            ' Stored in the Notarnet ini under section Título Ventana, key Título.
            Return InisNotarnet.Notarnet.ReadEntry("Título Ventana", "Título", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Título Ventana", "Título", value)
        End Set
    End Property

    Public ReadOnly Property Carpetas() As ClsCarpetas
        Get
            ' Like the accessors below, this returns the instance built by the setter; after a
            ' successful construction none of them is Nothing.
            Return _Carpetas
        End Get
    End Property


    Public ReadOnly Property Archivos() As ClsArchivos
        Get
            Return _Archivos
        End Get
    End Property


    Public ReadOnly Property Otros() As ClsOtros
        Get
            Return _Otros
        End Get
    End Property

    Public ReadOnly Property Notarios() As ClsNotarios
        Get
            Return _Notarios
        End Get
    End Property

    Public ReadOnly Property Notaria() As ClsNotaria
        Get
            Return _Notaria
        End Get
    End Property

    Public ReadOnly Property Impresoras() As ClsImpresoras
        Get
            Return _Impresoras
        End Get
    End Property

    Public ReadOnly Property Campos() As Textos.ClsCampos
        Get
            Return _Campos
        End Get
    End Property
    Public ReadOnly Property ImpExp() As ClsImpExp
        Get
            Return _ImpExp
        End Get
    End Property
    Public ReadOnly Property Verificaciones() As ClsVerificaciones
        Get
            Return _Verificaciones
        End Get
    End Property
    Public ReadOnly Property ActiveX() As ClsActiveX
        Get
            Return _ActiveX
        End Get
    End Property
    Public ReadOnly Property OVC() As ClsOVC
        Get
            Return _OVC
        End Get
    End Property
    Public ReadOnly Property CV() As ClsCV
        Get
            Return _CV
        End Get
    End Property
    Public ReadOnly Property ConInfo() As ClsConInfo
        Get
            Return _ConInfo
        End Get
    End Property
    Public ReadOnly Property IndiceUnico() As ClsIndiceUnico
        Get
            Return _IndiceUnico
        End Get
    End Property
    Public ReadOnly Property Imagenes() As ClsImagenes
        Get
            Return _Imagenes
        End Get
    End Property
    Public ReadOnly Property ContadoresImpresion() As ClsContadoresImpresion
        Get
            Return _ContadoresImpresion
        End Get
    End Property

End Class
