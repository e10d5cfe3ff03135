Imports PrileMex.Textos

Namespace Textos
''' <summary>
''' The fields of ICamposCompraVentas: each property is the field of that name in its field file.
''' </summary>
<Microsoft.VisualBasic.ComClass("1208E300-5127-4CCF-8B2F-5090D6743517", "034F84F8-FBEA-4724-9A49-3195E59751D9", "3BA96547-AD2A-4762-978C-29FECFF185F4")> _
Public Class ClsCamposCompraVentas
    Inherits ClsCamposTextos
    Implements IPrileMex.Textos.ICamposCompraVentas

    Public Overloads Overrides Property GuardarCambiosInmediatamente() As Boolean Implements IPrileMex.Textos.ICamposTextos.GuardarCambiosInmediatamente, IPrileMex.Textos.ICamposCompraVentas.GuardarCambiosInmediatamente
        Get
            Return MyBase.GuardarCambiosInmediatamente
        End Get
        Set(ByVal value As Boolean)
            MyBase.GuardarCambiosInmediatamente = value
        End Set
    End Property

    Public Overloads Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTextos.CampoPorNombre, IPrileMex.Textos.ICamposCompraVentas.CampoPorNombre
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    Public Overloads Overrides ReadOnly Property CampoPorId(ByVal id As Short) As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTextos.CampoPorId, IPrileMex.Textos.ICamposCompraVentas.CampoPorId
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property

    Public Overloads Overrides ReadOnly Property NumeroCampos() As Integer Implements IPrileMex.Textos.ICamposTextos.NumeroCampos, IPrileMex.Textos.ICamposCompraVentas.NumeroCampos
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property

    Public Overloads Overrides ReadOnly Property ConstanteAsociada() As String Implements IPrileMex.Textos.ICamposTextos.ConstanteAsociada, IPrileMex.Textos.ICamposCompraVentas.ConstanteAsociada
        Get
            Return New ClsConstantesCampos().C_TIPOCOM
        End Get
    End Property

    Public Overloads Function GetEnumerator() As System.Collections.IEnumerator Implements IPrileMex.Textos.ICamposCompraVentas.GetEnumerator
        Return MyBase.GetEnumerator
    End Function

    ReadOnly Property Adquisicion_Codigo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposCompraVentas.Adquisicion_Codigo
        Get
            Return Me.CampoPorNombre("Adquisicion_Codigo")
        End Get
    End Property

    ReadOnly Property Adquisicion_Descripcion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposCompraVentas.Adquisicion_Descripcion
        Get
            Return Me.CampoPorNombre("Adquisicion_Descripcion")
        End Get
    End Property

    ReadOnly Property Gastos_Codigo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposCompraVentas.Gastos_Codigo
        Get
            Return Me.CampoPorNombre("Gastos_Codigo")
        End Get
    End Property

    ReadOnly Property Gastos_Descripcion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposCompraVentas.Gastos_Descripcion
        Get
            Return Me.CampoPorNombre("Gastos_Descripcion")
        End Get
    End Property

    ReadOnly Property Posesion_Codigo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposCompraVentas.Posesion_Codigo
        Get
            Return Me.CampoPorNombre("Posesion_Codigo")
        End Get
    End Property

    ReadOnly Property Posesion_Descripcion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposCompraVentas.Posesion_Descripcion
        Get
            Return Me.CampoPorNombre("Posesion_Descripcion")
        End Get
    End Property

    ReadOnly Property PrecioFormaPago_Codigo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposCompraVentas.PrecioFormaPago_Codigo
        Get
            Return Me.CampoPorNombre("PrecioFormaPago_Codigo")
        End Get
    End Property

    ReadOnly Property PrecioFormaPago_Descripcion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposCompraVentas.PrecioFormaPago_Descripcion
        Get
            Return Me.CampoPorNombre("PrecioFormaPago_Descripcion")
        End Get
    End Property

    ReadOnly Property PrecioMedioMercado_Codigo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposCompraVentas.PrecioMedioMercado_Codigo
        Get
            Return Me.CampoPorNombre("PrecioMedioMercado_Codigo")
        End Get
    End Property

    ReadOnly Property PrecioMedioMercado_Descripcion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposCompraVentas.PrecioMedioMercado_Descripcion
        Get
            Return Me.CampoPorNombre("PrecioMedioMercado_Descripcion")
        End Get
    End Property

    ReadOnly Property Responsabilidad_Codigo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposCompraVentas.Responsabilidad_Codigo
        Get
            Return Me.CampoPorNombre("Responsabilidad_Codigo")
        End Get
    End Property

    ReadOnly Property Responsabilidad_Descripcion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposCompraVentas.Responsabilidad_Descripcion
        Get
            Return Me.CampoPorNombre("Responsabilidad_Descripcion")
        End Get
    End Property

    Public Sub New(ByVal en As PrileMex.ClsEnlaceNotarnet, ByVal ini As IBelneTro.ClsIni)
        MyBase.New(en, ini)
    End Sub
End Class
End Namespace
