Namespace Textos
''' <summary>
''' Field group for heirship declaration templates. Every member except ConstanteAsociada forwards
''' to ClsCamposTextos. The DH-prefixed properties are fixed-name lookups into the same collection.
''' </summary>
Public Class ClsCamposDecHer
    Inherits ClsCamposTextos

    ''' <summary>
    ''' Only hands the link and the ini to the base. No field is fetched here, so each named
    ''' property below does its lookup again on every read.
    ''' </summary>
    Sub New(ByVal en As ClsEnlaceNotarnet, ByVal iniDecHer As ClsIni)
        MyBase.New(en, iniDecHer)

    End Sub

    ''' <summary>
    ''' Shadows, not Overrides: code that holds this object as ClsCamposTextos calls the base
    ''' enumerator, not this one. Both give the same result only because this member forwards
    ''' unchanged. Any logic added here would be skipped on that path.
    ''' </summary>
    Public Shadows Function GetEnumerator() As System.Collections.IEnumerator
        ' Obtiene un enumerador utilizable para buscar en la colección de campos '
        ' de textos. Returns an enumerator that can iterate through        '
        ' Campos collection.                                               '
        Return MyBase.GetEnumerator

    End Function

    ''' <summary>
    ''' Also Shadows, so a ClsCamposTextos reference reads and writes the base flag directly. Keep
    ''' extra behaviour out of this member, or make it Overrides as most other groups do.
    ''' </summary>
    Public Shadows Property GuardarCambiosInmediatamente As Boolean
        Get
            Return MyBase.GuardarCambiosInmediatamente
        End Get
        Set(ByVal value As Boolean)
            MyBase.GuardarCambiosInmediatamente = value
        End Set
    End Property

    ''' <summary>
    ''' As the Default member, item("DHSexo") on this class resolves here. The named properties
    ''' below call Me.CampoPorNombre, so they go through this member. A ClsCamposTextos reference
    ''' skips it.
    ''' </summary>
    Default Public Shadows ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
        Get
            ' Obtiene un campo textos contenido en la colección de campos textos,  '
            ' por su descripción o nombre. Requiere búsqueda por bucle             '
            ' Returns a campo_textos contained in plantillatextos fields collection,'
            ' by his description or name.                                                  '

            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    ''' <summary>
    ''' The Short parameter caps the reachable position at 32767.
    ''' </summary>
    Public Shadows ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
        Get
            ' Obtiene el campo textos en la posición que ocupa.                     '
            ' Tiene las ventajas de ser más rápida que por el nombre de la variable'
            ' y de que no existan dos variables con el mismo identificador.        '
            ' Returns a campo_textos contained in plantillatextos fields collection,'
            ' by his position indicator in ObjetosCargados parent table.           '

            Return MyBase.CampoPorId(id)
        End Get
    End Property

    Public Shadows ReadOnly Property NumeroCampos As Integer
        Get
            ' Obtiene el número de campos textos que tiene esta notaría para este  '
            ' tipo de plantilla, tanto si tienen solución asignada como si no.      '
            ' Returns number of campos_textos in ObjetosCargados parent table.     '
            Return MyBase.NumeroCampos
        End Get
    End Property

    ''' <summary>
    ''' Each group returns a different ClsConstantesCampos constant. A new ClsConstantesCampos is
    ''' built on every read.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada As String
        Get
            Return New ClsConstantesCampos().C_TIPOHER
        End Get
    End Property

    ''' <summary>
    ''' The string literal is the lookup key, not the property name. Renaming the property is
    ''' harmless, but editing the literal breaks the match with the stored field name. The result is
    ''' returned without a Nothing check.
    ''' </summary>
    Public ReadOnly Property DHConyuge As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHConyuge")
        End Get
    End Property

    Public ReadOnly Property DHEdad As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHEdad")
        End Get
    End Property

    Public ReadOnly Property DHEstado As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHEstado")
        End Get
    End Property

    Public ReadOnly Property DHFechaAut As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHFechaAut")
        End Get
    End Property

    Public ReadOnly Property DHFechaFac As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHFechaFac")
        End Get
    End Property

    Public ReadOnly Property DHFechaNac As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHFechaNac")
        End Get
    End Property

    Public ReadOnly Property DHLugarAut As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHLugarAut")
        End Get
    End Property

    Public ReadOnly Property DHLugarFac As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHLugarFac")
        End Get
    End Property

    Public ReadOnly Property DHLugarNac As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHLugarNac")
        End Get
    End Property

    Public ReadOnly Property DHMadre As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHMadre")
        End Get
    End Property

    Public ReadOnly Property DHMuniAut As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHMuniAut")
        End Get
    End Property

    Public ReadOnly Property DHMuniNac As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHMuniNac")
        End Get
    End Property

    Public ReadOnly Property DHNumeroPartes As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHNumeroPartes")
        End Get
    End Property

    Public ReadOnly Property DHObservaciones As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHObservaciones")
        End Get
    End Property

    Public ReadOnly Property DHPadre As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHPadre")
        End Get
    End Property

    Public ReadOnly Property DHPaisFac As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHPaisFac")
        End Get
    End Property

    Public ReadOnly Property DHPaisNac As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHPaisNac")
        End Get
    End Property

    Public ReadOnly Property DHProvAut As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHProvAut")
        End Get
    End Property

    Public ReadOnly Property DHProvFac As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHProvFac")
        End Get
    End Property

    Public ReadOnly Property DHProvNac As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHProvNac")
        End Get
    End Property

    Public ReadOnly Property DHSexo As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHSexo")
        End Get
    End Property

    Public ReadOnly Property DHUltimoDomicilio As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHUltimoDomicilio")
        End Get
    End Property

    Public ReadOnly Property DHUltimoDomicilioPais As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHUltimoDomicilioPais")
        End Get
    End Property

    Public ReadOnly Property DHUltimoDomicilioProv As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DHUltimoDomicilioProv")
        End Get
    End Property

End Class
End Namespace
