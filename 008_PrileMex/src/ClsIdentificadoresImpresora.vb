Imports System.Runtime.InteropServices
''' <summary>
''' Fixed printer identifiers. Each property returns a constant string and reads no INI, so
''' every instance gives the same values. Changing a literal changes the identifier that every
''' COM caller receives.
''' </summary>
<ComClass("25256FDF-3D1A-489B-83F9-1E0027FC0952", "F5ECEF48-205F-4565-AE0F-E602CC1CBB5B", "4C8F6227-9648-4C3C-A675-40A0B4AED86D")> _
Public Class ClsIdentificadoresImpresora
    Implements IPrileMex.IIdentificadoresImpresora

#Region "Declaraciones variables internas"

    ''' <summary>
    ''' Read only by InisNotarnet. None of the identifier properties touches it, so they return
    ''' their values even when the parent is Nothing.
    ''' </summary>
    Private _parent As ClsEnlaceNotarnet = Nothing

#End Region

#Region "Inicializacion"

    ''' <summary>
    ''' Friend, so only code in this assembly can construct it. The parent is stored without any
    ''' check.
    ''' </summary>
    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        _parent = parent
    End Sub

#End Region


#Region "Propiedades privadas"
    ''' <summary>
    ''' Hidden from COM. It forwards the parent's InisNotarnet on every read and throws
    ''' NullReferenceException if the parent passed in was Nothing.
    ''' </summary>
    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property
#End Region

#Region "Miembros de la interfaz"



    ''' <summary>
    ''' Each value is the property name spelled exactly, case included. For example,
    ''' CopiaAutorizadaElectronica returns "CopiaAutorizadaElectronica".
    ''' </summary>
    ReadOnly Property Defecto() As String Implements IPrileMex.IIdentificadoresImpresora.Defecto
        Get
            ' The ten identifiers are all distinct, so each one can serve as a unique key.
            Return "Defecto"
        End Get
    End Property

    ReadOnly Property Matriz() As String Implements IPrileMex.IIdentificadoresImpresora.Matriz
        Get
            Return "Matriz"
        End Get
    End Property

    ReadOnly Property CopiaAutorizada() As String Implements IPrileMex.IIdentificadoresImpresora.CopiaAutorizada
        Get
            Return "CopiaAutorizada"
        End Get
    End Property

    ''' <summary>
    ''' "CopiaAutorizada" is a prefix of this value, so a StartsWith test for CopiaAutorizada also
    ''' matches this identifier. Whole-string comparison tells the two apart.
    ''' </summary>
    ReadOnly Property CopiaAutorizadaElectronica() As String Implements IPrileMex.IIdentificadoresImpresora.CopiaAutorizadaElectronica
        Get
            Return "CopiaAutorizadaElectronica"
        End Get
    End Property

    ''' <summary>
    ''' Together with CopiaAutorizada and CopiaAutorizadaElectronica, this makes three identifiers
    ''' that begin with "Copia".
    ''' </summary>
    ReadOnly Property CopiaSimple() As String Implements IPrileMex.IIdentificadoresImpresora.CopiaSimple
        Get
            Return "CopiaSimple"
        End Get
    End Property

    ReadOnly Property Peticion() As String Implements IPrileMex.IIdentificadoresImpresora.Peticion
        Get
            ' Spelled without accents, as are Remision and Polizas, so an accented spelling will
            ' not match it.
            Return "Peticion"
        End Get
    End Property

    ReadOnly Property Remision() As String Implements IPrileMex.IIdentificadoresImpresora.Remision
        Get
            Return "Remision"
        End Get
    End Property

    ReadOnly Property Etiquetas() As String Implements IPrileMex.IIdentificadoresImpresora.Etiquetas
        Get
            Return "Etiquetas"
        End Get
    End Property

    ReadOnly Property Testimonio() As String Implements IPrileMex.IIdentificadoresImpresora.Testimonio
        Get
            Return "Testimonio"
        End Get
    End Property

    ''' <summary>
    ''' Each property here implements a member of IPrileMex.IIdentificadoresImpresora, so a new
    ''' identifier also needs a matching interface member to reach callers through that interface.
    ''' </summary>
    ReadOnly Property Polizas() As String Implements IPrileMex.IIdentificadoresImpresora.Polizas
        Get
            Return "Polizas"
        End Get
    End Property


#End Region

End Class
