Imports PrileMex.Textos

Namespace Textos
''' <summary>
''' The fields of ICamposTestamentos: each property is the field of that name in its field file.
''' </summary>
<Microsoft.VisualBasic.ComClass("C842ED34-35A2-4E86-9D28-17BE3FE61EC3", "1F44F53C-35D8-421A-A4B9-F5F3272FABB9", "FE1CA649-4648-490E-AC98-8432C122BBD8")> _
Public Class ClsCamposTestamentos
    Inherits ClsCamposTextos
    Implements IPrileMex.Textos.ICamposTestamentos

    ''' <summary>
    ''' Gives typed access to the named fields declared by ICamposTestamentos, with ClsCamposTextos
    ''' performing each lookup. The shared members are overrides that only forward to MyBase; they
    ''' exist so their Implements clauses can bind both ICamposTextos and ICamposTestamentos to one
    ''' body. ConstanteAsociada instead returns C_TIPOTES. Every named property looks up its field
    ''' by a literal name through the CampoPorNombre override, and the class holds no fields of its
    ''' own.
    ''' </summary>
    Public Overloads Overrides Property GuardarCambiosInmediatamente() As Boolean Implements IPrileMex.Textos.ICamposTextos.GuardarCambiosInmediatamente, IPrileMex.Textos.ICamposTestamentos.GuardarCambiosInmediatamente
        Get
            Return MyBase.GuardarCambiosInmediatamente
        End Get
        Set(ByVal value As Boolean)
            MyBase.GuardarCambiosInmediatamente = value
        End Set
    End Property

    ''' <summary>
    ''' All the named properties below route through this override via Me, so it is the single place
    ''' where name lookups for this class can be changed.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTextos.CampoPorNombre, IPrileMex.Textos.ICamposTestamentos.CampoPorNombre
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    ''' <summary>
    ''' Id lookups bypass the name override and go directly to the base.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorId(ByVal id As Short) As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTextos.CampoPorId, IPrileMex.Textos.ICamposTestamentos.CampoPorId
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property

    ''' <summary>
    ''' The value comes from the base and is not counted from the properties declared in this class.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property NumeroCampos() As Integer Implements IPrileMex.Textos.ICamposTextos.NumeroCampos, IPrileMex.Textos.ICamposTestamentos.NumeroCampos
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property

    Public Overloads Overrides ReadOnly Property ConstanteAsociada() As String Implements IPrileMex.Textos.ICamposTextos.ConstanteAsociada, IPrileMex.Textos.ICamposTestamentos.ConstanteAsociada
        Get
            ' Each read creates a new ClsConstantesCampos and takes C_TIPOTES from it, replacing
            ' the base value instead of forwarding it. It is the only one of the shared members
            ' that does not return a MyBase result.
            Return New ClsConstantesCampos().C_TIPOTES
        End Get
    End Property

    ''' <summary>
    ''' With Overloads but no Overrides, only the ICamposTestamentos mapping is added here. A
    ''' base-typed caller gets the base method, which this body returns anyway.
    ''' </summary>
    Public Overloads Function GetEnumerator() As System.Collections.IEnumerator Implements IPrileMex.Textos.ICamposTestamentos.GetEnumerator
        Return MyBase.GetEnumerator
    End Function

    ReadOnly Property Hora() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTestamentos.Hora
        Get
            ' Unlike the Soc_ names of the sociedades class, these literals carry no prefix. Each
            ' must equal the stored field name exactly, and the compiler does not compare it with
            ' the property name.
            Return Me.CampoPorNombre("Hora")
        End Get
    End Property

    ReadOnly Property DNI() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTestamentos.DNI
        Get
            Return Me.CampoPorNombre("DNI")
        End Get
    End Property

    ReadOnly Property Edad() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTestamentos.Edad
        Get
            Return Me.CampoPorNombre("Edad")
        End Get
    End Property

    ReadOnly Property Sexo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTestamentos.Sexo
        Get
            Return Me.CampoPorNombre("Sexo")
        End Get
    End Property

    ReadOnly Property Estado() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTestamentos.Estado
        Get
            Return Me.CampoPorNombre("Estado")
        End Get
    End Property

    ReadOnly Property ProvNac() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTestamentos.ProvNac
        Get
            Return Me.CampoPorNombre("ProvNac")
        End Get
    End Property

    ReadOnly Property MuniNac() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTestamentos.MuniNac
        Get
            Return Me.CampoPorNombre("MuniNac")
        End Get
    End Property

    ReadOnly Property Madre() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTestamentos.Madre
        Get
            Return Me.CampoPorNombre("Madre")
        End Get
    End Property

    ReadOnly Property Padre() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTestamentos.Padre
        Get
            Return Me.CampoPorNombre("Padre")
        End Get
    End Property

    ReadOnly Property Conyuge() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTestamentos.Conyuge
        Get
            Return Me.CampoPorNombre("Conyuge")
        End Get
    End Property

    ReadOnly Property LugarAut() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTestamentos.LugarAut
        Get
            Return Me.CampoPorNombre("LugarAut")
        End Get
    End Property

    ReadOnly Property ProvAut() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTestamentos.ProvAut
        Get
            Return Me.CampoPorNombre("ProvAut")
        End Get
    End Property

    ReadOnly Property MuniAut() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTestamentos.MuniAut
        Get
            Return Me.CampoPorNombre("MuniAut")
        End Get
    End Property

    ''' <summary>
    ''' The order of these properties has no effect on lookups, which go by name only.
    ''' </summary>
    ReadOnly Property Observaciones() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTestamentos.Observaciones
        Get
            Return Me.CampoPorNombre("Observaciones")
        End Get
    End Property

    ReadOnly Property FechaNac() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTestamentos.FechaNac
        Get
            ' FechaNac and FechaAut are looked up as separate fields, and this class does no date
            ' parsing or comparison between them.
            Return Me.CampoPorNombre("FechaNac")
        End Get
    End Property

    ReadOnly Property FechaAut() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTestamentos.FechaAut
        Get
            Return Me.CampoPorNombre("FechaAut")
        End Get
    End Property

    ReadOnly Property LugarNac() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTestamentos.LugarNac
        Get
            Return Me.CampoPorNombre("LugarNac")
        End Get
    End Property

    ReadOnly Property REC() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTestamentos.REC
        Get
            ' Each read does a fresh lookup with nothing cached, so the result is whatever the
            ' base lookup returns at that moment.
            Return Me.CampoPorNombre("REC")
        End Get
    End Property

    ReadOnly Property NumeroParte() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTestamentos.NumeroParte
        Get
            Return Me.CampoPorNombre("NumeroParte")
        End Get
    End Property

    ''' <summary>
    ''' Both arguments pass to ClsCamposTextos unchanged and nothing else runs, so all state comes
    ''' from the base constructor.
    ''' </summary>
    Public Sub New(ByVal en As PrileMex.ClsEnlaceNotarnet, ByVal ini As IBelneTro.ClsIni)
        MyBase.New(en, ini)
    End Sub
End Class
End Namespace
