' Exposes the fields of a notary text collection by name, on top of the ClsCamposTextos base that
' owns loading and lookup. Each property passes its own name to CampoPorNombre, and that call
' forwards to the base. CodigoPostal is the exception: it also tries a second spelling of the
' name. ConstanteAsociada returns C_TIPONOT, and the re-declared generic members exist to satisfy
' the ISollaRa.Textos.ClsCamposNotaria COM interface.
Imports IBelneTro

Namespace Textos
''' <summary>
''' The GUIDs are the COM class, interface and events ids, and clients depend on them staying fixed.
''' </summary>
<Microsoft.VisualBasic.ComClass("5619FF20-8746-45C5-837E-66B949444CA3", "603F6F2C-CFCB-4718-8E2A-FBC96CF771AA", "27513158-8F3C-413B-9BEF-B8EACCD9E7BE")> _
Public Class ClsCamposNotaria
    Inherits ClsCamposTextos
    Implements ISollaRa.Textos.ClsCamposNotaria

#Region "Gestión de las Propiedades"

#Region "Constructor"


    ''' <summary>
    ''' Constructor de la clase Colección de Campos
    ''' </summary>
    ''' <param name="en">Enlace con la Base de Datos</param>
    ''' <param name="ini">Fichero IniIE_2_0 que contiene la información de los campos</param>
    Public Sub New(ByVal en As ClsEnlaceLorvivex, ByVal ini As IBelneTro.ClsIni)

        ' Ejecuta la base
        MyBase.New(en, ini)

    End Sub

#End Region

    Public Overloads Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposNotaria.CampoPorNombre
        Get
            Return (MyBase.CampoPorNombre(strnombreCampo))
        End Get
    End Property

    Public Overloads Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposNotaria.CampoPorId
        Get
            Return (MyBase.CampoPorId(id))
        End Get
    End Property

    Public Overloads Overrides ReadOnly Property NumeroCampos() As Integer Implements ISollaRa.Textos.ClsCamposNotaria.NumeroCampos
        Get
            Return (MyBase.NumeroCampos())
        End Get
    End Property

    ''' <summary>
    ''' A new ClsConstantesCampos is built on each read, and its C_TIPONOT value is returned as this
    ''' collection's type marker.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada() As String Implements ISollaRa.Textos.ClsCamposNotaria.ConstanteAsociada
        Get
            Dim cc As New ClsConstantesCampos

            Return (cc.C_TIPONOT)
        End Get
    End Property

    ''' <summary>
    ''' The string passed must match the stored field name exactly. The property name itself plays
    ''' no part in the lookup.
    ''' </summary>
    Public ReadOnly Property NombreNotario() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposNotaria.NombreNotario
        Get
            Return (Me.CampoPorNombre("NombreNotario"))
        End Get

    End Property

    Public ReadOnly Property Colegio() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposNotaria.Colegio
        Get
            Return (Me.CampoPorNombre("Colegio"))
        End Get
    End Property

    Public ReadOnly Property Ciudad() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposNotaria.Ciudad
        Get
            Return (Me.CampoPorNombre("Ciudad"))
        End Get
    End Property

    Public ReadOnly Property SexoNotario() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposNotaria.SexoNotario
        Get
            Return (Me.CampoPorNombre("SexoNotario"))
        End Get
    End Property

    Public ReadOnly Property Signado() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposNotaria.Signado
        Get
            Return (Me.CampoPorNombre("Signado"))
        End Get
    End Property

    Public ReadOnly Property Direccion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposNotaria.Direccion
        Get
            Return (Me.CampoPorNombre("Direccion"))
        End Get
    End Property

    Public ReadOnly Property Telefono() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposNotaria.Telefono
        Get
            Return (Me.CampoPorNombre("Telefono"))
        End Get
    End Property

    Public ReadOnly Property Fax() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposNotaria.Fax
        Get
            Return (Me.CampoPorNombre("Fax"))
        End Get
    End Property

    Public ReadOnly Property CodigoPostal() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposNotaria.CodigoPostal
        Get
            Dim cp As ISollaRa.Textos.ClsCampoTextos
            ' The first attempt uses the plain name.
            cp = Me.CampoPorNombre("CodigoPostal")

            ' If the plain name yields Nothing, the lookup is repeated with a leading space, "
            ' CodigoPostal", so the field is found under either spelling. The second result is
            ' returned as is, which means it can still be Nothing when neither spelling exists.
            If cp Is Nothing Then cp = Me.CampoPorNombre(" CodigoPostal")

            Return (cp)
        End Get
    End Property

    Public ReadOnly Property Provincia() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposNotaria.Provincia
        Get
            Return (Me.CampoPorNombre("Provincia"))
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Establecemos público el uso directo enumerador incluido en la clase base
    ''' </summary>
    Public Overloads Overrides Function GetEnumerator() As IEnumerator
        ' Exposes the base enumerator, so iteration covers every field the base loaded.
        Return (MyBase.GetEnumerator())
    End Function

End Class
End Namespace
