' Gives typed, named access to a set of text fields that share ClsCamposTextos with the other
' field classes. The class adds no state. The constructor forwards both arguments to the base, the
' lookup, count and enumeration members delegate to it, and each named property looks up a field
' whose name equals the property's own. ConstanteAsociada returns C_TIPOTES, which is what tells
' this field set apart through the shared ISollaRa.Textos interface.
Imports ISollaRa.Textos
Imports IBelneTro

Namespace Textos

''' <summary>
''' These are the COM class, interface and event GUIDs for this type. They must stay fixed for
''' registered clients and must stay unique among the field classes.
''' </summary>
<ComClass("61BC736A-1BDC-4296-9156-A19F3CFA2B11", "16211C19-033F-4E95-AF7B-717D6D701EAC", "93008ABC-E23C-4D79-A5F6-FFCD87D835B1")> _
Public Class ClsCamposTestamentos
    Inherits ClsCamposTextos
    Implements ISollaRa.Textos.ClsCamposTestamentos

    ''' <summary>
    ''' The arguments go to the base unchanged, and all field data comes from there.
    ''' </summary>
    Public Sub New(ByVal en As ClsEnlaceLorvivex, ByVal ini As ClsIni)
        MyBase.New(en, ini)
    End Sub
    ''' <summary>
    ''' This is a plain pass-through that binds the base lookup to the interface member. Every named
    ''' property below depends on it.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposTextos.CampoPorNombre
        Get

            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    ''' <summary>
    ''' The id is limited to the Short range, and its meaning is set by the base.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposTextos.CampoPorId
        Get

            Return MyBase.CampoPorId(id)
        End Get
    End Property

    ''' <summary>
    ''' This is the base field count. Reading it does not count the properties declared here.
    ''' </summary>
    Public Overrides ReadOnly Property NumeroCampos As Integer Implements ISollaRa.Textos.ClsCamposTextos.NumeroCampos
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property

    ''' <summary>
    ''' A new ClsConstantesCampos is created per read, and only its C_TIPOTES member is returned.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada() As String Implements ISollaRa.Textos.ClsCamposTextos.ConstanteAsociada
        Get
            Dim objConstantecampos As New ClsConstantesCampos
            ConstanteAsociada = objConstantecampos.C_TIPOTES

        End Get
    End Property
    ''' <summary>
    ''' Unlike the sibling classes, these names carry no shared prefix. The literal passed is
    ''' exactly the property name, and a new lookup runs on every read.
    ''' </summary>
    Public ReadOnly Property Hora() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposTestamentos.Hora
        Get
            Hora = CampoPorNombre("Hora")
        End Get
    End Property

    Public ReadOnly Property DNI() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposTestamentos.DNI
        Get
            DNI = CampoPorNombre("DNI")
        End Get
    End Property

    Public ReadOnly Property Edad() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposTestamentos.Edad
        Get
            Edad = CampoPorNombre("Edad")
        End Get
    End Property

    Public ReadOnly Property Sexo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposTestamentos.Sexo
        Get
            Sexo = CampoPorNombre("Sexo")
        End Get
    End Property

    Public ReadOnly Property Estado() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposTestamentos.Estado
        Get
            Estado = CampoPorNombre("Estado")
        End Get
    End Property

    Public ReadOnly Property ProvNac() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposTestamentos.ProvNac
        Get
            ProvNac = CampoPorNombre("ProvNac")
        End Get
    End Property

    Public ReadOnly Property MuniNac() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposTestamentos.MuniNac
        Get
            MuniNac = CampoPorNombre("MuniNac")
        End Get
    End Property

    Public ReadOnly Property Madre() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposTestamentos.Madre
        Get
            Madre = CampoPorNombre("Madre")
        End Get
    End Property

    Public ReadOnly Property Padre() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposTestamentos.Padre
        Get
            Padre = CampoPorNombre("Padre")
        End Get
    End Property

    Public ReadOnly Property Conyuge() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposTestamentos.Conyuge
        Get
            Conyuge = CampoPorNombre("Conyuge")
        End Get
    End Property

    Public ReadOnly Property LugarAut() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposTestamentos.LugarAut
        Get
            LugarAut = CampoPorNombre("LugarAut")
        End Get
    End Property

    Public ReadOnly Property ProvAut() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposTestamentos.ProvAut
        Get
            ProvAut = CampoPorNombre("ProvAut")
        End Get
    End Property

    Public ReadOnly Property MuniAut() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposTestamentos.MuniAut
        Get
            MuniAut = CampoPorNombre("MuniAut")
        End Get
    End Property

    Public ReadOnly Property Observaciones() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposTestamentos.Observaciones
        Get
            Observaciones = CampoPorNombre("Observaciones")
        End Get
    End Property

    ''' <summary>
    ''' FechaNac and FechaAut come back as ClsCampoTextos like every other field. No date handling
    ''' happens in this class.
    ''' </summary>
    Public ReadOnly Property FechaNac() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposTestamentos.FechaNac
        Get
            FechaNac = CampoPorNombre("FechaNac")
        End Get
    End Property

    Public ReadOnly Property FechaAut() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposTestamentos.FechaAut
        Get
            FechaAut = CampoPorNombre("FechaAut")
        End Get
    End Property

    Public ReadOnly Property LugarNac() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposTestamentos.LugarNac
        Get
            LugarNac = CampoPorNombre("LugarNac")
        End Get
    End Property

    ''' <summary>
    ''' REC is used as written, both as the property name and as the lookup key.
    ''' </summary>
    Public ReadOnly Property REC() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposTestamentos.REC
        Get
            REC = CampoPorNombre("REC")
        End Get
    End Property

    Public ReadOnly Property NumeroParte() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposTestamentos.NumeroParte
        Get
            NumeroParte = CampoPorNombre("NumeroParte")
        End Get
    End Property

    ''' <summary>
    ''' For Each runs over the base's enumerator, so the order and contents are whatever the base
    ''' holds.
    ''' </summary>
    Public Overrides Function GetEnumerator() As IEnumerator Implements ISollaRa.Textos.ClsCamposTextos.GetEnumerator
        Return MyBase.GetEnumerator()
    End Function
End Class
End Namespace
