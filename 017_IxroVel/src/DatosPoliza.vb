Option Strict On

Imports System.Runtime.InteropServices

''' <summary>
''' Esta clase está pensada para ser enviada por COM a Visual Basic 6 desde VB 2008.
''' Proviene de ClsCOMIdentidad.vb con el que básicamente está unido de forma indisoluble.
'''
''' Fue creada porque se necesitaba pasar parámetros y devolver valores en una llamada
''' a métodos.
''' </summary>
<ComClass(DatosPoliza.ClassId, DatosPoliza.InterfaceId, DatosPoliza.EventsId)> _
Public Class DatosPoliza

#Region "COM GUIDs"
    Public Const ClassId As String = "4cd147fe-3037-4d98-a624-fb9ea5f50030"
    Public Const InterfaceId As String = "798835ec-72d7-44f4-b6a2-47c151feb30c"
    Public Const EventsId As String = "5a36054a-898d-4c48-9156-2e9f136c260d"
#End Region

    Private _obj As PelleVan.ClsDatosPoliza


    ''' <summary>
    ''' There is no parameterless constructor, so COM cannot create this class. Callers reach it
    ''' through DatosTestimonio.Parent.
    ''' </summary>
    Sub New(ByVal obj As PelleVan.ClsDatosPoliza)
        _obj = obj
    End Sub


    ReadOnly Property DatosTestimonio() As DatosTestimonio
        Get
            Return CastCacheHelper.CastCache(_obj.DatosTestimonio)
        End Get
    End Property

    Property FechaFirma() As String
        Get
            Return _obj.FechaFirma
        End Get
        Set(ByVal value As String)
            _obj.FechaFirma = value
        End Set
    End Property

    Property NumeroAsiento() As String
        Get
            Return _obj.NumeroAsiento
        End Get
        Set(ByVal value As String)
            _obj.NumeroAsiento = value
        End Set
    End Property

    ReadOnly Property PathIni() As String
        Get
            ' Read-only here: COM callers can see where the INI lives but cannot redirect it.
            Return _obj.PathIni
        End Get
    End Property

End Class
