' Declares the ICamposTextos extension for the testament field set. It re-declares the shared
' members with Shadows and adds nineteen read-only properties that each return one ICampoTextos.
' Unlike in the sibling interfaces, these members are not in alphabetical order, and the declared
' order is what COM clients see.
Imports IBelneTro.config.datacarga

Namespace Textos
<System.Runtime.InteropServices.Guid("32293483-9FBC-494B-9818-BC5774F939AE")> _
Public Interface ICamposTestamentos
    Inherits ICamposTextos

    Shadows Property GuardarCambiosInmediatamente() As Boolean
    Shadows Default ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ICampoTextos
    Shadows ReadOnly Property CampoPorId(ByVal id As Short) As ICampoTextos
    Shadows ReadOnly Property NumeroCampos() As Integer
    Shadows ReadOnly Property ConstanteAsociada() As String
    Shadows Function GetEnumerator() As System.Collections.IEnumerator

#Region "TextosTestamentos"
    ReadOnly Property Hora() As ICampoTextos
    ReadOnly Property DNI() As ICampoTextos
    ReadOnly Property Edad() As ICampoTextos
    ReadOnly Property Sexo() As ICampoTextos
    ReadOnly Property Estado() As ICampoTextos

    ''' <summary>
    ''' The Prov, Muni and Lugar members come in Nac and Aut forms, as ProvNac, MuniNac and LugarNac
    ''' and their Aut counterparts, each a separate field object.
    ''' </summary>
    ReadOnly Property ProvNac() As ICampoTextos
    ReadOnly Property MuniNac() As ICampoTextos
    ReadOnly Property Madre() As ICampoTextos
    ReadOnly Property Padre() As ICampoTextos
    ReadOnly Property Conyuge() As ICampoTextos
    ReadOnly Property LugarAut() As ICampoTextos
    ReadOnly Property ProvAut() As ICampoTextos
    ReadOnly Property MuniAut() As ICampoTextos
    ReadOnly Property Observaciones() As ICampoTextos
    ReadOnly Property FechaNac() As ICampoTextos
    ReadOnly Property FechaAut() As ICampoTextos
    ReadOnly Property LugarNac() As ICampoTextos
    ReadOnly Property REC() As ICampoTextos
    ReadOnly Property NumeroParte() As ICampoTextos

#End Region
End Interface
End Namespace
