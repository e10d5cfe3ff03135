' Publishes, through COM, fixed strings that name field categories and date and time formats.
' Every property returns a literal and holds no state, so values are identical on every call and
' for every instance. Each C_TIPO property gives the text name of one field group. Each FORMATO
' property gives a human-readable label, and all but one of these labels are samples of their
' format rendered for the first of January 1998.
Imports IPrileMex.Textos

<ComClass("9C48052E-56EE-4F67-A9C9-3C4A1F106146", "70421A40-D9B7-442F-86A7-391D69ED2821", "F29FF4C7-67B3-4880-B1B6-44065512DCA3")> _
Public Class ClsConstantesCampos
    Implements IConstantesCampos


    ''' <summary>
    ''' The C_TIPO names are compared as exact text by whoever consumes them, so editing a literal
    ''' changes which stored category it refers to.
    ''' </summary>
    Public ReadOnly Property C_TIPOGES() As String Implements IConstantesCampos.C_TIPOGES
        Get
            Return "ESCRITURAS"
        End Get
    End Property

    Public ReadOnly Property C_TIPOOBJ() As String Implements IConstantesCampos.C_TIPOOBJ
        Get
            Return "OBJETOS"
        End Get
    End Property

    Public ReadOnly Property C_TIPOOPE() As String Implements IConstantesCampos.C_TIPOOPE
        Get
            Return "OPERACIONES"
        End Get

    End Property

    Public ReadOnly Property C_TIPOPRE() As String Implements IConstantesCampos.C_TIPOPRE
        Get
            Return "PRESTAMOS"
        End Get
    End Property

    Public ReadOnly Property C_TIPOREP() As String Implements IConstantesCampos.C_TIPOREP
        Get
            Return "REPRESENTANTES"
        End Get
    End Property

    Public ReadOnly Property C_TIPOTES() As String Implements IConstantesCampos.C_TIPOTES
        Get
            Return "TESTAMENTOS"
        End Get
    End Property

    ''' <summary>
    ''' Unlike most of its siblings, this name is not a plural group noun but "CAMPO INI".
    ''' </summary>
    Public ReadOnly Property C_TIPONOT() As String Implements IConstantesCampos.C_TIPONOT
        Get
            Return "CAMPO INI"
        End Get
    End Property

    Public ReadOnly Property C_TIPOOTO() As String Implements IConstantesCampos.C_TIPOOTO
        Get
            Return "OTORGANTES"
        End Get
    End Property

    ''' <summary>
    ''' The only category name containing digits.
    ''' </summary>
    Public ReadOnly Property C_TIPO198() As String Implements IConstantesCampos.C_TIPO198
        Get
            Return "M198"
        End Get
    End Property

    Public ReadOnly Property C_TIPOCOM() As String Implements IConstantesCampos.C_TIPOCOM
        Get
            Return "COMPRAVENTA"
        End Get
    End Property

    Public ReadOnly Property C_TIPOSOC() As String Implements IConstantesCampos.C_TIPOSOC
        Get
            Return "SOCIEDADES"
        End Get
    End Property

    Public ReadOnly Property C_TIPOLEG() As String Implements IConstantesCampos.C_TIPOLEG
        Get
            Return "LEGITIMACIONES"
        End Get
    End Property

    Public ReadOnly Property C_TIPODOC() As String Implements IConstantesCampos.C_TIPODOC
        Get
            Return "DOCUMENTO"
        End Get
    End Property

    ''' <summary>
    ''' Names all categories together rather than a single group.
    ''' </summary>
    Public ReadOnly Property C_TIPOTODOS() As String Implements IConstantesCampos.C_TIPOTODOS
        Get
            Return "TODOS"
        End Get
    End Property

    ''' <summary>
    ''' Includes a space and parentheses, so any match against it needs the whole text, "(P)"
    ''' included.
    ''' </summary>
    Public ReadOnly Property C_TIPOPARRAFO() As String Implements IConstantesCampos.C_TIPOPARRAFO
        Get
            Return "PARRAFO (P)"
        End Get
    End Property

    ''' <summary>
    ''' Joined with a hyphen, not a space.
    ''' </summary>
    Public ReadOnly Property C_TIPOGENERONUMERO() As String Implements IConstantesCampos.C_TIPOGENERONUMERO
        Get
            Return "GENERO-NUMERO"
        End Get
    End Property

    Public ReadOnly Property C_TIPOFECHA() As String Implements IConstantesCampos.C_TIPOFECHA
        Get
            Return "FECHAS"
        End Get
    End Property

    Public ReadOnly Property C_TIPOMONEDA() As String Implements IConstantesCampos.C_TIPOMONEDA
        Get
            Return "MONEDA"
        End Get
    End Property

    Public ReadOnly Property C_TIPOHER() As String Implements IConstantesCampos.C_TIPOHER
        Get
            Return "DECL HEREDEROS"
        End Get
    End Property

    ''' <summary>
    ''' A descriptive label, not a sample value like the other FORMATO entries.
    ''' </summary>
    Public ReadOnly Property FORMATO_FC() As String Implements IConstantesCampos.FORMATO_FC
        Get
            Return "Fecha Completa"
        End Get
    End Property

    ''' <summary>
    ''' The sample date is spelled out entirely in words, day and year included.
    ''' </summary>
    Public ReadOnly Property FORMATO_FLETRAS() As String Implements IConstantesCampos.FORMATO_FLETRAS
        Get
            Return "Uno de enero de mil novecientos noventa y ocho"
        End Get
    End Property

    ''' <summary>
    ''' Two-digit year, day first, then month.
    ''' </summary>
    Public ReadOnly Property FORMATO_FDOS() As String Implements IConstantesCampos.FORMATO_FDOS
        Get
            Return "01/01/98"
        End Get
    End Property

    ''' <summary>
    ''' Same order as the previous format, with a four-digit year.
    ''' </summary>
    Public ReadOnly Property FORMATO_FCUATRO() As String Implements IConstantesCampos.FORMATO_FCUATRO
        Get
            Return "01/01/1998"
        End Get
    End Property

    ''' <summary>
    ''' The weekday is consistent with the sample date, which fell on a Thursday.
    ''' </summary>
    Public ReadOnly Property FORMATO_FDDMAAAA() As String Implements IConstantesCampos.FORMATO_FDDMAAAA
        Get
            Return "Jueves 1 de Enero de 1998"
        End Get
    End Property

    Public ReadOnly Property FORMATO_FDMESA() As String Implements IConstantesCampos.FORMATO_FDMESA
        Get
            Return "1 de Enero de 1998"
        End Get
    End Property

    Public ReadOnly Property FORMATO_FCONGUION() As String Implements IConstantesCampos.FORMATO_FCONGUION
        Get
            ' Abbreviated month between hyphens.
            Return "01-Ene-1998"
        End Get
    End Property

    ''' <summary>
    ''' Month name and year only, without the day.
    ''' </summary>
    Public ReadOnly Property FORMATO_FMESANNO() As String Implements IConstantesCampos.FORMATO_FMESANNO
        Get
            Return "Enero, 1998"
        End Get
    End Property

    Public ReadOnly Property FORMATO_FANNO() As String Implements IConstantesCampos.FORMATO_FANNO
        Get
            Return "1998"
        End Get
    End Property

    Public ReadOnly Property FORMATO_FMES() As String Implements IConstantesCampos.FORMATO_FMES
        Get
            Return "Enero"
        End Get
    End Property

    ''' <summary>
    ''' Hours and minutes followed by an AM marker; the seconds variant comes next.
    ''' </summary>
    Public ReadOnly Property FORMATO_FHHMM() As String Implements IConstantesCampos.FORMATO_FHHMM
        Get
            Return "00:00 AM"
        End Get
    End Property

    Public ReadOnly Property FORMATO_FHHMMSS() As String Implements IConstantesCampos.FORMATO_FHHMMSS
        Get
            Return "00:00:00 AM"
        End Get
    End Property

    ''' <summary>
    ''' Same as the marked formats, without the AM marker.
    ''' </summary>
    Public ReadOnly Property FORMATO_FHM() As String Implements IConstantesCampos.FORMATO_FHM
        Get
            Return "00:00"
        End Get
    End Property

    Public ReadOnly Property FORMATO_FHMS() As String Implements IConstantesCampos.FORMATO_FHMS
        Get
            Return "00:00:00"
        End Get
    End Property

    Public Function VerificarConstanteTipo(ByVal strNombretipo As String, ByRef strMensajeError As String) As Boolean Implements IConstantesCampos.VerificarConstanteTipo
    End Function

    ''' <summary>
    ''' Friend, so instances are created only inside this assembly.
    ''' </summary>
    Friend Sub New()
    End Sub
End Class
