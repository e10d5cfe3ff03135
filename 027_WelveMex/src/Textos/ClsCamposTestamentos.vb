' Gives the will field set typed properties that each call the overridden CampoPorNombre with a
' fixed name, and publishes them on a COM interface. Every shared member forwards to
' ClsCamposTextos unchanged: the lookup by name or id, the count, the enumerator and the save-mode
' flag. ConstanteAsociada returns C_TIPOTES, and the class holds no state beyond what the base
' constructor sets up.
Imports System.Runtime.InteropServices

Namespace Textos
''' <summary>
''' Field set for wills, forwarding everything to ClsCamposTextos.
''' </summary>
<ComClass(ClsCamposTestamentos.ClassId, ClsCamposTestamentos.InterfaceId, ClsCamposTestamentos.EventsId)> _
Public Class ClsCamposTestamentos : Inherits ClsCamposTextos
    Implements IWelveMex.Textos.ClsCamposTestamentos

#Region " Guid de COM "
    ''' <summary>
    ''' The class, interface and events identifiers that ComClass registers. Existing COM clients
    ''' bind to these exact values.
    ''' </summary>
    Public Const ClassId As String = "7AAC4238-2FCA-4F33-AF41-A94511B5454F"
    Public Const InterfaceId As String = "68F79068-A3BB-4721-A398-DDE8899F69AE"
    Public Const EventsId As String = "715CE9C5-D0C1-43F3-AFEB-865CB4BFB366"
#End Region

    ''' <summary>
    ''' Forwards en and ini to the base constructor with no checks of its own.
    ''' </summary>
    Public Sub New(ByVal en As ClsEnlaceNotarnet, ByVal ini As IBelneTro.ClsIni)
        MyBase.New(en, ini)
    End Sub

#Region " Properties "

    ''' <summary>
    ''' Shadows lets this property implement the interface member while both accessors still use the
    ''' single base flag.
    ''' </summary>
    Public Shadows Property GuardarCambiosInmediatamente() As Boolean Implements IWelveMex.Textos.ClsCamposTestamentos.GuardarCambiosInmediatamente
        Get
            Return MyBase.GuardarCambiosInmediatamente
        End Get
        Set(ByVal Value As Boolean)
            MyBase.GuardarCambiosInmediatamente = Value
        End Set
    End Property

    ''' <summary>
    ''' Only calls the base lookup. The field properties below go through Me, so a change here or in
    ''' a subclass override reaches all of them.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposTestamentos.CampoPorNombre
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    ''' <summary>
    ''' Ids are Short, from -32768 to 32767. The base decides whether an id is valid.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorId(ByVal id As Short) As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposTestamentos.CampoPorId
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property
    Public Overloads Overrides ReadOnly Property NumeroCampos() As Integer Implements IWelveMex.Textos.ClsCamposTestamentos.NumeroCampos
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property

    ''' <summary>
    ''' Builds a new ClsConstantesCampos on each read and returns its C_TIPOTES value.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada() As String Implements IWelveMex.Textos.ClsCamposTestamentos.ConstanteAsociada
        Get
            Return New ClsConstantesCampos().C_TIPOTES
        End Get
    End Property

#Region " Campos "
    ''' <summary>
    ''' These field names are short and generic, such as Hora, Estado and DNI. The literal string,
    ''' not the property name, decides which stored field is returned, so the two can be renamed
    ''' independently.
    ''' </summary>
    Public ReadOnly Property Hora() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposTestamentos.Hora
        Get
            Return Me.CampoPorNombre("Hora")
        End Get
    End Property
    Public ReadOnly Property DNI() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposTestamentos.DNI
        Get
            Return Me.CampoPorNombre("DNI")
        End Get
    End Property
    Public ReadOnly Property Edad() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposTestamentos.Edad
        Get
            Return Me.CampoPorNombre("Edad")
        End Get
    End Property
    Public ReadOnly Property Sexo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposTestamentos.Sexo
        Get
            Return Me.CampoPorNombre("Sexo")
        End Get
    End Property
    Public ReadOnly Property Estado() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposTestamentos.Estado
        Get
            Return Me.CampoPorNombre("Estado")
        End Get
    End Property
    Public ReadOnly Property ProvNac() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposTestamentos.ProvNac
        Get
            Return Me.CampoPorNombre("ProvNac")
        End Get
    End Property
    Public ReadOnly Property MuniNac() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposTestamentos.MuniNac
        Get
            Return Me.CampoPorNombre("MuniNac")
        End Get
    End Property
    Public ReadOnly Property Madre() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposTestamentos.Madre
        Get
            Return Me.CampoPorNombre("Madre")
        End Get
    End Property
    Public ReadOnly Property Padre() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposTestamentos.Padre
        Get
            Return Me.CampoPorNombre("Padre")
        End Get
    End Property
    Public ReadOnly Property Conyuge() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposTestamentos.Conyuge
        Get
            Return Me.CampoPorNombre("Conyuge")
        End Get
    End Property
    Public ReadOnly Property LugarAut() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposTestamentos.LugarAut
        Get
            Return Me.CampoPorNombre("LugarAut")
        End Get
    End Property
    Public ReadOnly Property ProvAut() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposTestamentos.ProvAut
        Get
            Return Me.CampoPorNombre("ProvAut")
        End Get
    End Property
    Public ReadOnly Property MuniAut() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposTestamentos.MuniAut
        Get
            Return Me.CampoPorNombre("MuniAut")
        End Get
    End Property
    Public ReadOnly Property Observaciones() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposTestamentos.Observaciones
        Get
            Return Me.CampoPorNombre("Observaciones")
        End Get
    End Property
    ''' <summary>
    ''' FechaNac and FechaAut return field objects, and this class does no date parsing or checking.
    ''' </summary>
    Public ReadOnly Property FechaNac() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposTestamentos.FechaNac
        Get
            Return Me.CampoPorNombre("FechaNac")
        End Get
    End Property
    Public ReadOnly Property FechaAut() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposTestamentos.FechaAut
        Get
            Return Me.CampoPorNombre("FechaAut")
        End Get
    End Property
    Public ReadOnly Property LugarNac() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposTestamentos.LugarNac
        Get
            Return Me.CampoPorNombre("LugarNac")
        End Get
    End Property
    Public ReadOnly Property REC() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposTestamentos.REC
        Get
            Return Me.CampoPorNombre("REC")
        End Get
    End Property
    Public ReadOnly Property NumeroParte() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposTestamentos.NumeroParte
        Get
            Return Me.CampoPorNombre("NumeroParte")
        End Get
    End Property
#End Region

#End Region

#Region " Metodos "
    ''' <summary>
    ''' Shadows re-declares the base enumerator so the interface's GetEnumerator maps to it. Callers
    ''' get the same enumerator through either type.
    ''' </summary>
    Public Shadows Function GetEnumerator() As System.Collections.IEnumerator Implements IWelveMex.Textos.ClsCamposTestamentos.GetEnumerator
        Return MyBase.GetEnumerator()
    End Function

#End Region

End Class
End Namespace
