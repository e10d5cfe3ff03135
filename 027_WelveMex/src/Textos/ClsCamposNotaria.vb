' Exposes a named set of text fields to COM and .NET callers through the
' IWelveMex.Textos.ClsCamposNotaria interface, with storage and lookup held by the inherited
' ClsCamposTextos. Each field property reads its value by name through CampoPorNombre, which here
' overrides the base member only to forward to it. The one property with extra logic is
' CodigoPostal, which retries under a second name when the first lookup returns Nothing.
Option Strict On
Option Explicit On
Imports IWelveMex.Textos

Namespace Textos
''' <summary>
''' The class, interface and event GUIDs register the type for COM and must stay stable for clients
''' already bound to them.
''' </summary>
<ComClass("39B9C1D5-C9FD-4BAB-B73A-508A0E09E4F1", "9974C5F5-B319-4B3A-80F2-090C202E462F", "7690725B-6925-4051-99E5-98B8245BA9C5")> _
Public Class ClsCamposNotaria
    Inherits ClsCamposTextos

    Implements IWelveMex.Textos.ClsCamposNotaria

    Public Sub New(ByVal en As ClsEnlaceNotarnet, ByVal ini As IBelneTro.ClsIni)
        MyBase.New(en, ini)
    End Sub
    Public Shadows Property GuardarCambiosInmediatamente() As Boolean _
        Implements IWelveMex.Textos.ClsCamposNotaria.GuardarCambiosInmediatamente

        Get
            Return MyBase.GuardarCambiosInmediatamente
        End Get
        Set(value As Boolean)
            MyBase.GuardarCambiosInmediatamente = value
        End Set
    End Property
    ''' <summary>
    ''' Overrides, so calls made through a ClsCamposTextos reference also land here before reaching
    ''' the base lookup.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposNotaria.CampoPorNombre

        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property
    Public Overrides ReadOnly Property CampoPorId(ByVal id As Short) As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposNotaria.CampoPorId
        Get
            Return MyBase.CampoPorId(id)
        End Get

    End Property
    Public Overrides ReadOnly Property NumeroCampos() As Integer Implements IWelveMex.Textos.ClsCamposNotaria.NumeroCampos
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property


    ''' <summary>
    ''' Returns the C_TIPONOT member of a fresh ClsConstantesCampos on each read.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada() As String Implements IWelveMex.Textos.ClsCamposNotaria.ConstanteAsociada
        Get
            Return (New ClsConstantesCampos).C_TIPONOT
        End Get
    End Property


#Region "Campos de la Clase"

    Public ReadOnly Property NombreNotario() As IWelveMex.Textos.ClsCampoTextos _
        Implements IWelveMex.Textos.ClsCamposNotaria.NombreNotario
        Get
            NombreNotario = CampoPorNombre("NombreNotario")
        End Get
    End Property
    Public ReadOnly Property Colegio() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposNotaria.Colegio

        Get
            Colegio = CampoPorNombre("Colegio")
        End Get
    End Property

    Public ReadOnly Property Ciudad() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposNotaria.Ciudad
        Get
            Ciudad = CampoPorNombre("Ciudad")
        End Get
    End Property

    Public ReadOnly Property SexoNotario() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposNotaria.SexoNotario
        Get
            SexoNotario = CampoPorNombre("SexoNotario")
        End Get
    End Property

    Public ReadOnly Property Signado() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposNotaria.Signado
        Get
            Signado = CampoPorNombre("Signado")
        End Get
    End Property

    Public ReadOnly Property Direccion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposNotaria.Direccion
        Get
            Direccion = CampoPorNombre("Direccion")
        End Get
    End Property

    Public ReadOnly Property Telefono() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposNotaria.Telefono
        Get
            Telefono = CampoPorNombre("Telefono")
        End Get
    End Property

    Public ReadOnly Property Fax() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposNotaria.Fax
        Get
            Fax = CampoPorNombre("Fax")
        End Get
    End Property

    Public ReadOnly Property CodigoPostal() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposNotaria.CodigoPostal
        Get
            ' Tries the plain name first. Inside the Get, CodigoPostal names the return variable,
            ' so the Is Nothing test checks the first lookup's result rather than calling the
            ' property again.
            CodigoPostal = CampoPorNombre("CodigoPostal")
            If CodigoPostal Is Nothing Then
                ' The fallback name carries a leading space, so a set holding only " CodigoPostal"
                ' fails the first lookup and succeeds on this one; if both return Nothing, Nothing
                ' is returned.
                CodigoPostal = CampoPorNombre(" CodigoPostal")
            End If
        End Get
    End Property

    Public ReadOnly Property Provincia() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposNotaria.Provincia
        Get
            Provincia = CampoPorNombre("Provincia")
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Forwards the base enumerator unchanged for callers iterating through the interface.
    ''' </summary>
    Public Shadows Function GetEnumerator() As IEnumerator Implements IWelveMex.Textos.ClsCamposNotaria.GetEnumerator
        Return MyBase.GetEnumerator()
    End Function

End Class
End Namespace
