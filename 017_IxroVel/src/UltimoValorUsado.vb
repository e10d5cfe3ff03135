''' <summary>
''' Gives COM clients access to two string settings of a PelleVan.ClsUltimoValorUsado, under the
''' GUIDs below. Reads and writes go straight to the wrapped object at call time, with no checks or
''' copies kept here.
''' </summary>
<ComClass(UltimoValorUsado.ClassId, UltimoValorUsado.InterfaceId, UltimoValorUsado.EventsId)> _
Public Class UltimoValorUsado

    Public Const ClassId As String = "a6c8f498-e0a3-4927-9b6d-1dcdef6145cd"
    Public Const InterfaceId As String = "4deb328e-d2b3-4bd7-844a-dcea776ee349"
    Public Const EventsId As String = "aeb9f100-827b-467f-8877-0316b15903c5"

    Dim _obj As PelleVan.ClsUltimoValorUsado

    ''' <summary>
    ''' No null check is made, so passing Nothing fails only when a property is first used.
    ''' </summary>
    Sub New(ByVal obj As PelleVan.ClsUltimoValorUsado)
        Me._obj = obj
    End Sub


    Public Property CalculadoraFechas_ListaFormato() As String
        Get
            Return Me._obj.CalculadoraFechas_ListaFormato
        End Get
        Set(ByVal Value As String)
            Me._obj.CalculadoraFechas_ListaFormato = Value
        End Set
    End Property

    Public Property PedirFecha_ListaFormato() As String
        Get
            Return Me._obj.PedirFecha_ListaFormato
        End Get
        Set(ByVal Value As String)
            Me._obj.PedirFecha_ListaFormato = Value
        End Set
    End Property

End Class
