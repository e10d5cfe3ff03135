' Exposes fixed text values to COM callers as read-only properties. There are two groups: field
' type names such as ESCRITURAS or TESTAMENTOS, and labels for date and time formats. Every getter
' returns the same literal on each call and has no other state or side effect, so callers can
' compare the results as plain strings. VerificarConstanteTipo takes a type name and an error
' message by reference, so a caller could get a message back alongside the Boolean result.
Imports System.Runtime.InteropServices
<ComClass(ClsConstantesCampos.ClassId, ClsConstantesCampos.InterfaceId, ClsConstantesCampos.EventsId)> _
Public Class ClsConstantesCampos
#Region "Construcción del ClassID"
    Public Const ClassId As String = "e5d6821e-f235-4d87-a978-6ecd30384e32"
    Public Const InterfaceId As String = "2792bae6-9d8a-4510-859e-4c24e14f98fe"
    Public Const EventsId As String = "2fc6f5b4-20b0-4d1c-bbd9-5d7865cecbf3"
#End Region

#Region "Constructor y Destructor de Clase"
    Public Sub New()
        MyBase.New()
    End Sub
#End Region

    ''' <summary>
    ''' strMensajeError is ByRef, so the caller's variable is the one this method would set.
    ''' </summary>
    Public Function VerificarConstanteTipo(strNombretipo As String, ByRef strMensajeError As String) As Boolean

    End Function


    ''' <summary>
    ''' The property names follow a C_TIPO prefix. The returned text is the value callers see, and
    ''' it does not always echo the suffix: C_TIPONOT returns CAMPO INI, and C_TIPO198 returns M198.
    ''' </summary>
    Public ReadOnly Property C_TIPOGES() As String
        Get
            Return "ESCRITURAS"
        End Get
    End Property

    Public ReadOnly Property C_TIPOOBJ() As String
        Get
            Return "OBJETOS"
        End Get
    End Property

    Public ReadOnly Property C_TIPOOPE() As String
        Get
            Return "OPERACIONES"
        End Get
    End Property

    Public ReadOnly Property C_TIPOPRE() As String
        Get
            Return "PRESTAMOS"
        End Get
    End Property

    Public ReadOnly Property C_TIPOREP() As String
        Get
            Return "REPRESENTANTES"
        End Get
    End Property

    Public ReadOnly Property C_TIPOTES() As String
        Get
            Return "TESTAMENTOS"
        End Get
    End Property

    Public ReadOnly Property C_TIPONOT() As String
        Get
            Return "CAMPO INI"
        End Get
    End Property

    Public ReadOnly Property C_TIPOOTO() As String
        Get
            Return "OTORGANTES"
        End Get
    End Property

    Public ReadOnly Property C_TIPO198() As String
        Get
            Return "M198"
        End Get
    End Property

    Public ReadOnly Property C_TIPOCOM() As String
        Get
            Return "COMPRAVENTA"
        End Get
    End Property

    Public ReadOnly Property C_TIPOSOC() As String
        Get
            Return "SOCIEDADES"
        End Get
    End Property

    Public ReadOnly Property C_TIPOLEG() As String
        Get
            Return "LEGITIMACIONES"
        End Get
    End Property

    Public ReadOnly Property C_TIPODOC() As String
        Get
            Return "DOCUMENTO"
        End Get
    End Property

    Public ReadOnly Property C_TIPOTODOS() As String
        Get
            Return "TODOS"
        End Get
    End Property

    Public ReadOnly Property C_TIPOPARRAFO() As String
        Get
            ' The value includes the parenthesised (P) and a space, so a comparison must match
            ' that exact text.
            Return "PARRAFO (P)"
        End Get
    End Property

    Public ReadOnly Property C_TIPOGENERONUMERO() As String
        Get
            Return "GENERO-NUMERO"
        End Get
    End Property

    Public ReadOnly Property C_TIPOFECHA() As String
        Get
            Return "FECHAS"
        End Get
    End Property

    Public ReadOnly Property C_TIPOMONEDA() As String
        Get
            Return "MONEDA"
        End Get
    End Property

    Public ReadOnly Property C_TIPOHER() As String
        Get
            Return "DECL HEREDEROS"
        End Get
    End Property

    'CONSTANTES PARA TIPOS DE CAMPO DE FORMATO FECHA
    Public ReadOnly Property FORMATO_FC() As String
        Get
            ' Apart from this first label, each format label below is written as a sample of the
            ' format itself rather than as a description of it.
            Return "Fecha Completa"
        End Get
    End Property
    Public ReadOnly Property FORMATO_FLETRAS() As String
        Get
            ' Shows the date fully spelled out in words.
            Return "Uno de enero de mil novecientos noventa y ocho"
        End Get
    End Property
    Public ReadOnly Property FORMATO_FDOS() As String
        Get
            ' Two-digit year form. FORMATO_FCUATRO below shows the same date with a four-digit
            ' year.
            Return "01/01/98"
        End Get
    End Property
    Public ReadOnly Property FORMATO_FCUATRO() As String
        Get
            Return "01/01/1998"
        End Get
    End Property
    Public ReadOnly Property FORMATO_FDDMAAAA() As String
        Get
            ' Includes the weekday name, unlike FORMATO_FDMESA below, which otherwise shows the
            ' same day, month and year.
            Return "Jueves 1 de Enero de 1998"
        End Get
    End Property
    Public ReadOnly Property FORMATO_FDMESA() As String
        Get
            Return "1 de Enero de 1998"
        End Get
    End Property
    Public ReadOnly Property FORMATO_FCONGUION() As String
        Get
            ' The month is abbreviated here, between hyphens.
            Return "01-Ene-1998"
        End Get
    End Property
    Public ReadOnly Property FORMATO_FMESANNO() As String
        Get
            Return "Enero, 1998"
        End Get
    End Property
    Public ReadOnly Property FORMATO_FANNO() As String
        Get
            Return "1998"
        End Get
    End Property
    Public ReadOnly Property FORMATO_FMES() As String
        Get
            Return "Enero"
        End Get
    End Property
    Public ReadOnly Property FORMATO_FHHMM() As String
        Get
            ' The time labels come in pairs: these two carry an AM suffix, while FORMATO_FHM and
            ' FORMATO_FHMS show the same times without one.
            Return "00:00 AM"
        End Get
    End Property
    Public ReadOnly Property FORMATO_FHHMMSS() As String
        Get
            Return "00:00:00 AM"
        End Get
    End Property
    Public ReadOnly Property FORMATO_FHM() As String
        Get
            Return "00:00"
        End Get
    End Property
    Public ReadOnly Property FORMATO_FHMS() As String
        Get
            Return "00:00:00"
        End Get
    End Property

End Class
