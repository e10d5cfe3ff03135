' -----------------------------------------------------------
' Clase CamposTestamentos
' -----------------------------------------------------------

Imports PelleVan.Textos.ClsCampoTextos
<ComClass(CamposTestamentos.ClassId, CamposTestamentos.InterfaceId, CamposTestamentos.EventsId)> _
Public Class CamposTestamentos
	Implements System.Collections.IEnumerable
	' -- Identificadores para el uso desde COM --
	Public Const ClassId As String = "32205e27-1467-4e2c-8312-9e5b4a96de3b"
    ''' <summary>
    ''' These constants are the COM identity used by the ComClass attribute on this collection, and
    ''' must stay fixed for registered clients.
    ''' </summary>
    Public Const InterfaceId As String = "ee1349a7-26ca-4231-9030-ae45a1cf0ed2"
	Public Const EventsId As String = "ef1ba99a-9292-4b93-b1cf-f5490e891a2e"

    ''' <summary>
    ''' This holds the wrapped testament field collection. Every member reads from it on each
    ''' access, so nothing here is stored or refreshed separately, and the only write goes to
    ''' GuardarCambiosInmediatamente.
    ''' </summary>
    Private _obj As PelleVan.Textos.ClsCamposTestamentos

    Public Sub New(obj As PelleVan.Textos.ClsCamposTestamentos)
        _obj = obj
    End Sub

	''' <summary>
	''' id is a Short, so only values from -32768 to 32767 can be looked up even though
	''' CampoTextos.Id is an Integer; for example, an Id of 40000 cannot be passed here. The found
	''' field is converted to CampoTextos by CastCacheHelper.CastCache.
	''' </summary>
	Public ReadOnly Property CampoPorId(ByVal id As Short) As CampoTextos
		Get
			Return CastCacheHelper.CastCache(_obj.CampoPorId(id))
		End Get
	End Property


	''' <summary>
	''' The name is handed over as given, so matching rules and the result for an unknown or empty
	''' name come from the wrapped collection.
	''' </summary>
	Public ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CampoPorNombre(strnombreCampo))
        End Get
    End Property

    Public ReadOnly Property ConstanteAsociada() As String
        Get
            Return _obj.ConstanteAsociada
        End Get
    End Property

    ''' <summary>
    ''' The named properties from Conyuge down to Sexo each return one fixed field of the wrapped
    ''' collection. Each is converted by CastCacheHelper.CastCache exactly as in CampoPorId and
    ''' CampoPorNombre.
    ''' </summary>
    Public ReadOnly Property Conyuge() As CampoTextos
		Get
			Return CastCacheHelper.CastCache(_obj.Conyuge)
		End Get
	End Property

    Public ReadOnly Property DNI() As CampoTextos
		Get
			Return CastCacheHelper.CastCache(_obj.DNI)
		End Get
	End Property

    Public ReadOnly Property Edad() As CampoTextos
		Get
			Return CastCacheHelper.CastCache(_obj.Edad)
		End Get
	End Property

    Public ReadOnly Property Estado() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Estado)
        End Get
    End Property

    Public ReadOnly Property FechaAut() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.FechaAut)
        End Get
    End Property

    Public ReadOnly Property FechaNac() As CampoTextos
		Get
			Return CastCacheHelper.CastCache(_obj.FechaNac)
		End Get
	End Property

	''' <summary>
	''' This returns the wrapped object's enumerator unchanged, so For Each over this class yields
	''' the items exactly as the wrapped collection gives them, without the
	''' CastCacheHelper.CastCache conversion the other members apply. Implementing IEnumerable is
	''' what lets COM clients enumerate the collection at all.
	''' </summary>
	Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
		Return _obj.GetEnumerator
	End Function

    ''' <summary>
    ''' This is the only writable member of the class. The flag is stored on the wrapped object,
    ''' which decides whether saving happens immediately or later.
    ''' </summary>
    Public Property GuardarCambiosInmediatamente() As Boolean
        Get
            Return _obj.GuardarCambiosInmediatamente
        End Get
        Set(ByVal Value As Boolean)
            _obj.GuardarCambiosInmediatamente = Value
        End Set
    End Property


    Public ReadOnly Property Hora() As CampoTextos
		Get
			Return CastCacheHelper.CastCache(_obj.Hora)
		End Get
	End Property

    Public ReadOnly Property LugarAut() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.LugarAut)
        End Get
    End Property

    Public ReadOnly Property LugarNac() As CampoTextos
		Get
			Return CastCacheHelper.CastCache(_obj.LugarNac)
		End Get
	End Property

    Public ReadOnly Property Madre() As CampoTextos
		Get
			Return CastCacheHelper.CastCache(_obj.Madre)
		End Get
	End Property

    Public ReadOnly Property MuniAut() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.MuniAut)
        End Get
    End Property

 Public ReadOnly Property MuniNac() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.MuniNac)
        End Get
    End Property

    ''' <summary>
    ''' The count is read from the wrapped object on every access and never cached here, so it
    ''' reflects the collection's current state.
    ''' </summary>
    Public ReadOnly Property NumeroCampos() As Integer
        Get
            Return _obj.NumeroCampos
        End Get
    End Property

    Public ReadOnly Property NumeroParte() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.NumeroParte)
        End Get
    End Property

    Public ReadOnly Property Observaciones() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Observaciones)
        End Get
    End Property

    Public ReadOnly Property Padre() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Padre)
        End Get
    End Property

 Public ReadOnly Property ProvAut() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.ProvAut)
        End Get
    End Property

    Public ReadOnly Property ProvNac() As CampoTextos
		Get
			Return CastCacheHelper.CastCache(_obj.ProvNac)
		End Get
	End Property

    Public ReadOnly Property REC() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.REC)
        End Get
    End Property

    Public ReadOnly Property Sexo() As CampoTextos
		Get
			Return CastCacheHelper.CastCache(_obj.Sexo)
		End Get
	End Property

End Class
