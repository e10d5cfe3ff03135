Imports Microsoft.VisualBasic

''' <summary>
''' COM class. The three GUIDs below are its identity to COM clients, so changing any of them breaks
''' clients registered against the old values.
''' </summary>
<ComClass(ClsConstantesCampos.ClassId, ClsConstantesCampos.InterfaceId, ClsConstantesCampos.EventsId)> _
Public Class ClsConstantesCampos

#Region "GUID de COM"
    Public Const ClassId As String = "03b099c7-139e-4439-9e66-a0fdb5362608"
    Public Const InterfaceId As String = "026634f6-370a-4c36-913b-77a25686f0e7"
    Public Const EventsId As String = "2178b5b6-3807-4f66-a158-3b7a07c0d0e2"
#End Region

    ''' <summary>
    ''' COM can only create this class through a public constructor with no parameters.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    Public Function VerificarConstanteTipo(ByVal strNombretipo As String, ByRef strMensajeError As String) As Boolean

    End Function

    ' Tipo escrituras, en verdad engloba las demás, es todos los tipos de escriturad
    Public ReadOnly Property C_TIPOGES() As String
        Get

            ' Callers get this exact text as the type name, so any change in spelling, case or
            ' spacing changes the name they see and compare.
            Return "ESCRITURAS"

        End Get
    End Property

    ' Tipo objetos, en verdad, no se usa
    Public ReadOnly Property C_TIPOOBJ() As String
        Get

            Return "OBJETOS"

        End Get
    End Property

    ' Tipo operaciones, son las escrituras operacion, por ejemplo C/V, sust,por
    ' Escritura de Hipoteca, Compraventa etc
    Public ReadOnly Property C_TIPOOPE() As String
        Get

            Return "OPERACIONES"

        End Get
    End Property

    ' Tipo prestamos, en verdad, no se usa
    Public ReadOnly Property C_TIPOPRE() As String
        Get

            Return "PRESTAMOS"

        End Get
    End Property

    ' Tipo representantes, son los que representan a los otorgantes
    Public ReadOnly Property C_TIPOREP() As String
        Get

            Return "REPRESENTANTES"

        End Get
    End Property

    ' Tipo testamentos, no se usa, en verdad
    Public ReadOnly Property C_TIPOTES() As String
        Get

            Return "TESTAMENTOS"

        End Get
    End Property

    ' Tipo notario, para los campos genéricos de la escritura, ven.ini
    Public ReadOnly Property C_TIPONOT() As String
        Get

            ' The notary type's name is "CAMPO INI", not a word built from the property name.
            Return "CAMPO INI"

        End Get
    End Property

    ' Tipo otorgantes, son los que firman la escritura
    Public ReadOnly Property C_TIPOOTO() As String
        Get

            Return "OTORGANTES"

        End Get
    End Property

    ' Tipo 198, no se usa, en verdad
    Public ReadOnly Property C_TIPO198() As String
        Get

            Return "M198"

        End Get
    End Property

    ' Tipo compraventa, igual que el 198
    Public ReadOnly Property C_TIPOCOM() As String
        Get

            Return "COMPRAVENTA"

        End Get
    End Property

    ' Tipo sociedades
    Public ReadOnly Property C_TIPOSOC() As String
        Get

            Return "SOCIEDADES"

        End Get
    End Property

    ' Tipo legitimaciones
    Public ReadOnly Property C_TIPOLEG() As String
        Get

            Return "LEGITIMACIONES"

        End Get
    End Property

    ' Tipo documentos, son los que se adjuntan en las escrituras
    Public ReadOnly Property C_TIPODOC() As String
        Get

            Return "DOCUMENTO"

        End Get
    End Property

    ' Tipo todos, todos los tipos dichos anteriormente... No se usa
    Public ReadOnly Property C_TIPOTODOS() As String
        Get

            Return "TODOS"

        End Get
    End Property

    ' Tipo parrafo
    Public ReadOnly Property C_TIPOPARRAFO() As String
        Get

            ' The "(P)" suffix, space included, is part of the name.
            Return "PARRAFO (P)"

        End Get
    End Property

    ' Tipo generonumero
    Public ReadOnly Property C_TIPOGENERONUMERO() As String
        Get

            Return "GENERO-NUMERO"

        End Get
    End Property

    ' Tipo fecha, es para fechas
    Public ReadOnly Property C_TIPOFECHA() As String
        Get

            Return "FECHAS"

        End Get
    End Property

    ' Tipo moneda, para monedas
    Public ReadOnly Property C_TIPOMONEDA() As String
        Get

            Return "MONEDA"

        End Get
    End Property

    ' Para la declaración de herederos
    Public ReadOnly Property C_TIPOHER() As String
        Get

            Return "DECL HEREDEROS"

        End Get
    End Property

#Region "Campos Editables"

    ' --------------- FORMATOS TIPO FECHA ---------------------------

    ' Formato de fecha completo
    Public ReadOnly Property FORMATO_FC() As String
        Get

            ' Unlike the other date formats, this value is a label, not a sample date.
            Return "Fecha Completa"

        End Get
    End Property

    ' Formato fecha en letras
    Public ReadOnly Property FORMATO_FLETRAS() As String
        Get

            ' Each date format below names itself by its output for 1 January 1998. It is display
            ' text, not a .NET format pattern.
            Return "Uno de enero de mil novecientos noventa y ocho"

        End Get
    End Property

    ' Formato fecha concreto, año con dos cifras
    Public ReadOnly Property FORMATO_FDOS() As String
        Get

            Return "01/01/98"

        End Get
    End Property

    ' Formato fecha concreta (nº completo)
    ' Ejemplo: 01/01/1998
    Public ReadOnly Property FORMATO_FCUATRO() As String
        Get

            Return "01/01/1998"

        End Get
    End Property

    Public ReadOnly Property FORMATO_FDDMAAAA() As String
        Get

            ' 1 January 1998 was a Thursday, so the weekday in the sample agrees with the date.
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

    ' Formatos de hora...

    Public ReadOnly Property FORMATO_FHHMM() As String
        Get

            ' The hour formats are shown for midnight. The forms with AM are the 12-hour ones, and
            ' those without are the 24-hour ones.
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

#End Region

End Class
