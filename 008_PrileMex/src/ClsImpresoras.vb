' Groups ten fixed printer profiles, each a ClsImpresora bound to its own ini section, created
' once in the constructor and returned by read-only properties. Impresora and Impresoras_ComoArray
' find profiles by reflection over this class's public, non-indexed properties typed IImpresora,
' so adding a profile takes a field, a constructor line and such a property.
' SolucionarPredeterminada is a single ini value kept outside the profile sections. Option Compare
' Text makes the string comparisons in this file ignore case.
Option Compare Text
Imports System
Imports IPrileMex
Imports System.Reflection

<ComClass("2C68673E-FAA8-4B9D-8BA0-94388C9C7F67", "8B4D767D-17A8-4FE2-86E8-44D67E34692B", "D7E81B3A-99A1-4BE8-A658-C4DBF6F8AA49")> _
Public Class ClsImpresoras
    Implements IPrileMex.IImpresoras
    Friend _Parent As ClsEnlaceNotarnet = Nothing
    ''' <summary>
    ''' Builds all ten profiles up front with identifications equal to their property names; these
    ''' strings become the ini section names.
    ''' </summary>
    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        _Parent = parent
        _Matriz = New ClsImpresora(_Parent, "Matriz")
        _Defecto = New ClsImpresora(_Parent, "Defecto")
        _CopiaAutorizada = New ClsImpresora(_Parent, "CopiaAutorizada")
        _CopiaAutorizadaElectronica = New ClsImpresora(_Parent, "CopiaAutorizadaElectronica")
        _CopiaSimple = New ClsImpresora(_Parent, "CopiaSimple")
        _Peticion = New ClsImpresora(_Parent, "Peticion")
        _Remision = New ClsImpresora(_Parent, "Remision")
        _Etiquetas = New ClsImpresora(_Parent, "Etiquetas")
        _Testimonio = New ClsImpresora(_Parent, "Testimonio")
        _Polizas = New ClsImpresora(_Parent, "Polizas")
        _Identificadores = New ClsIdentificadoresImpresora(_Parent)
    End Sub
#Region "Propiedades Privadas"
    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _Parent.InisNotarnet
        End Get
    End Property
#End Region

