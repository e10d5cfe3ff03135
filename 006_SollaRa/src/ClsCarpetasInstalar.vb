Imports System
Imports System.IO
Imports System.Runtime.InteropServices
Imports ISollaRa

''' <summary>
''' Installation folders, all derived from the parent's RaizServidor. None is stored in a settings
''' file.
''' </summary>
<ComClass("82DAA14E-E86F-41F6-A807-E16ED2B51439", "9E2DB1C0-5CE2-4068-90BC-B5D32379535C", "C93D5671-CF45-419F-8684-F72E1BC12303")> _
Public Class ClsCarpetasInstalar
    Implements ISollaRa.ClsCarpetasInstalar

    ''' <summary>
    ''' The parent is kept rather than its root, so each property reads the parent's current
    ''' RaizServidor on every call instead of a value captured here.
    ''' </summary>
    Friend Sub New(ByVal parent As ClsEnlaceLorvivex)
        Me._Parent = parent
    End Sub

    ''' <summary>
    ''' Hidden from COM, so COM clients see only the path properties; it forwards to the parent's
    ''' InisLorvivex.
    ''' </summary>
    <ComVisible(False)> _
    Friend ReadOnly Property InisLorvivex() As SollaRa.ClsInisNotarnet
        Get
            InisLorvivex = Me._Parent.InisLorvivex
        End Get
    End Property
    ''' <summary>
    ''' Set only by the constructor; every property reads through it.
    ''' </summary>
    Private _Parent As SollaRa.ClsEnlaceLorvivex = Nothing

    ''' <summary>
    ''' For example, RaizServidor "S:\M" gives "S:\M\Instalar". An empty RaizServidor yields the
    ''' relative "Instalar".
    ''' </summary>
    Public ReadOnly Property Raiz() As String Implements ISollaRa.ClsCarpetasInstalar.Raiz
        Get
            Return Path.Combine(Me._Parent.Carpetas.RaizServidor, "Instalar")
        End Get
    End Property

    ''' <summary>
    ''' Built on Raiz, so it follows any change to RaizServidor; for example "S:\M" gives
    ''' "S:\M\Instalar\Lorvivex".
    ''' </summary>
    Public ReadOnly Property CV() As String Implements ISollaRa.ClsCarpetasInstalar.CV
        Get
            Return Path.Combine(Me.Raiz, "Lorvivex")
        End Get
    End Property

    ''' <summary>
    ''' Sits directly under Raiz beside Lorvivex, for example "S:\M\Instalar\DescargaFTP".
    ''' </summary>
    Public ReadOnly Property DescargaLocal() As String Implements ISollaRa.ClsCarpetasInstalar.DescargaLocal
        Get
            Return Path.Combine(Me.Raiz, "DescargaFTP")
        End Get
    End Property

    Public ReadOnly Property Gestion() As String Implements ISollaRa.ClsCarpetasInstalar.Gestion
        Get
            ' The second argument holds its own backslash, so for example
            ' "S:\M\Instalar\Lorvivex\Gestion".
            Return Path.Combine(Me.Raiz, "Lorvivex\Gestion")
        End Get
    End Property

    ''' <summary>
    ''' Points to the same Lorvivex folder that CV returns, but is composed from Raiz rather than
    ''' from CV.
    ''' </summary>
    Public ReadOnly Property Textos() As String Implements ISollaRa.ClsCarpetasInstalar.Textos
        Get
            Return Path.Combine(Me.Raiz, "Lorvivex\Textos")
        End Get
    End Property

    ''' <summary>
    ''' One level under Textos, for example "S:\M\Instalar\Lorvivex\Textos\Inicio".
    ''' </summary>
    Public ReadOnly Property TextosInicio() As String Implements ISollaRa.ClsCarpetasInstalar.TextosInicio
        Get
            Return Path.Combine(Me.Raiz, "Lorvivex\Textos\Inicio")
        End Get
    End Property

    ''' <summary>
    ''' A sibling of Lorvivex under Raiz, for example "S:\M\Instalar\Inis".
    ''' </summary>
    Public ReadOnly Property Inis() As String Implements ISollaRa.ClsCarpetasInstalar.Inis
        Get
            Return Path.Combine(Me.Raiz, "Inis")
        End Get
    End Property
End Class
