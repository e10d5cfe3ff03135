''' <summary>
''' Wraps VelraNo.ClsStrings for COM so that callers bound to any of four interface versions reach
''' the same ContainsAny logic. The public ContainsAny forwards both strings unchanged to the
''' private VelraNo object made in the constructor. Each suffixed method (_2_0_1, _3_0_0, _3_0_1,
''' _3_0_2) implements one interface's ContainsAny by calling that public method. A change made in
''' ContainsAny therefore reaches every interface at once, and the result is whatever String VelraNo
''' returns.
''' </summary>
<ComClass(ClsStrings.ClassId, ClsStrings.InterfaceId, ClsStrings.EventsId)> _
Public Class ClsStrings
    Implements IBelneTro.ClsStrings, IVelraNo_3_0_0.IStrings, IVelraNo_3_0_1.IStrings, IVelraNo_3_0_2.IStrings

    ''' <summary>
    ''' These GUIDs are the class's COM identity, so changing any of them breaks clients registered
    ''' against the current values.
    ''' </summary>
    Public Const ClassId As String = "00750f4c-6d11-434d-912c-4448543826b9"
    Public Const InterfaceId As String = "56ef993c-7219-41ec-a170-66558fafd96d"
    Public Const EventsId As String = "0938ceb5-65f6-4fa2-ae1e-d209241132d8"

    Dim _obj As VelraNo.ClsStrings

    Public Function ContainsAny_2_0_1(ByVal strEntrada As String, ByVal strCaracteresBusqueda As String) As String Implements IBelneTro.ClsStrings.ContainsAny
        Return ContainsAny(strEntrada, strCaracteresBusqueda)
    End Function

    ''' <summary>
    ''' COM activation needs this public parameterless constructor. Each instance owns its own
    ''' VelraNo object.
    ''' </summary>
    Public Sub New()
        _obj = New VelraNo.ClsStrings()
    End Sub

    Public Function ContainsAny(ByVal strEntrada As String, ByVal strCaracteresBusqueda As String) As String
        Return _obj.ContainsAny(strEntrada, strCaracteresBusqueda)
    End Function

    Public Function ContainsAny_3_0_0(ByVal strEntrada As String, ByVal strCaracteresBusqueda As String) As String Implements IVelraNo_3_0_0.IStrings.ContainsAny
        Return ContainsAny(strEntrada, strCaracteresBusqueda)
    End Function

    Public Function ContainsAny_3_0_1(ByVal strEntrada As String, ByVal strCaracteresBusqueda As String) As String Implements IVelraNo_3_0_1.IStrings.ContainsAny
        Return ContainsAny(strEntrada, strCaracteresBusqueda)
    End Function

    Public Function ContainsAny_3_0_2(ByVal strEntrada As String, ByVal strCaracteresBusqueda As String) As String Implements IVelraNo_3_0_2.IStrings.ContainsAny
        Return ContainsAny(strEntrada, strCaracteresBusqueda)
    End Function

End Class
