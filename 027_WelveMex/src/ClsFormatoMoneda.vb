Imports IWelveMex
<ComClass()> _
Partial Public Class ClsFormatoMoneda
    Inherits ClsFormato
    Implements IWelveMex.ClsFormatoMoneda
    ''' <summary>
    ''' "Formato" is the section handed to the base, so the inherited format properties of the
    ''' currency format live there.
    ''' </summary>
    Public Sub New(ByVal parent As ClsEnlaceNotarnet)
        MyBase.New(parent, "Formato")
    End Sub
    ''' <summary>
    ''' These overrides add nothing to the base behaviour. Each get and set goes straight to
    ''' ClsFormato under the section given in the constructor.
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
    ''' The section is written literally as "Formato" instead of going through _Seccion. It stays in
    ''' the same section as the other properties only while this literal matches the constructor's
    ''' argument. A missing key reads as "".
    ''' </summary>
    Public Property NoRepetirEuro As String Implements IWelveMex.ClsFormatoMoneda.NoRepetirEuro
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Formato", "NoRepetirEuro", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Formato", "NoRepetirEuro", value)
        End Set
    End Property
End Class
