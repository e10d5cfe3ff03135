Imports ISollaRa
<ComClass("98BFF799-0E24-41E1-9AD7-0A70C1D17591", "09FFD7B1-58C3-4030-9035-3576F829FC11", "DC25C3B5-FB99-49F2-BDA3-F9961807E717")> _
Partial Public Class ClsFormatoMoneda
    Inherits ClsFormato
    Implements ISollaRa.ClsFormatoMoneda
    ''' <summary>
    ''' Gives ClsFormato the shared parent link and the string "Formato", which is also the section
    ''' name NoRepetirEuro writes to directly.
    ''' </summary>
    Public Sub New(ByVal parent As ClsEnlaceLorvivex)
        MyBase.New(parent, "Formato")
    End Sub
    ''' <summary>
    ''' The five formatting overrides add nothing of their own: every getter and setter passes
    ''' straight through to ClsFormato.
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
    ''' Unlike the inherited properties, this one names the "Formato" section literally instead of
    ''' using _Seccion, so changing the string given to the base constructor does not move this
    ''' entry; an absent key returns an empty string.
    ''' </summary>
    Public Property NoRepetirEuro As String Implements ISollaRa.ClsFormatoMoneda.NoRepetirEuro
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Formato", "NoRepetirEuro", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Formato", "NoRepetirEuro", value)
        End Set
    End Property
End Class
