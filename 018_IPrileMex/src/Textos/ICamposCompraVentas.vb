' Typed view of the sale-purchase text fields. It inherits ICamposTextos, repeats the collection
' members with Shadows, and adds one read-only property per field, each returning an ICampoTextos
' with the field's name, value and format data. The fields come in _Codigo/_Descripcion pairs, and
' each half is a separate object.
Imports System.Runtime.InteropServices
Namespace Textos
''' <summary>
''' Interface para entrar al nivel de Campos de compraventa con colecciones con los datos de cada campo
''' </summary>
<Guid("DF16A0E5-167A-46C2-A24F-4B26A8007AB1")> _
Public Interface ICamposCompraVentas
    Inherits ICamposTextos

    ''' <summary>
    ''' Redeclared with Shadows so these members sit in this interface's own COM layout. COM does
    ''' not carry .NET interface inheritance, so without them a COM client holding only this
    ''' interface could not reach them.
    ''' </summary>
    Shadows Property GuardarCambiosInmediatamente() As Boolean
    Default Shadows ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ICampoTextos
    ''' <summary>
    ''' Takes a Short, so only ids from -32768 to 32767 can be passed, although ICampoTextos.Id is
    ''' an Integer.
    ''' </summary>
    Shadows ReadOnly Property CampoPorId(ByVal id As Short) As ICampoTextos
    Shadows ReadOnly Property NumeroCampos() As Integer
    Shadows ReadOnly Property ConstanteAsociada() As String
    Shadows Function GetEnumerator() As System.Collections.IEnumerator

#Region "Campo Adquisicion_Codigo"
    ReadOnly Property Adquisicion_Codigo() As ICampoTextos
#End Region

#Region "Campo Adquisicion_Descripcion"
    ReadOnly Property Adquisicion_Descripcion() As ICampoTextos
#End Region

#Region "Campo Gastos_Codigo"
    ReadOnly Property Gastos_Codigo() As ICampoTextos
#End Region

#Region "Campo Gastos_Descripcion"
    ReadOnly Property Gastos_Descripcion() As ICampoTextos
#End Region

#Region "Campo Posesion_Codigo"
    ReadOnly Property Posesion_Codigo() As ICampoTextos
#End Region

#Region "Campo Posesion_Descripcion"
    ReadOnly Property Posesion_Descripcion() As ICampoTextos
#End Region

#Region "Campo PrecioFormaPago_Codigo"
    ReadOnly Property PrecioFormaPago_Codigo() As ICampoTextos
#End Region

#Region "Campo PrecioFormaPago_Descripcion"
    ReadOnly Property PrecioFormaPago_Descripcion() As ICampoTextos
#End Region

#Region "Campo PrecioMedioMercado_Codigo"
    ReadOnly Property PrecioMedioMercado_Codigo() As ICampoTextos
#End Region

#Region "Campo PrecioMedioMercado_Descripcion"
    ReadOnly Property PrecioMedioMercado_Descripcion() As ICampoTextos
#End Region

#Region "Campo Responsabilidad_Codigo"
    ReadOnly Property Responsabilidad_Codigo() As ICampoTextos
#End Region

#Region "Campo Responsabilidad_Descripcion"
    ReadOnly Property Responsabilidad_Descripcion() As ICampoTextos
#End Region

End Interface
End Namespace
