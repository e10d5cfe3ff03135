' Groups the printers assigned to each document role and returns them to COM clients as Impresora
' objects. Every Impresora-typed getter fetches the current value from ClsImpresoras and passes it
' through CastCacheHelper.CastCache, which performs the conversion to the COM-visible type; the
' properties themselves hold no state. Ten fixed roles have their own properties, one indexed
' property looks a printer up by an identification string, and one returns the whole set as an
' array.
Imports PelleVan

<ComClass("1af93878-7a4d-4792-83b0-64d8c7cce008", "cafcf8fe-350b-4fa5-9710-97f98bd52703", "5be8b6f0-45e4-476e-9739-9b15dc621f7c")> _
Public Class Impresoras

#Region "GUIDs COM"

    ' Estos GUIDs proporcionan la identidad COM de esta clase 
    ' y de sus interfaces COM. Si los cambia, los clientes existentes ya 
    ' no serán capaces de tener acceso a la clase.
    Public Const ClassId As String = "1af93878-7a4d-4792-83b0-64d8c7cce008"
    Public Const InterfaceId As String = "cafcf8fe-350b-4fa5-9710-97f98bd52703"
    Public Const EventsId As String = "5be8b6f0-45e4-476e-9739-9b15dc621f7c"

#End Region

#Region "Constructor"
    ''' <summary>
    ''' Set once in the constructor and never replaced, so every getter queries the same collection
    ''' object.
    ''' </summary>
    Private _obj As ClsImpresoras
    Sub New(obj As ClsImpresoras)
        _obj = obj
    End Sub
#End Region

#Region "Colección"
    Public ReadOnly Property CopiaAutorizada As Impresora
        Get
            ' Each call converts the inner value again instead of keeping the result in this
            ' class, so any reuse of wrappers across calls is up to CastCacheHelper.
            Return CastCacheHelper.CastCache(_obj.CopiaAutorizada)
        End Get
    End Property

    Public ReadOnly Property CopiaAutorizadaElectronica As Impresora
        Get
            Return CastCacheHelper.CastCache(_obj.CopiaAutorizadaElectronica)
        End Get
    End Property

    Public ReadOnly Property CopiaSimple As Impresora
        Get
            Return CastCacheHelper.CastCache(_obj.CopiaSimple)
        End Get
    End Property

    Public ReadOnly Property Defecto As Impresora
        Get
            Return CastCacheHelper.CastCache(_obj.Defecto)
        End Get
    End Property

    Public ReadOnly Property Etiquetas As Impresora
        Get
            Return CastCacheHelper.CastCache(_obj.Etiquetas)
        End Get
    End Property

    Public ReadOnly Property Impresora(strIdentificacion As String) As Impresora
        Get
            ' strIdentificacion is forwarded untouched, so unknown or empty identifications get
            ' whatever result ClsImpresoras.Impresora gives, converted by CastCache.
            Return CastCacheHelper.CastCache(_obj.Impresora(strIdentificacion))
        End Get
    End Property

    Public ReadOnly Property Impresoras_ComoArray As Impresora()
        Get
            ' The whole inner array is converted in a single CastCache call that returns
            ' Impresora(), rather than element by element here.
            Return CastCacheHelper.CastCache(_obj.Impresoras_ComoArray)
        End Get
    End Property

    Public ReadOnly Property Matriz As Impresora
        Get
            Return CastCacheHelper.CastCache(_obj.Matriz)
        End Get
    End Property

    Public ReadOnly Property Peticion As Impresora
        Get
            Return CastCacheHelper.CastCache(_obj.Peticion)
        End Get
    End Property

    Public ReadOnly Property Polizas As Impresora
        Get
            Return CastCacheHelper.CastCache(_obj.Polizas)
        End Get
    End Property

    Public ReadOnly Property Remision As Impresora
        Get
            Return CastCacheHelper.CastCache(_obj.Remision)
        End Get
    End Property

    ''' <summary>
    ''' This is the only settable member and the only one typed String. It is forwarded as is,
    ''' without a CastCache step.
    ''' </summary>
    Public Property SolucionarPredeterminada As String
        Get
            Return _obj.SolucionarPredeterminada
        End Get
        Set(value As String)
            _obj.SolucionarPredeterminada = value
        End Set
    End Property

    Public ReadOnly Property Testimonio As Impresora
        Get
            Return CastCacheHelper.CastCache(_obj.Testimonio)
        End Get
    End Property
#End Region

End Class
