''' <summary>
''' Remembers the list formats last chosen in the date calculator and the date prompt, reading and
''' writing them as entries in the local configuration INI reached through the parent
''' ClsEnlaceNotarnet.
''' </summary>
Public Class ClsUltimoValorUsado

#Region " Variables miembro "

    Dim _parent As ClsEnlaceNotarnet = Nothing

#End Region

#Region " Constructores "

    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        MyBase.New()
        _parent = parent
    End Sub

#End Region

#Region " Propiedades "

    ''' <summary>
    ''' This is evaluated on each access, so it follows the parent's current InisNotarnet.
    ''' </summary>
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return Me._parent.InisNotarnet
        End Get
    End Property

    Public Property CalculadoraFechas_ListaFormato() As String
        Get
            ' An unset entry reads as an empty string.
            Return Me.InisNotarnet.ConfLocal.ReadEntry("CalculadoraFechas", "ListaFormato", "")
        End Get
        Set(ByVal Value As String)
            Me.InisNotarnet.ConfLocal.WriteEntry("CalculadoraFechas", "ListaFormato", Value)
        End Set
    End Property

    Public Property PedirFecha_ListaFormato() As String
        Get
            Return Me.InisNotarnet.ConfLocal.ReadEntry("PedirFecha", "ListaFormato", "")
        End Get
        Set(ByVal Value As String)
            Me.InisNotarnet.ConfLocal.WriteEntry("PedirFecha", "ListaFormato", Value)
        End Set
    End Property

#End Region

End Class
