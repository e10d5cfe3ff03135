Option Explicit On
Option Strict On

Imports System.Runtime.InteropServices

''' <summary>
''' ClassId and the first ComClass argument are the same value. Registered COM
''' clients find the class by it, so changing any one of them breaks existing callers.
''' </summary>
<ComClass("D35349FC-9B13-4499-90D9-7CC08D8E8BAD", "D891F994-5FF5-44BD-8F3F-45F806DA091D", _
          "F7C2E679-7544-4C0E-9DF3-D966D48E2CC6")> _
Public Class ClsCarpetas
    Implements IBelneTro.ClsCarpetas
    Implements IVelraNo_3_0_0.ICarpetas
    Implements IVelraNo_3_0_1.ICarpetas
    Implements IVelraNo_3_0_2.ICarpetas

    'Los IDs COM de la clase
    Public Const ClassId As String = "D35349FC-9B13-4499-90D9-7CC08D8E8BAD"
    ''' <summary>
    ''' InterfaceId matches the second ComClass argument and EventsId the third. Like ClassId, they
    ''' must stay identical to the attribute values.
    ''' </summary>
    Public Const InterfaceId As String = "D891F994-5FF5-44BD-8F3F-45F806DA091D"
    Public Const EventsId As String = "F7C2E679-7544-4C0E-9DF3-D966D48E2CC6"

    ''' <summary>
    ''' Wrapped implementation that receives every call. Each ClsCarpetas instance creates and keeps
    ''' its own VelraNo.ClsCarpetas for its whole lifetime.
    ''' </summary>
    Private _obj As VelraNo.ClsCarpetas

    'Interfaz IBelneTro.ClsCarpetas
    Public Function Existe_2_0_1(ByVal strPath As String) As Boolean _
        Implements IBelneTro.ClsCarpetas.Existe
        ' Adapters for IBelneTro.ClsCarpetas. They call the shared public method rather than _obj
        ' directly, so a change to that shared method reaches this interface and all three
        ' IVelraNo versions at once.
        Return Existe(strPath)
    End Function
    Public Function DirectorioPadre_2_0_1(ByVal strPath As String) As String _
        Implements IBelneTro.ClsCarpetas.DirectorioPadre
        Return DirectorioPadre(strPath)
    End Function
    Public Function DirectorioRaiz_2_0_1(ByVal strPath As String) As String _
        Implements IBelneTro.ClsCarpetas.DirectorioRaiz
        Return DirectorioRaiz(strPath)
    End Function
    Public Function DirectorioSystem32_2_0_1() As String _
        Implements IBelneTro.ClsCarpetas.DirectorioSystem32
        Return DirectorioSystem32()
    End Function
    Public Function DirectorioTemp_2_0_1() As String _
        Implements IBelneTro.ClsCarpetas.DirectorioTemp
        Return DirectorioTemp()
    End Function
    Public Function DirectorioWindows_2_0_1() As String _
        Implements IBelneTro.ClsCarpetas.DirectorioWindows
        Return DirectorioWindows()
    End Function
    Public Function SeleccionarCarpeta_2_0_1(ByVal strTituloDialogo As String, ByVal strDirInicial As String) As String _
        Implements IBelneTro.ClsCarpetas.SeleccionarCarpeta
        Return SeleccionarCarpeta(strTituloDialogo, strDirInicial)
    End Function
    'Interfaz IVelraNo_3_0_0.ICarpetas
    Public Function DirectorioPadre_3_0_0(ByVal strPath As String) As String _
        Implements IVelraNo_3_0_0.ICarpetas.DirectorioPadre
        ' The IVelraNo_3_0_0 adapters cover the same seven members as the IBelneTro set, only
        ' declared in a different order. The bodies are identical, so the order has no effect.
        Return DirectorioPadre(strPath)
    End Function
    Public Function DirectorioRaiz_3_0_0(ByVal strPath As String) As String _
        Implements IVelraNo_3_0_0.ICarpetas.DirectorioRaiz
        Return DirectorioRaiz(strPath)
    End Function
    Public Function DirectorioSystem32_3_0_0() As String _
        Implements IVelraNo_3_0_0.ICarpetas.DirectorioSystem32
        Return DirectorioSystem32()
    End Function
    Public Function DirectorioTemp_3_0_0() As String _
        Implements IVelraNo_3_0_0.ICarpetas.DirectorioTemp
        Return DirectorioTemp()
    End Function
    Public Function DirectorioWindows_3_0_0() As String _
        Implements IVelraNo_3_0_0.ICarpetas.DirectorioWindows
        Return DirectorioWindows()
    End Function
    Public Function Existe_3_0_0(ByVal strPath As String) As Boolean _
        Implements IVelraNo_3_0_0.ICarpetas.Existe
        Return Existe(strPath)
    End Function
    Public Function SeleccionarCarpeta_3_0_0(ByVal strTituloDialogo As String, ByVal strDirInicial As String) As String _
        Implements IVelraNo_3_0_0.ICarpetas.SeleccionarCarpeta
        Return SeleccionarCarpeta(strTituloDialogo, strDirInicial)
    End Function
    'Interfaz IVelraNo_3_0_1.ICarpetas
    Public Function DirectorioPadre_3_0_1(ByVal strPath As String) As String _
        Implements IVelraNo_3_0_1.ICarpetas.DirectorioPadre
        ' The class declares Implements IVelraNo_3_0_1.ICarpetas, so every member of that
        ' interface must be mapped by a method with a matching Implements clause, as these seven
        ' are.
        Return DirectorioPadre(strPath)
    End Function
    Public Function DirectorioRaiz_3_0_1(ByVal strPath As String) As String _
        Implements IVelraNo_3_0_1.ICarpetas.DirectorioRaiz
        Return DirectorioRaiz(strPath)
    End Function
    Public Function DirectorioSystem32_3_0_1() As String _
        Implements IVelraNo_3_0_1.ICarpetas.DirectorioSystem32
        Return DirectorioSystem32()
    End Function
    Public Function DirectorioTemp_3_0_1() As String _
        Implements IVelraNo_3_0_1.ICarpetas.DirectorioTemp
        Return DirectorioTemp()
    End Function
    Public Function DirectorioWindows_3_0_1() As String _
        Implements IVelraNo_3_0_1.ICarpetas.DirectorioWindows
        Return DirectorioWindows()
    End Function
    Public Function Existe_3_0_1(ByVal strPath As String) As Boolean _
        Implements IVelraNo_3_0_1.ICarpetas.Existe
        Return Existe(strPath)
    End Function
    Public Function SeleccionarCarpeta_3_0_1(ByVal strTituloDialogo As String, ByVal strDirInicial As String) As String _
        Implements IVelraNo_3_0_1.ICarpetas.SeleccionarCarpeta
        Return SeleccionarCarpeta(strTituloDialogo, strDirInicial)
    End Function
    'Interfaz IVelraNo_3_0_2.ICarpetas
    Public Function DirectorioPadre_3_0_2(ByVal strPath As String) As String _
        Implements IVelraNo_3_0_2.ICarpetas.DirectorioPadre
        ' IVelraNo_3_0_2 adapters. Because ComClass exposes public members, these suffixed names
        ' also appear on the class interface, alongside the unsuffixed shared methods below.
        Return DirectorioPadre(strPath)
    End Function
    Public Function DirectorioRaiz_3_0_2(ByVal strPath As String) As String _
        Implements IVelraNo_3_0_2.ICarpetas.DirectorioRaiz
        Return DirectorioRaiz(strPath)
    End Function
    Public Function DirectorioSystem32_3_0_2() As String _
        Implements IVelraNo_3_0_2.ICarpetas.DirectorioSystem32
        Return DirectorioSystem32()
    End Function
    Public Function DirectorioTemp_3_0_2() As String _
        Implements IVelraNo_3_0_2.ICarpetas.DirectorioTemp
        Return DirectorioTemp()
    End Function
    Public Function DirectorioWindows_3_0_2() As String _
        Implements IVelraNo_3_0_2.ICarpetas.DirectorioWindows
        Return DirectorioWindows()
    End Function
    Public Function Existe_3_0_2(ByVal strPath As String) As Boolean _
        Implements IVelraNo_3_0_2.ICarpetas.Existe
        Return Existe(strPath)
    End Function
    Public Function SeleccionarCarpeta_3_0_2(ByVal strTituloDialogo As String, ByVal strDirInicial As String) As String _
        Implements IVelraNo_3_0_2.ICarpetas.SeleccionarCarpeta
        Return SeleccionarCarpeta(strTituloDialogo, strDirInicial)
    End Function

    ''' <summary>
    ''' ComClass needs a public parameterless constructor so COM clients can create the object.
    ''' Building _obj here means every later call finds it already set.
    ''' </summary>
    Public Sub New()
        _obj = New VelraNo.ClsCarpetas
    End Sub
    ''' <summary>
    ''' This and the following public methods form the shared layer. They do not check their
    ''' arguments or catch errors, so invalid paths and any exceptions behave exactly as they do in
    ''' VelraNo.ClsCarpetas.
    ''' </summary>
    Public Function Existe(ByVal strPath As String) As Boolean
        Return _obj.Existe(strPath)
    End Function

    Public Function DirectorioPadre(ByVal strPath As String) As String
        Return _obj.DirectorioPadre(strPath)
    End Function

    Public Function DirectorioRaiz(ByVal strPath As String) As String
        Return _obj.DirectorioRaiz(strPath)
    End Function

    ''' <summary>
    ''' DirectorioWindows, DirectorioTemp and DirectorioSystem32 take no input. Each result comes
    ''' entirely from the wrapped object.
    ''' </summary>
    Public Function DirectorioWindows() As String
        Return _obj.DirectorioWindows()
    End Function

    Public Function DirectorioTemp() As String
        Return _obj.DirectorioTemp()
    End Function

    Public Function DirectorioSystem32() As String
        Return _obj.DirectorioSystem32()
    End Function

    ''' <summary>
    ''' The dialog title is passed first and the starting folder second, the same order every
    ''' SeleccionarCarpeta adapter above uses. Swapping them here would swap them for all four
    ''' interfaces.
    ''' </summary>
    Public Function SeleccionarCarpeta(ByVal strTituloDialogo As String, ByVal strDirInicial As String) As String
        Return _obj.SeleccionarCarpeta(strTituloDialogo, strDirInicial)
    End Function
End Class
