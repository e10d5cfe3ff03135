Imports System.IO
Imports System.Runtime.InteropServices

''' <summary>
''' Install folders, all derived from RaizServidor of ClsCarpetasENotarnet. None is stored, so a
''' change to RaizServidor moves all of them.
''' </summary>
<ComClass("2FE56C14-6633-4C75-8523-64A58DCE3857", "B12FC984-E641-4A6B-8DC7-3DD9B7C6F3C7", "45938639-2448-44D5-8B0A-6D7910B1B2D5")> _
Public Class ClsCarpetasInstalar
    Implements IPrileMex.ICarpetasELorvivex.ICarpetasInstalar

#Region "Declaraciones variables internas"

    ''' <summary>
    ''' Source of RaizServidor and InisNotarnet for every property here. It is set once by the
    ''' constructor and never replaced, so this object always follows that instance's current root.
    ''' </summary>
    Private _carpetasENotarnet As ClsCarpetasENotarnet = Nothing

#End Region


#Region "Inicializacion"

    ''' <summary>
    ''' Friend, so only code in this assembly can create an instance. Passing Nothing makes every
    ''' later property read throw NullReferenceException.
    ''' </summary>
    Friend Sub New(ByVal carpetasENotarnet As ClsCarpetasENotarnet)
        _carpetasENotarnet = carpetasENotarnet
    End Sub

#End Region

#Region "Propiedades privadas"
    ''' <summary>
    ''' Hidden from COM. It forwards the parent's InisNotarnet on each read instead of caching it.
    ''' </summary>
    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _carpetasENotarnet.InisNotarnet
        End Get
    End Property
#End Region

#Region "Miembros de la interfaz"

    ''' <summary>
    ''' Recomputed on every read. If RaizServidor is Nothing, Path.Combine throws
    ''' ArgumentNullException, and so does every property built on Raiz.
    ''' </summary>
    ReadOnly Property Raiz() As String Implements IPrileMex.ICarpetasELorvivex.ICarpetasInstalar.Raiz
        Get
            ' With RaizServidor "X:\N" this gives "X:\N\Instalar".
            Return Path.Combine(_carpetasENotarnet.RaizServidor, "Instalar")
        End Get
    End Property
    ''' <summary>
    ''' Raiz plus "Notarnet", e.g. "X:\N\Instalar\Notarnet". Gestion, Textos and TextosInicio lie
    ''' inside this folder, although they are built from Raiz and not from CV.
    ''' </summary>
    ReadOnly Property CV() As String Implements IPrileMex.ICarpetasELorvivex.ICarpetasInstalar.CV
        Get
            Return Path.Combine(Me.Raiz, "Notarnet")
        End Get
    End Property
    ReadOnly Property DescargaLocal() As String Implements IPrileMex.ICarpetasELorvivex.ICarpetasInstalar.DescargaLocal
        Get
            ' A sibling of CV, e.g. "X:\N\Instalar\DescargaFTP".
            Return Path.Combine(Me.Raiz, "DescargaFTP")
        End Get
    End Property
    ReadOnly Property Gestion() As String Implements IPrileMex.ICarpetasELorvivex.ICarpetasInstalar.Gestion
        Get
            ' Sub-paths containing a backslash are appended as they are. Raiz "X:\N\Instalar"
            ' gives "X:\N\Instalar\Notarnet\Gestion", which is CV with "Gestion" added.
            Return Path.Combine(Me.Raiz, "Notarnet\Gestion")
        End Get
    End Property
    ReadOnly Property Textos() As String Implements IPrileMex.ICarpetasELorvivex.ICarpetasInstalar.Textos
        Get
            Return Path.Combine(Me.Raiz, "Notarnet\Textos")
        End Get
    End Property
    ReadOnly Property TextosInicio() As String Implements IPrileMex.ICarpetasELorvivex.ICarpetasInstalar.TextosInicio
        Get
            ' One level below Textos, e.g. "X:\N\Instalar\Notarnet\Textos\Inicio".
            Return Path.Combine(Me.Raiz, "Notarnet\Textos\Inicio")
        End Get
    End Property
    ReadOnly Property Inis() As String Implements IPrileMex.ICarpetasELorvivex.ICarpetasInstalar.Inis
        Get
            ' Directly under Raiz, not under CV, e.g. "X:\N\Instalar\Inis".
            Return Path.Combine(Me.Raiz, "Inis")
        End Get
    End Property

#End Region

End Class
