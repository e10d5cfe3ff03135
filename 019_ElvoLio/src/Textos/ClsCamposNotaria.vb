' Wraps the notario field set. Each named property fetches its field by key through
' CampoPorNombre, which forwards to the inherited ClsCamposTextos lookup, and count, id lookup and
' enumeration are forwarded the same way. CodigoPostal alone tries a second key when the first
' lookup gives Nothing. ConstanteAsociada links the set to the C_TIPONOT member of
' ClsConstantesCampos.
Option Explicit On

Imports System.Collections
Imports DalneRel

Namespace Textos
''' <summary>
''' This class has its own GUID constants below, which must stay distinct from those of the other
''' field sets so that COM can tell the classes apart.
''' </summary>
<ComClass(ClsCamposNotaria.ClassId, ClsCamposNotaria.InterfaceId, ClsCamposNotaria.EventsId)> _
Public Class ClsCamposNotaria
    Inherits ClsCamposTextos

#Region "Interfase COM"
    'No use los mismos números de GUID aquí.
    Public Const ClassId As String = "b95398b6-2158-4fb7-bfd0-f09c9f956268"
    Public Const InterfaceId As String = "6ccef537-600d-40ee-aabf-6253e7df1bd5"
    Public Const EventsId As String = "dbc93483-2a4f-4031-aab0-5b40283a2c8c"

#End Region

    Public Sub New(ByVal ini As ClsIni)
        MyBase.New(ini)
    End Sub

#Region "Propiedades"
    Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    Public Overrides ReadOnly Property CampoPorId(ByVal id As Int16) As ClsCampoTextos
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property

    Public Overrides ReadOnly Property NumeroCampos() As Integer
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property


    ''' <summary>
    ''' Like the other field sets, this builds ClsConstantesCampos on every read and returns only
    ''' its C_TIPONOT member.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada() As String
        Get
            Dim constantescampos1 As New ClsConstantesCampos
            Return constantescampos1.C_TIPONOT
        End Get

    End Property
#End Region

#Region "Detalle campos"
    ''' <summary>
    ''' Lookups in this region use the property name as the key, matched exactly, so renaming a
    ''' property does not rename the field it reads.
    ''' </summary>
    Public ReadOnly Property NombreNotario() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NombreNotario")
        End Get
    End Property
    Public ReadOnly Property Colegio() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Colegio")
        End Get
    End Property
    Public ReadOnly Property Ciudad() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Ciudad")
        End Get
    End Property
    Public ReadOnly Property SexoNotario() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("SexoNotario")
        End Get
    End Property
    Public ReadOnly Property Signado() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Signado")
        End Get
    End Property
    Public ReadOnly Property Direccion() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Direccion")
        End Get
    End Property
    Public ReadOnly Property Telefono() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Telefono")
        End Get
    End Property
    Public ReadOnly Property Fax() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Fax")
        End Get
    End Property
    Public ReadOnly Property CodigoPostal() As ClsCampoTextos
        Get
            ' The value is assigned to the property name, which is its implicit return value, so
            ' the property returns whatever the last lookup gave.
            CodigoPostal = Me.CampoPorNombre("CodigoPostal")
            ' The fallback key has a leading space. If the set stores only " CodigoPostal", the
            ' first lookup gives Nothing and the second finds it. If neither key exists, the
            ' property still returns Nothing, so callers must check for it.
            If CodigoPostal Is Nothing Then
                CodigoPostal = Me.CampoPorNombre(" CodigoPostal")
            End If
        End Get
    End Property
    Public ReadOnly Property Provincia() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Provincia")
        End Get
    End Property
#End Region
    ''' <summary>
    ''' For Each gets the base enumerator unchanged.
    ''' </summary>
    Public Overrides Function GetEnumerator() As System.Collections.IEnumerator
        Return MyBase.GetEnumerator()

    End Function

End Class
End Namespace
