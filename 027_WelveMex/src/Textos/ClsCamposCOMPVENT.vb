' Exposes to COM a set of named text fields for one document kind, built on ClsCamposTextos. The
' constructor hands its two arguments to the base. Every lookup, count, setting and enumeration
' here forwards to a base member, so the class keeps no state of its own. Each field property
' passes a fixed name to CampoPorNombre, and ConstanteAsociada returns C_TIPOCOM from a new
' ClsConstantesCampos. The Implements clauses map each member onto the IWelveMex interface of the
' same class name, which is the surface COM clients call.
Option Explicit On

Imports System.Runtime.InteropServices
Imports IBelneTro
Imports IWelveMex

Namespace Textos
''' <summary>
''' COM-visible field set for one document type.
''' </summary>
<ComClass(ClsCamposCompVent.ClassId, ClsCamposCompVent.InterfaceId, ClsCamposCompVent.EventsId)> Public Class ClsCamposCompVent
    Inherits ClsCamposTextos
    Implements IWelveMex.Textos.ClsCamposCompVent

#Region "COM GUIDs"
    ''' <summary>
    ''' ComClass reads these three GUID strings as the COM class, interface and events identifiers.
    ''' Changing any of them gives the class a new COM identity, so clients registered against the
    ''' old ones no longer bind.
    ''' </summary>
    Public Const ClassId As String = "9E8A9754-DDA1-4C58-A1D6-F32FF0C9366E"
    Public Const InterfaceId As String = "390E4C6A-3B88-4EEF-98F6-63895B79E9C7"
    Public Const EventsId As String = "82EA6C55-5240-4F35-90E1-5DCDCC38827C"
#End Region
    ''' =====================================================================================================================================================
    ''' PROPIEDADES PUBLICAS
    ''' =====================================================================================================================================================

    Public Sub New(ByVal en As ClsEnlaceNotarnet, ByVal iniCompVent As ClsIni)
        ' Keeps no state of its own: en and iniCompVent are passed unchanged to the base
        ' constructor.
        MyBase.New(en, iniCompVent)
    End Sub


    ''' <summary>
    ''' Implements the interface's GuardarCambiosInmediatamente. The value is read and
    ''' written through the base property, so this and the base share one setting.
    ''' </summary>
    Public Shadows Property GuardarCambiosInmediatamente1() As Boolean Implements IWelveMex.Textos.ClsCamposCompVent.GuardarCambiosInmediatamente
        Get
            Return MyBase.GuardarCambiosInmediatamente
        End Get
        Set(ByVal Value As Boolean)
            MyBase.GuardarCambiosInmediatamente = Value
        End Set
    End Property
    ''' <summary>
    ''' Overridden only to attach the base lookup to the interface. The body calls MyBase, so the
    ''' result is whatever the base returns for that name, and each field property below goes
    ''' through this member.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposCompVent.CampoPorNombre
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property
    ''' <summary>
    ''' Forwarded as is, so ids follow the base's numbering. The parameter is a Short, so ids above
    ''' 32767 cannot be passed.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorId(ByVal id As Short) As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposCompVent.CampoPorId
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property
    Public Overrides ReadOnly Property NumeroCampos() As Integer Implements IWelveMex.Textos.ClsCamposCompVent.NumeroCampos
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property
    Public Overrides ReadOnly Property ConstanteAsociada() As String Implements IWelveMex.Textos.ClsCamposCompVent.ConstanteAsociada
        Get
            ' Each read creates a new ClsConstantesCampos only to read C_TIPOCOM. The sibling
            ' field-set classes return C_TIPOHER, C_TIPOGES and C_TIPOLEG here instead.
            Return New ClsConstantesCampos().C_TIPOCOM
        End Get
    End Property

#Region "PROPIEDADES CAMPO"

    ''' <summary>
    ''' Each field property passes a literal name to CampoPorNombre. The string, not the property
    ''' name, decides which field comes back, so renaming the property leaves the lookup alone,
    ''' while editing the string changes it.
    ''' </summary>
    Public ReadOnly Property Adquisicion_Codigo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposCompVent.Adquisicion_Codigo
        Get
            Return CampoPorNombre("Adquisicion_Codigo")
        End Get
    End Property

    Public ReadOnly Property Adquisicion_Descripcion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposCompVent.Adquisicion_Descripcion
        Get
            Return CampoPorNombre("Adquisicion_Descripcion")
        End Get
    End Property

    Public ReadOnly Property Gastos_Codigo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposCompVent.Gastos_Codigo
        Get
            Return CampoPorNombre("Gastos_Codigo")
        End Get
    End Property

    Public ReadOnly Property Gastos_Descripcion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposCompVent.Gastos_Descripcion
        Get
            Return CampoPorNombre("Gastos_Descripcion")
        End Get
    End Property

    Public ReadOnly Property Posesion_Codigo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposCompVent.Posesion_Codigo
        Get
            Return CampoPorNombre("Posesion_Codigo")
        End Get
    End Property

    Public ReadOnly Property Posesion_Descripcion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposCompVent.Posesion_Descripcion
        Get
            Return CampoPorNombre("Posesion_Descripcion")
        End Get
    End Property

    Public ReadOnly Property PrecioFormaPago_Codigo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposCompVent.PrecioFormaPago_Codigo
        Get
            Return CampoPorNombre("PrecioFormaPago_Codigo")
        End Get
    End Property

    Public ReadOnly Property PrecioFormaPago_Descripcion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposCompVent.PrecioFormaPago_Descripcion
        Get
            Return CampoPorNombre("PrecioFormaPago_Descripcion")
        End Get
    End Property

    Public ReadOnly Property PrecioMedioMercado_Codigo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposCompVent.PrecioMedioMercado_Codigo
        Get
            Return CampoPorNombre("PrecioMedioMercado_Codigo")
        End Get
    End Property

    Public ReadOnly Property PrecioMedioMercado_Descripcion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposCompVent.PrecioMedioMercado_Descripcion
        Get
            Return CampoPorNombre("PrecioMedioMercado_Descripcion")
        End Get
    End Property

    Public ReadOnly Property Responsabilidad_Codigo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposCompVent.Responsabilidad_Codigo
        Get
            Return CampoPorNombre("Responsabilidad_Codigo")
        End Get
    End Property

    Public ReadOnly Property Responsabilidad_Descripcion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposCompVent.Responsabilidad_Descripcion
        Get
            Return CampoPorNombre("Responsabilidad_Descripcion")
        End Get
    End Property

#End Region
    ''' =====================================================================================================================================================
    ''' FUNCIONES PUBLICAS
    ''' =====================================================================================================================================================

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements IWelveMex.Textos.ClsCamposCompVent.GetEnumerator
        ' Enumeration is delegated to the base unchanged; adding a named property above does not
        ' add an item to what this yields.
        Return MyBase.GetEnumerator
    End Function

End Class
End Namespace
