' Returns fixed identifier strings, one per kind of printed output. Each string matches its
' property name exactly, casing included. No value here depends on the parent or on any settings
' file.
Imports System.Runtime.InteropServices
Imports ISollaRa

<ComClass("FCD2B053-86A9-4D31-B2A8-E1B58E7B4A6E", "22D2BC2B-4EE9-40EE-B2A1-E27E597543C7", "0EC4ACF2-5210-4214-B2F3-4F5DB9C5FCB0")> _
Public Class ClsIdentificadoresImpresora
    Implements ISollaRa.ClsIdentificadoresImpresora

    Friend Sub New(ByVal parent As ClsEnlaceLorvivex)
        Me._parent = parent
    End Sub
    Private _parent As ClsEnlaceLorvivex = Nothing

    <ComVisible(False)> _
    Friend ReadOnly Property InisLorvivex() As SollaRa.ClsInisNotarnet
        Get
            InisLorvivex = Me._parent.InisLorvivex
        End Get
    End Property

    ''' <summary>
    ''' Changing one of these literals changes the value every caller receives, so keep each
    ''' identical to what is already stored or compared elsewhere.
    ''' </summary>
    Public ReadOnly Property Defecto() As String Implements ISollaRa.ClsIdentificadoresImpresora.Defecto
        Get
            Return "Defecto"
        End Get
    End Property

    Public ReadOnly Property Matriz() As String Implements ISollaRa.ClsIdentificadoresImpresora.Matriz
        Get
            Return "Matriz"
        End Get
    End Property

    Public ReadOnly Property CopiaAutorizada() As String Implements ISollaRa.ClsIdentificadoresImpresora.CopiaAutorizada
        Get
            Return "CopiaAutorizada"
        End Get
    End Property

    Public ReadOnly Property CopiaAutorizadaElectronica() As String Implements ISollaRa.ClsIdentificadoresImpresora.CopiaAutorizadaElectronica
        Get
            Return "CopiaAutorizadaElectronica"
        End Get
    End Property

    Public ReadOnly Property CopiaSimple() As String Implements ISollaRa.ClsIdentificadoresImpresora.CopiaSimple
        Get
            Return "CopiaSimple"
        End Get
    End Property

    Public ReadOnly Property Peticion() As String Implements ISollaRa.ClsIdentificadoresImpresora.Peticion
        Get
            Return "Peticion"
        End Get
    End Property

    Public ReadOnly Property Remision() As String Implements ISollaRa.ClsIdentificadoresImpresora.Remision
        Get
            Return "Remision"
        End Get
    End Property

    Public ReadOnly Property Etiquetas() As String Implements ISollaRa.ClsIdentificadoresImpresora.Etiquetas
        Get
            Return "Etiquetas"
        End Get
    End Property

    Public ReadOnly Property Testimonio() As String Implements ISollaRa.ClsIdentificadoresImpresora.Testimonio
        Get
            Return "Testimonio"
        End Get
    End Property

    Public ReadOnly Property Polizas() As String Implements ISollaRa.ClsIdentificadoresImpresora.Polizas
        Get
            Return "Polizas"
        End Get
    End Property
End Class
