' Exposes to COM the text fields of another record kind, whose names share the DH prefix, on top
' of ClsCamposTextos. The class adds no storage. Lookup by id or name, the count and enumeration
' delegate to the base over whatever the ClsIni passed to New supplies. Every named property
' resolves by passing its literal to CampoPorNombre, so renaming a field in the source data means
' changing the matching literal here. ConstanteAsociada returns C_TIPOHER, which distinguishes
' this collection from the Escrituras and CompVent ones.
Imports System.Runtime.InteropServices
Imports LorvaRa

Namespace Textos
''' <summary>
''' These GUIDs are this class's registered COM identity and must differ from those in the other
''' collection files. Changing them breaks clients already bound to the old ones.
''' </summary>
<ComClass(ClsCamposDecHer.ClassId, ClsCamposDecHer.InterfaceId, ClsCamposDecHer.EventsId)>
Public Class ClsCamposDecHer
    Inherits ClsCamposTextos

#Region "Implementación de etiquetas COM Visible"
    Public Const ClassId As String = "9afcc8cc-13dc-4011-b5f4-e981f5298758"
    Public Const InterfaceId As String = "5a03a714-789b-42f8-899b-623c6cf2463a"
    Public Const EventsId As String = "fc6fb9d0-8f28-4e37-af1b-3fe5a1f2e265"
#End Region

#Region "Propiedades y métodos COM Visbile"

    ''' <summary>
    ''' The constructor only forwards iniDecHer. Fields become reachable once the base has been
    ''' built from it.
    ''' </summary>
    Public Sub New(ByVal iniDecHer As ClsIni)
        MyBase.New(iniDecHer)
    End Sub

    ''' <summary>
    ''' Keeping DispId 2 matches the other collections, so a client can call CampoPorId by the same
    ''' dispatch id on any of them.
    ''' </summary>
    <DispId(2)> _
    Public Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property

    ''' <summary>
    ''' This pure pass-through still matters, because every DH property below reaches the base
    ''' through it.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property
    ''' <summary>
    ''' The count comes entirely from the base, so adding a typed property here does not change it.
    ''' </summary>
    Public Overrides ReadOnly Property NumeroCampos() As Integer
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property

    ''' <summary>
    ''' Each read creates a fresh ClsConstantesCampos and returns its C_TIPOHER member. Nothing is
    ''' cached between reads.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada() As String
        Get

            Dim objConstCampos As New ClsConstantesCampos

            Return objConstCampos.C_TIPOHER

        End Get
    End Property

    ''' <summary>
    ''' Each property passes its own name as the key. For example, DHConyuge becomes
    ''' CampoPorNombre("DHConyuge"), so a misspelt literal yields whatever the base returns for an
    ''' unknown name.
    ''' </summary>
    Public ReadOnly Property DHConyuge() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHConyuge")
        End Get
    End Property

    Public ReadOnly Property DHEdad() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHEdad")
        End Get
    End Property

    Public ReadOnly Property DHEstado() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHEstado")
        End Get
    End Property

    ''' <summary>
    ''' The Fecha, Lugar, Muni, Prov and Pais properties come in Aut, Fac and Nac variants that
    ''' differ only in suffix. Keep the literal and the property name identical when adding a
    ''' variant.
    ''' </summary>
    Public ReadOnly Property DHFechaAut() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHFechaAut")
        End Get
    End Property

    Public ReadOnly Property DHFechaFac() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHFechaFac")
        End Get
    End Property

    Public ReadOnly Property DHFechaNac() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHFechaNac")
        End Get
    End Property

    Public ReadOnly Property DHLugarAut() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHLugarAut")
        End Get
    End Property

    Public ReadOnly Property DHLugarFac() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHLugarFac")
        End Get
    End Property

    Public ReadOnly Property DHLugarNac() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHLugarNac")
        End Get
    End Property

    Public ReadOnly Property DHMadre() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHMadre")
        End Get
    End Property

    Public ReadOnly Property DHMuniAut() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHMuniAut")
        End Get
    End Property

    Public ReadOnly Property DHMuniNac() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHMuniNac")
        End Get
    End Property

    ''' <summary>
    ''' DHNumeroPartes is exposed as a ClsCampoTextos like every other field. Any conversion to a
    ''' number is left to the caller.
    ''' </summary>
    Public ReadOnly Property DHNumeroPartes() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHNumeroPartes")
        End Get
    End Property

    Public ReadOnly Property DHObservaciones() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHObservaciones")
        End Get
    End Property

    Public ReadOnly Property DHPadre() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHPadre")
        End Get
    End Property

    Public ReadOnly Property DHPaisFac() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHPaisFac")
        End Get
    End Property

    Public ReadOnly Property DHPaisNac() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHPaisNac")
        End Get
    End Property

    Public ReadOnly Property DHProvAut() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHProvAut")
        End Get
    End Property

    Public ReadOnly Property DHProvFac() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHProvFac")
        End Get
    End Property

    Public ReadOnly Property DHProvNac() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHProvNac")
        End Get
    End Property

    Public ReadOnly Property DHSexo() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHSexo")
        End Get
    End Property

    ''' <summary>
    ''' The three DHUltimoDomicilio properties are independent lookups. Reading one does not load or
    ''' check the others.
    ''' </summary>
    Public ReadOnly Property DHUltimoDomicilio() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHUltimoDomicilio")
        End Get
    End Property

    Public ReadOnly Property DHUltimoDomicilioPais() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHUltimoDomicilioPais")
        End Get
    End Property

    Public ReadOnly Property DHUltimoDomicilioProv() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHUltimoDomicilioProv")
        End Get
    End Property

    ''' <summary>
    ''' DispId -4 marks the COM enumerator member, so For Each in a late-bound client iterates the
    ''' fields held by the base.
    ''' </summary>
    <DispId(-4)> _
    Public Overrides Function GetEnumerator() As System.Collections.IEnumerator
        Return MyBase.GetEnumerator()
    End Function


#End Region

End Class
End Namespace
