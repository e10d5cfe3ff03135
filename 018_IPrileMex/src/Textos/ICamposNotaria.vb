' Typed view of the notary-office text fields. The collection members are redeclared with Shadows
' for COM, then one read-only ICampoTextos is declared each for name, college, city, sex, signing,
' address, telephone, fax, postal code and province.
Imports System.Runtime.InteropServices
Namespace Textos
''' <summary>
''' Interface para entrar al nivel de Campos con colecciones con los datos de cada campo
''' </summary>
<Guid("D5D0B25B-B872-4D5D-A483-BD2C76EFFB32")> _
Public Interface ICamposNotaria
    Inherits ICamposTextos

    ''' <summary>
    ''' The switch sits on the collection, not on each ICampoTextos, so it covers the whole
    ''' notary-office set.
    ''' </summary>
    Shadows Property GuardarCambiosInmediatamente() As Boolean
    Default Shadows ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ICampoTextos
    Shadows ReadOnly Property CampoPorId(ByVal id As Short) As ICampoTextos
    Shadows ReadOnly Property NumeroCampos() As Integer
    Shadows ReadOnly Property ConstanteAsociada() As String
    Shadows Function GetEnumerator() As System.Collections.IEnumerator

#Region "Campo NombreNotario"
    ''' <summary>
    ''' NombreNotario and Signado are also members of ICamposEscrituras, and Ciudad, CodigoPostal
    ''' and Provincia of ICamposObjetos. Each interface returns the field of its own collection.
    ''' </summary>
    ReadOnly Property NombreNotario() As ICampoTextos
#End Region

#Region "Campo Colegio"
    ReadOnly Property Colegio() As ICampoTextos
#End Region

#Region "Campo Ciudad"
    ReadOnly Property Ciudad() As ICampoTextos
#End Region

#Region "Campo SexoNotario"
    ReadOnly Property SexoNotario() As ICampoTextos
#End Region

#Region "Campo Signado"
    ReadOnly Property Signado() As ICampoTextos
#End Region

#Region "Campo Direccion"
    ReadOnly Property Direccion() As ICampoTextos
#End Region

#Region "Campo Telefono"
    ReadOnly Property Telefono() As ICampoTextos
#End Region

#Region "Campo Fax"
    ReadOnly Property Fax() As ICampoTextos
#End Region

#Region "Campo CodigoPostal"
    ReadOnly Property CodigoPostal() As ICampoTextos
#End Region

#Region "Campo Provincia"
    ReadOnly Property Provincia() As ICampoTextos
#End Region

End Interface
End Namespace
