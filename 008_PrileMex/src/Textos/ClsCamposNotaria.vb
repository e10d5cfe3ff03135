' Presents the field set tagged with ClsConstantesCampos.C_TIPONOT to COM clients as named
' properties. Each property resolves one field by a fixed name through CampoPorNombre on the
' ClsCamposTextos base, which owns the data. The remaining members forward unchanged to the base
' so that one body satisfies both ICamposTextos and ICamposNotaria. CodigoPostal is the one
' property with extra logic: it tries a second spelling of the field name when the first lookup
' returns Nothing.
Imports PrileMex.Textos
Namespace Textos
<Microsoft.VisualBasic.ComClass("25F6B2A3-195D-454A-AC74-4C2EE7E5EA10", "5BECB4F2-71F1-4069-9377-B86B75283EE7", "17455BBB-DDE1-40F5-9DEF-2C4CE213A3AC")> _
Public Class ClsCamposNotaria
    Inherits ClsCamposTextos
    Implements IPrileMex.Textos.ICamposNotaria
#Region "Propiedades Visibles CAMPOS NOT"


    ''' <summary>
    ''' Each property passes its own name as the lookup key. Ciudad and Provincia share names with
    ''' ClsCamposObjetos properties but read only this instance's fields.
    ''' </summary>
    ReadOnly Property NombreNotario() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposNotaria.NombreNotario
        Get
            Return Me.CampoPorNombre("NombreNotario")
        End Get
    End Property

    ReadOnly Property Colegio() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposNotaria.Colegio
        Get
            Return Me.CampoPorNombre("Colegio")
        End Get
    End Property

    ReadOnly Property Ciudad() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposNotaria.Ciudad
        Get
            Return Me.CampoPorNombre("Ciudad")
        End Get
    End Property

    ReadOnly Property SexoNotario() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposNotaria.SexoNotario
        Get
            Return Me.CampoPorNombre("SexoNotario")
        End Get
    End Property

    ReadOnly Property Signado() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposNotaria.Signado
        Get
            Return Me.CampoPorNombre("Signado")
        End Get
    End Property

    ReadOnly Property Direccion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposNotaria.Direccion
        Get
            Return Me.CampoPorNombre("Direccion")
        End Get
    End Property

    ReadOnly Property Telefono() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposNotaria.Telefono
        Get
            Return Me.CampoPorNombre("Telefono")
        End Get
    End Property

    ReadOnly Property Fax() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposNotaria.Fax
        Get
            Return Me.CampoPorNombre("Fax")
        End Get
    End Property

    ''' <summary>
    ''' The unprefixed name is tried first, and the leading-space variant only when that returns
    ''' Nothing. If the base holds both, the unprefixed field wins; if it holds neither, the
    ''' property returns Nothing.
    ''' </summary>
    ReadOnly Property CodigoPostal() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposNotaria.CodigoPostal
        Get
            Dim ct As IPrileMex.Textos.ICampoTextos = Me.CampoPorNombre("CodigoPostal")

            'ojo primer espacio
            If ct Is Nothing Then
                ct = Me.CampoPorNombre(" CodigoPostal")
            End If

            Return ct
        End Get
    End Property

    ReadOnly Property Provincia() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposNotaria.Provincia
        Get
            Return Me.CampoPorNombre("Provincia")
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Hands the connection and configuration objects straight to the base and adds nothing else.
    ''' </summary>
    Public Sub New(ByVal en As PrileMex.ClsEnlaceNotarnet, ByVal ini As IBelneTro.ClsIni)
        MyBase.New(en, ini)
    End Sub

    ''' <summary>
    ''' Overridden only so it is also listed under ICamposNotaria. The named properties above call
    ''' it through Me, so any change here affects every one of them, including both tries in
    ''' CodigoPostal.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTextos.CampoPorNombre, IPrileMex.Textos.ICamposNotaria.CampoPorNombre
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    Public Overloads Overrides ReadOnly Property CampoPorId(ByVal id As Short) As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTextos.CampoPorId, IPrileMex.Textos.ICamposNotaria.CampoPorId
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property

    Public Overloads Overrides ReadOnly Property NumeroCampos() As Integer Implements IPrileMex.Textos.ICamposTextos.NumeroCampos, IPrileMex.Textos.ICamposNotaria.NumeroCampos
        Get
            Return MyBase.NumeroCampos()
        End Get
    End Property

    ''' <summary>
    ''' Creates a new ClsConstantesCampos on each read and returns C_TIPONOT, the one value that
    ''' sets this class apart from its siblings.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property ConstanteAsociada() As String Implements IPrileMex.Textos.ICamposTextos.ConstanteAsociada, IPrileMex.Textos.ICamposNotaria.ConstanteAsociada
        Get
            Return New ClsConstantesCampos().C_TIPONOT
        End Get
    End Property

    ''' <summary>
    ''' Declared Overloads rather than Overrides: a new method that implements
    ''' ICamposNotaria.GetEnumerator by returning the base enumerator unchanged.
    ''' </summary>
    Public Overloads Function GetEnumerator() As System.Collections.IEnumerator Implements IPrileMex.Textos.ICamposNotaria.GetEnumerator
        Return MyBase.GetEnumerator
    End Function

    ''' <summary>
    ''' Forwards both get and set to the base, which alone decides what the flag does.
    ''' </summary>
    Public Overloads Overrides Property GuardarCambiosInmediatamente() As Boolean Implements IPrileMex.Textos.ICamposTextos.GuardarCambiosInmediatamente, IPrileMex.Textos.ICamposNotaria.GuardarCambiosInmediatamente
        Get
            Return MyBase.GuardarCambiosInmediatamente
        End Get
        Set(ByVal value As Boolean)
            MyBase.GuardarCambiosInmediatamente = value
        End Set
    End Property
End Class
End Namespace
