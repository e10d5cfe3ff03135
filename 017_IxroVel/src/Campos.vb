' -----------------------------------------------------------
' Clase Campos
' -----------------------------------------------------------
' Uso: Se utiliza como controladora del resto de objetos
' -----------------------------------------------------------


Imports PelleVan.Textos

<ComClass(Campos.ClassId, Campos.InterfaceId, Campos.EventsId)> _
Public Class Campos

    ' -- Identificadores para el uso desde COM --
    Public Const ClassId As String = "51cf38b1-b50c-4268-b5bc-522f69e9ae09"
    ''' <summary>
    ''' As in the other COM-visible classes, these three constants are the identity that COM clients
    ''' bind to. Keep them stable once the class has been registered.
    ''' </summary>
    Public Const InterfaceId As String = "177ee154-db40-4457-9f7c-dd9cef654dda"
    Public Const EventsId As String = "88d89042-754b-4de2-8d66-c271127bed50"

	'Implementación local
    Private _obj As PelleVan.Textos.ClsCampos

    ''' <summary>
    ''' The constructor keeps obj as the single source for every group below. No member builds
    ''' anything itself; each forwards to obj and converts what comes back, so passing Nothing leads
    ''' to NullReferenceException on first use.
    ''' </summary>
    Public Sub New(obj As PelleVan.Textos.ClsCampos)
        _obj = obj
    End Sub

    ''' <summary>
    ''' Every read-only group property follows the same path: it fetches the group from the wrapped
    ''' ClsCampos and passes it through CastCacheHelper.CastCache. The result must convert to the
    ''' declared type, here CamposCompraVentas, or the access fails at run time.
    ''' </summary>
    Public ReadOnly Property Compraventas() As CamposCompraVentas
        Get
            Return CastCacheHelper.CastCache(_obj.Compraventas)
        End Get
    End Property

    Public ReadOnly Property Constantes() As ConstantesCampos
        Get
            Return CastCacheHelper.CastCache(_obj.Constantes)
        End Get
    End Property

    Public ReadOnly Property Decher() As CamposDecHer
        Get
            Return CastCacheHelper.CastCache(_obj.Decher)
        End Get
    End Property

    ''' <summary>
    ''' strTipoCampo is forwarded unchanged, so the wrapped object alone decides which names it
    ''' accepts and what it returns for an unknown or empty name. Only the returned value is
    ''' converted, to CamposTextos.
    ''' </summary>
    Public Function DevolverObjetoCampos(ByVal strTipoCampo As String) As CamposTextos
        Return CastCacheHelper.CastCache(_obj.DevolverObjetoCampos(strTipoCampo))
    End Function

    ''' <summary>
    ''' This returns every group in one call as an array. The wrapped result goes through
    ''' CastCacheHelper.CastCache and must convert to CamposTextos(), the array type declared here.
    ''' </summary>
    Public Function DevolverObjetosCampos() As CamposTextos()
        Return CastCacheHelper.CastCache(_obj.DevolverObjetosCampos())
    End Function

    Public ReadOnly Property Escrituras() As CamposEscrituras
        Get
            Return CastCacheHelper.CastCache(_obj.Escrituras)
        End Get
    End Property

    Public ReadOnly Property Legitimaciones() As CamposLegitimaciones
        Get
            Return CastCacheHelper.CastCache(_obj.Legitimaciones)
        End Get
    End Property


    Public ReadOnly Property M198() As CamposM198
        Get
            Return CastCacheHelper.CastCache(_obj.M198)
        End Get
    End Property

    Public ReadOnly Property Notaria() As CamposNotaria
        Get
            Return CastCacheHelper.CastCache(_obj.Notaria)
        End Get
    End Property

    Public ReadOnly Property Objetos() As CamposObjetos
        Get
            Return CastCacheHelper.CastCache(_obj.Objetos)
        End Get
    End Property

    Public ReadOnly Property Operaciones() As CamposOperaciones
        Get
            Return CastCacheHelper.CastCache(_obj.Operaciones)
        End Get
    End Property

    Public ReadOnly Property Otorgantes() As CamposOtorgantes
        Get
            Return CastCacheHelper.CastCache(_obj.Otorgantes)
        End Get
    End Property

    Public ReadOnly Property Prestamo() As CamposPrestamo
        Get
            Return CastCacheHelper.CastCache(_obj.Prestamo)
        End Get
    End Property

    Public ReadOnly Property Representantes() As CamposRepresentantes
        Get
            Return CastCacheHelper.CastCache(_obj.Representantes)
        End Get
    End Property

    Public ReadOnly Property Sociedades() As CamposSociedades
        Get
            Return CastCacheHelper.CastCache(_obj.Sociedades)
        End Get
    End Property

    ''' <summary>
    ''' This is the same forwarding path as the groups above. The CamposTestamentos it returns
    ''' exposes the individual testament fields, each as a CampoTextos.
    ''' </summary>
    Public ReadOnly Property Testamentos() As CamposTestamentos
        Get
            Return CastCacheHelper.CastCache(_obj.Testamentos)
        End Get
    End Property

End Class
