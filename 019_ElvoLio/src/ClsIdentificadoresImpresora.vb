' Publishes a fixed set of printer identifier names as read-only properties. Each one returns a
' literal string spelled the same as the property itself. None of these properties read the parent
' or any settings, so their values never change at run time. The parent link and InisNotarnet
' follow the same pattern as the sibling classes.
Imports System.Runtime.InteropServices

<ComClass(ClsIdentificadoresImpresora.ClassId, ClsIdentificadoresImpresora.InterfaceId, ClsIdentificadoresImpresora.EventsId)> _
Public Class ClsIdentificadoresImpresora

    Public Const ClassId As String = "180d703f-03ae-4de0-a0b9-7865ad1321e0"
    Public Const InterfaceId As String = "e01e187d-ff28-4599-84ad-251a337b6a3f"
    Public Const EventsId As String = "53881db7-e3d8-4247-bb99-c7e5b79b25d7"

    Private _parent As EnlaceNotarnet = Nothing

    Friend Sub New(ByVal parent As EnlaceNotarnet)
        _parent = parent
    End Sub

    <ComVisible(False)> Friend ReadOnly Property InisNotarnet As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property

    ''' <summary>
    ''' Returns its own name, just as Matriz returns "Matriz". Changing a literal changes the value
    ''' every caller receives, while the property name stays the same.
    ''' </summary>
    Public ReadOnly Property Defecto As String
        Get
            Return "Defecto"
        End Get
    End Property

    Public ReadOnly Property Matriz As String
        Get
            Return "Matriz"
        End Get
    End Property

    Public ReadOnly Property CopiaAutorizada As String
        Get
            Return "CopiaAutorizada"
        End Get
    End Property

    Public ReadOnly Property CopiaAutorizadaElectronica As String
        Get
            Return "CopiaAutorizadaElectronica"
        End Get
    End Property

    Public ReadOnly Property CopiaSimple As String
        Get
            Return "CopiaSimple"
        End Get
    End Property

    Public ReadOnly Property Peticion As String
        Get
            Return "Peticion"
        End Get
    End Property

    Public ReadOnly Property Remision As String
        Get
            Return "Remision"
        End Get
    End Property

    Public ReadOnly Property Etiquetas As String
        Get
            Return "Etiquetas"
        End Get
    End Property

    Public ReadOnly Property Testimonio As String
        Get
            Return "Testimonio"
        End Get
    End Property

    ''' <summary>
    ''' Shares its name with ClsCarpetasModelos.Polizas, but here it is only the constant "Polizas",
    ''' not a folder path.
    ''' </summary>
    Public ReadOnly Property Polizas As String
        Get
            Return "Polizas"
        End Get
    End Property

End Class