#Region "DESCRIPCION DE LAS PROPIEDADES QUE INTERVIENEN EN LA IMPRESION"
    Private _Defecto As ClsImpresora = Nothing
    Private _Matriz As ClsImpresora = Nothing
    Private _CopiaAutorizada As ClsImpresora = Nothing
    Private _CopiaAutorizadaElectronica As ClsImpresora = Nothing
    Private _CopiaSimple As ClsImpresora = Nothing
    Private _Peticion As ClsImpresora = Nothing
    Private _Remision As ClsImpresora = Nothing
    Private _Etiquetas As ClsImpresora = Nothing
    Private _Testimonio As ClsImpresora = Nothing
    Private _Polizas As ClsImpresora = Nothing
    Private _Identificadores As ClsIdentificadoresImpresora = Nothing

    ReadOnly Property Defecto() As IImpresora Implements IImpresoras.Defecto
        Get
            Return _Defecto
        End Get
    End Property

    ReadOnly Property Matriz() As IImpresora Implements IImpresoras.Matriz
        Get
            Return _Matriz
        End Get
    End Property

    ReadOnly Property CopiaAutorizada() As IImpresora Implements IImpresoras.CopiaAutorizada
        Get
            Return _CopiaAutorizada
        End Get
    End Property

    ReadOnly Property CopiaAutorizadaElectronica As IImpresora Implements IImpresoras.CopiaAutorizadaElectronica
        Get
            Return _CopiaAutorizadaElectronica
        End Get
    End Property

    ReadOnly Property CopiaSimple() As IImpresora Implements IImpresoras.CopiaSimple
        Get
            Return _CopiaSimple
        End Get
    End Property

    ReadOnly Property Peticion() As IImpresora Implements IImpresoras.Peticion
        Get
            Return _Peticion
        End Get
    End Property

    ReadOnly Property Remision() As IImpresora Implements IImpresoras.Remision
        Get
            Return _Remision
        End Get
    End Property

    ReadOnly Property Etiquetas() As IImpresora Implements IImpresoras.Etiquetas
        Get
            Return _Etiquetas
        End Get
    End Property
    ReadOnly Property Testimonio() As IImpresora Implements IImpresoras.Testimonio
        Get
            Return _Testimonio
        End Get
    End Property
    Public ReadOnly Property Polizas As IImpresora Implements IImpresoras.Polizas
        Get
            Return _Polizas
        End Get
    End Property
    ''' <summary>
    ''' Walks the public properties, reads each profile and returns the first whose Identificador
    ''' matches; with Option Compare Text, "matriz" finds the "Matriz" profile. Nothing is returned
    ''' when no profile matches.
    ''' </summary>
    Public ReadOnly Property Impresora(strIdentificacion As String) As IImpresora Implements IImpresoras.Impresora
        Get
            Dim flags As BindingFlags = BindingFlags.IgnoreCase Or BindingFlags.Instance _
                                    Or BindingFlags.Public Or BindingFlags.GetProperty
            Dim propiedades() As PropertyInfo = Me.GetType().GetProperties(flags)
            For Each propiedad As PropertyInfo In propiedades
                If Not propiedad.PropertyType Is GetType(IPrileMex.IImpresora) Then
                    Continue For
                End If
                ' Skips this indexed property itself, which is also typed IImpresora, so GetValue
                ' is never called without its index argument.
                If propiedad.GetIndexParameters.Length > 0 Then
                    Continue For
                End If
                Dim oImpresora As IImpresora = CType(propiedad.GetValue(Me, Nothing), ClsImpresora)
                If oImpresora.Identificador = strIdentificacion Then
                    Return oImpresora
                End If
            Next
            Return Nothing
        End Get
    End Property
    ''' <summary>
    ''' Collects every non-indexed IImpresora property into an array grown one slot at a time,
    ''' giving ten entries for the ten profiles. The order follows what GetProperties returns, which
    ''' .NET does not promise.
    ''' </summary>
    Public ReadOnly Property Impresoras_ComoArray As IPrileMex.IImpresora() Implements IPrileMex.IImpresoras.Impresoras_ComoArray
        Get
            Dim impresoras(-1) As ClsImpresora
            Dim flags As BindingFlags = BindingFlags.IgnoreCase Or BindingFlags.Instance _
                                    Or BindingFlags.Public Or BindingFlags.GetProperty
            Dim propiedades() As PropertyInfo = Me.GetType().GetProperties(flags)
            For Each propiedad As PropertyInfo In propiedades
                If Not propiedad.PropertyType Is GetType(IImpresora) Then
                    Continue For
                End If
                If propiedad.GetIndexParameters.Length > 0 Then
                    Continue For
                End If
                ' A new slot is added for the first profile, and then only when the last slot
                ' holds a profile with a non-empty Identificador; otherwise the last slot is
                ' overwritten.
                If impresoras.Length = 0 Then
                    Array.Resize(impresoras, impresoras.Length + 1)
                ElseIf impresoras(UBound(impresoras)) IsNot Nothing AndAlso impresoras(UBound(impresoras)).Identificador <> "" Then
                    Array.Resize(impresoras, impresoras.Length + 1)
                End If

                impresoras(UBound(impresoras)) = CType(propiedad.GetValue(Me, Nothing), ClsImpresora)
            Next
            Return impresoras
        End Get
    End Property
#End Region
    ''' <summary>
    ''' Stored in the ImpresionNotarnet section, not in any profile section, and written as soon as
    ''' it is assigned.
    ''' </summary>
    Property SolucionarPredeterminada As String Implements IPrileMex.IImpresoras.SolucionarPredeterminada
        Get
            Return InisNotarnet.Notarnet.ReadEntry("ImpresionNotarnet", "SolucionarPredeterminada", "")
        End Get
        Set
            InisNotarnet.Notarnet.WriteEntry("ImpresionNotarnet", "SolucionarPredeterminada", Value)
        End Set
    End Property

End Class
