Imports IWelveMex

<ComClass()> _
Partial Public Class ClsFormatoFecha
    Inherits ClsFormato
    Implements IWelveMex.ClsFormatoFecha
    ''' <summary>
    ''' "FormatoFecha" is the INI section name handed to the base. QuitarAño below reads and writes
    ''' under _Seccion.
    ''' </summary>
    Public Sub New(ByVal parent As ClsEnlaceNotarnet)
        MyBase.New(parent, "FormatoFecha")
    End Sub
    ''' <summary>
    ''' Each override passes straight to ClsFormato, so reads and writes behave exactly as in the
    ''' base and go to the section given in the constructor.
    ''' </summary>
    Public Overrides Property Configurado As String
        Get
            Return MyBase.Configurado
        End Get
        Set(value As String)
            MyBase.Configurado() = value
        End Set
    End Property
    Public Overrides Property Cursiva As String
        Get
            Return MyBase.Cursiva
        End Get
        Set(value As String)
            MyBase.Cursiva() = value
        End Set
    End Property
    Public Overrides Property Mayusculas() As String
        Get
            Return MyBase.Mayusculas
        End Get
        Set(value As String)
            MyBase.Mayusculas() = value
        End Set
    End Property
    Public Overrides Property Negrita() As String
        Get
            Return MyBase.Negrita
        End Get
        Set(value As String)
            MyBase.Negrita() = value
        End Set
    End Property
    Public Overrides Property Subrayado() As String
        Get
            Return MyBase.Subrayado
        End Get
        Set(value As String)
            MyBase.Subrayado() = value
        End Set
    End Property
    ''' <summary>
    ''' This is a raw string under this object's section in Notarnet.ini, with no conversion to
    ''' Boolean. A missing key reads as "".
    ''' </summary>
    Public Property QuitarAño As String Implements IWelveMex.ClsFormatoFecha.QuitarAño
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Seccion, "QuitarAño", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Seccion, "QuitarAño", value)
        End Set
    End Property
End Class
