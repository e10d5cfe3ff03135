Imports IPrileMex

''' <summary>
''' La configuración del "ultimo valor usado al pedir algo"
''' </summary>
''' <remarks>
'''   Dim db as PrileMex.IPrileMex.IEnlaceLorvivex
'''   db = CreateObject("NotarnetConfig.ClsEnlaceNotarnet")
'''   db.DirectorioRaizConf = El_directorio_raiz_de_notarnet
''' Obtener el último valor usado:
''' db.UltimoValorUsado.PedirFecha_ListaFormato
''' Guardar el último valor usado
''' db.UltimoValorUsado.PedirFecha_ListaFormato = "xxxxxx"
''' </remarks>
<ComClass("445FC3D6-6C71-4663-A7B5-90C946854457", "8D71B1C0-B445-4B49-8B19-11A9D200EF3F", "6EA5A86D-C2F5-4686-A0FB-487ED036CC4D")> _
Public Class ClsUltimoValorUsado
    Implements IUltimoValorUsado

    ''' <summary>
    ''' Set once by the constructor. Every read and write goes through the parent's current ini set,
    ''' so a new root folder is followed.
    ''' </summary>
    Private _parent As ClsEnlaceNotarnet = Nothing

    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        _parent = parent
    End Sub

    <System.Runtime.InteropServices.ComVisible(False)>
    Friend ReadOnly Property InisNotarnet() As PrileMex.ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property

    ''' <summary>
    ''' Lista con los datos de todos los formatos usados, separados por ;
    ''' El primer valor de la lista es el último usado.
    ''' </summary>
    Public Property CalculadoraFechas_ListaFormato() As String Implements IUltimoValorUsado.CalculadoraFechas_ListaFormato
        Get
            ' Stored as-is in ConfLocal. Nothing here reorders or deduplicates the list, so the
            ' caller must put the last used format first. Returns an empty string when never
            ' saved.
            Return InisNotarnet.ConfLocal.ReadEntry("CalculadoraFechas", "ListaFormato", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.ConfLocal.WriteEntry("CalculadoraFechas", "ListaFormato", value)
        End Set
    End Property

    ''' <summary>
    ''' Lista con los datos de todos los formatos usados, separados por ;
    ''' El primer valor de la lista es el último usado.
    ''' </summary>
    Public Property PedirFecha_ListaFormato() As String Implements IUltimoValorUsado.PedirFecha_ListaFormato
        Get
            Return InisNotarnet.ConfLocal.ReadEntry("PedirFecha", "ListaFormato", "")
        End Get
        Set(ByVal value As String)
            ' Same rule as CalculadoraFechas_ListaFormato, kept under its own section.
            InisNotarnet.ConfLocal.WriteEntry("PedirFecha", "ListaFormato", value)
        End Set
    End Property
End Class
