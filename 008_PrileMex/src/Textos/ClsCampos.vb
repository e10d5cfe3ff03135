Option Compare Text

Imports IPrileMex.Textos

Namespace Textos
''' <summary>
''' The field tables of the office, one object a field file. A field file that is missing is made
''' from its default (My.Resources.InisCamposResource) before it is read; one that can't be repaired
''' (CamposException) gets the default appended and is read again. Any other error is shown and
''' leaves that table Nothing.
''' </summary>
<ComClass("6E0C4A2B-1D3F-4B5A-9C7E-8F1A2B3C4D5E", "7F1D5B3C-2E4A-4C6B-8D9F-9A2B3C4D5E6F", "8A2E6C4D-3F5B-4D7C-9EA0-AB3C4D5E6F70")> _
Public Class ClsCampos
    Implements ICampos

    Private _Parent As ClsEnlaceNotarnet = Nothing
    Private _Constantes As New ClsConstantesCampos
    Private _Compraventas As ClsCamposCompraVentas = Nothing
    Private _Decher As ClsCamposDecHer = Nothing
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

    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        _Parent = parent
        Dim inis As ClsInisNotarnet = parent.InisNotarnet
        _Compraventas = Cargar(inis.CompVent, My.Resources.InisCamposResource.compvent, Function(ini) New ClsCamposCompraVentas(_Parent, ini))
        _Decher = Cargar(inis.DecHer, My.Resources.InisCamposResource.decher, Function(ini) New ClsCamposDecHer(_Parent, ini))
        _Escrituras = Cargar(inis.Escrit, My.Resources.InisCamposResource.escrit, Function(ini) New ClsCamposEscrituras(_Parent, ini))
        _Legitimaciones = Cargar(inis.Legitimaciones, My.Resources.InisCamposResource.legitimaciones, Function(ini) New ClsCamposLegitimaciones(_Parent, ini))
        _M198 = Cargar(inis.M198, My.Resources.InisCamposResource.m198, Function(ini) New ClsCamposM198(_Parent, ini))
        _Notaria = Cargar(inis.Notaria, My.Resources.InisCamposResource.notaria, Function(ini) New ClsCamposNotaria(_Parent, ini))
        _Objetos = Cargar(inis.Objetos, My.Resources.InisCamposResource.objetos, Function(ini) New ClsCamposObjetos(_Parent, ini))
        _Operaciones = Cargar(inis.OPER, My.Resources.InisCamposResource.oper, Function(ini) New ClsCamposOperaciones(_Parent, ini))
        _Otorgantes = Cargar(inis.Otorgant, My.Resources.InisCamposResource.otorgant, Function(ini) New ClsCamposOtorgantes(_Parent, ini))
        _Prestamo = Cargar(inis.Prestamo, My.Resources.InisCamposResource.prestamo, Function(ini) New ClsCamposPrestamo(_Parent, ini))
        _Representantes = Cargar(inis.Represen, My.Resources.InisCamposResource.represen, Function(ini) New ClsCamposRepresentantes(_Parent, ini))
        _Sociedades = Cargar(inis.Sociedad, My.Resources.InisCamposResource.sociedad, Function(ini) New ClsCamposSociedades(_Parent, ini))
        _Testamentos = Cargar(inis.Testam, My.Resources.InisCamposResource.testam, Function(ini) New ClsCamposTestamentos(_Parent, ini))
    End Sub

    Private Function Cargar(Of T As ClsCamposTextos)(ByVal ini As IBelneTro.ClsIni, ByVal strDefecto As String, ByVal crear As Func(Of IBelneTro.ClsIni, T)) As T
        Try
            If Not IO.File.Exists(ini.Path) Then ExtraerRecursoIni(ini.Path, strDefecto)
            Try
                Return crear(ini)
            Catch excam As CamposException
                ExtraerRecursoIni(ini.Path, strDefecto)
                Return crear(ini)
            End Try
        Catch ex As Exception
            MsgBox("Se ha producido un error al analizar el contenido de " & ini.Path & ": " & ex.Message)
            Return Nothing
        End Try
    End Function

    ' Escribe el contenido por defecto al final del archivo de campos (creándolo si no existe), en
    ' la página de códigos del sistema y sin marca de orden de bytes, como lo leen los archivos ini
    Private Sub ExtraerRecursoIni(ByVal strPath As String, ByVal strContenido As String)
        Dim bytes() As Byte = System.Text.Encoding.Default.GetBytes(strContenido & vbCrLf)
        Using fs As New IO.FileStream(strPath, IO.FileMode.Append)
            fs.Write(bytes, 0, bytes.Length)
        End Using
    End Sub

    Public ReadOnly Property Compraventas() As ICamposCompraVentas Implements ICampos.Compraventas
        Get
            Return _Compraventas
        End Get
    End Property

    Public ReadOnly Property Decher() As ICamposDecHer Implements ICampos.Decher
        Get
            Return _Decher
        End Get
    End Property

    Public ReadOnly Property Escrituras() As ICamposEscrituras Implements ICampos.Escrituras
        Get
            Return _Escrituras
        End Get
    End Property

    Public ReadOnly Property Legitimaciones() As ICamposLegitimaciones Implements ICampos.Legitimaciones
        Get
            Return _Legitimaciones
        End Get
    End Property

    Public ReadOnly Property M198() As ICamposM198 Implements ICampos.M198
        Get
            Return _M198
        End Get
    End Property

    Public ReadOnly Property Notaria() As ICamposNotaria Implements ICampos.Notaria
        Get
            Return _Notaria
        End Get
    End Property

    Public ReadOnly Property Objetos() As ICamposObjetos Implements ICampos.Objetos
        Get
            Return _Objetos
        End Get
    End Property

    Public ReadOnly Property Operaciones() As ICamposOperaciones Implements ICampos.Operaciones
        Get
            Return _Operaciones
        End Get
    End Property

    Public ReadOnly Property Otorgantes() As ICamposOtorgantes Implements ICampos.Otorgantes
        Get
            Return _Otorgantes
        End Get
    End Property

    Public ReadOnly Property Prestamo() As ICamposPrestamo Implements ICampos.Prestamo
        Get
            Return _Prestamo
        End Get
    End Property

    Public ReadOnly Property Representantes() As ICamposRepresentantes Implements ICampos.Representantes
        Get
            Return _Representantes
        End Get
    End Property

    Public ReadOnly Property Sociedades() As ICamposSociedades Implements ICampos.Sociedades
        Get
            Return _Sociedades
        End Get
    End Property

    Public ReadOnly Property Testamentos() As ICamposTestamentos Implements ICampos.Testamentos
        Get
            Return _Testamentos
        End Get
    End Property

    Public ReadOnly Property Constantes() As IConstantesCampos Implements ICampos.Constantes
        Get
            Return _Constantes
        End Get
    End Property

    ' Tabla de campos cuya ConstanteAsociada es strTipoCampo (Nothing si no hay ninguna)
    Public Function DevolverObjetoCampos(ByVal strTipoCampo As String) As ICamposTextos Implements ICampos.DevolverObjetoCampos
        For Each campos As ICamposTextos In DevolverObjetosCampos()
            If campos IsNot Nothing AndAlso campos.ConstanteAsociada = strTipoCampo Then Return campos
        Next
        Return Nothing
    End Function

    Public Function DevolverObjetosCampos() As ICamposTextos() Implements ICampos.DevolverObjetosCampos
        Return New ICamposTextos() {_Compraventas, _Decher, _Escrituras, _Legitimaciones, _M198, _Notaria, _Objetos, _Operaciones, _Otorgantes, _Prestamo, _Representantes, _Sociedades, _Testamentos}
    End Function
End Class
End Namespace
