' Declares the COM-identified field contract for this short set of unprefixed accessors, each a
' read-only ClsCampoTextos added on top of the inherited ClsCamposTextos lookups and enumeration.
Imports System.Runtime.InteropServices
Imports IWelveMex.Objetos

Namespace Textos

    <Guid("6F33CCE2-662E-4E53-AA4D-35E47DFACF3E")>
    Public Interface ClsCamposTestamentos
        Inherits ClsCamposTextos

        Function GetEnumerator() As System.Collections.IEnumerator
        Property GuardarCambiosInmediatamente As Boolean
        Default ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos

        ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
        ReadOnly Property NumeroCampos As Integer
        ReadOnly Property ConstanteAsociada As String

        ''' <summary>
        ''' Nac and Aut each form a family here, LugarNac, ProvNac, MuniNac and FechaNac on one side
        ''' and LugarAut, ProvAut, MuniAut and FechaAut on the other, and every member of each
        ''' family is a separate field.
        ''' </summary>
        ReadOnly Property Hora As ClsCampoTextos
        ReadOnly Property DNI As ClsCampoTextos
        ReadOnly Property Edad As ClsCampoTextos
        ReadOnly Property Sexo As ClsCampoTextos
        ReadOnly Property Estado As ClsCampoTextos
        ReadOnly Property ProvNac As ClsCampoTextos
        ReadOnly Property MuniNac As ClsCampoTextos
        ReadOnly Property Madre As ClsCampoTextos
        ReadOnly Property Padre As ClsCampoTextos
        ReadOnly Property Conyuge As ClsCampoTextos
        ReadOnly Property LugarAut As ClsCampoTextos
        ReadOnly Property ProvAut As ClsCampoTextos
        ReadOnly Property MuniAut As ClsCampoTextos
        ReadOnly Property Observaciones As ClsCampoTextos
        ReadOnly Property FechaNac As ClsCampoTextos
        ReadOnly Property FechaAut As ClsCampoTextos
        ReadOnly Property LugarNac As ClsCampoTextos
        ReadOnly Property REC As ClsCampoTextos
        ReadOnly Property NumeroParte As ClsCampoTextos

    End Interface

End Namespace
