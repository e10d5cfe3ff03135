' Entry point to the text-field collections. It has one read-only property per typed collection,
' the constants table, and two lookup functions for code that picks a collection at run time.
Imports System.Runtime.InteropServices
Imports IPrileMex.Textos
Namespace Textos

''' <summary>
''' Interface para entrar al nivel de Campos con colecciones con los datos de cada campo
''' </summary>
<Guid("F3B145E9-8F22-4AD8-BD97-0C39FB47BC67")> _
Public Interface ICampos

#Region "Tablas dependientes con su propia interface"
    ReadOnly Property Compraventas() As ICamposCompraVentas
    ReadOnly Property Decher() As ICamposDecHer
    ReadOnly Property Escrituras() As ICamposEscrituras
    ReadOnly Property Legitimaciones() As ICamposLegitimaciones
    ReadOnly Property M198() As ICamposM198
    ReadOnly Property Notaria() As ICamposNotaria
    ReadOnly Property Objetos() As ICamposObjetos
    ReadOnly Property Operaciones() As ICamposOperaciones
    ReadOnly Property Otorgantes() As ICamposOtorgantes
    ReadOnly Property Prestamo() As ICamposPrestamo
    ReadOnly Property Representantes() As ICamposRepresentantes
    ReadOnly Property Sociedades() As ICamposSociedades
    ReadOnly Property Testamentos() As ICamposTestamentos
#End Region

#Region "Tablas independientes sin interfaces"
    ReadOnly Property Constantes() As IConstantesCampos
#End Region

#Region "Funciones para acceso a los objetos"
    ''' <summary>
    ''' Returns the collection as the common ICamposTextos base. Typed interfaces such as
    ''' ICamposEscrituras inherit that base, so a caller may cast the result to reach the named
    ''' field properties.
    ''' </summary>
    Function DevolverObjetoCampos(ByVal strTipoCampo As String) As ICamposTextos
    Function DevolverObjetosCampos() As ICamposTextos()
#End Region

End Interface
End Namespace
