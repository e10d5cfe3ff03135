Imports System.Runtime.InteropServices
Imports ISollaRa.Textos

''' <summary>
''' ComClassAttribute takes the class ID, the interface ID and the events ID, in that order. COM
''' clients that were registered against these GUIDs bind to them, so changing any of them breaks
''' those clients until they are registered and built again.
''' </summary>
<ComClass("07428EDB-1708-4427-9ECD-E105A6D84659", "DF0764A6-6050-4FFD-8DFD-7650781C9F8A", "D7517FB2-2BDC-4962-8746-CF48E05B337C")> _
Public Class ClsConstantesCampos
    Implements ISollaRa.Textos.ClsConstantesCampos

    ''' <summary>
    ''' COM creation needs a public parameterless constructor.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

#Region "Miembros"
    ''' <summary>
    ''' Returns False for every input, including null or empty names, and never assigns
    ''' strMensajeError, so the caller's variable keeps whatever value it held before the call.
    ''' </summary>
    Public Function VerificarConstanteTipo(ByVal strNombretipo As String, ByRef strMensajeError As String) As Boolean Implements ISollaRa.Textos.ClsConstantesCampos.VerificarConstanteTipo
        Return False
    End Function
#End Region

    ''' <summary>
    ''' The C_TIPO properties return fixed labels through the COM interface. Editing a string
    ''' changes the value that every client receives.
    ''' </summary>
    Public ReadOnly Property C_TIPOGES() As String Implements ISollaRa.Textos.ClsConstantesCampos.C_TIPOGES
        Get
            ' Each getter returns a literal and reads or writes no state. Calls in any order, and
            ' repeated calls, always give the same text.
            Return "ESCRITURAS"
        End Get
    End Property

    Public ReadOnly Property C_TIPOOBJ() As String Implements ISollaRa.Textos.ClsConstantesCampos.C_TIPOOBJ
        Get
            Return "OBJETOS"
        End Get
    End Property

    Public ReadOnly Property C_TIPOOPE() As String Implements ISollaRa.Textos.ClsConstantesCampos.C_TIPOOPE
        Get
            Return "OPERACIONES"
        End Get
    End Property

    Public ReadOnly Property C_TIPOPRE() As String Implements ISollaRa.Textos.ClsConstantesCampos.C_TIPOPRE
        Get
            Return "PRESTAMOS"
        End Get
    End Property

    Public ReadOnly Property C_TIPOREP() As String Implements ISollaRa.Textos.ClsConstantesCampos.C_TIPOREP
        Get
            Return "REPRESENTANTES"
        End Get
    End Property

    Public ReadOnly Property C_TIPOTES() As String Implements ISollaRa.Textos.ClsConstantesCampos.C_TIPOTES
        Get
            Return "TESTAMENTOS"
        End Get
    End Property

    Public ReadOnly Property C_TIPONOT() As String Implements ISollaRa.Textos.ClsConstantesCampos.C_TIPONOT
        Get
            ' The value contains a space, so a client must use the exact text with the space, not
            ' a trimmed or joined form.
            Return "CAMPO INI"
        End Get
    End Property

    Public ReadOnly Property C_TIPOOTO() As String Implements ISollaRa.Textos.ClsConstantesCampos.C_TIPOOTO
        Get
            Return "OTORGANTES"
        End Get
    End Property

    Public ReadOnly Property C_TIPO198() As String Implements ISollaRa.Textos.ClsConstantesCampos.C_TIPO198
        Get
            ' Unlike the other C_TIPO labels, this one mixes a letter with digits. Clients receive
            ' it exactly as written.
            Return "M198"
        End Get
    End Property

    Public ReadOnly Property C_TIPOCOM() As String Implements ISollaRa.Textos.ClsConstantesCampos.C_TIPOCOM
        Get
            Return "COMPRAVENTA"
        End Get
    End Property

    Public ReadOnly Property C_TIPOSOC() As String Implements ISollaRa.Textos.ClsConstantesCampos.C_TIPOSOC
        Get
            Return "SOCIEDADES"
        End Get
    End Property

    Public ReadOnly Property C_TIPOLEG() As String Implements ISollaRa.Textos.ClsConstantesCampos.C_TIPOLEG
        Get
            Return "LEGITIMACIONES"
        End Get
    End Property

    Public ReadOnly Property C_TIPODOC() As String Implements ISollaRa.Textos.ClsConstantesCampos.C_TIPODOC
        Get
            Return "DOCUMENTO"
        End Get
    End Property

    Public ReadOnly Property C_TIPOTODOS() As String Implements ISollaRa.Textos.ClsConstantesCampos.C_TIPOTODOS
        Get
            ' This label is only returned here. Nothing in this class checks it against the other
            ' C_TIPO values.
            Return "TODOS"
        End Get
    End Property

    Public ReadOnly Property C_TIPOPARRAFO() As String Implements ISollaRa.Textos.ClsConstantesCampos.C_TIPOPARRAFO
        Get
            ' The parentheses and the space are part of the returned text.
            Return "PARRAFO (P)"
        End Get
    End Property

    Public ReadOnly Property C_TIPOGENERONUMERO() As String Implements ISollaRa.Textos.ClsConstantesCampos.C_TIPOGENERONUMERO
        Get
            ' The hyphen is part of the label, so it has to stay in place for clients that match
            ' against this text.
            Return "GENERO-NUMERO"
        End Get
    End Property

    Public ReadOnly Property C_TIPOFECHA() As String Implements ISollaRa.Textos.ClsConstantesCampos.C_TIPOFECHA
        Get
            Return "FECHAS"
        End Get
    End Property

    Public ReadOnly Property C_TIPOMONEDA() As String Implements ISollaRa.Textos.ClsConstantesCampos.C_TIPOMONEDA
        Get
            Return "MONEDA"
        End Get
    End Property

    Public ReadOnly Property C_TIPOHER() As String Implements ISollaRa.Textos.ClsConstantesCampos.C_TIPOHER
        Get
            ' An abbreviated word and a space make up this label, and clients receive both exactly
            ' as written.
            Return "DECL HEREDEROS"
        End Get
    End Property

    ''' <summary>
    ''' FORMATO_FC returns a name. The other FORMATO properties each return a sample of their format
    ''' for one reference moment, midnight on 1 January 1998.
    ''' </summary>
    Public ReadOnly Property FORMATO_FC() As String Implements ISollaRa.Textos.ClsConstantesCampos.FORMATO_FC
        Get
            Return "Fecha Completa"
        End Get
    End Property

    ''' <summary>
    ''' Day, month and year are all spelled out in Spanish words.
    ''' </summary>
    Public ReadOnly Property FORMATO_FLETRAS() As String Implements ISollaRa.Textos.ClsConstantesCampos.FORMATO_FLETRAS
        Get
            ' Only the first word is capitalized, while FORMATO_FDDMAAAA and FORMATO_FDMESA
            ' capitalize the month name.
            Return "Uno de enero de mil novecientos noventa y ocho"
        End Get
    End Property

    Public ReadOnly Property FORMATO_FDOS() As String Implements ISollaRa.Textos.ClsConstantesCampos.FORMATO_FDOS
        Get
            ' Day and month use two digits each. The year has two digits here and four in
            ' FORMATO_FCUATRO.
            Return "01/01/98"
        End Get
    End Property

    Public ReadOnly Property FORMATO_FCUATRO() As String Implements ISollaRa.Textos.ClsConstantesCampos.FORMATO_FCUATRO
        Get
            ' Day and month are both 1 in the reference date, so neither this sample nor
            ' FORMATO_FDOS shows by itself which of the two comes first.
            Return "01/01/1998"
        End Get
    End Property

    Public ReadOnly Property FORMATO_FDDMAAAA() As String Implements ISollaRa.Textos.ClsConstantesCampos.FORMATO_FDDMAAAA
        Get
            ' This format includes the weekday. 1 January 1998 was a Thursday, so the sample
            ' matches its date.
            Return "Jueves 1 de Enero de 1998"
        End Get
    End Property

    Public ReadOnly Property FORMATO_FDMESA() As String Implements ISollaRa.Textos.ClsConstantesCampos.FORMATO_FDMESA
        Get
            ' This is the same layout as FORMATO_FDDMAAAA without the weekday. The day has no
            ' leading zero, giving "1" rather than "01".
            Return "1 de Enero de 1998"
        End Get
    End Property

    Public ReadOnly Property FORMATO_FCONGUION() As String Implements ISollaRa.Textos.ClsConstantesCampos.FORMATO_FCONGUION
        Get
            ' The month is a three-letter abbreviation, and the parts are joined with hyphens.
            Return "01-Ene-1998"
        End Get
    End Property

    Public ReadOnly Property FORMATO_FMESANNO() As String Implements ISollaRa.Textos.ClsConstantesCampos.FORMATO_FMESANNO
        Get
            ' There is no day in this format, only the full month name, a comma, a space and the
            ' four-digit year.
            Return "Enero, 1998"
        End Get
    End Property


    Public ReadOnly Property FORMATO_FANNO() As String Implements ISollaRa.Textos.ClsConstantesCampos.FORMATO_FANNO
        Get
            ' Of the date samples, this is the only one that carries no day or month and shows
            ' only the year.
            Return "1998"
        End Get
    End Property

    Public ReadOnly Property FORMATO_FMES() As String Implements ISollaRa.Textos.ClsConstantesCampos.FORMATO_FMES
        Get
            ' Only the month name appears, with the same capital letter that FORMATO_FDMESA and
            ' FORMATO_FMESANNO use.
            Return "Enero"
        End Get
    End Property

    Public ReadOnly Property FORMATO_FHHMM() As String Implements ISollaRa.Textos.ClsConstantesCampos.FORMATO_FHHMM
        Get
            ' This is a 12-hour clock with an AM/PM marker. FORMATO_FHM and FORMATO_FHMS show the
            ' same times without a marker.
            Return "00:00 AM"
        End Get
    End Property

    Public ReadOnly Property FORMATO_FHHMMSS() As String Implements ISollaRa.Textos.ClsConstantesCampos.FORMATO_FHHMMSS
        Get
            ' This is the FORMATO_FHHMM layout with a seconds field added before the marker.
            Return "00:00:00 AM"
        End Get
    End Property

    Public ReadOnly Property FORMATO_FHM() As String Implements ISollaRa.Textos.ClsConstantesCampos.FORMATO_FHM
        Get
            ' Hours and minutes use two digits each, so the reference midnight appears as "00:00".
            Return "00:00"
        End Get
    End Property

    Public ReadOnly Property FORMATO_FHMS() As String Implements ISollaRa.Textos.ClsConstantesCampos.FORMATO_FHMS
        Get
            ' This adds seconds to FORMATO_FHM, keeping two digits per field and no marker.
            Return "00:00:00"
        End Get
    End Property
End Class
