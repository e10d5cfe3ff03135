' Holds the attributes of one text field, each kept as a string except Id. Every setter stores its
' value and then raises the shared Cambio event with the field itself. ClsCamposTextos subscribes
' one handler at class level; that handler ignores fields whose Parent is not its own instance
' and, when immediate saving is on and loading has finished, writes all attributes back to its
' ini.
Imports IPrileMex.Textos

Namespace Textos
<ComClass("0751955A-0C89-4351-BB12-8EAA647CF950", "98E523DF-63D7-48D7-BBE1-431FCC747735", "FCEF8FD1-4651-4CDF-A084-3A99C442B4BD")> _
Public Class ClsCampoTextos
    Implements ICampoTextos


    ''' <summary>
    ''' Parent collection for self campuses manager
    ''' </summary>
    Private _parent As ClsCamposTextos = Nothing

    ''' <summary>
    ''' The parent is fixed at creation and is what the change handler compares against to claim the
    ''' field.
    ''' </summary>
    Friend Sub New(ByVal parent As ClsCamposTextos)
        _parent = parent
    End Sub


    ''' <summary>
    ''' Hidden from COM; inside .NET it returns the owning collection through its interface.
    ''' </summary>
    <Runtime.InteropServices.ComVisible(False)> _
    Public ReadOnly Property Parent() As ICamposTextos Implements ICampoTextos.Parent
        Get
            Return _parent
        End Get

    End Property

    Private _Id As Integer
    Public Property Id() As Integer Implements ICampoTextos.Id
        Get
            Return _Id
        End Get
        Set(ByVal value As Integer)
            _Id = value
            ' Raised even when the value is unchanged. The handler keys most sections by Id, so
            ' after a change it writes under the new id's keys.
            RaiseEvent Cambio(Me)
        End Set
    End Property

    Private _Nombre As String
    Public Property Nombre() As String Implements ICampoTextos.Nombre
        Get
            Return _Nombre
        End Get
        Set(ByVal value As String)
            _Nombre = value
            ' The handler stores Valor under the field name in "Valores", so a rename writes the
            ' value under the new name.
            RaiseEvent Cambio(Me)
        End Set
    End Property

    Private _Descripcion As String
    Public Property Descripcion() As String Implements ICampoTextos.Descripcion
        Get
            Return _Descripcion
        End Get
        Set(ByVal value As String)
            _Descripcion = value
            RaiseEvent Cambio(Me)
        End Set
    End Property

    Private _Valor As String
    Public Property Valor() As String Implements ICampoTextos.Valor
        Get
            Return _Valor
        End Get
        Set(ByVal value As String)
            _Valor = value
            RaiseEvent Cambio(Me)
        End Set
    End Property

    Private _FormatoDefecto As String
    Public Property FormatoDefecto() As String Implements ICampoTextos.FormatoDefecto
        Get
            Return _FormatoDefecto
        End Get
        Set(ByVal value As String)
            _FormatoDefecto = value
            RaiseEvent Cambio(Me)
        End Set
    End Property

    Private _Aspecto As String
    Public Property Aspecto() As String Implements ICampoTextos.Aspecto
        Get
            Return _Aspecto
        End Get
        Set(ByVal value As String)
            _Aspecto = value
            RaiseEvent Cambio(Me)
        End Set
    End Property

    Private _Visible As String
    ''' <summary>
    ''' Kept as text, not Boolean, and written back to the ini unchanged.
    ''' </summary>
    Public Property Visible() As String Implements ICampoTextos.Visible
        Get
            Return _Visible
        End Get
        Set(ByVal value As String)
            _Visible = value
            RaiseEvent Cambio(Me)
        End Set
    End Property

    Private _TipoDefecto As String
    Public Property TipoDefecto() As String Implements ICampoTextos.TipoDefecto
        Get
            Return _TipoDefecto
        End Get
        Set(ByVal value As String)
            _TipoDefecto = value
            RaiseEvent Cambio(Me)
        End Set
    End Property

    Private _CorrespondenciaAccessWord As String
    Public Property CorrespondenciaAccessWord() As String Implements ICampoTextos.CorrespondenciaAccessWord
        Get
            Return _CorrespondenciaAccessWord
        End Get
        Set(ByVal value As String)
            _CorrespondenciaAccessWord = value
            RaiseEvent Cambio(Me)
        End Set
    End Property

    Private _CorrespondenciaAccessWeb As String
    Public Property CorrespondenciaAccessWeb() As String Implements ICampoTextos.CorrespondenciaAccessWeb
        Get
            Return _CorrespondenciaAccessWeb
        End Get
        Set(ByVal value As String)
            _CorrespondenciaAccessWeb = value
            RaiseEvent Cambio(Me)
        End Set
    End Property

    ''' <summary>
    ''' Shared: one invocation list serves every instance, so a subscribed handler sees changes from
    ''' all fields and keeps its subscriber referenced until it is removed.
    ''' </summary>
    Friend Shared Event Cambio(ByVal campo As ClsCampoTextos)
End Class
End Namespace
