' Exposes a string helper to COM whose ContainsAny is carried out by a VelraNo.ClsStrings created
' in the constructor. Each of the four implemented interfaces has its own suffixed method, and
' each of those calls the public ContainsAny, so every interface version shares one behaviour.
Imports System.Runtime.InteropServices

<ComClass(ClsStrings.ClassId, ClsStrings.InterfaceId, ClsStrings.EventsId)>
Public Class ClsStrings
    Implements IBelneTro.ClsStrings
    Implements IVelraNo_3_0_0.IStrings
    Implements IVelraNo_3_0_1.IStrings
    Implements IVelraNo_3_0_2.IStrings

    ''' <summary>
    ''' These GUIDs feed the ComClass attribute and must stay as they are for COM clients already
    ''' registered.
    ''' </summary>
    Public Const ClassId As String = "B604E06A-298B-4075-BB3C-3FCD99DE78B5"
    Public Const InterfaceId As String = "DC45CD87-1CFE-4C86-806B-A32C90512577"
    Public Const EventsId As String = "13E78A00-91DE-4321-94AB-CAEA5C45CBB4"

    Private _obj As VelraNo.ClsStrings

    ''' <summary>
    ''' The _2_0_1 suffix marks the IBelneTro.ClsStrings implementation; the other suffixes mark the
    ''' IVelraNo versions.
    ''' </summary>
    Public Function ContainsAny_2_0_1(ByVal strEntrada As String, ByVal strCaracteresBusqueda As String) As String Implements IBelneTro.ClsStrings.ContainsAny
        Return ContainsAny(strEntrada, strCaracteresBusqueda)
    End Function

    Public Function ContainsAny_3_0_0(ByVal strEntrada As String, ByVal strCaracteresBusqueda As String) As String Implements IVelraNo_3_0_0.IStrings.ContainsAny
        Return ContainsAny(strEntrada, strCaracteresBusqueda)
    End Function

    Public Function ContainsAny_3_0_1(ByVal strEntrada As String, ByVal strCaracteresBusqueda As String) As String Implements IVelraNo_3_0_1.IStrings.ContainsAny
        Return ContainsAny(strEntrada, strCaracteresBusqueda)
    End Function

    Public Sub New()
        MyBase.New()
        _obj = New VelraNo.ClsStrings()
    End Sub

    ''' <summary>
    ''' All versioned entry points end here, so a change in this method changes the result for every
    ''' interface version at once.
    ''' </summary>
    Public Function ContainsAny(ByVal strEntrada As String, ByVal strCaracteresBusqueda As String) As String
        Return _obj.ContainsAny(strEntrada, strCaracteresBusqueda)
    End Function

    Public Function ContainsAny_3_0_2(ByVal strEntrada As String, ByVal strCaracteresBusqueda As String) As String Implements IVelraNo_3_0_2.IStrings.ContainsAny
        Return ContainsAny(strEntrada, strCaracteresBusqueda)
    End Function

End Class
