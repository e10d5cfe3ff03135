' Gives named access to the C_TIPONOT field collection. Every member forwards to ClsCamposTextos
' except CodigoPostal, which tries a second spelling of its key when the first lookup comes back
' empty.
Imports NotarnetConfig.NotarnetConfig
Namespace Textos
Public Class ClsCamposNotaria
    Inherits ClsCamposTextos

    ''' <summary>
    ''' Like the other named properties here, this one uses the exact literal as its key.
    ''' NombreNotario and Signado also exist in ClsCamposEscrituras, but this lookup searches only
    ''' this instance's fields.
    ''' </summary>
    Public ReadOnly Property NombreNotario As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NombreNotario")
        End Get
    End Property

    Public ReadOnly Property Colegio As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Colegio")
        End Get
    End Property

    Public ReadOnly Property Ciudad As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Ciudad")
        End Get
    End Property

    Public ReadOnly Property SexoNotario As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("SexoNotario")
        End Get
    End Property

    Public ReadOnly Property Signado As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Signado")
        End Get
    End Property

    Public ReadOnly Property Direccion As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Direccion")
        End Get
    End Property

    Public ReadOnly Property Telefono As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Telefono")
        End Get
    End Property

    Public ReadOnly Property Fax As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Fax")
        End Get
    End Property

    ''' <summary>
    ''' Looks up "CodigoPostal" and, if that yields Nothing, repeats the lookup as " CodigoPostal"
    ''' with a leading space. If both miss, Nothing is returned, so callers must check the result
    ''' before using it. Only the leading-space variant is tried; trailing spaces and other
    ''' spellings are not.
    ''' </summary>
    Public ReadOnly Property CodigoPostal As ClsCampoTextos
        'esta variable offece unos problemas en las plantillas. Así que cómo detectar que el campo de codigo postal en este tipo de plantillas es diferente?
        Get
            Dim campoAux As ClsCampoTextos
            campoAux = Me.CampoPorNombre("CodigoPostal")
            If campoAux Is Nothing Then
                campoAux = Me.CampoPorNombre(" CodigoPostal")
            End If
            Return campoAux
        End Get

    End Property

    Public ReadOnly Property Provincia As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Provincia")
        End Get
    End Property


    Public Sub New(ByVal en As ClsEnlaceNotarnet, ByVal ini As ClsIni)
        MyBase.New(en, ini)
    End Sub

    Default Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    Public Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property

    Public Overrides ReadOnly Property NumeroCampos As Integer
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property

    Public Overrides ReadOnly Property ConstanteAsociada As String
        Get
            ' A new ClsConstantesCampos is created on each read; C_TIPONOT is the only value that
            ' separates this class from its siblings.
            Return New ClsConstantesCampos().C_TIPONOT
        End Get
    End Property

    Public Shadows Function GetEnumerator() As IEnumerator
        Return MyBase.GetEnumerator
    End Function

    ''' <summary>
    ''' This property overrides rather than shadows, so it forwards whether the flag is set through
    ''' this type or through a base-typed reference.
    ''' </summary>
    Public Overrides Property GuardarCambiosInmediatamente As Boolean
        Get
            Return MyBase.GuardarCambiosInmediatamente
        End Get
        Set(ByVal value As Boolean)
            MyBase.GuardarCambiosInmediatamente = value
        End Set
    End Property

End Class
End Namespace
